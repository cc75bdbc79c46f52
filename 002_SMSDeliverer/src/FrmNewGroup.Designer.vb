<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmNewGroup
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewGroup))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtMemo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DGridAllMembers = New System.Windows.Forms.DataGridView()
        Me.SrcID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SrcName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SrcNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbMembers = New System.Windows.Forms.ComboBox()
        Me.BtnAddall = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.BtnRemoveAll = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DGridGrpMembers = New System.Windows.Forms.DataGridView()
        Me.DestID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DestNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCacel = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGridAllMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGridGrpMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(76, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(199, 14)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Please input group information"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.groups
        Me.PictureBox1.Location = New System.Drawing.Point(17, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'TxtMemo
        '
        Me.TxtMemo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo.Location = New System.Drawing.Point(99, 101)
        Me.TxtMemo.MaxLength = 50
        Me.TxtMemo.Name = "TxtMemo"
        Me.TxtMemo.Size = New System.Drawing.Size(607, 22)
        Me.TxtMemo.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(49, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 14)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Memo:"
        '
        'TxtName
        '
        Me.TxtName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtName.Location = New System.Drawing.Point(99, 73)
        Me.TxtName.MaxLength = 50
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(607, 22)
        Me.TxtName.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 14)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Group Name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DGridAllMembers)
        Me.GroupBox1.Controls.Add(Me.CmbMembers)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 248)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Members"
        '
        'DGridAllMembers
        '
        Me.DGridAllMembers.AllowUserToAddRows = False
        Me.DGridAllMembers.AllowUserToDeleteRows = False
        Me.DGridAllMembers.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.DGridAllMembers.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGridAllMembers.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridAllMembers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridAllMembers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridAllMembers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SrcID, Me.SrcName, Me.SrcNumber})
        Me.DGridAllMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridAllMembers.GridColor = System.Drawing.SystemColors.Control
        Me.DGridAllMembers.Location = New System.Drawing.Point(3, 40)
        Me.DGridAllMembers.Name = "DGridAllMembers"
        Me.DGridAllMembers.ReadOnly = True
        Me.DGridAllMembers.RowHeadersWidth = 35
        Me.DGridAllMembers.RowTemplate.Height = 23
        Me.DGridAllMembers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridAllMembers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridAllMembers.Size = New System.Drawing.Size(282, 205)
        Me.DGridAllMembers.TabIndex = 27
        '
        'SrcID
        '
        Me.SrcID.HeaderText = "ID"
        Me.SrcID.Name = "SrcID"
        Me.SrcID.ReadOnly = True
        Me.SrcID.Visible = False
        '
        'SrcName
        '
        Me.SrcName.HeaderText = "Name"
        Me.SrcName.Name = "SrcName"
        Me.SrcName.ReadOnly = True
        Me.SrcName.Width = 150
        '
        'SrcNumber
        '
        Me.SrcNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SrcNumber.HeaderText = "Phone No"
        Me.SrcNumber.Name = "SrcNumber"
        Me.SrcNumber.ReadOnly = True
        '
        'CmbMembers
        '
        Me.CmbMembers.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmbMembers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMembers.FormattingEnabled = True
        Me.CmbMembers.Items.AddRange(New Object() {"None group members", "All members"})
        Me.CmbMembers.Location = New System.Drawing.Point(3, 18)
        Me.CmbMembers.Name = "CmbMembers"
        Me.CmbMembers.Size = New System.Drawing.Size(282, 22)
        Me.CmbMembers.TabIndex = 26
        '
        'BtnAddall
        '
        Me.BtnAddall.Location = New System.Drawing.Point(8, 17)
        Me.BtnAddall.Name = "BtnAddall"
        Me.BtnAddall.Size = New System.Drawing.Size(94, 23)
        Me.BtnAddall.TabIndex = 27
        Me.BtnAddall.Text = "Add All >>"
        Me.BtnAddall.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(8, 67)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(99, 23)
        Me.BtnAdd.TabIndex = 28
        Me.BtnAdd.Text = "Add >"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnRemove
        '
        Me.BtnRemove.Location = New System.Drawing.Point(8, 117)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(99, 23)
        Me.BtnRemove.TabIndex = 29
        Me.BtnRemove.Text = "Remove <"
        Me.BtnRemove.UseVisualStyleBackColor = True
        '
        'BtnRemoveAll
        '
        Me.BtnRemoveAll.Location = New System.Drawing.Point(8, 167)
        Me.BtnRemoveAll.Name = "BtnRemoveAll"
        Me.BtnRemoveAll.Size = New System.Drawing.Size(99, 23)
        Me.BtnRemoveAll.TabIndex = 30
        Me.BtnRemoveAll.Text = "Remove All <<"
        Me.BtnRemoveAll.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DGridGrpMembers)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(417, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(289, 248)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Group members()"
        '
        'DGridGrpMembers
        '
        Me.DGridGrpMembers.AllowUserToAddRows = False
        Me.DGridGrpMembers.AllowUserToDeleteRows = False
        Me.DGridGrpMembers.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        Me.DGridGrpMembers.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGridGrpMembers.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridGrpMembers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridGrpMembers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridGrpMembers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DestID, Me.DestName, Me.DestNumber})
        Me.DGridGrpMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridGrpMembers.GridColor = System.Drawing.SystemColors.Control
        Me.DGridGrpMembers.Location = New System.Drawing.Point(3, 18)
        Me.DGridGrpMembers.Name = "DGridGrpMembers"
        Me.DGridGrpMembers.ReadOnly = True
        Me.DGridGrpMembers.RowHeadersWidth = 35
        Me.DGridGrpMembers.RowTemplate.Height = 23
        Me.DGridGrpMembers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridGrpMembers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridGrpMembers.Size = New System.Drawing.Size(283, 227)
        Me.DGridGrpMembers.TabIndex = 28
        '
        'DestID
        '
        Me.DestID.HeaderText = "ID"
        Me.DestID.Name = "DestID"
        Me.DestID.ReadOnly = True
        Me.DestID.Visible = False
        '
        'DestName
        '
        Me.DestName.HeaderText = "Name"
        Me.DestName.Name = "DestName"
        Me.DestName.ReadOnly = True
        Me.DestName.Width = 150
        '
        'DestNumber
        '
        Me.DestNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DestNumber.HeaderText = "Phone No"
        Me.DestNumber.Name = "DestNumber"
        Me.DestNumber.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 129)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(709, 254)
        Me.TableLayoutPanel1.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnAddall)
        Me.Panel1.Controls.Add(Me.BtnRemoveAll)
        Me.Panel1.Controls.Add(Me.BtnAdd)
        Me.Panel1.Controls.Add(Me.BtnRemove)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(297, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 248)
        Me.Panel1.TabIndex = 32
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Location = New System.Drawing.Point(472, 395)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(94, 23)
        Me.BtnSave.TabIndex = 33
        Me.BtnSave.Text = "Add"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnCacel
        '
        Me.BtnCacel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCacel.Location = New System.Drawing.Point(603, 395)
        Me.BtnCacel.Name = "BtnCacel"
        Me.BtnCacel.Size = New System.Drawing.Size(94, 23)
        Me.BtnCacel.TabIndex = 34
        Me.BtnCacel.Text = "Cancel"
        Me.BtnCacel.UseVisualStyleBackColor = True
        '
        'FrmNewGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 427)
        Me.Controls.Add(Me.BtnCacel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TxtMemo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FrmNewGroup"
        Me.Text = "New Group"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DGridAllMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DGridGrpMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DGridAllMembers As System.Windows.Forms.DataGridView
    Friend WithEvents CmbMembers As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAddall As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCacel As System.Windows.Forms.Button
    Friend WithEvents DGridGrpMembers As System.Windows.Forms.DataGridView
    Friend WithEvents SrcID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SrcName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SrcNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestNumber As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
