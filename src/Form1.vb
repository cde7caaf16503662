' Declares the class-level state and control fields of the program's main Windows Forms window as
' one part of a partial class. The state includes macro counters and strings, a speech recognition
' engine, audio-format fields and fixed names. Every method of the class shares these fields. The
' constructor runs InitializeComponent before anything else, and Dispose releases the designer's
' component container before handing off to the base form.
Imports System
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global Declarations"

    ''' <summary>
    ''' Binds to the exact export name with no A or W suffix, which works because the function takes
    ''' no string arguments, so the Ansi charset has no effect. SetLastError lets
    ''' Marshal.GetLastWin32Error report a failure code after the call.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function GetDesktopWindow() As IntPtr
    End Function

    ' Macro Variables
    Private g_intModifierKeyCount As Integer
    Private g_intCommandKeyCount As Integer
    Private g_intFreeFormCharCount As Integer
    Private g_strPreview As String
    ''' <summary>
    ''' Arrays declared without bounds start as Nothing, so they must be assigned or ReDim'd before
    ''' indexing or reading Length.
    ''' </summary>
    Private g_strCommandType() As String
    Private g_strSpeechMacroPath As String
    Private g_strWords() As String
    ''' <summary>
    ''' A class-level Dim is Private, so these three fields have the same access as the ones above.
    ''' </summary>
    Dim g_blnStaticCounterReset As Boolean
    Dim g_strProgramFilesDirectory As String
    Dim g_strProductVersion As String

    'Speech Recognition Shared Recognition Context

    Private sr As System.Speech.Recognition.SpeechRecognitionEngine

    ''' <summary>
    ''' Constants declared without a modifier are Private and implicitly Shared, so they are fixed
    ''' for every instance of the form.
    ''' </summary>
    Const DEFAULT_CONTEXT_NAME As String = "Global - All Applications"
    Const COMMAND_SEPERATOR_CHAR As String = "+"
    Const PROGRAM_NAME As String = "WSRToolkit.exe"
    ''' <summary>
    ''' The three mode values are 1, 2 and 8, each a separate bit, so they can be told apart with
    ''' And masks as well as compared directly.
    ''' </summary>
    Const ForReading As Integer = 1
    Const ForWriting As Integer = 2
    Const ForAppending As Integer = 8
    ''' <summary>
    ''' These audio-format fields start at Nothing and zero. Long is 64-bit in VB.NET, while the
    ''' Integer fields are 32-bit.
    ''' </summary>
    Private g_strFileType As String
    Private g_intNumberOfChannels As Integer
    Private g_lngSamplingRate As Long
    Private g_intBitsPerSample As Integer


#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because every WithEvents
    ''' field below is Nothing until it is assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, where other managed
            ' objects may already be gone. The container may also be Nothing, so both checks guard
            ' the call.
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
    ''' Handlers declared with Handles on a WithEvents field attach when the field is assigned and
    ''' detach when it is replaced or set to Nothing.
    ''' </summary>
    Friend WithEvents AddToDictionary As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdBeginTraining As System.Windows.Forms.Button
    Friend WithEvents txtTrainFromText As System.Windows.Forms.TextBox
    Friend WithEvents cboContext_TextMacros As System.Windows.Forms.ComboBox
    Friend WithEvents cboContext_CommandMacros As System.Windows.Forms.ComboBox
    Friend WithEvents fraTrainFromText As System.Windows.Forms.GroupBox
    Friend WithEvents Transcription As System.Windows.Forms.TabPage
    Friend WithEvents txtAddToDictionary As System.Windows.Forms.TextBox
    Friend WithEvents fraAddToDictionary As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClear_AddToDictionary As System.Windows.Forms.Button
    Friend WithEvents cmdAddWords As System.Windows.Forms.Button
    Friend WithEvents txtAddingWords_Help As System.Windows.Forms.TextBox
    Friend WithEvents cmdExit_TrainFromText As System.Windows.Forms.Button
    Friend WithEvents cmdExit_AddToDictionary As System.Windows.Forms.Button
    Friend WithEvents txtTrainFromText_Help As System.Windows.Forms.TextBox
    Friend WithEvents fraTextMacros_Help As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents fraMacroEditor_Help As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents fraAddToDictionary_Help2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Help As System.Windows.Forms.TabPage
    Friend WithEvents fraTranscribeFromWaveFile As System.Windows.Forms.GroupBox
    Friend WithEvents txtTranscribeFromWaveFile_Help As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse_Transcription As System.Windows.Forms.Button
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdBeginTranscription As System.Windows.Forms.Button
    Friend WithEvents cmdExit_Transcription As System.Windows.Forms.Button
    Friend WithEvents cmdClear_Transcription As System.Windows.Forms.Button
    ''' <summary>
    ''' As separate instances, the two dialogs keep their own FileName, filter and folder settings
    ''' between uses.
    ''' </summary>
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fraAddFromFile_Help As System.Windows.Forms.GroupBox
    Friend WithEvents TxtAddFromFile_Help As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse_AddFromFile As System.Windows.Forms.Button
    Friend WithEvents txtFilename_AddFromFile As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog4 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents cmdExit_AddFromFile As System.Windows.Forms.Button
    Friend WithEvents cmdBegin_AddFromFile As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A RichTextBox rather than a TextBox, so its content can carry formatting and is not held to
    ''' a plain TextBox's default length limit.
    ''' </summary>
    Friend WithEvents txtTranscription As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button

End Class
