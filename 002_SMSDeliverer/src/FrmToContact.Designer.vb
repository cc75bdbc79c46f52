Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmToContact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmToContact))
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.DGrid = New System.Windows.Forms.DataGridView()
        Me.ConID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PhoneNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DGridDest = New System.Windows.Forms.DataGridView()
        Me.DestID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DestPhonenumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnRemoveAll = New System.Windows.Forms.Button()
        Me.BtnRemoveOne = New System.Windows.Forms.Button()
        Me.BtnAddAll = New System.Windows.Forms.Button()
        Me.BtnAddOne = New System.Windows.Forms.Button()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnAddName = New System.Windows.Forms.Button()
        CType(Me.DGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DGridDest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Location = New System.Drawing.Point(659, 321)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(105, 27)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'DGrid
        '
        Me.DGrid.AllowUserToAddRows = False
        Me.DGrid.AllowUserToDeleteRows = False
        Me.DGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.DGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ConID, Me.ConName, Me.PhoneNumber})
        Me.DGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGrid.GridColor = System.Drawing.SystemColors.Control
        Me.DGrid.Location = New System.Drawing.Point(3, 3)
        Me.DGrid.Name = "DGrid"
        Me.DGrid.ReadOnly = True
        Me.DGrid.RowHeadersWidth = 40
        Me.DGrid.RowTemplate.Height = 23
        Me.DGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGrid.Size = New System.Drawing.Size(327, 309)
        Me.DGrid.TabIndex = 11
        '
        'ConID
        '
        Me.ConID.HeaderText = "Conid"
        Me.ConID.Name = "ConID"
        Me.ConID.ReadOnly = True
        Me.ConID.Visible = False
        '
        'ConName
        '
        Me.ConName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ConName.HeaderText = "Name"
        Me.ConName.Name = "ConName"
        Me.ConName.ReadOnly = True
        '
        'PhoneNumber
        '
        Me.PhoneNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PhoneNumber.HeaderText = "Phone Number"
        Me.PhoneNumber.Name = "PhoneNumber"
        Me.PhoneNumber.ReadOnly = True
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.Location = New System.Drawing.Point(529, 321)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(105, 27)
        Me.BtnOK.TabIndex = 12
        Me.BtnOK.Text = "&OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DGrid, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DGridDest, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 315)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'DGridDest
        '
        Me.DGridDest.AllowUserToAddRows = False
        Me.DGridDest.AllowUserToDeleteRows = False
        Me.DGridDest.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        Me.DGridDest.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGridDest.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGridDest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridDest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridDest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DestID, Me.DestName, Me.DestPhonenumber})
        Me.DGridDest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridDest.GridColor = System.Drawing.SystemColors.Control
        Me.DGridDest.Location = New System.Drawing.Point(436, 3)
        Me.DGridDest.Name = "DGridDest"
        Me.DGridDest.ReadOnly = True
        Me.DGridDest.RowHeadersWidth = 40
        Me.DGridDest.RowTemplate.Height = 23
        Me.DGridDest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridDest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridDest.Size = New System.Drawing.Size(328, 309)
        Me.DGridDest.TabIndex = 12
        '
        'DestID
        '
        Me.DestID.HeaderText = "Conid"
        Me.DestID.Name = "DestID"
        Me.DestID.ReadOnly = True
        Me.DestID.Visible = False
        '
        'DestName
        '
        Me.DestName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DestName.HeaderText = "Name"
        Me.DestName.Name = "DestName"
        Me.DestName.ReadOnly = True
        '
        'DestPhonenumber
        '
        Me.DestPhonenumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DestPhonenumber.HeaderText = "Phone Number"
        Me.DestPhonenumber.Name = "DestPhonenumber"
        Me.DestPhonenumber.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnRemoveAll)
        Me.Panel1.Controls.Add(Me.BtnRemoveOne)
        Me.Panel1.Controls.Add(Me.BtnAddAll)
        Me.Panel1.Controls.Add(Me.BtnAddOne)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(336, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(94, 309)
        Me.Panel1.TabIndex = 13
        '
        'BtnRemoveAll
        '
        Me.BtnRemoveAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveAll.Location = New System.Drawing.Point(14, 206)
        Me.BtnRemoveAll.Name = "BtnRemoveAll"
        Me.BtnRemoveAll.Size = New System.Drawing.Size(66, 27)
        Me.BtnRemoveAll.TabIndex = 6
        Me.BtnRemoveAll.Text = "<<"
        Me.BtnRemoveAll.UseVisualStyleBackColor = True
        '
        'BtnRemoveOne
        '
        Me.BtnRemoveOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveOne.Location = New System.Drawing.Point(14, 161)
        Me.BtnRemoveOne.Name = "BtnRemoveOne"
        Me.BtnRemoveOne.Size = New System.Drawing.Size(66, 27)
        Me.BtnRemoveOne.TabIndex = 5
        Me.BtnRemoveOne.Text = "<"
        Me.BtnRemoveOne.UseVisualStyleBackColor = True
        '
        'BtnAddAll
        '
        Me.BtnAddAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddAll.Location = New System.Drawing.Point(14, 116)
        Me.BtnAddAll.Name = "BtnAddAll"
        Me.BtnAddAll.Size = New System.Drawing.Size(66, 27)
        Me.BtnAddAll.TabIndex = 4
        Me.BtnAddAll.Text = ">>"
        Me.BtnAddAll.UseVisualStyleBackColor = True
        '
        'BtnAddOne
        '
        Me.BtnAddOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddOne.Location = New System.Drawing.Point(14, 71)
        Me.BtnAddOne.Name = "BtnAddOne"
        Me.BtnAddOne.Size = New System.Drawing.Size(66, 27)
        Me.BtnAddOne.TabIndex = 3
        Me.BtnAddOne.Text = ">"
        Me.BtnAddOne.UseVisualStyleBackColor = True
        '
        'TxtName
        '
        Me.TxtName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TxtName.Location = New System.Drawing.Point(65, 320)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(197, 22)
        Me.TxtName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 326)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Find:"
        '
        'BtnAddName
        '
        Me.BtnAddName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddName.Enabled = False
        Me.BtnAddName.Location = New System.Drawing.Point(268, 317)
        Me.BtnAddName.Name = "BtnAddName"
        Me.BtnAddName.Size = New System.Drawing.Size(67, 27)
        Me.BtnAddName.TabIndex = 2
        Me.BtnAddName.Text = "Add"
        Me.BtnAddName.UseVisualStyleBackColor = True
        '
        'FrmToContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 354)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnAddName)
        Me.Controls.Add(Me.TxtName)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmToContact"
        Me.Text = "ToContact"
        CType(Me.DGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DGridDest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents DGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ConID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PhoneNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DGridDest As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveOne As System.Windows.Forms.Button
    Friend WithEvents BtnAddAll As System.Windows.Forms.Button
    Friend WithEvents BtnAddOne As System.Windows.Forms.Button
    Friend WithEvents BtnAddName As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents DestID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestPhonenumber As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
