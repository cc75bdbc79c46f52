Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents DraftToGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrafttoContact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DraftSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DraftMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DraftCreatetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DraftOption As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents CMDraft As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TM_Draft_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TM_Draft_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TM_Draft_Selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DGridSchedule As System.Windows.Forms.DataGridView
    Friend WithEvents SchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchToGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchToContact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchCreatetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchLastSendTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchOption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchSummary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchSettingStr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchStatus As System.Windows.Forms.DataGridViewTextBoxColumn


    Friend WithEvents CMSchedule As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TM_Sch_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TM_Sch_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TM_Sch_Selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabAutoReply As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DbDataSet As SMSDeliverer.dbDataSet
    Friend WithEvents AutoreplyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AutoreplyTableAdapter As SMSDeliverer.dbDataSetTableAdapters.AutoreplyTableAdapter
    Friend WithEvents DGridAutoreply As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBtn_AutoRelyEnable As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TM_Sch_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents read As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents encoding As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents inFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents indate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InComport As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sendID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentStatus As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
