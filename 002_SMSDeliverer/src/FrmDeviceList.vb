' Lists the computer's serial ports in a grid, lets the user tick one, and keeps the shared
' DetectDevice.DevList in step with that choice. Probing runs off the UI thread through delegate
' BeginInvoke calls to DetectDevice.AutoDetect and DetectDevice.DetectComport. The form subscribes
' to DetectDevice's StartDetect and FinishedDetect on load and unsubscribes on close. Each
' callback is marshalled back to the UI thread to update the row whose comport cell matches. Port
' arrivals and removals reported through window messages add, blank or drop rows, and OK writes
' the ticks into DevList, prunes entries whose ports are gone, refreshes the main form's phone
' list and saves the ticked ports to settings.
Imports GSMModem

Public Class FrmDeviceList
    ''' <summary>
    ''' These delegate types start DetectDevice work asynchronously through the delegate's own
    ''' BeginInvoke and marshal callbacks onto the UI thread through the form's BeginInvoke.
    ''' </summary>
    Public Delegate Sub Deg_AutoDetect()
    Public Delegate Sub Deg_ChangeGrid(ByVal dev As DetectDevice)
    Public Delegate Sub Deg_StartDetectComport(ByVal ComportName As String)

    Public Delegate Sub Deg_HardwareChanged(ByVal Added As Boolean)

    ''' <summary>
    ''' Watches message 537: a wParam of 32772 is handled as a removal and 32768 as an addition, as
    ''' the debug output labels them, and other values or messages pass straight through.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = 537 Then
            If m.WParam.ToInt32 = 32772 Then
                Debug.WriteLine("usb device removed")
                ' remove device from dev list
                onHardWareChanged(False)
            ElseIf m.WParam.ToInt32 = 32768 Then ' usb changed
                Debug.WriteLine("usb device added")
                'create dev with com port
                'add to list
                onHardWareChanged(True)
            End If
        End If
        ' Runs for every message, handled or not, so default window processing is never skipped.
        MyBase.WndProc(m)
    End Sub

    Private Sub BtnDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDetect.Click
        StartCheck()
    End Sub

    Public Sub StartCheck()
        ' Delegate BeginInvoke runs AutoDetect on a thread-pool thread so the form stays
        ' responsive, and no callback is passed, so results reach the grid only through the
        ' StartDetect and FinishedDetect handlers.
        Dim DeleAuto As New Deg_AutoDetect(AddressOf DetectDevice.AutoDetect)
        DeleAuto.BeginInvoke(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Port names are sorted as strings, so COM10 comes before COM2. Only the tick is restored from
    ''' DevList, and the other columns start blank until detection fills them.
    ''' </summary>
    Public Sub InitDatagrid()
        Dim COMPortNameList() As String = System.IO.Ports.SerialPort.GetPortNames()
        System.Array.Sort(COMPortNameList)
        Dim row As DataGridViewRow
        For I As Integer = 0 To COMPortNameList.Length - 1
            DataGridView1.Rows.Add()
            ' Rows(I) is the row just added only if the grid was empty before this call.
            row = DataGridView1.Rows(I)
            With row

                .Cells("check").Value = False
                If DetectDevice.DevList.ContainsKey(COMPortNameList(I)) Then
                    If DetectDevice.DevList(COMPortNameList(I)).Checked Then
                        .Cells("check").Value = True
                    End If
                End If

                .Cells("comport").Value = COMPortNameList(I)
                .Cells("model").Value = ""
                .Cells("status").Value = ""
                .Cells("readenabled").Value = ""
                .Cells("batchmode").Value = ""
            End With
        Next
        ' Selects the first row and shows its details; with no ports nothing is selected and the
        ' labels are left untouched.
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.Rows(0).Selected = True
            DataGridView1.Focus()
            FillLblByComport(CType(DataGridView1.Rows(0).Cells("comport").Value, String))
        End If
    End Sub

    ''' <summary>
    ''' Uses the same row layout as InitDatagrid and, like it, indexes rows from zero, so it expects
    ''' an empty grid.
    ''' </summary>
    Private Sub FillGridByDevList(ByVal devlist As List(Of DetectDevice))
        Dim row As DataGridViewRow
        For I As Integer = 0 To devlist.Count - 1
            DataGridView1.Rows.Add()
            row = DataGridView1.Rows(I)
            With row
                .Cells("check").Value = False
                .Cells("comport").Value = devlist(I).COMPort
                .Cells("model").Value = devlist(I).Model
                .Cells("status").Value = devlist(I).Status
                .Cells("readenabled").Value = devlist(I).SMSReadEnable.ToString
                .Cells("batchmode").Value = devlist(I).MMSEnable.ToString
            End With
        Next
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A click on the column header has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim PortName As String = DataGridView1.Rows(e.RowIndex).Cells("comport").Value
        FillLblByComport(PortName)
        ' Column 0 is treated as the check column, and ticking a row clears every other row, so
        ' through this handler at most one port stays ticked.
        If e.ColumnIndex = 0 Then
            DataGridView1.Rows(e.RowIndex).Cells("check").Value = Not (DataGridView1.Rows(e.RowIndex).Cells("check").Value)
            If DataGridView1.Rows(e.RowIndex).Cells("check").Value = True Then
                For I As Integer = 0 To DataGridView1.Rows.Count - 1
                    If I <> e.RowIndex Then
                        DataGridView1.Rows(I).Cells("check").Value = False
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub FillLblByComport(ByVal PortName As String)
        LblCom.Text = PortName
        ' Devices are looked up by port name, and a port not in DevList blanks every label so
        ' details of a previously selected port do not linger.
        If DetectDevice.DevList.ContainsKey(PortName) Then
            With DetectDevice.DevList(PortName)
                Lblbrand.Text = .Brand
                Lblimei.Text = .IMEI
                ' A battery or signal value of 0 is shown as blank rather than "0".
                LblBattery.Text = IIf(.Battery = 0, "", .Battery.ToString)
                LblBaudrate.Text = .BaudRate
                LblModel.Text = .Model
                LblSMSC.Text = .SMSC
                Lblsignal.Text = IIf(.Signal = 0, "", .Signal.ToString)
            End With
        Else
            Lblbrand.Text = ""
            Lblimei.Text = ""
            LblBattery.Text = ""
            LblBaudrate.Text = ""
            LblModel.Text = ""
            LblSMSC.Text = ""
            Lblsignal.Text = ""

        End If
    End Sub

    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Dim brush As New SolidBrush(DataGridView1.RowHeadersDefaultCellStyle.ForeColor)
        Dim headerText As String
        headerText = (e.RowIndex + 1).ToString()
        ' The 1-based row number is drawn in the row header, so row 0 shows "1"; the offsets are
        ' in pixels from the row's top-left corner.
        ' Mono's inherited row style carries no font; the grid's own font stands in.
        e.Graphics.DrawString(headerText, If(e.InheritedRowStyle.Font, DataGridView1.Font), brush, e.RowBounds.Location.X + 13, e.RowBounds.Location.Y + 5)
        ' A new brush is made for each painted row, so it is disposed right after drawing.
        brush.Dispose()
    End Sub

    Private Sub FrmDeviceList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Application.DoEvents()
    End Sub

    Private Sub FrmDeviceList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The events are reached through the class name rather than an instance, so the handlers
        ' must be detached or a closed form would keep receiving detection callbacks.
        RemoveHandler DetectDevice.FinishedDetect, AddressOf onDetectaDevice
        RemoveHandler DetectDevice.StartDetect, AddressOf OnStartDetectDevice
    End Sub

    ''' <summary>
    ''' Closing proceeds without asking when any DevList entry is ticked; otherwise answering No
    ''' cancels it. The check reads DevList, not the grid, so ticks made since the last OK do not
    ''' count.
    ''' </summary>
    Private Sub FrmDeviceList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dev As DetectDevice
        For Each dev In DetectDevice.DevList.Values
            If dev.Checked Then
                e.Cancel = False
                Exit Sub
            End If
        Next
        If MessageBox.Show("NO any COM port be selected, are you sure?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmDeviceList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A FinishedDetect for a port that has no row yet changes nothing, because
        ' ChangeGridByDevice only updates rows that already exist.
        AddHandler DetectDevice.FinishedDetect, AddressOf onDetectaDevice
        AddHandler DetectDevice.StartDetect, AddressOf OnStartDetectDevice

        InitDatagrid()
    End Sub

    Private Sub onDetectaDevice(ByVal dev As DetectDevice)
        ' Detection events may arrive on a worker thread, so the handler re-posts itself through
        ' the form's BeginInvoke, and the second pass, now on the UI thread, updates the grid.
        If Me.InvokeRequired Then
            Dim DegChange As New Deg_ChangeGrid(AddressOf onDetectaDevice)
            Me.BeginInvoke(DegChange, New Object() {dev})
        Else
            ChangeGridByDevice(dev)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the first row whose comport cell equals the device's port; the labels refresh
    ''' only when that row is the selected one.
    ''' </summary>
    Private Sub ChangeGridByDevice(ByVal dev As DetectDevice)
        For I As Integer = 0 To DataGridView1.Rows.Count - 1
            If (dev.COMPort = DataGridView1.Rows(I).Cells("comport").Value) Then
                With DataGridView1.Rows(I)
                    .Cells("comport").Value = dev.COMPort
                    .Cells("model").Value = dev.Model
                    .Cells("status").Value = dev.Status
                    ' Flags become "True" or blank, so a false flag shows as an empty cell.
                    .Cells("readenabled").Value = IIf(dev.SMSReadEnable, "True", "")
                    .Cells("batchmode").Value = IIf(dev.MMSEnable, "True", "")
                End With
                If DataGridView1.SelectedRows.Count > 0 Then
                    If DataGridView1.SelectedRows(0).Cells("comport").Value = dev.COMPort Then
                        FillLblByComport(dev.COMPort)
                    End If
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Unlike onDetectaDevice, the marshalled call goes straight to ChangeStatus instead of back
    ''' through this handler.
    ''' </summary>
    Private Sub OnStartDetectDevice(ByVal ComportName As String)
        If Me.InvokeRequired Then
            Dim DegChange As New Deg_StartDetectComport(AddressOf ChangeStatus)
            Me.BeginInvoke(DegChange, New Object() {ComportName})
        Else
            ChangeStatus(ComportName)
        End If
    End Sub

    Private Sub ChangeStatus(ByVal ComportName As String)
        For I As Integer = 0 To DataGridView1.Rows.Count - 1
            If (DataGridView1.Rows(I).Cells("comport").Value = ComportName) Then
                ' Refresh repaints at once so the status is visible while the probe is still
                ' running.
                DataGridView1.Rows(I).Cells("status").Value = "start checking..."
                DataGridView1.Refresh()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Always posts with BeginInvoke, even on the UI thread, so the grid changes run only after
    ''' WndProc has returned.
    ''' </summary>
    Private Sub onHardWareChanged(ByVal Added As Boolean)
        Dim DegChange As New Deg_HardwareChanged(AddressOf ChangeGridByWindowsMsg)
        Me.BeginInvoke(DegChange, New Object() {Added})
    End Sub

    Private Sub ChangeGridByWindowsMsg(ByVal Added As Boolean)
        Dim rowIndex As Integer
        ' The port names to handle come from DetectDevice.ComportChangedCollection for the given
        ' direction.
        Dim comlist() As String = DetectDevice.ComportChangedCollection(Added)
        Dim row As DataGridViewRow
        If Added Then
            For I As Integer = 0 To comlist.Length - 1
                ' An arriving port unknown to DevList gets a blank row, while a known port keeps
                ' its existing row and is probed again in the background.
                If Not DetectDevice.DevList.ContainsKey(comlist(I)) Then
                    rowIndex = DataGridView1.Rows.Add
                    row = DataGridView1.Rows(rowIndex)

                    With row
                        .Cells("check").Value = False
                        .Cells("comport").Value = comlist(I)
                        .Cells("model").Value = ""
                        .Cells("status").Value = ""
                        .Cells("readenabled").Value = ""
                        .Cells("batchmode").Value = ""
                    End With
                Else
                    'display starting detecting in device list

                    Dim DegDetect As New Deg_StartDetectComport(AddressOf DetectDevice.DetectComport)
                    DegDetect.BeginInvoke(comlist(I), Nothing, Nothing)
                End If
            Next
        Else

            For I As Integer = 0 To comlist.Length - 1
                ' On removal, a port known to DevList keeps its row, unticked and marked
                ' Unavailable, while the row of an unknown port is deleted.
                If DetectDevice.DevList.ContainsKey(comlist(I)) Then
                    For Each r As DataGridViewRow In DataGridView1.Rows
                        If (r.Cells("comport").Value = comlist(I)) Then
                            With r
                                .Cells("check").Value = False
                                .Cells("model").Value = ""
                                .Cells("status").Value = "Unavailable"
                                .Cells("readenabled").Value = ""
                                .Cells("batchmode").Value = ""
                            End With
                        End If
                    Next
                Else
                    For Each r As DataGridViewRow In DataGridView1.Rows
                        If (r.Cells("comport").Value = comlist(I)) Then
                            DataGridView1.Rows.Remove(r)
                        End If
                    Next
                End If
            Next
        End If
        ' Rows added at the bottom are put back in port-name order.
        DataGridView1.Sort(DataGridView1.Columns("comport"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub BtnUpdateSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdateSelected.Click
        ' Each ticked row starts its own background DetectComport call, and the results come back
        ' through the same event handlers.
        For I As Integer = 0 To DataGridView1.Rows.Count - 1
            If (DataGridView1.Rows(I).Cells("check").Value = True) Then
                Dim DegDetect As New Deg_StartDetectComport(AddressOf DetectDevice.DetectComport)
                DegDetect.BeginInvoke(CType(DataGridView1.Rows(I).Cells("comport").Value, String), Nothing, Nothing)
            End If
        Next
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        'get comport info to devslist
        If FrmMain.TBtnStart.Text <> "Start" Then
            MessageBox.Show("Please stop receive and send then reselect COM port!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim I As Integer
        ' Every grid row is written to DevList: unknown ports are added with their tick, and known
        ' ones have only Checked updated.
        For I = 0 To DataGridView1.RowCount - 1
            Dim row As DataGridViewRow = DataGridView1.Rows(I)
            If Not DetectDevice.DevList.ContainsKey(row.Cells("comport").Value) Then
                Dim de As New DetectDevice
                With de
                    .COMPort = row.Cells("comport").Value
                    .Checked = CType(row.Cells("check").Value, Boolean)
                End With

                DetectDevice.DevList.Add(de.COMPort, de)
            Else
                DetectDevice.DevList(row.Cells("comport").Value).Checked = CType(row.Cells("check").Value, Boolean)
            End If
        Next
        Dim newcom() As String = System.IO.Ports.SerialPort.GetPortNames
        Dim DevListRemove As New List(Of String)

        For Each dev As DetectDevice In DetectDevice.DevList.Values
            For I = 0 To newcom.Length - 1
                If dev.COMPort = newcom(I) Then
                    Exit For
                End If
            Next
            If I = newcom.Length Then
                DevListRemove.Add(dev.COMPort)
            End If
        Next
        ' Removals are gathered first and applied here, so DevList is not changed while its Values
        ' are being enumerated.
        For I = 0 To DevListRemove.Count - 1
            DetectDevice.DevList(DevListRemove(I)) = Nothing
            DetectDevice.DevList.Remove(DevListRemove(I))
        Next
        FrmMain.FillPhoneList()
        ' The choice comes back at the next start through FrmMain.BackSelectedDev.
        My.Settings.SelectedComports = String.Join(";", (From dev In DetectDevice.DevList.Values Where dev.Checked Select dev.COMPort).ToArray())
        ' The ticked ports are stored joined by semicolons, so COM3 and COM5 give "COM3;COM5", and
        ' Save persists the setting.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closes without touching DevList, so ticks made since the last OK are discarded, and
        ' FormClosing still asks for confirmation when nothing in DevList is ticked.
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
