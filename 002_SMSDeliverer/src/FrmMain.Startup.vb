' Acts as the main form's startup and command side: it takes commands sent by another process in
' WM_COPYDATA messages and runs them, and it prepares the form when it loads. Each command string
' is split, then posted to the UI thread with BeginInvoke, where ProcessPars decodes it and closes
' the form, toggles sending, or queues an outgoing SMS. On load the form binds the auto-reply
' grid, restores settings, starts the schedule thread and save timer, and fills each folder from
' the database. It then subscribes to web send and balance events, whose balance updates are
' marshalled back to the UI thread.
Imports System.Data.OleDb
Imports GSMModem
Imports System.Threading
Imports SMSDeliverer.ModAPI.MODELS
Imports SMSDeliverer.GSMEnDecoder
Imports RemoteWeb

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Only setting True touches the UI, by showing Registered and disabling the register menu;
  ''' setting False leaves both as they were.
  ''' </summary>
  Public Property AllowUse() As Boolean
    Get
      Return _AllowUse
    End Get
    Set(ByVal value As Boolean)
      _AllowUse = value
      If value = True Then
        Me.TLblRegister.Text = "Registered"
        RegisterToolStripMenuItem.Enabled = False

      End If
    End Set
  End Property


  Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

    Select Case m.Msg
      Case 74  'ModAPI.WM_COPYDATA
        Dim copyData As New ModAPI.COPYDATASTRUCT
        ' lpData holds one or more fields separated by carriage returns, and empty fields are
        ' dropped, so "compose" CR CR "555" yields two fields.
        copyData = m.GetLParam(copyData.GetType)

        Dim CMDpars As String() = copyData.lpData.Split(New Char() {CChar(vbCr)}, StringSplitOptions.RemoveEmptyEntries)

        ' BeginInvoke posts the work instead of running it here, so WndProc returns to the sender
        ' before the command runs.
        Me.BeginInvoke(New Deg_ProcessPars(AddressOf ProcessPars), New Object() {CMDpars})

      Case Else


    End Select
    ' Every message, WM_COPYDATA included, still reaches the base handler.
    MyBase.WndProc(m)
  End Sub


  Public Sub ProcessPars(ByVal pars As String())
    If pars.Length = 0 Then Return


    ' CR is the field separator, so quotes and line breaks arrive escaped; for example
    ' "Hi//0Dthere" becomes "Hi", CR, "there".
    For i As Integer = 0 To pars.Length - 1
      pars(i) = pars(i).Replace("//22", """")
      pars(i) = pars(i).Replace("//0D", vbCr)
      pars(i) = pars(i).Replace("//0A", vbLf)
    Next


    ' Commands match case-insensitively, and unknown commands do nothing.
    Select Case pars(0).ToLower
      Case "exit"
        Me.Close()
      Case "start"
        ' Both start and stop toggle through the same click handler, so the button text decides
        ' whether a toggle is needed.
        If TBtnStart.Text = "Stop" Then Return
        TBtnStart_Click(Nothing, Nothing)
      Case "stop"
        If TBtnStart.Text = "Start" Then Return
        TBtnStart_Click(Nothing, Nothing)

      ' Fields are positional: number, text, flash, force UCS2, priority and destination port. The
      ' first two are required, and each flag is set only by the text "true" in any case.
      Case "compose"
        Dim RecNo As String = ""
        Dim data As String = ""
        Dim flash As Boolean = False
        Dim override As Boolean = False
        Dim destport As String = "0"
        Dim level As GSMModem.OutGoingSMS.SendLevel = OutGoingSMS.SendLevel.Normal
        If pars.Length > 1 Then
          RecNo = pars(1)
        Else
          Return
        End If
        If pars.Length > 2 Then
          data = pars(2)
        Else
          Return
        End If
        If pars.Length > 3 Then
          If pars(3).ToLower = "true" Then flash = True
        End If
        If pars.Length > 4 Then
          If pars(4).ToLower = "true" Then override = True
        End If
        If pars.Length > 5 Then
          If pars(5).ToLower = "true" Then level = OutGoingSMS.SendLevel.Prior
        End If
        If pars.Length > 6 Then
          destport = pars(6)

        End If
        Dim TOutSms As New OutGoingSMS

        With TOutSms
          .DestNo = RecNo
          .SMSData = data
          .SendOptions.FlashMsg = flash
          .SendOptions.ForceUC2 = override
          ' Val reads leading digits and gives 0 for text without them, so "80x" becomes 80.
          .SendOptions.DestPort = Val(destport)
          .Level = level
        End With
        Me.AddOutSMSToOutBox(TOutSms)
    End Select

  End Sub






  Private Sub BtnCloseFloder_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCloseFloder.MouseEnter, BtnCloseContacts.MouseEnter
    CType(sender, Button).FlatStyle = FlatStyle.Standard
  End Sub

  ''' <summary>
  ''' Leaving either close button also moves focus to the phone tree.
  ''' </summary>
  Private Sub BtnCloseFloder_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCloseFloder.MouseLeave, BtnCloseContacts.MouseLeave
    CType(sender, Button).FlatStyle = FlatStyle.Flat
    TreePhones.Focus()
  End Sub

  Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' The form refuses to exit while messages are still being saved; otherwise it asks the user to
    ' confirm.
    If ExistUnsaveItems Then
      MsgBox("Appliation can not exit now,Some messages are saving to database.")
      e.Cancel = True
      Return
    End If
    If MessageBox.Show("Do you want exit application?(y/n)", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
      e.Cancel = True
    End If
  End Sub


  Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Mono's tool strip makes a text box as wide as its text: keep the designed width.
    Me.ToolTxtARSendID.TextBox.MinimumSize = New Size(100, 0)
    Me.ToolTxtARSendID.Text = My.Settings.AutoReplySenderID
    Me.AutoreplyBindingSource.DataSource = LocalDB.GetAutoReplyDs
    Me.AutoreplyBindingSource.DataMember = "autoreply"
    ' Mono's grid makes its columns anew when its window is made, which would undo the column
    ' settings below: the window is made first.
    Me.DGridAutoreply.Handle.ToString()
    Me.DGridAutoreply.DataSource = AutoreplyBindingSource

    Me.BindingNavigator1.BindingSource = AutoreplyBindingSource
    ' Edits to the auto-reply table are reported to RowChanged.
    AddHandler CType(Me.AutoreplyBindingSource.DataSource, DataSet).Tables("autoreply").RowChanged, AddressOf RowChanged


    ' This assumes the grid has at least three columns: it hides the first and widens the next
    ' two.
    Me.DGridAutoreply.Columns(0).Visible = False
    Me.DGridAutoreply.Columns(1).Width = 300
    Me.DGridAutoreply.Columns(2).Width = 300
    LocalDB.AllContacts.LoadFromDB()


    FillAutoReplyList()
    '-------------Backsettings --------------------
    FrmOptions.BackOptionSettings()
    ' The Auto Reply folder's Enable/Disable button shows the setting it sets.
    TBtn_AutoRelyEnable.Checked = My.Settings.Chk_RP_Enabled
    ' Calling the click handler directly applies the restored checked state.
    TBtn_AutoRelyEnable_Click(Nothing, Nothing)
    BackSelectedDev()
    '--------------------End------------------------
    Treefolder.ExpandAll()
    TreePhones.ExpandAll()

    'Start schedule SMS thread
    thd_Schedule = New Threading.Thread(AddressOf ProcessSchList)
    ' As a background thread, the schedule loop does not keep the process alive after the form
    ' closes.
    thd_Schedule.IsBackground = True
    thd_Schedule.Start()


    Savetimer.Start()

    FillInboxFromDb()
    FillOutboxFromDb()
    FillSentboxFromDb()
    FillDraftFromDb()
    FillScheduleFromDb()



    AddHandler RemoteWeb.LocalWeb.ReqWorker.SendFailed, AddressOf OnSendSMSFailed
    AddHandler RemoteWeb.LocalWeb.ReqWorker.SendSuccess, AddressOf OnSendSMSSuccess

    'Initiallize balance ---------- GetBalance-------------------
    AddHandler RemoteWeb.LocalWeb.BalanceChange, AddressOf BalanceChanged

    RemoteWeb.LocalWeb.GetBalance()

    ' The inbox node under the first root is opened at start.
    Me.Treefolder.SelectedNode = Me.Treefolder.Nodes(0).Nodes("inbox")

    AddHandler DGridInbox.RowsAdded, AddressOf DGridInbox_RowsAdded

  End Sub

  Private Sub BalanceChanged(ByVal Ban As Double)
    ' Balance events may arrive on another thread, so the method re-enters itself on the UI thread
    ' before touching the label.
    If Me.InvokeRequired Then
      Me.Invoke(New Deg_BanlanceChanged(AddressOf BalanceChanged), New Object() {Ban})
    Else
      Me.TLblBalance.Text = Ban.ToString

    End If



  End Sub


End Class
