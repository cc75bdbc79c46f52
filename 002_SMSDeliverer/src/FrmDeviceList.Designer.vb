<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDeviceList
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDeviceList))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.COMPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Model = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReadEnabled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnDetect = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.LblCom = New System.Windows.Forms.Label()
        Me.LblBaudrate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblModel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lblbrand = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblSMSC = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lblimei = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblBattery = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Lblsignal = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BtnUpdateSelected = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Check, Me.COMPort, Me.Model, Me.Status, Me.ReadEnabled, Me.BatchMode})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(634, 236)
        Me.DataGridView1.TabIndex = 0
        Me.DataGridView1.TabStop = False
        '
        'Check
        '
        Me.Check.HeaderText = ""
        Me.Check.Name = "Check"
        Me.Check.ReadOnly = True
        Me.Check.Width = 40
        '
        'COMPort
        '
        Me.COMPort.HeaderText = "COM Port"
        Me.COMPort.Name = "COMPort"
        Me.COMPort.ReadOnly = True
        Me.COMPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.COMPort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Model
        '
        Me.Model.HeaderText = "Model"
        Me.Model.Name = "Model"
        Me.Model.ReadOnly = True
        Me.Model.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Status
        '
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ReadEnabled
        '
        Me.ReadEnabled.HeaderText = "Read Enabled"
        Me.ReadEnabled.Name = "ReadEnabled"
        Me.ReadEnabled.ReadOnly = True
        Me.ReadEnabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ReadEnabled.Width = 110
        '
        'BatchMode
        '
        Me.BatchMode.HeaderText = "Batch Mode"
        Me.BatchMode.Name = "BatchMode"
        Me.BatchMode.ReadOnly = True
        Me.BatchMode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.BatchMode.Width = 110
        '
        'GroupBox1
        '
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 303)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 11)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'BtnDetect
        '
        Me.BtnDetect.Location = New System.Drawing.Point(90, 324)
        Me.BtnDetect.Name = "BtnDetect"
        Me.BtnDetect.Size = New System.Drawing.Size(112, 23)
        Me.BtnDetect.TabIndex = 2
        Me.BtnDetect.Text = "Update All"
        Me.BtnDetect.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(369, 324)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(112, 23)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'LblCom
        '
        Me.LblCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCom.Location = New System.Drawing.Point(57, 239)
        Me.LblCom.Name = "LblCom"
        Me.LblCom.Size = New System.Drawing.Size(61, 23)
        Me.LblCom.TabIndex = 5
        '
        'LblBaudrate
        '
        Me.LblBaudrate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBaudrate.Location = New System.Drawing.Point(57, 277)
        Me.LblBaudrate.Name = "LblBaudrate"
        Me.LblBaudrate.Size = New System.Drawing.Size(61, 23)
        Me.LblBaudrate.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(-3, 281)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Baudrate"
        '
        'LblModel
        '
        Me.LblModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblModel.Location = New System.Drawing.Point(173, 277)
        Me.LblModel.Name = "LblModel"
        Me.LblModel.Size = New System.Drawing.Size(94, 23)
        Me.LblModel.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(128, 281)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Model"
        '
        'Lblbrand
        '
        Me.Lblbrand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblbrand.Location = New System.Drawing.Point(173, 239)
        Me.Lblbrand.Name = "Lblbrand"
        Me.Lblbrand.Size = New System.Drawing.Size(94, 23)
        Me.Lblbrand.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(129, 243)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 14)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Brand"
        '
        'LblSMSC
        '
        Me.LblSMSC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSMSC.Location = New System.Drawing.Point(317, 277)
        Me.LblSMSC.Name = "LblSMSC"
        Me.LblSMSC.Size = New System.Drawing.Size(143, 23)
        Me.LblSMSC.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(279, 281)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "SMSC"
        '
        'Lblimei
        '
        Me.Lblimei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblimei.Location = New System.Drawing.Point(317, 239)
        Me.Lblimei.Name = "Lblimei"
        Me.Lblimei.Size = New System.Drawing.Size(143, 23)
        Me.Lblimei.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(280, 243)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 14)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "IMEI"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 243)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "COM"
        '
        'LblBattery
        '
        Me.LblBattery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBattery.Location = New System.Drawing.Point(514, 239)
        Me.LblBattery.Name = "LblBattery"
        Me.LblBattery.Size = New System.Drawing.Size(72, 23)
        Me.LblBattery.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(470, 243)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 14)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Battery"
        '
        'Lblsignal
        '
        Me.Lblsignal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lblsignal.Location = New System.Drawing.Point(514, 277)
        Me.Lblsignal.Name = "Lblsignal"
        Me.Lblsignal.Size = New System.Drawing.Size(72, 23)
        Me.Lblsignal.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(470, 278)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 14)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Signal"
        '
        'BtnUpdateSelected
        '
        Me.BtnUpdateSelected.Location = New System.Drawing.Point(225, 324)
        Me.BtnUpdateSelected.Name = "BtnUpdateSelected"
        Me.BtnUpdateSelected.Size = New System.Drawing.Size(112, 23)
        Me.BtnUpdateSelected.TabIndex = 20
        Me.BtnUpdateSelected.Text = "Update Selected"
        Me.BtnUpdateSelected.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(514, 324)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(112, 23)
        Me.BtnCancel.TabIndex = 21
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmDeviceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 354)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnUpdateSelected)
        Me.Controls.Add(Me.Lblsignal)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LblBattery)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblSMSC)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Lblimei)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblModel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lblbrand)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblBaudrate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblCom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnDetect)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmDeviceList"
        Me.Text = "Phone information"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDetect As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents LblCom As System.Windows.Forms.Label
    Friend WithEvents LblBaudrate As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblModel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lblbrand As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblSMSC As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Lblimei As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblBattery As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Lblsignal As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BtnUpdateSelected As System.Windows.Forms.Button
    Friend WithEvents Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents COMPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Model As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReadEnabled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
