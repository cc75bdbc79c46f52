<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DTpStart = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTpEnd = New System.Windows.Forms.DateTimePicker()
        Me.BtnRec = New System.Windows.Forms.Button()
        Me.BtnKOI = New System.Windows.Forms.Button()
        Me.BtnSentRec = New System.Windows.Forms.Button()
        Me.BtnSent = New System.Windows.Forms.Button()
        Me.PrintBtn = New System.Windows.Forms.Button()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MsgLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PB1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTpStart
        '
        Me.DTpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTpStart.Location = New System.Drawing.Point(12, 12)
        Me.DTpStart.Name = "DTpStart"
        Me.DTpStart.Size = New System.Drawing.Size(110, 20)
        Me.DTpStart.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(126, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "-"
        '
        'DTpEnd
        '
        Me.DTpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTpEnd.Location = New System.Drawing.Point(140, 12)
        Me.DTpEnd.Name = "DTpEnd"
        Me.DTpEnd.Size = New System.Drawing.Size(110, 20)
        Me.DTpEnd.TabIndex = 2
        '
        'BtnRec
        '
        Me.BtnRec.Location = New System.Drawing.Point(262, 10)
        Me.BtnRec.Name = "BtnRec"
        Me.BtnRec.Size = New System.Drawing.Size(130, 24)
        Me.BtnRec.TabIndex = 3
        Me.BtnRec.Text = "Received messages"
        Me.BtnRec.UseVisualStyleBackColor = True
        '
        'BtnKOI
        '
        Me.BtnKOI.Location = New System.Drawing.Point(398, 10)
        Me.BtnKOI.Name = "BtnKOI"
        Me.BtnKOI.Size = New System.Drawing.Size(130, 24)
        Me.BtnKOI.TabIndex = 4
        Me.BtnKOI.Text = "Keyword counts"
        Me.BtnKOI.UseVisualStyleBackColor = True
        '
        'BtnSentRec
        '
        Me.BtnSentRec.Location = New System.Drawing.Point(534, 10)
        Me.BtnSentRec.Name = "BtnSentRec"
        Me.BtnSentRec.Size = New System.Drawing.Size(150, 24)
        Me.BtnSentRec.TabIndex = 5
        Me.BtnSentRec.Text = "Sent/received per day"
        Me.BtnSentRec.UseVisualStyleBackColor = True
        '
        'BtnSent
        '
        Me.BtnSent.Location = New System.Drawing.Point(690, 10)
        Me.BtnSent.Name = "BtnSent"
        Me.BtnSent.Size = New System.Drawing.Size(130, 24)
        Me.BtnSent.TabIndex = 6
        Me.BtnSent.Text = "Sent messages"
        Me.BtnSent.UseVisualStyleBackColor = True
        '
        'PrintBtn
        '
        Me.PrintBtn.Location = New System.Drawing.Point(826, 10)
        Me.PrintBtn.Name = "PrintBtn"
        Me.PrintBtn.Size = New System.Drawing.Size(80, 24)
        Me.PrintBtn.TabIndex = 7
        Me.PrintBtn.Text = "Print"
        Me.PrintBtn.UseVisualStyleBackColor = True
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 42)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowExportControls = False
        Me.ReportViewer1.ShowParameterPrompts = False
        Me.ReportViewer1.Size = New System.Drawing.Size(920, 466)
        Me.ReportViewer1.TabIndex = 8
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MsgLbl, Me.PB1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 510)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(920, 22)
        Me.StatusStrip1.TabIndex = 9
        '
        'MsgLbl
        '
        Me.MsgLbl.Name = "MsgLbl"
        Me.MsgLbl.Size = New System.Drawing.Size(0, 17)
        '
        'PB1
        '
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(150, 16)
        Me.PB1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.PB1.Visible = False
        '
        'FrmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 532)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PrintBtn)
        Me.Controls.Add(Me.BtnSent)
        Me.Controls.Add(Me.BtnSentRec)
        Me.Controls.Add(Me.BtnKOI)
        Me.Controls.Add(Me.BtnRec)
        Me.Controls.Add(Me.DTpEnd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTpStart)
        Me.Name = "FrmReport"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reports"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DTpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnRec As System.Windows.Forms.Button
    Friend WithEvents BtnKOI As System.Windows.Forms.Button
    Friend WithEvents BtnSentRec As System.Windows.Forms.Button
    Friend WithEvents BtnSent As System.Windows.Forms.Button
    Friend WithEvents PrintBtn As System.Windows.Forms.Button
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MsgLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PB1 As System.Windows.Forms.ToolStripProgressBar
End Class
