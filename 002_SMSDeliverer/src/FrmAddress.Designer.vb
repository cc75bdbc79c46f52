<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddress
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

        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DGridGroup = New System.Windows.Forms.DataGridView()
        Me.GrpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpMembers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnAddGroup = New System.Windows.Forms.Button()
        Me.BtnEditGroup = New System.Windows.Forms.Button()
        Me.BtnDelGroup = New System.Windows.Forms.Button()
        Me.BtnSendGroup = New System.Windows.Forms.Button()
        Me.DGridCont = New System.Windows.Forms.DataGridView()
        Me.ContID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContMemo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContMemo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContMemo3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContMemo4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContMemo5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.LblMemo1 = New System.Windows.Forms.Label()
        Me.TxtMemo1 = New System.Windows.Forms.TextBox()
        Me.LblMemo2 = New System.Windows.Forms.Label()
        Me.TxtMemo2 = New System.Windows.Forms.TextBox()
        Me.LblMemo3 = New System.Windows.Forms.Label()
        Me.TxtMemo3 = New System.Windows.Forms.TextBox()
        Me.LblMemo4 = New System.Windows.Forms.Label()
        Me.TxtMemo4 = New System.Windows.Forms.TextBox()
        Me.LblMemo5 = New System.Windows.Forms.Label()
        Me.TxtMemo5 = New System.Windows.Forms.TextBox()
        Me.BtnAddCont = New System.Windows.Forms.Button()
        Me.BtnSaveCont = New System.Windows.Forms.Button()
        Me.BtnDelCont = New System.Windows.Forms.Button()
        Me.BtnSendCont = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGridGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGridCont, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DGridGroup)
        Me.GroupBox1.Controls.Add(Me.BtnAddGroup)
        Me.GroupBox1.Controls.Add(Me.BtnEditGroup)
        Me.GroupBox1.Controls.Add(Me.BtnDelGroup)
        Me.GroupBox1.Controls.Add(Me.BtnSendGroup)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 504)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Groups"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DGridCont)
        Me.GroupBox2.Controls.Add(Me.LblName)
        Me.GroupBox2.Controls.Add(Me.TxtName)
        Me.GroupBox2.Controls.Add(Me.LblPhone)
        Me.GroupBox2.Controls.Add(Me.TxtPhone)
        Me.GroupBox2.Controls.Add(Me.LblMemo1)
        Me.GroupBox2.Controls.Add(Me.TxtMemo1)
        Me.GroupBox2.Controls.Add(Me.LblMemo2)
        Me.GroupBox2.Controls.Add(Me.TxtMemo2)
        Me.GroupBox2.Controls.Add(Me.LblMemo3)
        Me.GroupBox2.Controls.Add(Me.TxtMemo3)
        Me.GroupBox2.Controls.Add(Me.LblMemo4)
        Me.GroupBox2.Controls.Add(Me.TxtMemo4)
        Me.GroupBox2.Controls.Add(Me.LblMemo5)
        Me.GroupBox2.Controls.Add(Me.TxtMemo5)
        Me.GroupBox2.Controls.Add(Me.BtnAddCont)
        Me.GroupBox2.Controls.Add(Me.BtnSaveCont)
        Me.GroupBox2.Controls.Add(Me.BtnDelCont)
        Me.GroupBox2.Controls.Add(Me.BtnSendCont)
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(316, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(536, 504)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Contacts"
        '
        'DGridGroup
        '
        Me.DGridGroup.AllowUserToAddRows = False
        Me.DGridGroup.AllowUserToDeleteRows = False
        Me.DGridGroup.AllowUserToResizeRows = False
        Me.DGridGroup.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GrpID, Me.GrpName, Me.GrpMemo, Me.GrpMembers})
        Me.DGridGroup.MultiSelect = False
        Me.DGridGroup.ReadOnly = True
        Me.DGridGroup.RowHeadersWidth = 35
        Me.DGridGroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGridGroup.Location = New System.Drawing.Point(8, 20)
        Me.DGridGroup.Name = "DGridGroup"
        Me.DGridGroup.Size = New System.Drawing.Size(284, 440)
        Me.DGridGroup.TabIndex = 0
        '
        'GrpID
        '
        Me.GrpID.HeaderText = "ID"
        Me.GrpID.Name = "GrpID"
        Me.GrpID.ReadOnly = True
        Me.GrpID.Visible = False
        '
        'GrpName
        '
        Me.GrpName.HeaderText = "Name"
        Me.GrpName.Name = "GrpName"
        Me.GrpName.ReadOnly = True
        '
        'GrpMemo
        '
        Me.GrpMemo.HeaderText = "Memo"
        Me.GrpMemo.Name = "GrpMemo"
        Me.GrpMemo.ReadOnly = True
        '
        'GrpMembers
        '
        Me.GrpMembers.HeaderText = "Members"
        Me.GrpMembers.Name = "GrpMembers"
        Me.GrpMembers.ReadOnly = True
        '
        'BtnAddGroup
        '
        Me.BtnAddGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddGroup.Location = New System.Drawing.Point(8, 470)
        Me.BtnAddGroup.Name = "BtnAddGroup"
        Me.BtnAddGroup.Size = New System.Drawing.Size(66, 25)
        Me.BtnAddGroup.TabIndex = 1
        Me.BtnAddGroup.Text = "Add"
        Me.BtnAddGroup.UseVisualStyleBackColor = True
        '
        'BtnEditGroup
        '
        Me.BtnEditGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEditGroup.Location = New System.Drawing.Point(78, 470)
        Me.BtnEditGroup.Name = "BtnEditGroup"
        Me.BtnEditGroup.Size = New System.Drawing.Size(66, 25)
        Me.BtnEditGroup.TabIndex = 2
        Me.BtnEditGroup.Text = "Edit"
        Me.BtnEditGroup.UseVisualStyleBackColor = True
        '
        'BtnDelGroup
        '
        Me.BtnDelGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDelGroup.Location = New System.Drawing.Point(148, 470)
        Me.BtnDelGroup.Name = "BtnDelGroup"
        Me.BtnDelGroup.Size = New System.Drawing.Size(66, 25)
        Me.BtnDelGroup.TabIndex = 3
        Me.BtnDelGroup.Text = "Delete"
        Me.BtnDelGroup.UseVisualStyleBackColor = True
        '
        'BtnSendGroup
        '
        Me.BtnSendGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSendGroup.Location = New System.Drawing.Point(218, 470)
        Me.BtnSendGroup.Name = "BtnSendGroup"
        Me.BtnSendGroup.Size = New System.Drawing.Size(66, 25)
        Me.BtnSendGroup.TabIndex = 4
        Me.BtnSendGroup.Text = "Send SMS"
        Me.BtnSendGroup.UseVisualStyleBackColor = True
        '
        'DGridCont
        '
        Me.DGridCont.AllowUserToAddRows = False
        Me.DGridCont.AllowUserToDeleteRows = False
        Me.DGridCont.AllowUserToResizeRows = False
        Me.DGridCont.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridCont.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridCont.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ContID, Me.ContName, Me.ContPhone, Me.ContMemo1, Me.ContMemo2, Me.ContMemo3, Me.ContMemo4, Me.ContMemo5})
        Me.DGridCont.MultiSelect = False
        Me.DGridCont.ReadOnly = True
        Me.DGridCont.RowHeadersWidth = 35
        Me.DGridCont.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridCont.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGridCont.Location = New System.Drawing.Point(8, 20)
        Me.DGridCont.Name = "DGridCont"
        Me.DGridCont.Size = New System.Drawing.Size(520, 300)
        Me.DGridCont.TabIndex = 5
        '
        'ContID
        '
        Me.ContID.HeaderText = "ID"
        Me.ContID.Name = "ContID"
        Me.ContID.ReadOnly = True
        Me.ContID.Visible = False
        '
        'ContName
        '
        Me.ContName.HeaderText = "Name"
        Me.ContName.Name = "ContName"
        Me.ContName.ReadOnly = True
        '
        'ContPhone
        '
        Me.ContPhone.HeaderText = "Phone No"
        Me.ContPhone.Name = "ContPhone"
        Me.ContPhone.ReadOnly = True
        '
        'ContMemo1
        '
        Me.ContMemo1.HeaderText = "Memo1"
        Me.ContMemo1.Name = "ContMemo1"
        Me.ContMemo1.ReadOnly = True
        '
        'ContMemo2
        '
        Me.ContMemo2.HeaderText = "Memo2"
        Me.ContMemo2.Name = "ContMemo2"
        Me.ContMemo2.ReadOnly = True
        '
        'ContMemo3
        '
        Me.ContMemo3.HeaderText = "Memo3"
        Me.ContMemo3.Name = "ContMemo3"
        Me.ContMemo3.ReadOnly = True
        '
        'ContMemo4
        '
        Me.ContMemo4.HeaderText = "Memo4"
        Me.ContMemo4.Name = "ContMemo4"
        Me.ContMemo4.ReadOnly = True
        '
        'ContMemo5
        '
        Me.ContMemo5.HeaderText = "Memo5"
        Me.ContMemo5.Name = "ContMemo5"
        Me.ContMemo5.ReadOnly = True
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblName.Location = New System.Drawing.Point(8, 333)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(70, 14)
        Me.LblName.TabIndex = 6
        Me.LblName.Text = "Name:"
        '
        'TxtName
        '
        Me.TxtName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtName.Location = New System.Drawing.Point(80, 330)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(180, 22)
        Me.TxtName.TabIndex = 7
        '
        'LblPhone
        '
        Me.LblPhone.AutoSize = True
        Me.LblPhone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblPhone.Location = New System.Drawing.Point(272, 333)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(70, 14)
        Me.LblPhone.TabIndex = 8
        Me.LblPhone.Text = "Phone No:"
        '
        'TxtPhone
        '
        Me.TxtPhone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtPhone.Location = New System.Drawing.Point(344, 330)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Size = New System.Drawing.Size(180, 22)
        Me.TxtPhone.TabIndex = 9
        '
        'LblMemo1
        '
        Me.LblMemo1.AutoSize = True
        Me.LblMemo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMemo1.Location = New System.Drawing.Point(8, 361)
        Me.LblMemo1.Name = "LblMemo1"
        Me.LblMemo1.Size = New System.Drawing.Size(70, 14)
        Me.LblMemo1.TabIndex = 10
        Me.LblMemo1.Text = "Memo1:"
        '
        'TxtMemo1
        '
        Me.TxtMemo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo1.Location = New System.Drawing.Point(80, 358)
        Me.TxtMemo1.Name = "TxtMemo1"
        Me.TxtMemo1.Size = New System.Drawing.Size(180, 22)
        Me.TxtMemo1.TabIndex = 11
        '
        'LblMemo2
        '
        Me.LblMemo2.AutoSize = True
        Me.LblMemo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMemo2.Location = New System.Drawing.Point(272, 361)
        Me.LblMemo2.Name = "LblMemo2"
        Me.LblMemo2.Size = New System.Drawing.Size(70, 14)
        Me.LblMemo2.TabIndex = 12
        Me.LblMemo2.Text = "Memo2:"
        '
        'TxtMemo2
        '
        Me.TxtMemo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo2.Location = New System.Drawing.Point(344, 358)
        Me.TxtMemo2.Name = "TxtMemo2"
        Me.TxtMemo2.Size = New System.Drawing.Size(180, 22)
        Me.TxtMemo2.TabIndex = 13
        '
        'LblMemo3
        '
        Me.LblMemo3.AutoSize = True
        Me.LblMemo3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMemo3.Location = New System.Drawing.Point(8, 389)
        Me.LblMemo3.Name = "LblMemo3"
        Me.LblMemo3.Size = New System.Drawing.Size(70, 14)
        Me.LblMemo3.TabIndex = 14
        Me.LblMemo3.Text = "Memo3:"
        '
        'TxtMemo3
        '
        Me.TxtMemo3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo3.Location = New System.Drawing.Point(80, 386)
        Me.TxtMemo3.Name = "TxtMemo3"
        Me.TxtMemo3.Size = New System.Drawing.Size(180, 22)
        Me.TxtMemo3.TabIndex = 15
        '
        'LblMemo4
        '
        Me.LblMemo4.AutoSize = True
        Me.LblMemo4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMemo4.Location = New System.Drawing.Point(272, 389)
        Me.LblMemo4.Name = "LblMemo4"
        Me.LblMemo4.Size = New System.Drawing.Size(70, 14)
        Me.LblMemo4.TabIndex = 16
        Me.LblMemo4.Text = "Memo4:"
        '
        'TxtMemo4
        '
        Me.TxtMemo4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo4.Location = New System.Drawing.Point(344, 386)
        Me.TxtMemo4.Name = "TxtMemo4"
        Me.TxtMemo4.Size = New System.Drawing.Size(180, 22)
        Me.TxtMemo4.TabIndex = 17
        '
        'LblMemo5
        '
        Me.LblMemo5.AutoSize = True
        Me.LblMemo5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMemo5.Location = New System.Drawing.Point(8, 417)
        Me.LblMemo5.Name = "LblMemo5"
        Me.LblMemo5.Size = New System.Drawing.Size(70, 14)
        Me.LblMemo5.TabIndex = 18
        Me.LblMemo5.Text = "Memo5:"
        '
        'TxtMemo5
        '
        Me.TxtMemo5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo5.Location = New System.Drawing.Point(80, 414)
        Me.TxtMemo5.Name = "TxtMemo5"
        Me.TxtMemo5.Size = New System.Drawing.Size(180, 22)
        Me.TxtMemo5.TabIndex = 19
        '
        'BtnAddCont
        '
        Me.BtnAddCont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddCont.Location = New System.Drawing.Point(8, 470)
        Me.BtnAddCont.Name = "BtnAddCont"
        Me.BtnAddCont.Size = New System.Drawing.Size(66, 25)
        Me.BtnAddCont.TabIndex = 20
        Me.BtnAddCont.Text = "Add"
        Me.BtnAddCont.UseVisualStyleBackColor = True
        '
        'BtnSaveCont
        '
        Me.BtnSaveCont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSaveCont.Location = New System.Drawing.Point(78, 470)
        Me.BtnSaveCont.Name = "BtnSaveCont"
        Me.BtnSaveCont.Size = New System.Drawing.Size(66, 25)
        Me.BtnSaveCont.TabIndex = 21
        Me.BtnSaveCont.Text = "Save"
        Me.BtnSaveCont.UseVisualStyleBackColor = True
        '
        'BtnDelCont
        '
        Me.BtnDelCont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDelCont.Location = New System.Drawing.Point(148, 470)
        Me.BtnDelCont.Name = "BtnDelCont"
        Me.BtnDelCont.Size = New System.Drawing.Size(66, 25)
        Me.BtnDelCont.TabIndex = 22
        Me.BtnDelCont.Text = "Delete"
        Me.BtnDelCont.UseVisualStyleBackColor = True
        '
        'BtnSendCont
        '
        Me.BtnSendCont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSendCont.Location = New System.Drawing.Point(218, 470)
        Me.BtnSendCont.Name = "BtnSendCont"
        Me.BtnSendCont.Size = New System.Drawing.Size(66, 25)
        Me.BtnSendCont.TabIndex = 23
        Me.BtnSendCont.Text = "Send SMS"
        Me.BtnSendCont.UseVisualStyleBackColor = True
        '
        'FrmAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 520)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmAddress"
        Me.Text = "Phone Book"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DGridGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DGridCont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DGridGroup As System.Windows.Forms.DataGridView
    Friend WithEvents GrpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpMembers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnAddGroup As System.Windows.Forms.Button
    Friend WithEvents BtnEditGroup As System.Windows.Forms.Button
    Friend WithEvents BtnDelGroup As System.Windows.Forms.Button
    Friend WithEvents BtnSendGroup As System.Windows.Forms.Button
    Friend WithEvents DGridCont As System.Windows.Forms.DataGridView
    Friend WithEvents ContID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContPhone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContMemo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContMemo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContMemo3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContMemo4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContMemo5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents LblMemo1 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo1 As System.Windows.Forms.TextBox
    Friend WithEvents LblMemo2 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo2 As System.Windows.Forms.TextBox
    Friend WithEvents LblMemo3 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo3 As System.Windows.Forms.TextBox
    Friend WithEvents LblMemo4 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo4 As System.Windows.Forms.TextBox
    Friend WithEvents LblMemo5 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo5 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddCont As System.Windows.Forms.Button
    Friend WithEvents BtnSaveCont As System.Windows.Forms.Button
    Friend WithEvents BtnDelCont As System.Windows.Forms.Button
    Friend WithEvents BtnSendCont As System.Windows.Forms.Button
End Class
