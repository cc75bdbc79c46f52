<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewSMS
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewSMS))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TBtnSend = New System.Windows.Forms.ToolStripButton()
        Me.TTxtDestNO = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TBtnReplypath = New System.Windows.Forms.ToolStripButton()
        Me.TBtnFalshSMS = New System.Windows.Forms.ToolStripButton()
        Me.TBtnForceUCS2 = New System.Windows.Forms.ToolStripButton()
        Me.TbtnLongSMS = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.TCmbLevel = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.LblCountry = New System.Windows.Forms.Label()
        Me.CmbDestType = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtSenderID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSubject = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtGroup = New System.Windows.Forms.TextBox()
        Me.BtnSelectGroup = New System.Windows.Forms.Button()
        Me.TxtContact = New System.Windows.Forms.TextBox()
        Me.BtnSelectContacts = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblEncoding = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TlblSmsCount = New System.Windows.Forms.ToolStripLabel()
        Me.ToolCut = New System.Windows.Forms.ToolStripButton()
        Me.Toolcopy = New System.Windows.Forms.ToolStripButton()
        Me.ToolPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolUndo = New System.Windows.Forms.ToolStripButton()
        Me.ToolSymbols = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PoundSyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Memo1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Memo2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Memo3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Memo4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Memo5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabSchedule = New System.Windows.Forms.TabControl()
        Me.TabOnetime = New System.Windows.Forms.TabPage()
        Me.DTOnetime = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabWeekly = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DTWeekly = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ChkSunday = New System.Windows.Forms.CheckBox()
        Me.ChkSaturday = New System.Windows.Forms.CheckBox()
        Me.ChkFriday = New System.Windows.Forms.CheckBox()
        Me.ChkThursday = New System.Windows.Forms.CheckBox()
        Me.ChkWednesday = New System.Windows.Forms.CheckBox()
        Me.ChkTuesday = New System.Windows.Forms.CheckBox()
        Me.ChkMonday = New System.Windows.Forms.CheckBox()
        Me.TabMonthly = New System.Windows.Forms.TabPage()
        Me.CmbDayofMon = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DTMonthly = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PelSchedule = New System.Windows.Forms.Panel()
        Me.LblSummary = New System.Windows.Forms.Label()
        Me.RdoMonthly = New System.Windows.Forms.RadioButton()
        Me.RdoWeekly = New System.Windows.Forms.RadioButton()
        Me.RdoOnetime = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtDetail = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabSchedule.SuspendLayout()
        Me.TabOnetime.SuspendLayout()
        Me.TabWeekly.SuspendLayout()
        Me.TabMonthly.SuspendLayout()
        Me.PelSchedule.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtnSend, Me.TTxtDestNO, Me.ToolStripLabel1, Me.TBtnReplypath, Me.TBtnFalshSMS, Me.TBtnForceUCS2, Me.TbtnLongSMS, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.TCmbLevel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(816, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TBtnSend
        '
        Me.TBtnSend.Image = My.Resources.Resources.reply
        Me.TBtnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnSend.Name = "TBtnSend"
        Me.TBtnSend.Size = New System.Drawing.Size(100, 36)
        Me.TBtnSend.Text = "Send Now"
        '
        'TTxtDestNO
        '
        Me.TTxtDestNO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TTxtDestNO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTxtDestNO.HideSelection = False
        Me.TTxtDestNO.MaxLength = 5
        Me.TTxtDestNO.Name = "TTxtDestNO"
        Me.TTxtDestNO.Size = New System.Drawing.Size(50, 39)
        Me.TTxtDestNO.Text = "0"
        Me.TTxtDestNO.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripLabel1.Text = "DestionPort:"
        Me.ToolStripLabel1.Visible = False
        '
        'TBtnReplypath
        '
        Me.TBtnReplypath.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TBtnReplypath.Image = CType(resources.GetObject("TBtnReplypath.Image"), System.Drawing.Image)
        Me.TBtnReplypath.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnReplypath.Name = "TBtnReplypath"
        Me.TBtnReplypath.Size = New System.Drawing.Size(101, 36)
        Me.TBtnReplypath.Text = "Reply Path"
        Me.TBtnReplypath.Visible = False
        '
        'TBtnFalshSMS
        '
        Me.TBtnFalshSMS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TBtnFalshSMS.CheckOnClick = True
        Me.TBtnFalshSMS.Image = My.Resources.Resources.flashsms
        Me.TBtnFalshSMS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnFalshSMS.Name = "TBtnFalshSMS"
        Me.TBtnFalshSMS.Size = New System.Drawing.Size(96, 36)
        Me.TBtnFalshSMS.Text = "Flash SMS"
        Me.TBtnFalshSMS.Visible = False
        '
        'TBtnForceUCS2
        '
        Me.TBtnForceUCS2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TBtnForceUCS2.CheckOnClick = True
        Me.TBtnForceUCS2.Image = My.Resources.Resources.forceucs
        Me.TBtnForceUCS2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnForceUCS2.Name = "TBtnForceUCS2"
        Me.TBtnForceUCS2.Size = New System.Drawing.Size(106, 36)
        Me.TBtnForceUCS2.Text = "Force UCS2"
        Me.TBtnForceUCS2.ToolTipText = "Force UCS2 Encoding"
        Me.TBtnForceUCS2.Visible = False
        '
        'TbtnLongSMS
        '
        Me.TbtnLongSMS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TbtnLongSMS.CheckOnClick = True
        Me.TbtnLongSMS.Image = CType(resources.GetObject("TbtnLongSMS.Image"), System.Drawing.Image)
        Me.TbtnLongSMS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbtnLongSMS.Name = "TbtnLongSMS"
        Me.TbtnLongSMS.Size = New System.Drawing.Size(97, 36)
        Me.TbtnLongSMS.Text = "Long SMS"
        Me.TbtnLongSMS.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(39, 36)
        Me.ToolStripLabel2.Text = "Level:"
        Me.ToolStripLabel2.Visible = False
        '
        'TCmbLevel
        '
        Me.TCmbLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TCmbLevel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TCmbLevel.Items.AddRange(New Object() {"Normal", "Prior"})
        Me.TCmbLevel.Name = "TCmbLevel"
        Me.TCmbLevel.Size = New System.Drawing.Size(80, 39)
        Me.TCmbLevel.ToolTipText = "Normal will append the message to bottom of send list" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Prior will insert the mess" & _
    "age to top of  send list"
        Me.TCmbLevel.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.CmbCountry)
        Me.Panel1.Controls.Add(Me.LblCountry)
        Me.Panel1.Controls.Add(Me.CmbDestType)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.TxtSenderID)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtSubject)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtGroup)
        Me.Panel1.Controls.Add(Me.BtnSelectGroup)
        Me.Panel1.Controls.Add(Me.TxtContact)
        Me.Panel1.Controls.Add(Me.BtnSelectContacts)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(816, 112)
        Me.Panel1.TabIndex = 1
        '
        'CmbCountry
        '
        Me.CmbCountry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCountry.FormattingEnabled = True
        Me.CmbCountry.Location = New System.Drawing.Point(358, 19)
        Me.CmbCountry.Name = "CmbCountry"
        Me.CmbCountry.Size = New System.Drawing.Size(159, 22)
        Me.CmbCountry.TabIndex = 12
        '
        'LblCountry
        '
        Me.LblCountry.AutoSize = True
        Me.LblCountry.Location = New System.Drawing.Point(298, 22)
        Me.LblCountry.Name = "LblCountry"
        Me.LblCountry.Size = New System.Drawing.Size(54, 14)
        Me.LblCountry.TabIndex = 11
        Me.LblCountry.Text = "Country:"
        '
        'CmbDestType
        '
        Me.CmbDestType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbDestType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDestType.FormattingEnabled = True
        Me.CmbDestType.Items.AddRange(New Object() {"phone book", "text or csv file"})
        Me.CmbDestType.Location = New System.Drawing.Point(641, 19)
        Me.CmbDestType.Name = "CmbDestType"
        Me.CmbDestType.Size = New System.Drawing.Size(163, 22)
        Me.CmbDestType.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(552, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 14)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Number from:"
        '
        'TxtSenderID
        '
        Me.TxtSenderID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSenderID.Location = New System.Drawing.Point(124, 19)
        Me.TxtSenderID.MaxLength = 11
        Me.TxtSenderID.Name = "TxtSenderID"
        Me.TxtSenderID.Size = New System.Drawing.Size(126, 22)
        Me.TxtSenderID.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(47, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 14)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Sender ID:"
        '
        'TxtSubject
        '
        Me.TxtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSubject.Location = New System.Drawing.Point(570, 0)
        Me.TxtSubject.MaxLength = 50
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(126, 22)
        Me.TxtSubject.TabIndex = 6
        Me.TxtSubject.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(534, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Subject:"
        Me.Label1.Visible = False
        '
        'TxtGroup
        '
        Me.TxtGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtGroup.Location = New System.Drawing.Point(124, 81)
        Me.TxtGroup.Name = "TxtGroup"
        Me.TxtGroup.Size = New System.Drawing.Size(680, 22)
        Me.TxtGroup.TabIndex = 4
        '
        'BtnSelectGroup
        '
        Me.BtnSelectGroup.FlatAppearance.BorderSize = 0
        Me.BtnSelectGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectGroup.Image = My.Resources.Resources.unread
        Me.BtnSelectGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectGroup.Location = New System.Drawing.Point(14, 80)
        Me.BtnSelectGroup.Name = "BtnSelectGroup"
        Me.BtnSelectGroup.Size = New System.Drawing.Size(104, 23)
        Me.BtnSelectGroup.TabIndex = 3
        Me.BtnSelectGroup.TabStop = False
        Me.BtnSelectGroup.Text = "To groups:"
        Me.BtnSelectGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelectGroup.UseVisualStyleBackColor = True
        '
        'TxtContact
        '
        Me.TxtContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtContact.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtContact.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TxtContact.Location = New System.Drawing.Point(124, 47)
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(680, 22)
        Me.TxtContact.TabIndex = 2
        '
        'BtnSelectContacts
        '
        Me.BtnSelectContacts.FlatAppearance.BorderSize = 0
        Me.BtnSelectContacts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectContacts.Image = My.Resources.Resources.unread
        Me.BtnSelectContacts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectContacts.Location = New System.Drawing.Point(14, 46)
        Me.BtnSelectContacts.Name = "BtnSelectContacts"
        Me.BtnSelectContacts.Size = New System.Drawing.Size(104, 23)
        Me.BtnSelectContacts.TabIndex = 1
        Me.BtnSelectContacts.TabStop = False
        Me.BtnSelectContacts.Text = "To number:"
        Me.BtnSelectContacts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelectContacts.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.LblEncoding)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 151)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(816, 36)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(323, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(241, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Characters:"
        '
        'LblEncoding
        '
        Me.LblEncoding.AutoSize = True
        Me.LblEncoding.Location = New System.Drawing.Point(86, 11)
        Me.LblEncoding.Name = "LblEncoding"
        Me.LblEncoding.Size = New System.Drawing.Size(42, 14)
        Me.LblEncoding.TabIndex = 1
        Me.LblEncoding.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Encoding:"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlblSmsCount, Me.ToolCut, Me.Toolcopy, Me.ToolPaste, Me.ToolDelete, Me.ToolUndo, Me.ToolSymbols, Me.ToolStripDropDownButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 187)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(816, 25)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TlblSmsCount
        '
        Me.TlblSmsCount.AutoSize = False
        Me.TlblSmsCount.Name = "TlblSmsCount"
        Me.TlblSmsCount.Size = New System.Drawing.Size(153, 22)
        Me.TlblSmsCount.Text = "0 character(s)"
        '
        'ToolCut
        '
        Me.ToolCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolCut.Image = My.Resources.Resources.Cut
        Me.ToolCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCut.Name = "ToolCut"
        Me.ToolCut.Size = New System.Drawing.Size(23, 22)
        Me.ToolCut.Text = "ToolStripButton7"
        Me.ToolCut.ToolTipText = "Cut"
        '
        'Toolcopy
        '
        Me.Toolcopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolcopy.Image = My.Resources.Resources.copy
        Me.Toolcopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolcopy.Name = "Toolcopy"
        Me.Toolcopy.Size = New System.Drawing.Size(23, 22)
        Me.Toolcopy.Text = "ToolStripButton8"
        Me.Toolcopy.ToolTipText = "Copy"
        '
        'ToolPaste
        '
        Me.ToolPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPaste.Image = My.Resources.Resources.paste
        Me.ToolPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPaste.Name = "ToolPaste"
        Me.ToolPaste.Size = New System.Drawing.Size(23, 22)
        Me.ToolPaste.Text = "ToolStripButton9"
        Me.ToolPaste.ToolTipText = "Paste"
        '
        'ToolDelete
        '
        Me.ToolDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolDelete.Image = My.Resources.Resources.delete
        Me.ToolDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDelete.Name = "ToolDelete"
        Me.ToolDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolDelete.Text = "delete"
        Me.ToolDelete.ToolTipText = "Delete"
        '
        'ToolUndo
        '
        Me.ToolUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolUndo.Image = My.Resources.Resources.undo
        Me.ToolUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolUndo.Name = "ToolUndo"
        Me.ToolUndo.Size = New System.Drawing.Size(23, 22)
        Me.ToolUndo.Text = "ToolStripButton11"
        Me.ToolUndo.ToolTipText = "Undo"
        '
        'ToolSymbols
        '
        Me.ToolSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PoundSyToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem5, Me.ToolStripMenuItem4})
        Me.ToolSymbols.Image = CType(resources.GetObject("ToolSymbols.Image"), System.Drawing.Image)
        Me.ToolSymbols.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSymbols.Name = "ToolSymbols"
        Me.ToolSymbols.Size = New System.Drawing.Size(64, 22)
        Me.ToolSymbols.Text = "Symbols"
        Me.ToolSymbols.Visible = False
        '
        'PoundSyToolStripMenuItem
        '
        Me.PoundSyToolStripMenuItem.Name = "PoundSyToolStripMenuItem"
        Me.PoundSyToolStripMenuItem.Size = New System.Drawing.Size(81, 22)
        Me.PoundSyToolStripMenuItem.Text = "£"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem2.Text = "¥"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem3.Text = "€"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem6.Text = "¡"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem7.Text = "¿"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem5.Text = "§"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem4.Text = "¤"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NameToolStripMenuItem, Me.PhoneToolStripMenuItem, Me.ToolStripMenuItem1, Me.Memo1ToolStripMenuItem, Me.Memo2ToolStripMenuItem, Me.Memo3ToolStripMenuItem, Me.Memo4ToolStripMenuItem, Me.Memo5ToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripDropDownButton1.Text = "Variables"
        '
        'NameToolStripMenuItem
        '
        Me.NameToolStripMenuItem.Name = "NameToolStripMenuItem"
        Me.NameToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.NameToolStripMenuItem.Text = "<Name>"
        '
        'PhoneToolStripMenuItem
        '
        Me.PhoneToolStripMenuItem.Name = "PhoneToolStripMenuItem"
        Me.PhoneToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.PhoneToolStripMenuItem.Text = "<Phone>"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(129, 6)
        '
        'Memo1ToolStripMenuItem
        '
        Me.Memo1ToolStripMenuItem.Name = "Memo1ToolStripMenuItem"
        Me.Memo1ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Memo1ToolStripMenuItem.Text = "<Memo1>"
        '
        'Memo2ToolStripMenuItem
        '
        Me.Memo2ToolStripMenuItem.Name = "Memo2ToolStripMenuItem"
        Me.Memo2ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Memo2ToolStripMenuItem.Text = "<Memo2>"
        '
        'Memo3ToolStripMenuItem
        '
        Me.Memo3ToolStripMenuItem.Name = "Memo3ToolStripMenuItem"
        Me.Memo3ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Memo3ToolStripMenuItem.Text = "<Memo3>"
        '
        'Memo4ToolStripMenuItem
        '
        Me.Memo4ToolStripMenuItem.Name = "Memo4ToolStripMenuItem"
        Me.Memo4ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Memo4ToolStripMenuItem.Text = "<Memo4>"
        '
        'Memo5ToolStripMenuItem
        '
        Me.Memo5ToolStripMenuItem.Name = "Memo5ToolStripMenuItem"
        Me.Memo5ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Memo5ToolStripMenuItem.Text = "<Memo5>"
        '
        'TabSchedule
        '
        Me.TabSchedule.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabSchedule.Controls.Add(Me.TabOnetime)
        Me.TabSchedule.Controls.Add(Me.TabWeekly)
        Me.TabSchedule.Controls.Add(Me.TabMonthly)
        Me.TabSchedule.Location = New System.Drawing.Point(9, 37)
        Me.TabSchedule.Name = "TabSchedule"
        Me.TabSchedule.SelectedIndex = 0
        Me.TabSchedule.Size = New System.Drawing.Size(443, 97)
        Me.TabSchedule.TabIndex = 5
        '
        'TabOnetime
        '
        Me.TabOnetime.BackColor = System.Drawing.SystemColors.Control
        Me.TabOnetime.Controls.Add(Me.DTOnetime)
        Me.TabOnetime.Controls.Add(Me.Label5)
        Me.TabOnetime.Location = New System.Drawing.Point(4, 4)
        Me.TabOnetime.Name = "TabOnetime"
        Me.TabOnetime.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOnetime.Size = New System.Drawing.Size(435, 70)
        Me.TabOnetime.TabIndex = 0
        Me.TabOnetime.Text = "onetime"
        '
        'DTOnetime
        '
        Me.DTOnetime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTOnetime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTOnetime.Location = New System.Drawing.Point(107, 6)
        Me.DTOnetime.Name = "DTOnetime"
        Me.DTOnetime.Size = New System.Drawing.Size(153, 22)
        Me.DTOnetime.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Send time:"
        '
        'TabWeekly
        '
        Me.TabWeekly.BackColor = System.Drawing.SystemColors.Control
        Me.TabWeekly.Controls.Add(Me.Label6)
        Me.TabWeekly.Controls.Add(Me.DTWeekly)
        Me.TabWeekly.Controls.Add(Me.Label7)
        Me.TabWeekly.Controls.Add(Me.ChkSunday)
        Me.TabWeekly.Controls.Add(Me.ChkSaturday)
        Me.TabWeekly.Controls.Add(Me.ChkFriday)
        Me.TabWeekly.Controls.Add(Me.ChkThursday)
        Me.TabWeekly.Controls.Add(Me.ChkWednesday)
        Me.TabWeekly.Controls.Add(Me.ChkTuesday)
        Me.TabWeekly.Controls.Add(Me.ChkMonday)
        Me.TabWeekly.Location = New System.Drawing.Point(4, 4)
        Me.TabWeekly.Name = "TabWeekly"
        Me.TabWeekly.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWeekly.Size = New System.Drawing.Size(435, 70)
        Me.TabWeekly.TabIndex = 1
        Me.TabWeekly.Text = "weekly"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 14)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Days:"
        '
        'DTWeekly
        '
        Me.DTWeekly.CustomFormat = "HH:mm"
        Me.DTWeekly.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTWeekly.Location = New System.Drawing.Point(107, 6)
        Me.DTWeekly.Name = "DTWeekly"
        Me.DTWeekly.ShowUpDown = True
        Me.DTWeekly.Size = New System.Drawing.Size(117, 22)
        Me.DTWeekly.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 14)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Send time:"
        '
        'ChkSunday
        '
        Me.ChkSunday.AutoSize = True
        Me.ChkSunday.Checked = True
        Me.ChkSunday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSunday.Location = New System.Drawing.Point(62, 46)
        Me.ChkSunday.Name = "ChkSunday"
        Me.ChkSunday.Size = New System.Drawing.Size(42, 16)
        Me.ChkSunday.TabIndex = 6
        Me.ChkSunday.Text = "Sun"
        Me.ChkSunday.UseVisualStyleBackColor = True
        '
        'ChkSaturday
        '
        Me.ChkSaturday.AutoSize = True
        Me.ChkSaturday.Checked = True
        Me.ChkSaturday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSaturday.Location = New System.Drawing.Point(386, 46)
        Me.ChkSaturday.Name = "ChkSaturday"
        Me.ChkSaturday.Size = New System.Drawing.Size(42, 16)
        Me.ChkSaturday.TabIndex = 5
        Me.ChkSaturday.Text = "Sat"
        Me.ChkSaturday.UseVisualStyleBackColor = True
        '
        'ChkFriday
        '
        Me.ChkFriday.AutoSize = True
        Me.ChkFriday.Checked = True
        Me.ChkFriday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFriday.Location = New System.Drawing.Point(341, 46)
        Me.ChkFriday.Name = "ChkFriday"
        Me.ChkFriday.Size = New System.Drawing.Size(42, 16)
        Me.ChkFriday.TabIndex = 4
        Me.ChkFriday.Text = "Fri"
        Me.ChkFriday.UseVisualStyleBackColor = True
        '
        'ChkThursday
        '
        Me.ChkThursday.AutoSize = True
        Me.ChkThursday.Checked = True
        Me.ChkThursday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkThursday.Location = New System.Drawing.Point(286, 46)
        Me.ChkThursday.Name = "ChkThursday"
        Me.ChkThursday.Size = New System.Drawing.Size(42, 16)
        Me.ChkThursday.TabIndex = 3
        Me.ChkThursday.Text = "Thu"
        Me.ChkThursday.UseVisualStyleBackColor = True
        '
        'ChkWednesday
        '
        Me.ChkWednesday.AutoSize = True
        Me.ChkWednesday.Checked = True
        Me.ChkWednesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWednesday.Location = New System.Drawing.Point(227, 46)
        Me.ChkWednesday.Name = "ChkWednesday"
        Me.ChkWednesday.Size = New System.Drawing.Size(42, 16)
        Me.ChkWednesday.TabIndex = 2
        Me.ChkWednesday.Text = "Wed"
        Me.ChkWednesday.UseVisualStyleBackColor = True
        '
        'ChkTuesday
        '
        Me.ChkTuesday.AutoSize = True
        Me.ChkTuesday.Checked = True
        Me.ChkTuesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTuesday.Location = New System.Drawing.Point(172, 46)
        Me.ChkTuesday.Name = "ChkTuesday"
        Me.ChkTuesday.Size = New System.Drawing.Size(42, 16)
        Me.ChkTuesday.TabIndex = 1
        Me.ChkTuesday.Text = "Tue"
        Me.ChkTuesday.UseVisualStyleBackColor = True
        '
        'ChkMonday
        '
        Me.ChkMonday.AutoSize = True
        Me.ChkMonday.Checked = True
        Me.ChkMonday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMonday.Location = New System.Drawing.Point(116, 46)
        Me.ChkMonday.Name = "ChkMonday"
        Me.ChkMonday.Size = New System.Drawing.Size(42, 16)
        Me.ChkMonday.TabIndex = 0
        Me.ChkMonday.Text = "Mon"
        Me.ChkMonday.UseVisualStyleBackColor = True
        '
        'TabMonthly
        '
        Me.TabMonthly.BackColor = System.Drawing.SystemColors.Control
        Me.TabMonthly.Controls.Add(Me.CmbDayofMon)
        Me.TabMonthly.Controls.Add(Me.Label10)
        Me.TabMonthly.Controls.Add(Me.DTMonthly)
        Me.TabMonthly.Controls.Add(Me.Label9)
        Me.TabMonthly.Location = New System.Drawing.Point(4, 4)
        Me.TabMonthly.Name = "TabMonthly"
        Me.TabMonthly.Size = New System.Drawing.Size(435, 70)
        Me.TabMonthly.TabIndex = 2
        Me.TabMonthly.Text = "Monthly"
        '
        'CmbDayofMon
        '
        Me.CmbDayofMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDayofMon.FormattingEnabled = True
        Me.CmbDayofMon.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.CmbDayofMon.Location = New System.Drawing.Point(107, 38)
        Me.CmbDayofMon.Name = "CmbDayofMon"
        Me.CmbDayofMon.Size = New System.Drawing.Size(117, 22)
        Me.CmbDayofMon.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 14)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Send Day:"
        '
        'DTMonthly
        '
        Me.DTMonthly.CustomFormat = "HH:mm"
        Me.DTMonthly.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTMonthly.Location = New System.Drawing.Point(107, 6)
        Me.DTMonthly.Name = "DTMonthly"
        Me.DTMonthly.ShowUpDown = True
        Me.DTMonthly.Size = New System.Drawing.Size(117, 22)
        Me.DTMonthly.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 14)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Send time:"
        '
        'PelSchedule
        '
        Me.PelSchedule.BackColor = System.Drawing.SystemColors.Control
        Me.PelSchedule.Controls.Add(Me.LblSummary)
        Me.PelSchedule.Controls.Add(Me.RdoMonthly)
        Me.PelSchedule.Controls.Add(Me.RdoWeekly)
        Me.PelSchedule.Controls.Add(Me.RdoOnetime)
        Me.PelSchedule.Controls.Add(Me.Label8)
        Me.PelSchedule.Controls.Add(Me.TabSchedule)
        Me.PelSchedule.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PelSchedule.Location = New System.Drawing.Point(0, 325)
        Me.PelSchedule.Name = "PelSchedule"
        Me.PelSchedule.Size = New System.Drawing.Size(816, 133)
        Me.PelSchedule.TabIndex = 6
        Me.PelSchedule.Visible = False
        '
        'LblSummary
        '
        Me.LblSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSummary.Location = New System.Drawing.Point(458, 37)
        Me.LblSummary.Name = "LblSummary"
        Me.LblSummary.Size = New System.Drawing.Size(302, 74)
        Me.LblSummary.TabIndex = 10
        '
        'RdoMonthly
        '
        Me.RdoMonthly.AutoSize = True
        Me.RdoMonthly.Location = New System.Drawing.Point(284, 15)
        Me.RdoMonthly.Name = "RdoMonthly"
        Me.RdoMonthly.Size = New System.Drawing.Size(68, 18)
        Me.RdoMonthly.TabIndex = 9
        Me.RdoMonthly.Text = "Monthly"
        Me.RdoMonthly.UseVisualStyleBackColor = True
        '
        'RdoWeekly
        '
        Me.RdoWeekly.AutoSize = True
        Me.RdoWeekly.Location = New System.Drawing.Point(168, 15)
        Me.RdoWeekly.Name = "RdoWeekly"
        Me.RdoWeekly.Size = New System.Drawing.Size(65, 18)
        Me.RdoWeekly.TabIndex = 8
        Me.RdoWeekly.Text = "Weekly"
        Me.RdoWeekly.UseVisualStyleBackColor = True
        '
        'RdoOnetime
        '
        Me.RdoOnetime.AutoSize = True
        Me.RdoOnetime.Checked = True
        Me.RdoOnetime.Location = New System.Drawing.Point(39, 15)
        Me.RdoOnetime.Name = "RdoOnetime"
        Me.RdoOnetime.Size = New System.Drawing.Size(76, 18)
        Me.RdoOnetime.TabIndex = 7
        Me.RdoOnetime.TabStop = True
        Me.RdoOnetime.Text = "One time"
        Me.RdoOnetime.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(456, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 14)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Summary:"
        '
        'TxtDetail
        '
        Me.TxtDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDetail.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDetail.Location = New System.Drawing.Point(0, 212)
        Me.TxtDetail.MaxLength = 1000
        Me.TxtDetail.Multiline = True
        Me.TxtDetail.Name = "TxtDetail"
        Me.TxtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDetail.Size = New System.Drawing.Size(816, 113)
        Me.TxtDetail.TabIndex = 7
        '
        'FrmNewSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 458)
        Me.Controls.Add(Me.TxtDetail)
        Me.Controls.Add(Me.PelSchedule)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmNewSMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Message"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabSchedule.ResumeLayout(False)
        Me.TabOnetime.ResumeLayout(False)
        Me.TabOnetime.PerformLayout()
        Me.TabWeekly.ResumeLayout(False)
        Me.TabWeekly.PerformLayout()
        Me.TabMonthly.ResumeLayout(False)
        Me.TabMonthly.PerformLayout()
        Me.PelSchedule.ResumeLayout(False)
        Me.PelSchedule.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TBtnSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBtnFalshSMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbtnLongSMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBtnForceUCS2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBtnReplypath As System.Windows.Forms.ToolStripButton
    Friend WithEvents TTxtDestNO As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtGroup As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelectGroup As System.Windows.Forms.Button
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelectContacts As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblEncoding As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolcopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSymbols As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PoundSyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Memo1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Memo2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Memo3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Memo4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Memo5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TCmbLevel As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TlblSmsCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TabSchedule As System.Windows.Forms.TabControl
    Friend WithEvents TabOnetime As System.Windows.Forms.TabPage
    Friend WithEvents DTOnetime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabWeekly As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DTWeekly As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ChkSunday As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFriday As System.Windows.Forms.CheckBox
    Friend WithEvents ChkThursday As System.Windows.Forms.CheckBox
    Friend WithEvents ChkWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMonday As System.Windows.Forms.CheckBox
    Friend WithEvents PelSchedule As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtDetail As System.Windows.Forms.TextBox
    Friend WithEvents TabMonthly As System.Windows.Forms.TabPage
    Friend WithEvents RdoMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents RdoWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents RdoOnetime As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DTMonthly As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblSummary As System.Windows.Forms.Label
    Friend WithEvents CmbDayofMon As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSenderID As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbDestType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents LblCountry As System.Windows.Forms.Label
End Class
