<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSpecConForEmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSpecConForEmail))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnDeleteGroup = New System.Windows.Forms.Button()
        Me.BtnAddGroup = New System.Windows.Forms.Button()
        Me.LstGroup = New System.Windows.Forms.ListBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnDeleteCont = New System.Windows.Forms.Button()
        Me.BtnAddCont = New System.Windows.Forms.Button()
        Me.Lstcont = New System.Windows.Forms.ListBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnDeleteGroup)
        Me.GroupBox1.Controls.Add(Me.BtnAddGroup)
        Me.GroupBox1.Controls.Add(Me.LstGroup)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 364)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selected Groups"
        '
        'BtnDeleteGroup
        '
        Me.BtnDeleteGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDeleteGroup.Location = New System.Drawing.Point(134, 335)
        Me.BtnDeleteGroup.Name = "BtnDeleteGroup"
        Me.BtnDeleteGroup.Size = New System.Drawing.Size(75, 23)
        Me.BtnDeleteGroup.TabIndex = 2
        Me.BtnDeleteGroup.Text = "Delete"
        Me.BtnDeleteGroup.UseVisualStyleBackColor = True
        '
        'BtnAddGroup
        '
        Me.BtnAddGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddGroup.Location = New System.Drawing.Point(21, 335)
        Me.BtnAddGroup.Name = "BtnAddGroup"
        Me.BtnAddGroup.Size = New System.Drawing.Size(75, 23)
        Me.BtnAddGroup.TabIndex = 1
        Me.BtnAddGroup.Text = "Add"
        Me.BtnAddGroup.UseVisualStyleBackColor = True
        '
        'LstGroup
        '
        Me.LstGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LstGroup.FormattingEnabled = True
        Me.LstGroup.ItemHeight = 14
        Me.LstGroup.Location = New System.Drawing.Point(3, 18)
        Me.LstGroup.Name = "LstGroup"
        Me.LstGroup.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LstGroup.Size = New System.Drawing.Size(244, 312)
        Me.LstGroup.Sorted = True
        Me.LstGroup.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(513, 370)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnDeleteCont)
        Me.GroupBox2.Controls.Add(Me.BtnAddCont)
        Me.GroupBox2.Controls.Add(Me.Lstcont)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(259, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(251, 364)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selected Contacts"
        '
        'BtnDeleteCont
        '
        Me.BtnDeleteCont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDeleteCont.Location = New System.Drawing.Point(134, 335)
        Me.BtnDeleteCont.Name = "BtnDeleteCont"
        Me.BtnDeleteCont.Size = New System.Drawing.Size(75, 23)
        Me.BtnDeleteCont.TabIndex = 2
        Me.BtnDeleteCont.Text = "Delete"
        Me.BtnDeleteCont.UseVisualStyleBackColor = True
        '
        'BtnAddCont
        '
        Me.BtnAddCont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddCont.Location = New System.Drawing.Point(21, 335)
        Me.BtnAddCont.Name = "BtnAddCont"
        Me.BtnAddCont.Size = New System.Drawing.Size(75, 23)
        Me.BtnAddCont.TabIndex = 1
        Me.BtnAddCont.Text = "Add"
        Me.BtnAddCont.UseVisualStyleBackColor = True
        '
        'Lstcont
        '
        Me.Lstcont.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lstcont.FormattingEnabled = True
        Me.Lstcont.ItemHeight = 14
        Me.Lstcont.Location = New System.Drawing.Point(3, 18)
        Me.Lstcont.Name = "Lstcont"
        Me.Lstcont.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.Lstcont.Size = New System.Drawing.Size(245, 312)
        Me.Lstcont.Sorted = True
        Me.Lstcont.TabIndex = 0
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.Location = New System.Drawing.Point(405, 376)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(96, 23)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'FrmSpecConForEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 407)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSpecConForEmail"
        Me.Text = "Specified Contacts"
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDeleteGroup As System.Windows.Forms.Button
    Friend WithEvents BtnAddGroup As System.Windows.Forms.Button
    Friend WithEvents LstGroup As System.Windows.Forms.ListBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDeleteCont As System.Windows.Forms.Button
    Friend WithEvents BtnAddCont As System.Windows.Forms.Button
    Friend WithEvents Lstcont As System.Windows.Forms.ListBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class
