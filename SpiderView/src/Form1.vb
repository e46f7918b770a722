Option Explicit On 
Option Strict On
Imports System.IO
Imports System.Threading.Thread
Imports AVFader
Imports System.EventArgs
Imports System.Windows.Forms
Imports System.Threading


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    ' Model vs APU comparison - start
    ' Model vs APU comparison - end

    ' Model vs APU comparison - start
    ' Model vs APU comparison - end

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread. Handlers may therefore touch controls
    ''' directly, and no tick fires while that thread is busy.
    ''' </summary>
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphRealtime As Dratalin.GI.Graph
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblDefRelayLatchTime As System.Windows.Forms.Label
    Friend WithEvents nudRelayLatchTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents TMR_WriteNotify As System.Windows.Forms.Timer
    Friend WithEvents rbtnNetwork As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxShowPeaks As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxSetRefLvl As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ButtonWriteRefLvl As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownRefLvl As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents m_CheckBox_Tamper As System.Windows.Forms.CheckBox
    Friend WithEvents lblDefRelayHoldTime As System.Windows.Forms.Label
    Friend WithEvents nudRelayHoldTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelTamper As System.Windows.Forms.Label
    Friend WithEvents LabelRelay As System.Windows.Forms.Label
    Friend WithEvents LabelFault As System.Windows.Forms.Label

    Friend WithEvents m_RelaySettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents m_RelayMaskTimeWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblP2EventKey As System.Windows.Forms.Label
    Friend WithEvents lblP2AlarmKey As System.Windows.Forms.Label
    Friend WithEvents lblP1EventKey As System.Windows.Forms.Label
    Friend WithEvents lblP1AlarmKey As System.Windows.Forms.Label
    Friend WithEvents m_AlarmStatusLegendP2AlarmLabel As System.Windows.Forms.Label
    Friend WithEvents m_AlarmStatusLegendP2EventLabel As System.Windows.Forms.Label
    Friend WithEvents m_FileSeqTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RealtimeRecordBrowseButton As System.Windows.Forms.Button
    Friend WithEvents m_RealtimeAcousticPowerGraph As Dratalin.GI.Graph

    Friend WithEvents m_RealtimeTableLayoutPanel As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents m_WindGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' ProgressBar.Value throws ArgumentOutOfRangeException when set outside Minimum..Maximum, so a
    ''' wind amount must be limited to the bar's range before it is assigned.
    ''' </summary>
    Friend WithEvents m_P2WindAmount As System.Windows.Forms.ProgressBar
    Friend WithEvents m_P1WindAmount As System.Windows.Forms.ProgressBar
    Friend WithEvents m_CheckBox_XMLRelayCompatibilityMode As System.Windows.Forms.CheckBox
#End Region

#Region " Global Variables "

    '-------- Freq/Time vs TVG Zone settings ----------------------------------------------
    ' Goes from 1-25
    ' 1-8 Hyperzone-1 - 8'
    ' 9-16 Hyperzone-16
    ' 17-24 Hyperzone-32
    ' 25Hyperzone-?
    Private Const NUMZONES_FOR_ARG As Integer = 25   ' Argus version has only 25 zones per TVG Parameter Zone

    ''' <summary>
    ''' "HyperZone-" contains "Zone-", so a Contains or EndsWith test against ZONENAME also matches
    ''' hyperzone text. StartsWith tells the two apart, since "HyperZone-" does not begin with
    ''' "Zone-".
    ''' </summary>
    Private Const HYPERZONENAME As String = "HyperZone-"    ' Name of the Hyperzone
    Private Const ZONENAME As String = "Zone-"              ' Name of the Zones
    ''' <summary>
    ''' TreeNode.ToString returns "TreeNode: " followed by the node text, so this constant matches a
    ''' node whose text begins with ZONENAME. If ZONENAME changes, this string must change with it
    ''' or the match fails.
    ''' </summary>
    Private Const TREENODE_NAME As String = "TreeNode: Zone-"    ' Name given to each Treenode --> checked in Tree Selection Change

    Private Const MARGIN_SIDE As Integer = 8

    ' Information Gathered from Cable Application
    Private Const CableAppName As String = "_Cable"     ' Name of Application when restarted as Cable

    Private FileOperation As String                           ' Hold a unique key to show the nature of the file operator.

    '--------- Replay Graph Movement variables -----------------------------------------
    ''' <summary>
    ''' Starts at 0, the same value as APU_PARAM_TAB, so before the first tab change it reads as the
    ''' parameter tab.
    ''' </summary>
    Dim TAB_PreviousSelection As Integer

    ' SPIDERVIEW - Tabs
    Public Const APU_PARAM_TAB As Integer = 0
    Public Const REALTIMETAB As Integer = 1
    Public Const REPLAYTAB As Integer = 2
    Public Const MODELTAB As Integer = 3
    Public Const DEMOTAB As Integer = 4
    Public Const CABLETAB As Integer = 5
    Public Const EQUALIZERTAB As Integer = 6

    Public SYS_ApplicationDir As DirectoryInfo

    '--------- Default Help File --------------------------------------------------------------
    Public Const SYS_HelpFile As String = "SPIDeR View.chm"          ' Use CHM version instead

#End Region   ' Global Variables

#Region " Form Level Variables "


    Private Font_Bold As System.Drawing.Font    ' Bold Font for Read/Write button
    Private Font_Normal As System.Drawing.Font


    ' SPIDER VIEW - When Set to FALSE INTERCEPT CLOSE and prevent

#End Region   ' Form Level Variables

#Region " Tree View - Global Variables " '###################################################################################################################

    ''' <summary>
    ''' Nothing until a node is stored, so callers must check for Nothing before using it.
    ''' </summary>
    Public TREE_SelectedNode As TreeNode

#End Region   ' Tree View - Global Variables '##############################################################################################################

#Region " APU - GlOBAL VARIABELS " '#################################################################################################################################

    Public APU_CPNcount As Integer
    Public APU_ZoneCount As Integer

#End Region   ' APU - GLOBAL VARIBALES '############################################################################################################################

#Region " PreventPcSleep / AllowPcSleep "

    ' http://www.codeproject.com/csharp/SleepTimer.asp

    <Runtime.InteropServices.DllImport("kernel32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
        Private Shared Function SetThreadExecutionState(ByVal esflags As EXECUTION_STATE) As EXECUTION_STATE
    End Function

#End Region

#Region " Do we need the below ? "
    ' Keyboard 

    Private Declare Function GetKeyboardState Lib "user32" (ByVal pbKeyState As Byte()) As Long
    ''' <summary>
    ''' The keyboard-state calls work on a 256-byte array, one byte per virtual-key code, as the
    ''' Win32 API requires.
    ''' </summary>
    Private Declare Function SetKeyboardState Lib "user32" (ByVal lppbKeyState As Byte()) As Long
    Private Declare Function GetKeyState Lib "user32" (ByVal vKey As Byte) As Boolean
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Byte) As Boolean

#End Region

End Class
