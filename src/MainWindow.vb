' Partial part of a Windows Forms window that holds its controls, its connection and worker state,
' and its disposal logic. The control fields are declared WithEvents and are created only when the
' constructor calls InitializeComponent. Beside them sit a TcpClient and NetworkStream pair, the
' two message head bytes, a protocol type byte, three cancellation sources and a concurrent
' byte-array queue. References to the macro, video download and firmware child forms are also kept
' here.
Imports System.Collections.Concurrent
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Reflection.Emit
Imports System.Runtime.ConstrainedExecution
Imports System.Text.Json
Imports System.Text.Json.Nodes
Imports System.Threading
Imports Microsoft.VisualBasic.CompilerServices


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The Finally block means the base form's Dispose still runs even if releasing the
        ' component container throws.
        Try
            ' When disposing is False, only the base call runs and the container is left alone;
            ' components is Nothing when no non-visual components were ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets procedures elsewhere in the class attach to their events
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents txtOutput As TextBox
    Friend WithEvents TextBoxIP As TextBox
    ''' <summary>
    ''' Preview and program buttons come in matching indices 0 to 7, and the auto-cut check boxes
    ''' use the same 0 to 7 numbering.
    ''' </summary>
    Friend WithEvents ButtonpgmIndex0 As Button
    Friend WithEvents ButtonpgmIndex1 As Button
    Friend WithEvents ButtonpgmIndex2 As Button
    Friend WithEvents ButtonpgmIndex3 As Button
    Friend WithEvents ButtonpvwIndex3 As Button
    Friend WithEvents ButtonpvwIndex2 As Button
    Friend WithEvents ButtonpvwIndex1 As Button
    Friend WithEvents ButtonpvwIndex0 As Button
    Friend WithEvents ButtonpvwIndex4 As Button
    Friend WithEvents ButtonpgmIndex4 As Button
    Friend WithEvents ButtonpvwIndex5 As Button
    Friend WithEvents ButtonpgmIndex5 As Button
    Friend WithEvents ButtonpvwIndex6 As Button
    Friend WithEvents ButtonpgmIndex6 As Button
    Friend WithEvents ButtonpvwIndex7 As Button
    Friend WithEvents ButtonpgmIndex7 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents AutoCutCheckBox0 As CheckBox
    Friend WithEvents AutoCutIntervalTextbox As TextBox
    Friend WithEvents AutoCutCheckBox3 As CheckBox
    Friend WithEvents AutoCutCheckBox2 As CheckBox
    Friend WithEvents AutoCutCheckBox1 As CheckBox
    Friend WithEvents AutoCutCheckBox4 As CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ConnectButton As Button
    Friend WithEvents AutoCutButton As Button
    Friend WithEvents AutoCutRandomButton As Button
    Friend WithEvents AutoCutCheckBox6 As CheckBox
    Friend WithEvents AutoCutCheckBox5 As CheckBox
    Friend WithEvents AutoCutCheckBox7 As CheckBox
    Friend WithEvents HidenTXT As TextBox
    Friend WithEvents ButtonpvwIndex_Get As Button
    Friend WithEvents JSONSendTest As Button
    Friend WithEvents RadioButtonIntervalFix As RadioButton
    Friend WithEvents RadioButtonIntervalRandom As RadioButton
    Friend WithEvents AutoCutIntervalTextbox3 As TextBox
    Friend WithEvents AutoCutIntervalTextbox2 As TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelInterval As System.Windows.Forms.Label
    Friend WithEvents ButtonFTPDownload As Button
    Friend WithEvents LabelServer As System.Windows.Forms.Label
    Friend WithEvents ButtonMacros As Button
    Friend WithEvents chkAlwaysOnTop As CheckBox
    Friend WithEvents ButtonDevice As Button
    Friend WithEvents ButtonNewFirmware As Button

    ''' <summary>
    ''' Both fields are Nothing until assigned, so connected is the flag kept beside them.
    ''' </summary>
    Private tcpClient As TcpClient
    Private stream As NetworkStream
    Private selectedFilePath As String = "" ' Member variable to store the selected file path
    Private connected As Boolean = False
    Private autocut As Boolean = False
    Private LoopTimeInterval As Double
    Private IPAddress As String = ""
    ''' <summary>
    ''' The two head bytes are compile-time constants.
    ''' </summary>
    Const HEAD1 As Byte = &HEB ' Message head
    Const HEAD2 As Byte = &HA6
    Const ProType As Byte = 0  ' Client device protocol

    ''' <summary>
    ''' Receiving, processing and auto-cut each have their own source, so any one can be cancelled
    ''' without stopping the others.
    ''' </summary>
    Private receiveCancellationTokenSource As CancellationTokenSource
    Private receiveCancellationToken As CancellationToken
    ''' <summary>
    ''' Created at declaration so it exists before any connection; ConcurrentQueue allows enqueueing
    ''' and dequeueing from different threads without an explicit lock.
    ''' </summary>
    Private dataQueue As ConcurrentQueue(Of Byte()) = New ConcurrentQueue(Of Byte())()
    Private processingCancellationTokenSource As CancellationTokenSource
    Private autoCutCancellationTokenSource As CancellationTokenSource

    ''' <summary>
    ''' These arrays are only declared here and stay Nothing until assigned.
    ''' </summary>
    Private ButtonpvwIndex() As Button
    Private ButtonpgmIndex() As Button

    ''' <summary>
    ''' Nothing means no preview or program button is currently marked active.
    ''' </summary>
    Private activePrevButton As Button = Nothing
    Private activeProgButton As Button = Nothing

    Public MacroRunStatus As Boolean = False
    Public MacroRunNumber As Short
    Public DeviceName As String = "Not connected"
    Public GoStreamNevUJ As String
    Public AppVersion As String
    Dim toolTip1 As New ToolTip()
    Public HelpValtozo As String = "MainWindow"

    ''' <summary>
    ''' A growable list, so bytes can be appended without a fixed buffer size.
    ''' </summary>
    Private receiveBuffer As New List(Of Byte)()

    ''' <summary>
    ''' The child form references start as Nothing, meaning no such window has been created yet.
    ''' </summary>
    Private macrosForm As Macros = Nothing
    Dim macroList As New List(Of MacroEntry)()

    Private videoDownloadForm As VideoDownload = Nothing

    Private NewFirmwareForm As NewFirmware = Nothing

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
