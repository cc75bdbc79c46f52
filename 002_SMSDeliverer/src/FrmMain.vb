' Declares the designer-generated parts of the main window: status-bar labels, menu and toolbar
' items for message folders, scheduling, contacts, help and registration, and a grid column. It
' also holds two Win32 constants that identify a system close request, and a field for a
' background thread used for scheduling.
Imports GSMModem
Imports System.Timers
Imports System.IO.Ports
Imports Microsoft.Reporting.WinForms
Imports System.Threading
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents so handler methods elsewhere in this partial class can attach
    ''' with Handles clauses. Assigning a new control to a field moves those handlers to that
    ''' control.
    ''' </summary>
    Friend WithEvents SentOption As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents TLblLastRec As ToolStripStatusLabel
    Friend WithEvents TLblLastRecSpacer As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents TLblLastSend As ToolStripStatusLabel
    Friend WithEvents TLblRegister As ToolStripStatusLabel
    Friend WithEvents ComposeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LocalFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectedPhonesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TM_Start As ToolStripMenuItem
    Friend WithEvents TM_Phone As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents TM_Options As ToolStripMenuItem
    Friend WithEvents TBtnExit As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComposeScheduleSMSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents TM_Inbox As ToolStripMenuItem
    Friend WithEvents TM_Outbox As ToolStripMenuItem
    Friend WithEvents TM_Sent As ToolStripMenuItem
    Friend WithEvents TM_Draft As ToolStripMenuItem
    Friend WithEvents TM_Schedule As ToolStripMenuItem
    Friend WithEvents TM_AutoReply As ToolStripMenuItem
    Friend WithEvents OnLineHelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents RegisterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportContactsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportContactsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents CommandLineManualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TLblBalance As ToolStripLabel
    Friend WithEvents ToolTxtARSendID As ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel


    ''' <summary>
    ''' This is the Win32 WM_SYSCOMMAND message number, sent when a system-menu or title-bar command
    ''' is chosen. The command itself arrives in wParam.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    ''' <summary>
    ''' SC_CLOSE is the wParam value a WM_SYSCOMMAND carries for Close, so matching both values
    ''' separates a close request from commands such as minimise.
    ''' </summary>
    Private Const SC_CLOSE As Integer = &HF060

    ''' <summary>
    ''' As a reference field it stays Nothing until a thread is assigned, so any IsAlive, Join or
    ''' Abort call needs a null check first.
    ''' </summary>
    Private thd_Schedule As Thread
    '用于阻止线程同时占用计划短信列表，防止出现不可预知的后果
End Class
