Imports System.Threading.Thread
Imports System.Math
Imports System.IO
Imports SiteControlData
Imports OTSiteControlData.SiteControlObject
Imports OTSiteControlData
Imports Org.Mentalis
Imports Org.Mentalis.Tls.Ssl
Imports CALBETOR.SPIDeR.Common
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Imports CALBETOR.SPIDeR.Common.Protocols.Generated
Imports CALBETOR_Performance
Imports System.ServiceProcess
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Windows Power settings"
    'Windows power option stuff...
    Public Sub KickWindowsSleepTimer()
        ' Without ES_CONTINUOUS this only resets the system idle timer once, so it has to be
        ' called again and again during monitoring to keep the PC awake.
        SetThreadExecutionState(EXECUTION_STATE.ES_SYSTEM_REQUIRED)
    End Sub

#End Region

#Region "Windows Event Bullshit"
    Public ReadOnly Property RecordRealtimeEvents() As Boolean
        Get
            ' This is True when any one of the four event or alarm boxes is ticked. Or evaluates
            ' all four, which is harmless here.
            RecordRealtimeEvents = CheckBoxEvent1.Checked Or CheckBoxEvent2.Checked Or CheckBoxAlarm1.Checked Or CheckBoxAlarm2.Checked
        End Get
    End Property

#End Region

#Region "Keyboard crap"
    ' //Check if keys are pressed:

    Function GetKeyState(ByVal KeyCode As Long) As Boolean
        ' // Dimension an array to receive the key state information.
        Dim KeyState(256) As Byte
        ' // Get the key information.
        GetKeyboardState(KeyState)
        ' GetKeyboardState packs several bits into each byte. This returns True only when the
        ' high-order (down) bit is set, whatever the other bits hold.
        GetKeyState = IIf((KeyState(KeyCode) And &H80) <> 0, True, False)
    End Function
#End Region

#Region "SetKeyState"

    ''' <summary>
    ''' SetKeyState
    ''' </summary>
    ''' <param name="Key">Virtual key-code.</param>
    ''' <param name="State">New state for the Key.
    ''' <para>(True = Down, False = Up)</para>
    ''' </param>
    Public Shared Sub SetKeyState(ByVal Key As Long, ByVal State As Boolean)

        Dim KeyArray(255) As Byte '255 byte-array.
        ' The whole array is written back below, so reading it first keeps every other key in its
        ' current state.
        GetKeyboardState(KeyArray) 'Make KeyArray to be up to date.
        ' CInt(True) is -1 in VB, so Abs maps True to 1 and False to 0, which is then moved up to the
        ' high-order (down) bit. The key's byte is replaced outright, and a Key above 255 throws.
        KeyArray(Key) = CByte(Math.Abs(CInt(State)) * &H80) 'Change the key state.
        SetKeyboardState(KeyArray) 'Set the keys state.

    End Sub

#End Region

#Region "VARIABLES"

    Private WithEvents m_IconsImageList As System.Windows.Forms.ImageList


    'TCP/IP stuff for ACCON
    '--Xcorelon each form h--
    Public RefreshONLY As Boolean = True ' true: do not load CUI file at "ReFresh" operation
    '--end Xcorelon each form h--

    Public CurrentHyperZone As Integer = 1
    Public CurrentZone As Integer = 1
    Dim TreeViewHighLight As eTreeViewHighlight = eTreeViewHighlight.HZONE_ONLY
    Dim CurrentOperation As eCurrentOperation = eCurrentOperation.MISC
    Dim FreqLeftMove As Boolean = False
    Dim FreqRightMove As Boolean = False
    Dim TimeLeftMove As Boolean = False
    Dim TimeRightMove As Boolean = False
    Dim FreqScroll As Boolean = False
    Dim TimeScroll As Boolean = False
    Dim ModelMove As Boolean = False
    Dim EngMove As Boolean = False

    'Added 1Jul09  Used to only indicate a read verification of a command. return val always good
    Public ValidRead As Boolean = False
    Public DemoLog As Boolean = False

    'Neccessary evils...I AM ASHAMED
    Dim origThresh1 As Integer = 1
    Dim origThresh2 As Integer = 1

    'FILTER tab------------------------------->
    Private FILTER_SliderValues(64) As Integer
    ''' <summary>
    ''' Arrays declared with (64) hold 65 entries, indexes 0 to 64.
    ''' </summary>
    Private FILTER_OldSliderValues(64) As Integer
    Private FILTER_TipShown As Boolean = False
    'end FILTER-------------------------------<

    'SYSTEM page-------------------->
    Public SYS_AllowQuit As Boolean = True
    'end SYSTEM page----------------<

    'TREE view stuff------------->
    'will hold strings of zone names for tree, selected with radio buttons
    Public TREE_ZoneNames(50) As String
    'end TREE view--------------<

#End Region

