' Probes serial ports for AT-command modems and keeps a shared table of what each probe found,
' keyed by port name. AutoDetect walks every current port in sorted order through DetectComport.
' DetectComport opens a GSMModem at 115200 baud and falls back to 9600 if initialisation fails. It
' then queries brand, model, IMEI, battery, signal, SMS/MMS support and SMSC, storing each answer
' on a new DetectDevice. ComportChangedCollection compares the current port list with a shared
' snapshot to report ports added or removed since its last call. Detection raises StartDetect
' before probing and FinishedDetect once the result is stored in DevList.
Imports System
Imports System.IO.Ports
Imports System.Collections.Generic

Public Class DetectDevice
    ''' <summary>
    ''' Holds one entry per probed port name, sorted by name; a later probe of the same port
    ''' replaces the entry.
    ''' </summary>
    Public Shared DevList As New SortedList(Of String, DetectDevice)
    ''' <summary>
    ''' Port-name snapshot taken when the class is first used and replaced on every
    ''' ComportChangedCollection call.
    ''' </summary>
    Public Shared LastComports() As String = SerialPort.GetPortNames()
    Public Property Checked As Boolean
    Public Property COMPort As String
    Public Property Status As String = ""
    Public Property BaudRate As Integer = 115200
    Public Property Brand As String
    Public Property Model As String
    Public Property SMSC As String
    Public Property IMEI As String
    Public Property Battery As Integer
    Public Property Signal As Integer
    Public Property MMSEnable As Boolean
    Public Property SMSReadEnable As Boolean
    Public Shared Event FinishedDetect(ByVal Dev As DetectDevice)
    Public Shared Event StartDetect(ByVal Comport As String)
    ''' <summary>
    ''' Get new COM ports
    ''' </summary>
    ''' <param name="Add">True: get new added COMs, False: get remove COMs</param>
    Public Shared Function ComportChangedCollection(ByVal Add As Boolean) As String()
        ' Starts empty, so the function returns a zero-length array, never Nothing, when nothing
        ' changed.
        Dim NewCOmPorts() As String = New String() {}
        Dim CurrComs() As String = SerialPort.GetPortNames()
        If Add = True Then
            For Each p As String In CurrComs
                If Array.IndexOf(LastComports, p) < 0 Then
                    Array.Resize(NewCOmPorts, NewCOmPorts.Length + 1)
                    NewCOmPorts(NewCOmPorts.Length - 1) = p
                End If
            Next
        Else
            For Each p As String In LastComports
                If Array.IndexOf(CurrComs, p) < 0 Then
                    Array.Resize(NewCOmPorts, NewCOmPorts.Length + 1)
                    NewCOmPorts(NewCOmPorts.Length - 1) = p
                End If
            Next
        End If
        ' Replacing the snapshot in both modes means a second call in the same mode reports only
        ' changes made after the first call.
        LastComports = CurrComs
        Return NewCOmPorts
    End Function
    Public Shared Sub AutoDetect()
        Dim Coms() As String = SerialPort.GetPortNames()
        Array.Sort(Coms)
        For i As Integer = 0 To Coms.Length - 1
            DetectComport(Coms(i))
        Next
    End Sub
    Public Shared Function DetectComport(ByVal ComportName As String) As DetectDevice
        Dim Dev As New DetectDevice
        Dim Modem As GSMModem = Nothing
        Dim ResultString As String = ""
        Dim ResultCodeString As String = ""
        Try
            RaiseEvent StartDetect(ComportName)
            With Dev
                .COMPort = ComportName
                .BaudRate = 115200
                ' Open Modem
                If Modem IsNot Nothing Then
                    Modem.ClosePort()
                    Modem = Nothing
                End If
                Modem = New GSMModem(.COMPort, 115200)
                If Modem.OpenPort = False Then
                    .Status = "Can not open COM port"
                    ' The thrown exceptions only jump to the shared exit below; Status already
                    ' holds the reason, and the device is still recorded and reported.
                    Throw New Exception("err")
                End If
                ' Detect Modem
                If Not Modem.InitModem(ResultString, _
                    ResultCodeString) Then


                    ' Change Baud
                    Modem.ChangeBaud(9600)
                    ' The recorded rate follows the fallback and is reset to 115200 if the modem
                    ' also fails at 9600.
                    .BaudRate = 9600
                    If Not Modem.InitModem(ResultString, ResultCodeString) Then
                        .Status = ResultCodeString
                        .BaudRate = 115200
                        Throw New Exception("err")
                    End If
                End If
                ' Get Modem Brand
                If Modem.GetBrand(ResultString, ResultCodeString) Then
                    .Brand = ResultString
                Else
                    .Status = ResultCodeString
                    Throw New Exception("err")
                End If
                ' Get Modem Model
                If Modem.GetModel(ResultString, ResultCodeString) Then
                    .Model = ResultString
                Else
                    .Status = ResultCodeString
                    Throw New Exception("err")
                End If
                ' Get Modem IMEI
                If Modem.GetIMEI(ResultString, ResultCodeString) Then
                    .IMEI = ResultString
                Else
                    .Status = ResultCodeString
                    Throw New Exception("err")
                End If
                ' Get Modem Battery
                If Modem.GetBattery(ResultString, ResultCodeString) Then
                    ' The value after the comma is taken, e.g. "+CBC: 0,80" splits into "+CBC: 0"
                    ' and "80", giving Battery 80; other shapes leave Battery at 0.
                    Dim ParamList() As String = ResultString.Split(","c)
                    If ParamList.Length = 2 Then
                        .Battery = CInt(ParamList(1))
                    End If
                Else
                    .Status = ResultCodeString
                    Throw New Exception("err")
                End If
                ' Get Modem Signal
                If Modem.GetSignal(ResultString, ResultCodeString) Then
                    Dim ParamList() As String = ResultString.Split(","c)
                    If ParamList.Length = 2 Then
                        ' Takes the value before the comma, e.g. "+CSQ: 20,99" gives "+CSQ: 20",
                        ' then " 20" after Replace, then 20.
                        .Signal = CInt(Val(ParamList(0).Replace("+CSQ:", "")))
                        ' 99 is the AT+CSQ value for an unknown signal, so it is shown as 0.
                        If .Signal = 99 Then .Signal = 0
                    End If
                Else
                    .Status = ResultCodeString
                    Throw New Exception("err")
                End If
                ' Get AT+CNMI status
                If Modem.GetSMSEnabled(ResultString, ResultCodeString) Then
                    ' SMS and MMS support are optional; a failed query clears the flag instead of
                    ' ending detection.
                    .SMSReadEnable = True
                Else
                    .SMSReadEnable = False
                End If
                ' Get AT+CMMSINIT status
                If Modem.GetMMSEnabled(ResultString, ResultCodeString) Then
                    .MMSEnable = True
                Else
                    .MMSEnable = False
                End If
                ' Get AT+CSCA --> SMSC
                If Modem.GetSMSC(ResultString, ResultCodeString) Then
                    ' The offset 8 skips "+CSCA" plus the three characters ': "', e.g. '+CSCA:
                    ' "+100",145' leaves '+100",145'.
                    ResultString = ResultString.Substring(ResultString.IndexOf("+CSCA") + 8)
                    Dim SMSCList() As String = ResultString.Split(","c)
                    ' Drops the closing quote from the first field, so '+100"' becomes "+100".
                    .SMSC = SMSCList(0).Substring(0, SMSCList(0).Length - 1)
                Else
                    .SMSC = ""
                End If
                .Status = "Ready"
            End With
        Catch err As Exception
        End Try
        If DevList.ContainsKey(ComportName) Then
            ' Carries the user's Checked flag over from the earlier entry, since each new
            ' DetectDevice starts unchecked.
            Dev.Checked = DevList(ComportName).Checked
            DevList(ComportName) = Dev
        Else
            DevList.Add(ComportName, Dev)
        End If
        Modem.ClosePort()
        Modem = Nothing
        GC.Collect()
        ' Raised after DevList is updated, so handlers can read the stored entry for this port.
        RaiseEvent FinishedDetect(Dev)
        Return Dev
    End Function
End Class
