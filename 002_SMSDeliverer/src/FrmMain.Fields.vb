' Declares the main form's shared state (GSM devices kept sorted by string key, lock objects,
' auto-reply and schedule maps, and a one-second timer), plus its constructor and disposal.
Imports GSMModem

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Dim gsmDevs As New SortedDictionary(Of String, GSMDevice)

    Dim LockOutBox As New Object
    Dim LockInBox As New Object
    Dim LockSentBox As New Object

    Dim _AllowUse As Boolean = False

    Private ExistUnsaveItems As Boolean = True
    Private AutoReplyList As New Dictionary(Of String, AutoReplyMeesage)
    ''' <summary>
    ''' The interval is 1000 ms, and WithEvents lets this timer's events be handled with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents Savetimer As New System.Timers.Timer(1000)
    Private ScheduleList As New Dictionary(Of String, ScheduleRecord)
    Private LockScheduleGrid As New Object

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base disposal still runs even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
