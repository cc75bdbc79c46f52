Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Inbox")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sent")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Draft")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schedule")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Auto Reply")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Outbox")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Local Folder", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode7})
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TLblLastRec = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TLblLastRecSpacer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TLblLastSend = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TLblRegister = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PelRight = New System.Windows.Forms.Panel()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.PelRightBottom = New System.Windows.Forms.Panel()
        Me.Txtdetail = New System.Windows.Forms.TextBox()
        Me.PelSMSPars = New System.Windows.Forms.Panel()
        Me.Lbloiptions = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lblsubject = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lblcharacter = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblFrom = New System.Windows.Forms.Label()
        Me.LblFromCaption = New System.Windows.Forms.Label()
        Me.PelrightTop = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabInbox = New System.Windows.Forms.TabPage()
        Me.DGridInbox = New System.Windows.Forms.DataGridView()
        Me.image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.read = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.encoding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.inFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.indate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InComport = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConMInbox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TM_In_Forward = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_In_Reply = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_In_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_In_SelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TBtn_In_Forwards = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_In_Reply = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_In_Delete = New System.Windows.Forms.ToolStripButton()
        Me.Lblinbox = New System.Windows.Forms.Label()
        Me.TabOutbox = New System.Windows.Forms.TabPage()
        Me.DGridOutbox = New System.Windows.Forms.DataGridView()
        Me.OutID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutCreateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outoption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMOutbox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TM_Out_Forward = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Out_Resend = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Out_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_Out_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TBtn_Out_Forwards = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_Out_Resent = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_Out_Delete = New System.Windows.Forms.ToolStripButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabSentbox = New System.Windows.Forms.TabPage()
        Me.DGridSent = New System.Windows.Forms.DataGridView()
        Me.sendID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentOption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMSent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TM_Sent_Forward = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Sent_Resend = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Sent_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_Sent_Selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.TBtn_Sent_Forward = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_Sent_Resent = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_Sent_Delete = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabDraft = New System.Windows.Forms.TabPage()
        Me.DGridDraft = New System.Windows.Forms.DataGridView()
        Me.DraftID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DraftToGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrafttoContact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DraftSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DraftMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DraftCreatetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DraftOption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMDraft = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TM_Draft_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Draft_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_Draft_Selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.TBtn_Draft_Edit = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_Draft_Delete = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabSchedule = New System.Windows.Forms.TabPage()
        Me.DGridSchedule = New System.Windows.Forms.DataGridView()
        Me.SchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchToGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchToContact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchCreatetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchLastSendTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchOption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchSummary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchSettingStr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMSchedule = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TM_Sch_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Sch_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Sch_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_Sch_Selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.TBtn_Sch_Edit = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_Sch_Delete = New System.Windows.Forms.ToolStripButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabAutoReply = New System.Windows.Forms.TabPage()
        Me.DGridAutoreply = New System.Windows.Forms.DataGridView()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.AutoreplyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DbDataSet = New SMSDeliverer.dbDataSet()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.TBtn_AutoRelyEnable = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolTxtARSendID = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.PelLeft = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PelContacts = New System.Windows.Forms.Panel()
        Me.TreePhones = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnCloseContacts = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PelFolder = New System.Windows.Forms.Panel()
        Me.Treefolder = New System.Windows.Forms.TreeView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnCloseFloder = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComposeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComposeScheduleSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedPhonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_Inbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Outbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Sent = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Draft = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Schedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_AutoReply = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.TM_Phone = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TM_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnLineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandLineManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TBtnStart = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBtncompose = New System.Windows.Forms.ToolStripSplitButton()
        Me.TM_ComposeSchedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.TBtnAddress = New System.Windows.Forms.ToolStripButton()
        Me.TBtnPhoneInfo = New System.Windows.Forms.ToolStripButton()
        Me.TBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TbtnReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBtnOption = New System.Windows.Forms.ToolStripButton()
        Me.TLblBalance = New System.Windows.Forms.ToolStripLabel()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.AutoreplyTableAdapter = New SMSDeliverer.dbDataSetTableAdapters.AutoreplyTableAdapter()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.PelRight.SuspendLayout()
        Me.PelRightBottom.SuspendLayout()
        Me.PelSMSPars.SuspendLayout()
        Me.PelrightTop.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInbox.SuspendLayout()
        CType(Me.DGridInbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConMInbox.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabOutbox.SuspendLayout()
        CType(Me.DGridOutbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMOutbox.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabSentbox.SuspendLayout()
        CType(Me.DGridSent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMSent.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TabDraft.SuspendLayout()
        CType(Me.DGridDraft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMDraft.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TabSchedule.SuspendLayout()
        CType(Me.DGridSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMSchedule.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.TabAutoReply.SuspendLayout()
        CType(Me.DGridAutoreply, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.AutoreplyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PelLeft.SuspendLayout()
        Me.PelContacts.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PelFolder.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PelRight)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Splitter2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PelLeft)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1053, 384)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1053, 485)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.TLblLastRec, Me.TLblLastRecSpacer, Me.ToolStripStatusLabel4, Me.TLblLastSend, Me.TLblRegister})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1053, 22)
        Me.StatusStrip1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabel1.Text = "Last receive:"
        '
        'TLblLastRec
        '
        Me.TLblLastRec.AutoSize = False
        Me.TLblLastRec.Name = "TLblLastRec"
        Me.TLblLastRec.Size = New System.Drawing.Size(200, 17)
        Me.TLblLastRec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TLblLastRecSpacer
        '
        Me.TLblLastRecSpacer.AutoSize = False
        Me.TLblLastRecSpacer.Name = "TLblLastRecSpacer"
        Me.TLblLastRecSpacer.Size = New System.Drawing.Size(126, 17)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(63, 17)
        Me.ToolStripStatusLabel4.Text = "Last send:"
        '
        'TLblLastSend
        '
        Me.TLblLastSend.AutoSize = False
        Me.TLblLastSend.Name = "TLblLastSend"
        Me.TLblLastSend.Size = New System.Drawing.Size(200, 17)
        Me.TLblLastSend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TLblRegister
        '
        Me.TLblRegister.AutoSize = False
        Me.TLblRegister.Name = "TLblRegister"
        Me.TLblRegister.Size = New System.Drawing.Size(373, 17)
        Me.TLblRegister.Spring = True
        Me.TLblRegister.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PelRight
        '
        Me.PelRight.BackColor = System.Drawing.SystemColors.Window
        Me.PelRight.Controls.Add(Me.Splitter3)
        Me.PelRight.Controls.Add(Me.PelRightBottom)
        Me.PelRight.Controls.Add(Me.PelrightTop)
        Me.PelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PelRight.Location = New System.Drawing.Point(233, 0)
        Me.PelRight.Name = "PelRight"
        Me.PelRight.Size = New System.Drawing.Size(820, 384)
        Me.PelRight.TabIndex = 3
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.LightBlue
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter3.Location = New System.Drawing.Point(0, 197)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(820, 3)
        Me.Splitter3.TabIndex = 7
        Me.Splitter3.TabStop = False
        '
        'PelRightBottom
        '
        Me.PelRightBottom.Controls.Add(Me.Txtdetail)
        Me.PelRightBottom.Controls.Add(Me.PelSMSPars)
        Me.PelRightBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PelRightBottom.Location = New System.Drawing.Point(0, 200)
        Me.PelRightBottom.Name = "PelRightBottom"
        Me.PelRightBottom.Size = New System.Drawing.Size(820, 184)
        Me.PelRightBottom.TabIndex = 6
        '
        'Txtdetail
        '
        Me.Txtdetail.BackColor = System.Drawing.SystemColors.Control
        Me.Txtdetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txtdetail.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtdetail.Location = New System.Drawing.Point(0, 34)
        Me.Txtdetail.Multiline = True
        Me.Txtdetail.Name = "Txtdetail"
        Me.Txtdetail.ReadOnly = True
        Me.Txtdetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txtdetail.Size = New System.Drawing.Size(820, 147)
        Me.Txtdetail.TabIndex = 1
        '
        'PelSMSPars
        '
        Me.PelSMSPars.BackColor = System.Drawing.SystemColors.Control
        Me.PelSMSPars.Controls.Add(Me.Lbloiptions)
        Me.PelSMSPars.Controls.Add(Me.Label12)
        Me.PelSMSPars.Controls.Add(Me.Lblsubject)
        Me.PelSMSPars.Controls.Add(Me.Label10)
        Me.PelSMSPars.Controls.Add(Me.Lblcharacter)
        Me.PelSMSPars.Controls.Add(Me.Label8)
        Me.PelSMSPars.Controls.Add(Me.LblFrom)
        Me.PelSMSPars.Controls.Add(Me.LblFromCaption)
        Me.PelSMSPars.Dock = System.Windows.Forms.DockStyle.Top
        Me.PelSMSPars.ForeColor = System.Drawing.SystemColors.Control
        Me.PelSMSPars.Location = New System.Drawing.Point(0, 0)
        Me.PelSMSPars.Name = "PelSMSPars"
        Me.PelSMSPars.Size = New System.Drawing.Size(820, 34)
        Me.PelSMSPars.TabIndex = 0
        '
        'Lbloiptions
        '
        Me.Lbloiptions.AutoSize = True
        Me.Lbloiptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbloiptions.Location = New System.Drawing.Point(614, 9)
        Me.Lbloiptions.Name = "Lbloiptions"
        Me.Lbloiptions.Size = New System.Drawing.Size(0, 14)
        Me.Lbloiptions.TabIndex = 9
        Me.Lbloiptions.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(551, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 14)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Options:"
        Me.Label12.Visible = False
        '
        'Lblsubject
        '
        Me.Lblsubject.AutoSize = True
        Me.Lblsubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblsubject.Location = New System.Drawing.Point(532, 9)
        Me.Lblsubject.Name = "Lblsubject"
        Me.Lblsubject.Size = New System.Drawing.Size(0, 14)
        Me.Lblsubject.TabIndex = 7
        Me.Lblsubject.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(473, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 14)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Subject:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'Lblcharacter
        '
        Me.Lblcharacter.AutoSize = True
        Me.Lblcharacter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblcharacter.Location = New System.Drawing.Point(333, 9)
        Me.Lblcharacter.Name = "Lblcharacter"
        Me.Lblcharacter.Size = New System.Drawing.Size(0, 14)
        Me.Lblcharacter.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(252, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 14)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Characters:"
        '
        'LblFrom
        '
        Me.LblFrom.AutoEllipsis = True
        Me.LblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFrom.Location = New System.Drawing.Point(66, 10)
        Me.LblFrom.Name = "LblFrom"
        Me.LblFrom.Size = New System.Drawing.Size(180, 14)
        Me.LblFrom.TabIndex = 1
        '
        'LblFromCaption
        '
        Me.LblFromCaption.AutoSize = True
        Me.LblFromCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFromCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFromCaption.Location = New System.Drawing.Point(21, 10)
        Me.LblFromCaption.Name = "LblFromCaption"
        Me.LblFromCaption.Size = New System.Drawing.Size(41, 14)
        Me.LblFromCaption.TabIndex = 0
        Me.LblFromCaption.Text = "From:"
        Me.LblFromCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PelrightTop
        '
        Me.PelrightTop.BackColor = System.Drawing.SystemColors.Window
        Me.PelrightTop.Controls.Add(Me.TabControl1)
        Me.PelrightTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PelrightTop.Location = New System.Drawing.Point(0, 0)
        Me.PelrightTop.Name = "PelrightTop"
        Me.PelrightTop.Size = New System.Drawing.Size(820, 384)
        Me.PelrightTop.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabInbox)
        Me.TabControl1.Controls.Add(Me.TabOutbox)
        Me.TabControl1.Controls.Add(Me.TabSentbox)
        Me.TabControl1.Controls.Add(Me.TabDraft)
        Me.TabControl1.Controls.Add(Me.TabSchedule)
        Me.TabControl1.Controls.Add(Me.TabAutoReply)
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 1)
        Me.TabControl1.Location = New System.Drawing.Point(-3, -5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(826, 206)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 2
        '
        'TabInbox
        '
        Me.TabInbox.Controls.Add(Me.DGridInbox)
        Me.TabInbox.Controls.Add(Me.ToolStrip2)
        Me.TabInbox.Controls.Add(Me.Lblinbox)
        Me.TabInbox.Location = New System.Drawing.Point(4, 5)
        Me.TabInbox.Margin = New System.Windows.Forms.Padding(0)
        Me.TabInbox.Name = "TabInbox"
        Me.TabInbox.Size = New System.Drawing.Size(818, 197)
        Me.TabInbox.TabIndex = 0
        Me.TabInbox.UseVisualStyleBackColor = True
        '
        'DGridInbox
        '
        Me.DGridInbox.AllowUserToAddRows = False
        Me.DGridInbox.AllowUserToDeleteRows = False
        Me.DGridInbox.AllowUserToResizeColumns = False
        Me.DGridInbox.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightBlue
        Me.DGridInbox.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DGridInbox.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridInbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridInbox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridInbox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.image, Me.read, Me.encoding, Me.inFrom, Me.InMessage, Me.indate, Me.InComport, Me.InID})
        Me.DGridInbox.ContextMenuStrip = Me.ConMInbox
        Me.DGridInbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridInbox.GridColor = System.Drawing.SystemColors.Control
        Me.DGridInbox.Location = New System.Drawing.Point(0, 75)
        Me.DGridInbox.Name = "DGridInbox"
        Me.DGridInbox.ReadOnly = True
        Me.DGridInbox.RowTemplate.Height = 23
        Me.DGridInbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridInbox.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridInbox.Size = New System.Drawing.Size(818, 122)
        Me.DGridInbox.TabIndex = 8
        '
        'image
        '
        Me.image.HeaderText = ""
        Me.image.Name = "image"
        Me.image.ReadOnly = True
        Me.image.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.image.Width = 32
        '
        'read
        '
        Me.read.HeaderText = "read"
        Me.read.Name = "read"
        Me.read.ReadOnly = True
        Me.read.Visible = False
        '
        'encoding
        '
        Me.encoding.HeaderText = "encoding"
        Me.encoding.Name = "encoding"
        Me.encoding.ReadOnly = True
        Me.encoding.Visible = False
        '
        'inFrom
        '
        Me.inFrom.HeaderText = "From"
        Me.inFrom.Name = "inFrom"
        Me.inFrom.ReadOnly = True
        Me.inFrom.Width = 150
        '
        'InMessage
        '
        Me.InMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.InMessage.HeaderText = "Message"
        Me.InMessage.Name = "InMessage"
        Me.InMessage.ReadOnly = True
        '
        'indate
        '
        Me.indate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.indate.HeaderText = "Date Received"
        Me.indate.Name = "indate"
        Me.indate.ReadOnly = True
        Me.indate.Width = 150
        '
        'InComport
        '
        Me.InComport.HeaderText = "COM/Phone"
        Me.InComport.Name = "InComport"
        Me.InComport.ReadOnly = True
        '
        'InID
        '
        Me.InID.HeaderText = "id"
        Me.InID.Name = "InID"
        Me.InID.ReadOnly = True
        Me.InID.Visible = False
        '
        'ConMInbox
        '
        Me.ConMInbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConMInbox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_In_Forward, Me.TM_In_Reply, Me.TM_In_Delete, Me.ToolStripMenuItem2, Me.TM_In_SelAll})
        Me.ConMInbox.Name = "ConMInbox"
        Me.ConMInbox.Size = New System.Drawing.Size(125, 98)
        '
        'TM_In_Forward
        '
        Me.TM_In_Forward.Name = "TM_In_Forward"
        Me.TM_In_Forward.Size = New System.Drawing.Size(124, 22)
        Me.TM_In_Forward.Text = "&Forwards"
        '
        'TM_In_Reply
        '
        Me.TM_In_Reply.Name = "TM_In_Reply"
        Me.TM_In_Reply.Size = New System.Drawing.Size(124, 22)
        Me.TM_In_Reply.Text = "&Reply"
        '
        'TM_In_Delete
        '
        Me.TM_In_Delete.Name = "TM_In_Delete"
        Me.TM_In_Delete.Size = New System.Drawing.Size(124, 22)
        Me.TM_In_Delete.Text = "D&elete"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(121, 6)
        '
        'TM_In_SelAll
        '
        Me.TM_In_SelAll.Name = "TM_In_SelAll"
        Me.TM_In_SelAll.Size = New System.Drawing.Size(124, 22)
        Me.TM_In_SelAll.Text = "Select All"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtn_In_Forwards, Me.TBtn_In_Reply, Me.TBtn_In_Delete})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 36)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(818, 39)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TBtn_In_Forwards
        '
        Me.TBtn_In_Forwards.Image = My.Resources.Resources.forwards
        Me.TBtn_In_Forwards.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_In_Forwards.Name = "TBtn_In_Forwards"
        Me.TBtn_In_Forwards.Size = New System.Drawing.Size(92, 36)
        Me.TBtn_In_Forwards.Text = "Forwards"
        '
        'TBtn_In_Reply
        '
        Me.TBtn_In_Reply.Image = My.Resources.Resources.reply
        Me.TBtn_In_Reply.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_In_Reply.Name = "TBtn_In_Reply"
        Me.TBtn_In_Reply.Size = New System.Drawing.Size(72, 36)
        Me.TBtn_In_Reply.Text = "Reply"
        '
        'TBtn_In_Delete
        '
        Me.TBtn_In_Delete.Image = My.Resources.Resources.delete
        Me.TBtn_In_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_In_Delete.Name = "TBtn_In_Delete"
        Me.TBtn_In_Delete.Size = New System.Drawing.Size(79, 36)
        Me.TBtn_In_Delete.Text = "Delete"
        '
        'Lblinbox
        '
        Me.Lblinbox.BackColor = System.Drawing.Color.PowderBlue
        Me.Lblinbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lblinbox.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblinbox.Location = New System.Drawing.Point(0, 0)
        Me.Lblinbox.Name = "Lblinbox"
        Me.Lblinbox.Size = New System.Drawing.Size(818, 36)
        Me.Lblinbox.TabIndex = 5
        Me.Lblinbox.Text = "Inbox"
        Me.Lblinbox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabOutbox
        '
        Me.TabOutbox.Controls.Add(Me.DGridOutbox)
        Me.TabOutbox.Controls.Add(Me.ToolStrip3)
        Me.TabOutbox.Controls.Add(Me.Label5)
        Me.TabOutbox.Location = New System.Drawing.Point(4, 5)
        Me.TabOutbox.Margin = New System.Windows.Forms.Padding(0)
        Me.TabOutbox.Name = "TabOutbox"
        Me.TabOutbox.Size = New System.Drawing.Size(818, 197)
        Me.TabOutbox.TabIndex = 1
        Me.TabOutbox.UseVisualStyleBackColor = True
        '
        'DGridOutbox
        '
        Me.DGridOutbox.AllowUserToAddRows = False
        Me.DGridOutbox.AllowUserToDeleteRows = False
        Me.DGridOutbox.AllowUserToResizeColumns = False
        Me.DGridOutbox.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.LightBlue
        Me.DGridOutbox.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGridOutbox.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridOutbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridOutbox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridOutbox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OutID, Me.OutFrom, Me.OutSubject, Me.OutMessage, Me.OutCreateTime, Me.OutStatus, Me.outoption})
        Me.DGridOutbox.ContextMenuStrip = Me.CMOutbox
        Me.DGridOutbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridOutbox.GridColor = System.Drawing.SystemColors.Control
        Me.DGridOutbox.Location = New System.Drawing.Point(0, 75)
        Me.DGridOutbox.Name = "DGridOutbox"
        Me.DGridOutbox.ReadOnly = True
        Me.DGridOutbox.RowTemplate.Height = 23
        Me.DGridOutbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridOutbox.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridOutbox.Size = New System.Drawing.Size(818, 122)
        Me.DGridOutbox.TabIndex = 9
        '
        'OutID
        '
        Me.OutID.HeaderText = "ID"
        Me.OutID.Name = "OutID"
        Me.OutID.ReadOnly = True
        Me.OutID.Visible = False
        '
        'OutFrom
        '
        Me.OutFrom.HeaderText = "To"
        Me.OutFrom.Name = "OutFrom"
        Me.OutFrom.ReadOnly = True
        Me.OutFrom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutFrom.Width = 150
        '
        'OutSubject
        '
        Me.OutSubject.HeaderText = "Subject"
        Me.OutSubject.Name = "OutSubject"
        Me.OutSubject.ReadOnly = True
        Me.OutSubject.Visible = False
        '
        'OutMessage
        '
        Me.OutMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.OutMessage.HeaderText = "Message"
        Me.OutMessage.Name = "OutMessage"
        Me.OutMessage.ReadOnly = True
        Me.OutMessage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OutCreateTime
        '
        Me.OutCreateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OutCreateTime.HeaderText = "Create Time"
        Me.OutCreateTime.Name = "OutCreateTime"
        Me.OutCreateTime.ReadOnly = True
        Me.OutCreateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutCreateTime.Width = 150
        '
        'OutStatus
        '
        Me.OutStatus.HeaderText = "Status"
        Me.OutStatus.Name = "OutStatus"
        Me.OutStatus.ReadOnly = True
        Me.OutStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutStatus.Width = 200
        '
        'outoption
        '
        Me.outoption.HeaderText = "option"
        Me.outoption.Name = "outoption"
        Me.outoption.ReadOnly = True
        Me.outoption.Visible = False
        '
        'CMOutbox
        '
        Me.CMOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMOutbox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_Out_Forward, Me.TM_Out_Resend, Me.TM_Out_Delete, Me.ToolStripSeparator4, Me.TM_Out_SelectAll})
        Me.CMOutbox.Name = "ConMInbox"
        Me.CMOutbox.Size = New System.Drawing.Size(125, 98)
        '
        'TM_Out_Forward
        '
        Me.TM_Out_Forward.Name = "TM_Out_Forward"
        Me.TM_Out_Forward.Size = New System.Drawing.Size(124, 22)
        Me.TM_Out_Forward.Text = "&Forwards"
        '
        'TM_Out_Resend
        '
        Me.TM_Out_Resend.Name = "TM_Out_Resend"
        Me.TM_Out_Resend.Size = New System.Drawing.Size(124, 22)
        Me.TM_Out_Resend.Text = "&Resend"
        '
        'TM_Out_Delete
        '
        Me.TM_Out_Delete.Name = "TM_Out_Delete"
        Me.TM_Out_Delete.Size = New System.Drawing.Size(124, 22)
        Me.TM_Out_Delete.Text = "D&elete"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(121, 6)
        '
        'TM_Out_SelectAll
        '
        Me.TM_Out_SelectAll.Name = "TM_Out_SelectAll"
        Me.TM_Out_SelectAll.Size = New System.Drawing.Size(124, 22)
        Me.TM_Out_SelectAll.Text = "Select All"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtn_Out_Forwards, Me.TBtn_Out_Resent, Me.TBtn_Out_Delete})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 36)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(818, 39)
        Me.ToolStrip3.TabIndex = 7
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TBtn_Out_Forwards
        '
        Me.TBtn_Out_Forwards.Image = My.Resources.Resources.forwards
        Me.TBtn_Out_Forwards.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Out_Forwards.Name = "TBtn_Out_Forwards"
        Me.TBtn_Out_Forwards.Size = New System.Drawing.Size(92, 36)
        Me.TBtn_Out_Forwards.Text = "Forwards"
        '
        'TBtn_Out_Resent
        '
        Me.TBtn_Out_Resent.Image = My.Resources.Resources.resend
        Me.TBtn_Out_Resent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Out_Resent.Name = "TBtn_Out_Resent"
        Me.TBtn_Out_Resent.Size = New System.Drawing.Size(83, 36)
        Me.TBtn_Out_Resent.Text = "Resend"
        '
        'TBtn_Out_Delete
        '
        Me.TBtn_Out_Delete.Image = My.Resources.Resources.delete
        Me.TBtn_Out_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Out_Delete.Name = "TBtn_Out_Delete"
        Me.TBtn_Out_Delete.Size = New System.Drawing.Size(79, 36)
        Me.TBtn_Out_Delete.Text = "Delete"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.PowderBlue
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(818, 36)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Outbox"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabSentbox
        '
        Me.TabSentbox.Controls.Add(Me.DGridSent)
        Me.TabSentbox.Controls.Add(Me.ToolStrip4)
        Me.TabSentbox.Controls.Add(Me.Label7)
        Me.TabSentbox.Location = New System.Drawing.Point(4, 5)
        Me.TabSentbox.Name = "TabSentbox"
        Me.TabSentbox.Size = New System.Drawing.Size(818, 197)
        Me.TabSentbox.TabIndex = 2
        Me.TabSentbox.UseVisualStyleBackColor = True
        '
        'DGridSent
        '
        Me.DGridSent.AllowUserToAddRows = False
        Me.DGridSent.AllowUserToDeleteRows = False
        Me.DGridSent.AllowUserToResizeColumns = False
        Me.DGridSent.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.DGridSent.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGridSent.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridSent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridSent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridSent.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sendID, Me.SentFrom, Me.SentSubject, Me.SentMessage, Me.SentTime, Me.SentStatus, Me.SentOption})
        Me.DGridSent.ContextMenuStrip = Me.CMSent
        Me.DGridSent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridSent.GridColor = System.Drawing.SystemColors.Control
        Me.DGridSent.Location = New System.Drawing.Point(0, 75)
        Me.DGridSent.Name = "DGridSent"
        Me.DGridSent.ReadOnly = True
        Me.DGridSent.RowTemplate.Height = 23
        Me.DGridSent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridSent.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridSent.Size = New System.Drawing.Size(818, 122)
        Me.DGridSent.TabIndex = 13
        '
        'sendID
        '
        Me.sendID.HeaderText = "ID"
        Me.sendID.Name = "sendID"
        Me.sendID.ReadOnly = True
        Me.sendID.Visible = False
        '
        'SentFrom
        '
        Me.SentFrom.HeaderText = "To"
        Me.SentFrom.Name = "SentFrom"
        Me.SentFrom.ReadOnly = True
        Me.SentFrom.Width = 150
        '
        'SentSubject
        '
        Me.SentSubject.HeaderText = "Subject"
        Me.SentSubject.Name = "SentSubject"
        Me.SentSubject.ReadOnly = True
        Me.SentSubject.Visible = False
        '
        'SentMessage
        '
        Me.SentMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SentMessage.HeaderText = "Message"
        Me.SentMessage.Name = "SentMessage"
        Me.SentMessage.ReadOnly = True
        '
        'SentTime
        '
        Me.SentTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SentTime.HeaderText = "Date Sent"
        Me.SentTime.Name = "SentTime"
        Me.SentTime.ReadOnly = True
        Me.SentTime.Width = 150
        '
        'SentStatus
        '
        Me.SentStatus.HeaderText = "Status"
        Me.SentStatus.Name = "SentStatus"
        Me.SentStatus.ReadOnly = True
        Me.SentStatus.Width = 200
        '
        'SentOption
        '
        Me.SentOption.HeaderText = "Option"
        Me.SentOption.Name = "SentOption"
        Me.SentOption.ReadOnly = True
        Me.SentOption.Visible = False
        '
        'CMSent
        '
        Me.CMSent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMSent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_Sent_Forward, Me.TM_Sent_Resend, Me.TM_Sent_Delete, Me.ToolStripSeparator6, Me.TM_Sent_Selectall})
        Me.CMSent.Name = "ConMInbox"
        Me.CMSent.Size = New System.Drawing.Size(125, 98)
        '
        'TM_Sent_Forward
        '
        Me.TM_Sent_Forward.Name = "TM_Sent_Forward"
        Me.TM_Sent_Forward.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sent_Forward.Text = "&Forwards"
        '
        'TM_Sent_Resend
        '
        Me.TM_Sent_Resend.Name = "TM_Sent_Resend"
        Me.TM_Sent_Resend.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sent_Resend.Text = "&Resend"
        '
        'TM_Sent_Delete
        '
        Me.TM_Sent_Delete.Name = "TM_Sent_Delete"
        Me.TM_Sent_Delete.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sent_Delete.Text = "D&elete"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(121, 6)
        '
        'TM_Sent_Selectall
        '
        Me.TM_Sent_Selectall.Name = "TM_Sent_Selectall"
        Me.TM_Sent_Selectall.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sent_Selectall.Text = "Select All"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtn_Sent_Forward, Me.TBtn_Sent_Resent, Me.TBtn_Sent_Delete})
        Me.ToolStrip4.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 36)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(818, 39)
        Me.ToolStrip4.TabIndex = 10
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'TBtn_Sent_Forward
        '
        Me.TBtn_Sent_Forward.Image = My.Resources.Resources.forwards
        Me.TBtn_Sent_Forward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Sent_Forward.Name = "TBtn_Sent_Forward"
        Me.TBtn_Sent_Forward.Size = New System.Drawing.Size(92, 36)
        Me.TBtn_Sent_Forward.Text = "Forwards"
        '
        'TBtn_Sent_Resent
        '
        Me.TBtn_Sent_Resent.Image = My.Resources.Resources.resend
        Me.TBtn_Sent_Resent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Sent_Resent.Name = "TBtn_Sent_Resent"
        Me.TBtn_Sent_Resent.Size = New System.Drawing.Size(83, 36)
        Me.TBtn_Sent_Resent.Text = "Resend"
        '
        'TBtn_Sent_Delete
        '
        Me.TBtn_Sent_Delete.Image = My.Resources.Resources.delete
        Me.TBtn_Sent_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Sent_Delete.Name = "TBtn_Sent_Delete"
        Me.TBtn_Sent_Delete.Size = New System.Drawing.Size(79, 36)
        Me.TBtn_Sent_Delete.Text = "Delete"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.PowderBlue
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(818, 36)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Sent"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabDraft
        '
        Me.TabDraft.Controls.Add(Me.DGridDraft)
        Me.TabDraft.Controls.Add(Me.ToolStrip5)
        Me.TabDraft.Controls.Add(Me.Label9)
        Me.TabDraft.Location = New System.Drawing.Point(4, 5)
        Me.TabDraft.Name = "TabDraft"
        Me.TabDraft.Size = New System.Drawing.Size(818, 197)
        Me.TabDraft.TabIndex = 4
        Me.TabDraft.UseVisualStyleBackColor = True
        '
        'DGridDraft
        '
        Me.DGridDraft.AllowUserToAddRows = False
        Me.DGridDraft.AllowUserToDeleteRows = False
        Me.DGridDraft.AllowUserToResizeColumns = False
        Me.DGridDraft.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        Me.DGridDraft.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGridDraft.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridDraft.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridDraft.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridDraft.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DraftID, Me.DraftToGroup, Me.DrafttoContact, Me.DraftSubject, Me.DraftMessage, Me.DraftCreatetime, Me.DraftOption})
        Me.DGridDraft.ContextMenuStrip = Me.CMDraft
        Me.DGridDraft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridDraft.GridColor = System.Drawing.SystemColors.Control
        Me.DGridDraft.Location = New System.Drawing.Point(0, 75)
        Me.DGridDraft.Name = "DGridDraft"
        Me.DGridDraft.ReadOnly = True
        Me.DGridDraft.RowTemplate.Height = 23
        Me.DGridDraft.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridDraft.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridDraft.Size = New System.Drawing.Size(818, 122)
        Me.DGridDraft.TabIndex = 11
        '
        'DraftID
        '
        Me.DraftID.HeaderText = "ID"
        Me.DraftID.Name = "DraftID"
        Me.DraftID.ReadOnly = True
        Me.DraftID.Visible = False
        '
        'DraftToGroup
        '
        Me.DraftToGroup.HeaderText = "To Group"
        Me.DraftToGroup.Name = "DraftToGroup"
        Me.DraftToGroup.ReadOnly = True
        Me.DraftToGroup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DraftToGroup.Width = 150
        '
        'DrafttoContact
        '
        Me.DrafttoContact.HeaderText = "To Contact"
        Me.DrafttoContact.Name = "DrafttoContact"
        Me.DrafttoContact.ReadOnly = True
        Me.DrafttoContact.Width = 150
        '
        'DraftSubject
        '
        Me.DraftSubject.HeaderText = "Subject"
        Me.DraftSubject.Name = "DraftSubject"
        Me.DraftSubject.ReadOnly = True
        Me.DraftSubject.Visible = False
        '
        'DraftMessage
        '
        Me.DraftMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DraftMessage.HeaderText = "Message"
        Me.DraftMessage.Name = "DraftMessage"
        Me.DraftMessage.ReadOnly = True
        Me.DraftMessage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DraftCreatetime
        '
        Me.DraftCreatetime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DraftCreatetime.HeaderText = "Create Time"
        Me.DraftCreatetime.Name = "DraftCreatetime"
        Me.DraftCreatetime.ReadOnly = True
        Me.DraftCreatetime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DraftCreatetime.Width = 150
        '
        'DraftOption
        '
        Me.DraftOption.HeaderText = "option"
        Me.DraftOption.Name = "DraftOption"
        Me.DraftOption.ReadOnly = True
        Me.DraftOption.Visible = False
        '
        'CMDraft
        '
        Me.CMDraft.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDraft.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_Draft_Edit, Me.TM_Draft_Delete, Me.ToolStripSeparator7, Me.TM_Draft_Selectall})
        Me.CMDraft.Name = "ConMInbox"
        Me.CMDraft.Size = New System.Drawing.Size(125, 76)
        '
        'TM_Draft_Edit
        '
        Me.TM_Draft_Edit.Name = "TM_Draft_Edit"
        Me.TM_Draft_Edit.Size = New System.Drawing.Size(124, 22)
        Me.TM_Draft_Edit.Text = "&Edit"
        '
        'TM_Draft_Delete
        '
        Me.TM_Draft_Delete.Name = "TM_Draft_Delete"
        Me.TM_Draft_Delete.Size = New System.Drawing.Size(124, 22)
        Me.TM_Draft_Delete.Text = "D&elete"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(121, 6)
        '
        'TM_Draft_Selectall
        '
        Me.TM_Draft_Selectall.Name = "TM_Draft_Selectall"
        Me.TM_Draft_Selectall.Size = New System.Drawing.Size(124, 22)
        Me.TM_Draft_Selectall.Text = "Select All"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtn_Draft_Edit, Me.TBtn_Draft_Delete})
        Me.ToolStrip5.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 36)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(818, 39)
        Me.ToolStrip5.TabIndex = 10
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'TBtn_Draft_Edit
        '
        Me.TBtn_Draft_Edit.Image = My.Resources.Resources.edit
        Me.TBtn_Draft_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Draft_Edit.Name = "TBtn_Draft_Edit"
        Me.TBtn_Draft_Edit.Size = New System.Drawing.Size(64, 36)
        Me.TBtn_Draft_Edit.Text = "Edit"
        '
        'TBtn_Draft_Delete
        '
        Me.TBtn_Draft_Delete.Image = My.Resources.Resources.delete
        Me.TBtn_Draft_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Draft_Delete.Name = "TBtn_Draft_Delete"
        Me.TBtn_Draft_Delete.Size = New System.Drawing.Size(79, 36)
        Me.TBtn_Draft_Delete.Text = "Delete"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.PowderBlue
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(818, 36)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Draft"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabSchedule
        '
        Me.TabSchedule.Controls.Add(Me.DGridSchedule)
        Me.TabSchedule.Controls.Add(Me.ToolStrip6)
        Me.TabSchedule.Controls.Add(Me.Label11)
        Me.TabSchedule.Location = New System.Drawing.Point(4, 5)
        Me.TabSchedule.Name = "TabSchedule"
        Me.TabSchedule.Size = New System.Drawing.Size(818, 197)
        Me.TabSchedule.TabIndex = 3
        Me.TabSchedule.UseVisualStyleBackColor = True
        '
        'DGridSchedule
        '
        Me.DGridSchedule.AllowUserToAddRows = False
        Me.DGridSchedule.AllowUserToDeleteRows = False
        Me.DGridSchedule.AllowUserToResizeColumns = False
        Me.DGridSchedule.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        Me.DGridSchedule.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGridSchedule.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridSchedule.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridSchedule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SchID, Me.SchToGroup, Me.SchToContact, Me.SchSubject, Me.SchMessage, Me.SchCreatetime, Me.SchLastSendTime, Me.SchOption, Me.SchSummary, Me.SchSettingStr, Me.SchStatus})
        Me.DGridSchedule.ContextMenuStrip = Me.CMSchedule
        Me.DGridSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridSchedule.GridColor = System.Drawing.SystemColors.Control
        Me.DGridSchedule.Location = New System.Drawing.Point(0, 75)
        Me.DGridSchedule.Name = "DGridSchedule"
        Me.DGridSchedule.ReadOnly = True
        Me.DGridSchedule.RowTemplate.Height = 23
        Me.DGridSchedule.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGridSchedule.Size = New System.Drawing.Size(818, 122)
        Me.DGridSchedule.TabIndex = 11
        '
        'SchID
        '
        Me.SchID.HeaderText = "ID"
        Me.SchID.Name = "SchID"
        Me.SchID.ReadOnly = True
        Me.SchID.Visible = False
        '
        'SchToGroup
        '
        Me.SchToGroup.HeaderText = "ToGroup"
        Me.SchToGroup.Name = "SchToGroup"
        Me.SchToGroup.ReadOnly = True
        Me.SchToGroup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SchToContact
        '
        Me.SchToContact.HeaderText = "ToContact"
        Me.SchToContact.Name = "SchToContact"
        Me.SchToContact.ReadOnly = True
        '
        'SchSubject
        '
        Me.SchSubject.HeaderText = "Subject"
        Me.SchSubject.Name = "SchSubject"
        Me.SchSubject.ReadOnly = True
        Me.SchSubject.Visible = False
        '
        'SchMessage
        '
        Me.SchMessage.HeaderText = "Message"
        Me.SchMessage.Name = "SchMessage"
        Me.SchMessage.ReadOnly = True
        Me.SchMessage.Width = 200
        '
        'SchCreatetime
        '
        Me.SchCreatetime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SchCreatetime.HeaderText = "Create Time"
        Me.SchCreatetime.Name = "SchCreatetime"
        Me.SchCreatetime.ReadOnly = True
        Me.SchCreatetime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SchCreatetime.Width = 150
        '
        'SchLastSendTime
        '
        Me.SchLastSendTime.HeaderText = "Last Send Time"
        Me.SchLastSendTime.Name = "SchLastSendTime"
        Me.SchLastSendTime.ReadOnly = True
        Me.SchLastSendTime.Width = 150
        '
        'SchOption
        '
        Me.SchOption.HeaderText = "option"
        Me.SchOption.Name = "SchOption"
        Me.SchOption.ReadOnly = True
        Me.SchOption.Visible = False
        '
        'SchSummary
        '
        Me.SchSummary.HeaderText = "Summary"
        Me.SchSummary.Name = "SchSummary"
        Me.SchSummary.ReadOnly = True
        Me.SchSummary.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SchSummary.Width = 200
        '
        'SchSettingStr
        '
        Me.SchSettingStr.HeaderText = "Schopts"
        Me.SchSettingStr.Name = "SchSettingStr"
        Me.SchSettingStr.ReadOnly = True
        Me.SchSettingStr.Visible = False
        '
        'SchStatus
        '
        Me.SchStatus.HeaderText = "Satus"
        Me.SchStatus.Name = "SchStatus"
        Me.SchStatus.ReadOnly = True
        '
        'CMSchedule
        '
        Me.CMSchedule.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMSchedule.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_Sch_New, Me.TM_Sch_Edit, Me.TM_Sch_Delete, Me.ToolStripSeparator8, Me.TM_Sch_Selectall})
        Me.CMSchedule.Name = "ConMInbox"
        Me.CMSchedule.Size = New System.Drawing.Size(125, 98)
        '
        'TM_Sch_New
        '
        Me.TM_Sch_New.Name = "TM_Sch_New"
        Me.TM_Sch_New.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sch_New.Text = "&New"
        '
        'TM_Sch_Edit
        '
        Me.TM_Sch_Edit.Name = "TM_Sch_Edit"
        Me.TM_Sch_Edit.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sch_Edit.Text = "&Edit"
        '
        'TM_Sch_Delete
        '
        Me.TM_Sch_Delete.Name = "TM_Sch_Delete"
        Me.TM_Sch_Delete.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sch_Delete.Text = "D&elete"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(121, 6)
        '
        'TM_Sch_Selectall
        '
        Me.TM_Sch_Selectall.Name = "TM_Sch_Selectall"
        Me.TM_Sch_Selectall.Size = New System.Drawing.Size(124, 22)
        Me.TM_Sch_Selectall.Text = "Select All"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtn_Sch_Edit, Me.TBtn_Sch_Delete})
        Me.ToolStrip6.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 36)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(818, 39)
        Me.ToolStrip6.TabIndex = 10
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'TBtn_Sch_Edit
        '
        Me.TBtn_Sch_Edit.Image = My.Resources.Resources.edit
        Me.TBtn_Sch_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Sch_Edit.Name = "TBtn_Sch_Edit"
        Me.TBtn_Sch_Edit.Size = New System.Drawing.Size(64, 36)
        Me.TBtn_Sch_Edit.Text = "Edit"
        '
        'TBtn_Sch_Delete
        '
        Me.TBtn_Sch_Delete.Image = My.Resources.Resources.delete
        Me.TBtn_Sch_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_Sch_Delete.Name = "TBtn_Sch_Delete"
        Me.TBtn_Sch_Delete.Size = New System.Drawing.Size(79, 36)
        Me.TBtn_Sch_Delete.Text = "Delete"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.PowderBlue
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(818, 36)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Schedule SMS"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabAutoReply
        '
        Me.TabAutoReply.Controls.Add(Me.DGridAutoreply)
        Me.TabAutoReply.Controls.Add(Me.BindingNavigator1)
        Me.TabAutoReply.Controls.Add(Me.Label3)
        Me.TabAutoReply.Location = New System.Drawing.Point(4, 5)
        Me.TabAutoReply.Name = "TabAutoReply"
        Me.TabAutoReply.Size = New System.Drawing.Size(818, 197)
        Me.TabAutoReply.TabIndex = 5
        Me.TabAutoReply.Text = "TabAutoReply"
        Me.TabAutoReply.UseVisualStyleBackColor = True
        '
        'DGridAutoreply
        '
        Me.DGridAutoreply.AllowUserToAddRows = False
        Me.DGridAutoreply.AllowUserToDeleteRows = False
        Me.DGridAutoreply.AllowUserToResizeColumns = False
        Me.DGridAutoreply.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightBlue
        Me.DGridAutoreply.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGridAutoreply.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGridAutoreply.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridAutoreply.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridAutoreply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGridAutoreply.GridColor = System.Drawing.SystemColors.Control
        Me.DGridAutoreply.Location = New System.Drawing.Point(0, 75)
        Me.DGridAutoreply.Name = "DGridAutoreply"
        Me.DGridAutoreply.RowTemplate.Height = 23
        Me.DGridAutoreply.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGridAutoreply.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGridAutoreply.Size = New System.Drawing.Size(818, 122)
        Me.DGridAutoreply.TabIndex = 14
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BindingNavigator1.BindingSource = Me.AutoreplyBindingSource
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BindingNavigator1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtn_AutoRelyEnable, Me.ToolStripSeparator9, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.BindingNavigatorSaveItem, Me.ToolTxtARSendID, Me.ToolStripLabel1})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 36)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(818, 39)
        Me.BindingNavigator1.TabIndex = 13
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Image = My.Resources.Resources.add
        Me.BindingNavigatorAddNewItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(65, 36)
        Me.BindingNavigatorAddNewItem.Text = "Add"
        '
        'AutoreplyBindingSource
        '
        Me.AutoreplyBindingSource.DataMember = "Autoreply"
        Me.AutoreplyBindingSource.DataSource = Me.DbDataSet
        '
        'DbDataSet
        '
        Me.DbDataSet.DataSetName = "dbDataSet"
        Me.DbDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 36)
        Me.BindingNavigatorCountItem.Text = "/ {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "总项数"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Image = My.Resources.Resources.delete
        Me.BindingNavigatorDeleteItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(79, 36)
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        '
        'TBtn_AutoRelyEnable
        '
        Me.TBtn_AutoRelyEnable.AutoSize = False
        Me.TBtn_AutoRelyEnable.CheckOnClick = True
        Me.TBtn_AutoRelyEnable.Image = My.Resources.Resources.enable
        Me.TBtn_AutoRelyEnable.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TBtn_AutoRelyEnable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtn_AutoRelyEnable.Name = "TBtn_AutoRelyEnable"
        Me.TBtn_AutoRelyEnable.Size = New System.Drawing.Size(85, 36)
        Me.TBtn_AutoRelyEnable.Text = "Enable"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = My.Resources.Resources.backfirst
        Me.BindingNavigatorMoveFirstItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(36, 36)
        Me.BindingNavigatorMoveFirstItem.Text = "Move to first"
        Me.BindingNavigatorMoveFirstItem.ToolTipText = "First"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = My.Resources.Resources.back
        Me.BindingNavigatorMovePreviousItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(36, 36)
        Me.BindingNavigatorMovePreviousItem.Text = "移到上一条记录"
        Me.BindingNavigatorMovePreviousItem.ToolTipText = "Previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 39)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "位置"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 22)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current Position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = My.Resources.Resources._next
        Me.BindingNavigatorMoveNextItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(36, 36)
        Me.BindingNavigatorMoveNextItem.Text = "移到下一条记录"
        Me.BindingNavigatorMoveNextItem.ToolTipText = "Next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = My.Resources.Resources.nextend
        Me.BindingNavigatorMoveLastItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(36, 36)
        Me.BindingNavigatorMoveLastItem.ToolTipText = "End"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'BindingNavigatorSaveItem
        '
        Me.BindingNavigatorSaveItem.Image = My.Resources.Resources.save
        Me.BindingNavigatorSaveItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorSaveItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BindingNavigatorSaveItem.Name = "BindingNavigatorSaveItem"
        Me.BindingNavigatorSaveItem.Size = New System.Drawing.Size(69, 36)
        Me.BindingNavigatorSaveItem.Text = "Save"
        '
        'ToolTxtARSendID
        '
        Me.ToolTxtARSendID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolTxtARSendID.Name = "ToolTxtARSendID"
        Me.ToolTxtARSendID.Size = New System.Drawing.Size(100, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(109, 36)
        Me.ToolStripLabel1.Text = "Default Sender ID:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.PowderBlue
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(818, 36)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Auto Reply"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.LightBlue
        Me.Splitter2.Location = New System.Drawing.Point(230, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 384)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'PelLeft
        '
        Me.PelLeft.Controls.Add(Me.Splitter1)
        Me.PelLeft.Controls.Add(Me.PelContacts)
        Me.PelLeft.Controls.Add(Me.PelFolder)
        Me.PelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PelLeft.Name = "PelLeft"
        Me.PelLeft.Size = New System.Drawing.Size(230, 384)
        Me.PelLeft.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.LightBlue
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 194)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(230, 3)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'PelContacts
        '
        Me.PelContacts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PelContacts.Controls.Add(Me.TreePhones)
        Me.PelContacts.Controls.Add(Me.Panel1)
        Me.PelContacts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PelContacts.Location = New System.Drawing.Point(0, 197)
        Me.PelContacts.Name = "PelContacts"
        Me.PelContacts.Size = New System.Drawing.Size(230, 187)
        Me.PelContacts.TabIndex = 1
        '
        'TreePhones
        '
        Me.TreePhones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreePhones.ImageIndex = 0
        Me.TreePhones.ImageList = Me.ImageList1
        Me.TreePhones.Location = New System.Drawing.Point(0, 22)
        Me.TreePhones.Name = "TreePhones"
        Me.TreePhones.SelectedImageIndex = 0
        Me.TreePhones.ShowNodeToolTips = True
        Me.TreePhones.Size = New System.Drawing.Size(226, 161)
        Me.TreePhones.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "inbox24.gif")
        Me.ImageList1.Images.SetKeyName(1, "Schedule.gif")
        Me.ImageList1.Images.SetKeyName(2, "autoreply.gif")
        Me.ImageList1.Images.SetKeyName(3, "folder.gif")
        Me.ImageList1.Images.SetKeyName(4, "modem_errinfo.gif")
        Me.ImageList1.Images.SetKeyName(5, "modem_normal.gif")
        Me.ImageList1.Images.SetKeyName(6, "modem_stop.gif")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.BtnCloseContacts)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 22)
        Me.Panel1.TabIndex = 1
        '
        'BtnCloseContacts
        '
        Me.BtnCloseContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCloseContacts.FlatAppearance.BorderSize = 0
        Me.BtnCloseContacts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCloseContacts.Location = New System.Drawing.Point(202, 0)
        Me.BtnCloseContacts.Name = "BtnCloseContacts"
        Me.BtnCloseContacts.Size = New System.Drawing.Size(23, 23)
        Me.BtnCloseContacts.TabIndex = 1
        Me.BtnCloseContacts.TabStop = False
        Me.BtnCloseContacts.Text = "×"
        Me.BtnCloseContacts.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 22)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Selected Phones"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PelFolder
        '
        Me.PelFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PelFolder.Controls.Add(Me.Treefolder)
        Me.PelFolder.Controls.Add(Me.Panel3)
        Me.PelFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PelFolder.Location = New System.Drawing.Point(0, 0)
        Me.PelFolder.Name = "PelFolder"
        Me.PelFolder.Size = New System.Drawing.Size(230, 384)
        Me.PelFolder.TabIndex = 0
        '
        'Treefolder
        '
        Me.Treefolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Treefolder.HideSelection = False
        Me.Treefolder.ImageIndex = 6
        Me.Treefolder.ImageList = Me.ImageList1
        Me.Treefolder.Location = New System.Drawing.Point(0, 22)
        Me.Treefolder.Name = "Treefolder"
        TreeNode1.ImageKey = "inbox24.gif"
        TreeNode1.Name = "Inbox"
        TreeNode1.StateImageKey = "(无)"
        TreeNode1.Tag = "0"
        TreeNode1.Text = "Inbox"
        TreeNode2.ImageKey = "inbox24.gif"
        TreeNode2.Name = "Sent"
        TreeNode2.StateImageKey = "(无)"
        TreeNode2.Text = "Sent"
        TreeNode3.ImageKey = "inbox24.gif"
        TreeNode3.Name = "Draft"
        TreeNode3.StateImageKey = "(无)"
        TreeNode3.Text = "Draft"
        TreeNode4.ImageKey = "Schedule.gif"
        TreeNode4.Name = "Schedule"
        TreeNode4.SelectedImageKey = "Schedule.gif"
        TreeNode4.StateImageKey = "(无)"
        TreeNode4.Text = "Schedule"
        TreeNode5.ImageKey = "autoreply.gif"
        TreeNode5.Name = "Auto Reply"
        TreeNode5.SelectedImageKey = "autoreply.gif"
        TreeNode5.StateImageKey = "inbox.gif"
        TreeNode5.Text = "Auto Reply"
        TreeNode7.ImageKey = "inbox24.gif"
        TreeNode7.Name = "Outbox"
        TreeNode6.ImageKey = "folder.gif"
        TreeNode6.Name = "节点0"
        TreeNode6.StateImageKey = "(无)"
        TreeNode6.Text = "Local Folder"
        Me.Treefolder.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode6})
        Me.Treefolder.SelectedImageIndex = 0
        Me.Treefolder.Size = New System.Drawing.Size(226, 358)
        Me.Treefolder.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.BtnCloseFloder)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(226, 22)
        Me.Panel3.TabIndex = 0
        '
        'BtnCloseFloder
        '
        Me.BtnCloseFloder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCloseFloder.FlatAppearance.BorderSize = 0
        Me.BtnCloseFloder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCloseFloder.Location = New System.Drawing.Point(202, 0)
        Me.BtnCloseFloder.Name = "BtnCloseFloder"
        Me.BtnCloseFloder.Size = New System.Drawing.Size(23, 23)
        Me.BtnCloseFloder.TabIndex = 0
        Me.BtnCloseFloder.TabStop = False
        Me.BtnCloseFloder.Text = "×"
        Me.BtnCloseFloder.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Folder"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem2, Me.ViewToolStripMenuItem1, Me.ToolToolStripMenuItem1, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1053, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem2
        '
        Me.FileToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComposeToolStripMenuItem, Me.ComposeScheduleSMSToolStripMenuItem, Me.ToolStripMenuItem3, Me.ImportContactsToolStripMenuItem, Me.ExportContactsToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem2.Name = "FileToolStripMenuItem2"
        Me.FileToolStripMenuItem2.Size = New System.Drawing.Size(36, 20)
        Me.FileToolStripMenuItem2.Text = "&File"
        '
        'ComposeToolStripMenuItem
        '
        Me.ComposeToolStripMenuItem.Name = "ComposeToolStripMenuItem"
        Me.ComposeToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ComposeToolStripMenuItem.Text = "Compose SMS"
        '
        'ComposeScheduleSMSToolStripMenuItem
        '
        Me.ComposeScheduleSMSToolStripMenuItem.Name = "ComposeScheduleSMSToolStripMenuItem"
        Me.ComposeScheduleSMSToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ComposeScheduleSMSToolStripMenuItem.Text = "Compose Schedule SMS"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(202, 6)
        '
        'ImportContactsToolStripMenuItem
        '
        Me.ImportContactsToolStripMenuItem.Name = "ImportContactsToolStripMenuItem"
        Me.ImportContactsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ImportContactsToolStripMenuItem.Text = "Import Contacts..."
        '
        'ExportContactsToolStripMenuItem
        '
        Me.ExportContactsToolStripMenuItem.Name = "ExportContactsToolStripMenuItem"
        Me.ExportContactsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExportContactsToolStripMenuItem.Text = "Export Contacts..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(202, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources._exit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem1
        '
        Me.ViewToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LocalFolderToolStripMenuItem, Me.SelectedPhonesToolStripMenuItem, Me.ToolStripMenuItem4, Me.TM_Inbox, Me.TM_Outbox, Me.TM_Sent, Me.TM_Draft, Me.TM_Schedule, Me.TM_AutoReply})
        Me.ViewToolStripMenuItem1.Name = "ViewToolStripMenuItem1"
        Me.ViewToolStripMenuItem1.Size = New System.Drawing.Size(46, 20)
        Me.ViewToolStripMenuItem1.Text = "&View"
        '
        'LocalFolderToolStripMenuItem
        '
        Me.LocalFolderToolStripMenuItem.Checked = True
        Me.LocalFolderToolStripMenuItem.CheckOnClick = True
        Me.LocalFolderToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LocalFolderToolStripMenuItem.Name = "LocalFolderToolStripMenuItem"
        Me.LocalFolderToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.LocalFolderToolStripMenuItem.Text = "Local Folder"
        '
        'SelectedPhonesToolStripMenuItem
        '
        Me.SelectedPhonesToolStripMenuItem.Checked = True
        Me.SelectedPhonesToolStripMenuItem.CheckOnClick = True
        Me.SelectedPhonesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SelectedPhonesToolStripMenuItem.Name = "SelectedPhonesToolStripMenuItem"
        Me.SelectedPhonesToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SelectedPhonesToolStripMenuItem.Text = "Selected Phones"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(163, 6)
        '
        'TM_Inbox
        '
        Me.TM_Inbox.Name = "TM_Inbox"
        Me.TM_Inbox.Size = New System.Drawing.Size(166, 22)
        Me.TM_Inbox.Text = "Inbox"
        '
        'TM_Outbox
        '
        Me.TM_Outbox.Name = "TM_Outbox"
        Me.TM_Outbox.Size = New System.Drawing.Size(166, 22)
        Me.TM_Outbox.Text = "Outbox"
        '
        'TM_Sent
        '
        Me.TM_Sent.Name = "TM_Sent"
        Me.TM_Sent.Size = New System.Drawing.Size(166, 22)
        Me.TM_Sent.Text = "Sent"
        Me.TM_Sent.Visible = False
        '
        'TM_Draft
        '
        Me.TM_Draft.Name = "TM_Draft"
        Me.TM_Draft.Size = New System.Drawing.Size(166, 22)
        Me.TM_Draft.Text = "Draft"
        '
        'TM_Schedule
        '
        Me.TM_Schedule.Name = "TM_Schedule"
        Me.TM_Schedule.Size = New System.Drawing.Size(166, 22)
        Me.TM_Schedule.Text = "Schedule"
        '
        'TM_AutoReply
        '
        Me.TM_AutoReply.Name = "TM_AutoReply"
        Me.TM_AutoReply.Size = New System.Drawing.Size(166, 22)
        Me.TM_AutoReply.Text = "Auto Reply"
        '
        'ToolToolStripMenuItem1
        '
        Me.ToolToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_Start, Me.TM_Phone, Me.ToolStripMenuItem1, Me.TM_Options})
        Me.ToolToolStripMenuItem1.Name = "ToolToolStripMenuItem1"
        Me.ToolToolStripMenuItem1.Size = New System.Drawing.Size(43, 20)
        Me.ToolToolStripMenuItem1.Text = "&Tool"
        '
        'TM_Start
        '
        Me.TM_Start.Image = My.Resources.Resources.start
        Me.TM_Start.Name = "TM_Start"
        Me.TM_Start.Size = New System.Drawing.Size(163, 22)
        Me.TM_Start.Text = "Start"
        '
        'TM_Phone
        '
        Me.TM_Phone.Name = "TM_Phone"
        Me.TM_Phone.Size = New System.Drawing.Size(163, 22)
        Me.TM_Phone.Text = "Detect Phone..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(160, 6)
        '
        'TM_Options
        '
        Me.TM_Options.Name = "TM_Options"
        Me.TM_Options.Size = New System.Drawing.Size(163, 22)
        Me.TM_Options.Text = "Options..."
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnLineHelpToolStripMenuItem, Me.CommandLineManualToolStripMenuItem, Me.ToolStripMenuItem5, Me.RegisterToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(43, 20)
        Me.HelpToolStripMenuItem1.Text = "&Help"
        '
        'OnLineHelpToolStripMenuItem
        '
        Me.OnLineHelpToolStripMenuItem.Name = "OnLineHelpToolStripMenuItem"
        Me.OnLineHelpToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.OnLineHelpToolStripMenuItem.Text = "Online help..."
        '
        'CommandLineManualToolStripMenuItem
        '
        Me.CommandLineManualToolStripMenuItem.Name = "CommandLineManualToolStripMenuItem"
        Me.CommandLineManualToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CommandLineManualToolStripMenuItem.Text = "Command line manual..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(201, 6)
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RegisterToolStripMenuItem.Text = "Register..."
        Me.RegisterToolStripMenuItem.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBtnStart, Me.ToolStripSeparator2, Me.TBtncompose, Me.TBtnAddress, Me.TBtnPhoneInfo, Me.TBtnExit, Me.ToolStripSeparator3, Me.ToolStripSeparator1, Me.TbtnReport, Me.ToolStripSeparator5, Me.TBtnOption, Me.TLblBalance})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1053, 55)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 1
        '
        'TBtnStart
        '
        Me.TBtnStart.AutoSize = False
        Me.TBtnStart.Image = My.Resources.Resources.start
        Me.TBtnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnStart.Name = "TBtnStart"
        Me.TBtnStart.Size = New System.Drawing.Size(86, 52)
        Me.TBtnStart.Text = "Start"
        Me.TBtnStart.ToolTipText = "Start receive"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'TBtncompose
        '
        Me.TBtncompose.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM_ComposeSchedule})
        Me.TBtncompose.Image = My.Resources.Resources.newsms
        Me.TBtncompose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtncompose.Name = "TBtncompose"
        Me.TBtncompose.Size = New System.Drawing.Size(121, 52)
        Me.TBtncompose.Text = "Compose"
        Me.TBtncompose.ToolTipText = "Compose SMS"
        '
        'TM_ComposeSchedule
        '
        Me.TM_ComposeSchedule.Image = My.Resources.Resources.schedulesms
        Me.TM_ComposeSchedule.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TM_ComposeSchedule.Name = "TM_ComposeSchedule"
        Me.TM_ComposeSchedule.Size = New System.Drawing.Size(221, 38)
        Me.TM_ComposeSchedule.Text = "Compose &Schedule SMS"
        '
        'TBtnAddress
        '
        Me.TBtnAddress.Image = My.Resources.Resources.Address
        Me.TBtnAddress.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnAddress.Name = "TBtnAddress"
        Me.TBtnAddress.Size = New System.Drawing.Size(125, 52)
        Me.TBtnAddress.Text = "Phone book"
        '
        'TBtnPhoneInfo
        '
        Me.TBtnPhoneInfo.Image = My.Resources.Resources.phone
        Me.TBtnPhoneInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnPhoneInfo.Name = "TBtnPhoneInfo"
        Me.TBtnPhoneInfo.Size = New System.Drawing.Size(136, 52)
        Me.TBtnPhoneInfo.Text = "Detect Phone"
        Me.TBtnPhoneInfo.ToolTipText = "Auto detect Phone or Modem"
        '
        'TBtnExit
        '
        Me.TBtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TBtnExit.Image = My.Resources.Resources._exit
        Me.TBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnExit.Name = "TBtnExit"
        Me.TBtnExit.Size = New System.Drawing.Size(79, 52)
        Me.TBtnExit.Text = "Exit"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'TbtnReport
        '
        Me.TbtnReport.Image = My.Resources.Resources.report
        Me.TbtnReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbtnReport.Name = "TbtnReport"
        Me.TbtnReport.Size = New System.Drawing.Size(101, 52)
        Me.TbtnReport.Text = "Reports"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 55)
        '
        'TBtnOption
        '
        Me.TBtnOption.Image = My.Resources.Resources._option
        Me.TBtnOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBtnOption.Name = "TBtnOption"
        Me.TBtnOption.Size = New System.Drawing.Size(101, 52)
        Me.TBtnOption.Text = "Options"
        '
        'TLblBalance
        '
        Me.TLblBalance.AutoSize = False
        Me.TLblBalance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLblBalance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TLblBalance.Name = "TLblBalance"
        Me.TLblBalance.Size = New System.Drawing.Size(200, 52)
        Me.TLblBalance.ToolTipText = "CREDIT BALANCE"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'ToolToolStripMenuItem
        '
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        Me.ToolToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.ToolToolStripMenuItem.Text = "&Tool"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(36, 20)
        Me.FileToolStripMenuItem1.Text = "&File"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.start
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(86, 52)
        Me.ToolStripButton1.Text = "Start"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.start
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(86, 52)
        Me.ToolStripButton3.Text = "Start"
        '
        'AutoreplyTableAdapter
        '
        Me.AutoreplyTableAdapter.ClearBeforeFill = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1053, 485)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmMain"
        Me.Text = "telveRix Messenger v1.1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PelRight.ResumeLayout(False)
        Me.PelRightBottom.ResumeLayout(False)
        Me.PelRightBottom.PerformLayout()
        Me.PelSMSPars.ResumeLayout(False)
        Me.PelSMSPars.PerformLayout()
        Me.PelrightTop.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabInbox.ResumeLayout(False)
        Me.TabInbox.PerformLayout()
        CType(Me.DGridInbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConMInbox.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabOutbox.ResumeLayout(False)
        Me.TabOutbox.PerformLayout()
        CType(Me.DGridOutbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMOutbox.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabSentbox.ResumeLayout(False)
        Me.TabSentbox.PerformLayout()
        CType(Me.DGridSent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMSent.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TabDraft.ResumeLayout(False)
        Me.TabDraft.PerformLayout()
        CType(Me.DGridDraft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMDraft.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabSchedule.ResumeLayout(False)
        Me.TabSchedule.PerformLayout()
        CType(Me.DGridSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMSchedule.ResumeLayout(False)
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.TabAutoReply.ResumeLayout(False)
        Me.TabAutoReply.PerformLayout()
        CType(Me.DGridAutoreply, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.AutoreplyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PelLeft.ResumeLayout(False)
        Me.PelContacts.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PelFolder.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
