' Declares the form's controls and private state, builds the controls in the constructor and
' releases them on disposal. The control fields use WithEvents, so handlers that name them in
' Handles clauses attach and detach automatically whenever a field is assigned. Two user32
' functions are imported for keyboard input: keybd_event injects key events and MapVirtualKey
' converts between key codes. The remaining fields hold folder paths, playlist totals, a shared
' random generator and a thread reference, all scoped to one form instance.
Option Strict On
Imports System.Web
Imports System.Threading
Imports System.Media
Imports System.ComponentModel
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so every WithEvents control field is assigned before any
    ''' code reads it or an event handler fires.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form's Dispose still runs if disposing the component
        ' container throws.
        Try
            ' Components are released only on explicit disposal, when disposing is True. The
            ' Nothing check covers a form whose designer code never created a container.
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
    ''' Assigning a new control to any of these WithEvents fields unhooks Handles-clause handlers
    ''' from the old object and hooks them to the new one.
    ''' </summary>
    Friend WithEvents TBCurrPlaylist As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents FBDialog As FolderBrowserDialog
    Friend WithEvents ButMissionBase As Button
    Friend WithEvents SplitExplorer As SplitContainer
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents RBSelPlaylist As RadioButton
    Friend WithEvents RBCurrPlaylist As RadioButton
    Friend WithEvents LBSelPlaylist As ListBox
    Friend WithEvents TBSelectedFile As TextBox
    Friend WithEvents PBUpdatePlaylist As PictureBox
    Friend WithEvents ButUpdatePlaylist As Button
    Friend WithEvents GBRadioOptions As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents RBFM As RadioButton
    Friend WithEvents RBAM As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents RBCoalRed As RadioButton
    Friend WithEvents RBCoalBlue As RadioButton
    Friend WithEvents CBLoop As CheckBox
    Friend WithEvents PBNewTransmission2 As PictureBox
    Friend WithEvents PBNewTransmission1 As PictureBox
    Friend WithEvents ButNewTransmission As Button
    Friend WithEvents PBUpdateOptions As PictureBox
    Friend WithEvents ButUpdateOptions As Button
    Friend WithEvents FBDialogBRIVONOR As FolderBrowserDialog
    Friend WithEvents BUTSaveCurPlaylist As Button
    Friend WithEvents BUTOpenFolder As Button
    Friend WithEvents DeleteATrackListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ButCopyDelete As Button
    Friend WithEvents NUDFreq As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents TFileName As DataGridViewTextBoxColumn
    Friend WithEvents TName As DataGridViewTextBoxColumn
    Friend WithEvents TLen As DataGridViewTextBoxColumn
    Friend WithEvents TLenSec As DataGridViewTextBoxColumn
    Friend WithEvents TFullPath As DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As PictureBox

    ''' <summary>
    ''' Passing this value as dwFlags makes keybd_event report a key release instead of a press, so
    ''' one keystroke takes two calls: first without the flag, then with it.
    ''' </summary>
    Public Const KEYEVENTF_KEYUP = &H2
    ''' <summary>
    ''' The bVk argument is a virtual-key code and bScan is a hardware scan code.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32.dll" (ByVal bVk As Byte,
                                          ByVal bScan As Byte,
                                          ByVal dwFlags As Integer,
                                          ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' The wMapType argument selects the direction of translation between virtual-key codes and
    ''' scan codes. The declared return type limits the result to a single byte.
    ''' </summary>
    Declare Function MapVirtualKey Lib "user32" Alias "MapVirtualKeyA" (ByVal wCode As Integer,
                                                          ByVal wMapType As Integer) As Byte
    Dim MyDocs As String
    Dim SystemFolder As String
    Dim TempFolder As String
    Dim RadioFolder As String
    Dim StaticsTxt() As String
    Dim FirstStatic As String

    Dim PLTotSLen As Integer
    Dim PLTSecs As Integer

    Private OK_to_Calculate As Boolean = False
    ''' <summary>
    ''' One Random is shared by the whole form. Creating a new time-seeded Random for each call in
    ''' quick succession can repeat the same sequence.
    ''' </summary>
    Dim rnd As New Random

    ' for mission folders and mission selection
    Private MissionRoot As String
    Private BRIVONORMissionFolder As String ' The root of BRIVONOR missions
    Private NodeSelected As String 'Used in Mission Selector

    Private _workerThread As Thread

End Class