#Region "INIT"

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        Dim MenuItem1 As System.Windows.Forms.MenuItem = New System.Windows.Forms.MenuItem
        '////Hyperzone select or expand all    
        MenuItem1.Text = "Select hyperzone"
        MenuItem1.Enabled = True
        AddHandler MenuItem1.Click, AddressOf menuHyperzoneSelect


        ContextMenuHyperzone.MenuItems.Add(MenuItem1)
        ' Expand all and Collapse all use the same handlers in both the hyperzone and the zone
        ' menus.
        ContextMenuHyperzone.MenuItems.Add(New System.Windows.Forms.MenuItem("Expand all", AddressOf OnExpandAllHyperzonesClick))
        ContextMenuHyperzone.MenuItems.Add(New System.Windows.Forms.MenuItem("Collapse all", AddressOf OnCollapseAllHyperzonesClick))

        '////Zone select or expand all
        Dim MenuItem2 As System.Windows.Forms.MenuItem = New System.Windows.Forms.MenuItem
        MenuItem2.Text = "Select zone"
        MenuItem2.Enabled = False 'true if user hasnt selected any other zones yet
        MenuItem2.Visible = False

        AddHandler MenuItem2.Click, AddressOf menuZoneSelect

        Dim MenuItem3 As System.Windows.Forms.MenuItem = New System.Windows.Forms.MenuItem
        MenuItem3.Text = "Add to new Hyperzone"
        MenuItem3.Enabled = True 'true if user hasnt selected any other zones yet
        MenuItem3.Visible = True
        AddHandler MenuItem3.Click, AddressOf menuToNewHzone

        ContextMenuZone.MenuItems.Add(MenuItem2)
        ContextMenuZone.MenuItems.Add(MenuItem3)
        ContextMenuZone.MenuItems.Add(New System.Windows.Forms.MenuItem("Expand all", AddressOf OnExpandAllHyperzonesClick))
        ContextMenuZone.MenuItems.Add(New System.Windows.Forms.MenuItem("Collapse all", AddressOf OnCollapseAllHyperzonesClick))

        Dim datasetTEST As New DataSet("ds1")

        Dim datatableTEST As New DataTable("dt1")

        Dim colTESTZONE As New DataColumn("ZONE", GetType(System.String))
        Dim colTESTBIN As New DataColumn("bin", GetType(System.Int32))
        Dim i As Integer

        datatableTEST.Columns.Add(colTESTZONE)
        datatableTEST.Columns.Add(colTESTBIN)

        'GRAPH stuff---------------->
        ModuleGlobals.CableRow(0) = datatableTEST.NewRow
        ' Row 0 is the reference row. Zones 1 to NUMZONES_FOR_ARG follow, so a CableRow index
        ' equals its zone number, and CableRow needs at least NUMZONES_FOR_ARG + 1 slots.
        ModuleGlobals.CableRow(0)(0) = "REF"
        ModuleGlobals.CableRow(0)(1) = 0
        ' The rows stay referenced in ModuleGlobals, so writing a cell through CableRow later
        ' updates the bound grid without rebuilding the table.
        datatableTEST.Rows.Add(ModuleGlobals.CableRow(0))

        For i = 1 To NUMZONES_FOR_ARG
            ModuleGlobals.CableRow(i) = datatableTEST.NewRow
            ModuleGlobals.CableRow(i)(0) = CStr(i)
            ModuleGlobals.CableRow(i)(1) = 0
            datatableTEST.Rows.Add(ModuleGlobals.CableRow(i))
        Next
        'attach table to dataset
        datasetTEST.Tables.Add(datatableTEST)
        'bind table to datagrid
        DataGridCable.SetDataBinding(datasetTEST, "dt1")

        'the table is updated whenever any cell is edited.
        'This is a simple way of updating and displaying at the same time and all automatically
        'at one table.

        GraphCable.YLeftAxis.MinValue = 0
        ' Cable levels plot from 0 up to GRAPH_YaxisMax; anything higher is outside the fixed axis
        ' range.
        GraphCable.YLeftAxis.MaxValue = GRAPH_YaxisMax

        'end GRAPH----------------<

        '////////////////////////////////SPECIFICALLY I HANDLE THE FADER EVENTS BECAUSE ALL OF THEM DO THE SAME THING (set tooltiptext propety of sender)
        '////////////////////////////////registered to BOTH the control and the thumb

        'misc stuff
        '----------------------------------------------------------->
        'FILTER tab
        'load up all faders/checkboxes from array on specified tab


        Dim c As Control
        Dim iFader As Integer
        ' Only direct children of gbxSliders are scanned, so a fader placed inside another
        ' container on that box gets no handlers.
        For iFader = 0 To gbxSliders.Controls.Count - 1

            c = CType(gbxSliders.Controls.Item(iFader), Control)

            If TypeOf c Is AVFader.AVFader Then ' FOLLOWING CODE WILL BE EXECUTED FOR FADERS ONLY

                With CType(c, AVFader.AVFader)
                    AddHandler .MouseEnter, AddressOf FILTER_Fader_MouseEnter
                    AddHandler .MouseMove, AddressOf FILTER_Fader_MouseMove
                    AddHandler .MouseMoveThumb, AddressOf FILTER_Fader_MouseMove
                    AddHandler .MouseEnterThumb, AddressOf FILTER_Fader_MouseEnter
                    AddHandler .ValueChanged, AddressOf FILTER_Fader_ValueChanged
                    ' Keyboard focus reuses the mouse-enter handler, so tabbing onto a fader
                    ' behaves like hovering over it.
                    AddHandler .Enter, AddressOf FILTER_Fader_MouseEnter

                    ' Each fader's TabIndex is copied into Tag, so a handler shared by all faders
                    ' can tell them apart through sender.
                    .Tag = .TabIndex
                    ' Moving to 10 and then to 0 makes the value really change even if it already
                    ' was 0. ValueChanged is attached above, so it fires twice per fader while the
                    ' form is still being built.
                    .Value = 10
                    .Value = 0
                    .Inverted = False
                End With


            End If

        Next
        'first hit jumps to 10
        'end FILTER-------------------------------<

    End Sub
#End Region

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' While SYS_AllowQuit is False every close attempt is cancelled and Shutdown is skipped.
        ' Shutdown runs only when closing is allowed.
        If SYS_AllowQuit = False Then
            e.Cancel = True
        Else
            'call cleanup
            Shutdown()
        End If
    End Sub


End Class
