<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SentMsgFrm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SentMsgFrm))
        Me.DTpStart = New System.Windows.Forms.DateTimePicker()
        Me.DTpEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExcel = New System.Windows.Forms.Button()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.DT_SentBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dbDataSet = New SMSDeliverer.dbDataSet()
        Me.DT_SentTableAdapter = New SMSDeliverer.dbDataSetTableAdapters.DT_SentTableAdapter()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MsgLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PB1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.SentTimer = New System.Timers.Timer()
        Me.PrintBtn = New System.Windows.Forms.Button()
        CType(Me.DT_SentBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SentTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DTpStart
        '
        Me.DTpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Custom]
        Me.DTpStart.Location = New System.Drawing.Point(14, 11)
        Me.DTpStart.Name = "DTpStart"
        Me.DTpStart.Size = New System.Drawing.Size(143, 21)
        Me.DTpStart.TabIndex = 0
        '
        'DTpEnd
        '
        Me.DTpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Custom]
        Me.DTpEnd.Location = New System.Drawing.Point(174, 11)
        Me.DTpEnd.Name = "DTpEnd"
        Me.DTpEnd.Size = New System.Drawing.Size(143, 21)
        Me.DTpEnd.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(158, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "-"
        '
        'BtnExcel
        '
        Me.BtnExcel.Location = New System.Drawing.Point(325, 11)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(85, 21)
        Me.BtnExcel.TabIndex = 4
        Me.BtnExcel.Text = "查询"
        Me.BtnExcel.UseVisualStyleBackColor = True
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportViewer1.DocumentMapWidth = 26
        Me.ReportViewer1.Location = New System.Drawing.Point(-1, 35)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowExportControls = False
        Me.ReportViewer1.ShowParameterPrompts = False
        Me.ReportViewer1.Size = New System.Drawing.Size(1039, 495)
        Me.ReportViewer1.TabIndex = 6
        '
        'DT_SentBindingSource
        '
        Me.DT_SentBindingSource.DataMember = "DT_Sent"
        Me.DT_SentBindingSource.DataSource = Me.dbDataSet
        '
        'dbDataSet
        '
        Me.dbDataSet.DataSetName = "dbDataSet"
        Me.dbDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DT_SentTableAdapter
        '
        Me.DT_SentTableAdapter.ClearBeforeFill = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MsgLbl, Me.PB1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 533)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1037, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'MsgLbl
        '
        Me.MsgLbl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MsgLbl.Name = "MsgLbl"
        Me.MsgLbl.Size = New System.Drawing.Size(0, 17)
        '
        'PB1
        '
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(150, 16)
        '
        'SentTimer
        '
        Me.SentTimer.Interval = 500.0R
        Me.SentTimer.SynchronizingObject = Me
        '
        'PrintBtn
        '
        Me.PrintBtn.Location = New System.Drawing.Point(416, 11)
        Me.PrintBtn.Name = "PrintBtn"
        Me.PrintBtn.Size = New System.Drawing.Size(107, 22)
        Me.PrintBtn.TabIndex = 8
        Me.PrintBtn.Text = "打印"
        Me.PrintBtn.UseVisualStyleBackColor = True
        '
        'SentMsgFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1037, 555)
        Me.Controls.Add(Me.PrintBtn)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.BtnExcel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DTpEnd)
        Me.Controls.Add(Me.DTpStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SentMsgFrm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "请选择模板"
        CType(Me.DT_SentBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.SentTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DTpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents dbDataSet As SMSDeliverer.dbDataSet
    Friend WithEvents DT_SentBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DT_SentTableAdapter As SMSDeliverer.dbDataSetTableAdapters.DT_SentTableAdapter
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MsgLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PB1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents SentTimer As System.Timers.Timer
    Friend WithEvents PrintBtn As System.Windows.Forms.Button
End Class
