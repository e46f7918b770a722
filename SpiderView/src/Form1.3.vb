Imports System.IO
Imports CALBETOR.SPIDeR.Common
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Treeview Declarations and Drag-Drop"

#End Region

#Region "Startup Routine"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " "

        ' Version
        Me.Text = Me.Text & CALBETOR.SPIDeR.Common.Constants.SPIDeRSuiteVersion.ToString

        fMain = Me
        'HELP
        'Form1 uses its own direcory for the chm file so I use AppDir here 
        SYS_ApplicationDir = New DirectoryInfo(Application.StartupPath)

        hprHelpProvider.HelpNamespace = SYS_ApplicationDir.FullName & "\SPIDeR View.chm"

        StartUp()

        StartValid = True

        Font_Normal = New Drawing.Font(Me.Font, Me.Font.Style)
        ' The bold font derives from Font_Normal, so it must be created second.
        Font_Bold = New Drawing.Font(Font_Normal, Drawing.FontStyle.Bold)

        'Define graphic symbol
        ptxLogo.Image = imlLogo.Images.Item(0)

        'Set marker location and number of points
        VertMarkerReplayFreqLeft.NumPoints = 60
        ' The left markers start at the first point and the right markers at the last. Frequency
        ' uses 0 to 60, and time uses 0 to 100.
        VertMarkerReplayFreqLeft.Index = 0

        VertMarkerReplayFreqRight.NumPoints = 60
        VertMarkerReplayFreqRight.Index = 60

        VertMarkerReplayTimeLeft.NumPoints = 100
        VertMarkerReplayTimeLeft.Index = 0

        VertMarkerReplayTimeRight.NumPoints = 100
        VertMarkerReplayTimeRight.Index = 100

        AlarmRefresh()

        ' Set and select Hyperzone 1 Zone 1
        TreeViewZone.Nodes.Add(String.Concat(HYPERZONENAME, CStr(1)))
        TreeViewZone.Nodes(0).Nodes.Add(String.Concat(ZONENAME, CStr(1)))

        ' Expand treeview 
        TreeViewZone.ExpandAll()

        ' Select Hyperzone 1
        TreeViewZone.SelectedNode = TreeViewZone.Nodes(0)

        'Color modeled data
        GraphModel.Plots(0).Color = System.Drawing.Color.Red
        GraphModel.Plots(1).Color = System.Drawing.Color.LightBlue
        GraphModel.Plots(2).Color = System.Drawing.Color.White
        ' The legend labels copy the plot colours, so change the plot colours first.
        LabelModelAPU.BackColor = GraphModel.Plots(0).Color
        LabelModelModel.BackColor = GraphModel.Plots(1).Color

        'SNAP SN42
        GraphCable.Plots(0).PlotType = Dratalin.GI.PlotType.plPole
        GraphCable.Plots(1).PlotType = Dratalin.GI.PlotType.plPole
        GraphCable.Plots(2).PlotType = Dratalin.GI.PlotType.plPole

        GraphCable.Plots(3).PlotType = Dratalin.GI.PlotType.plLine
        GraphCable.Plots(4).PlotType = Dratalin.GI.PlotType.plLine
        GraphCable.Plots(5).PlotType = Dratalin.GI.PlotType.plLine
        GraphCable.Plots(6).PlotType = Dratalin.GI.PlotType.plLine


        GraphCable.Plots(1).Color = Color.Gold
        GraphCable.Plots(2).Color = Color.LightBlue

        GraphCable.Plots(3).Color = GraphCable.Plots(0).Color
        GraphCable.Plots(4).Color = GraphCable.Plots(1).Color
        GraphCable.Plots(5).Color = GraphCable.Plots(0).Color
        GraphCable.Plots(6).Color = GraphCable.Plots(1).Color

        GraphCable.Plots(1).Visible = False

        CablePeakMode = False

        '''''''''''''''''''''''''''''SPIDeR_1 Modifications''''''''''
        'Colors and Y-Limits for Realtime History tab graph rather than doing this in each routine
        m_RealtimeAcousticPowerGraph.Plots(1).Color = CALBETOR.SPIDeR.Common.Constants.Alarm1Color
        m_RealtimeAcousticPowerGraph.Plots(2).Color = CALBETOR.SPIDeR.Common.Constants.Alarm2Color
        m_RealtimeAcousticPowerGraph.Plots(3).Color = CALBETOR.SPIDeR.Common.Constants.Event1Color
        m_RealtimeAcousticPowerGraph.Plots(4).Color = CALBETOR.SPIDeR.Common.Constants.Event2Color

        'So there aren't two graphs that look different than each other. 
        m_RealtimeAcousticPowerGraph.YLeftAxis.MaxValue = 15240

        m_RealtimeAcousticPowerGraph.YValues = ModuleGlobals.RealtimeAcousticPowerData.GenerateEmptyDratalinYValues()
        TAB_PreviousSelection = TabControlParameters.SelectedIndex

        ' On Error Resume Next stays in force for the rest of Load, so any failing line from here
        ' on is skipped silently.
        On Error Resume Next
        fMain.GraphCable.XAxis.MaxValue = 25   'Y-scale for long history
        FILTER_SliderValues(64) = 0
        FILTER_OldSliderValues(64) = 0

        'Flush all my events for "message pump" on startupp
        Application.DoEvents()

        tmrStartup.Enabled = True

        'Realtime RadioButton
        rbtnBuried.Checked = True
        rbtnFence.Checked = True

        'Alarm and Event Key
        lblP1AlarmKey.BackColor = CALBETOR.SPIDeR.Common.Constants.Alarm1Color
        lblP1EventKey.BackColor = CALBETOR.SPIDeR.Common.Constants.Event1Color

        m_AlarmStatusLegendP1AlarmLabel.BackColor = CALBETOR.SPIDeR.Common.Constants.Alarm1Color
        m_AlarmStatusLegendP1EventLabel.BackColor = CALBETOR.SPIDeR.Common.Constants.Event1Color

        m_AlarmStatusLegendP2AlarmLabel.BackColor = CALBETOR.SPIDeR.Common.Constants.Alarm2Color
        m_AlarmStatusLegendP2EventLabel.BackColor = CALBETOR.SPIDeR.Common.Constants.Event2Color

        m_AlarmStatusLegendFaultLabel.BackColor = CALBETOR.SPIDeR.Common.Constants.FaultColor

    End Sub
#End Region


#Region "Tabsheet Selections"

    Private Sub TabControlParameters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlParameters.SelectedIndexChanged

        On Error GoTo L1

        ' Tree and tabs stay locked while a tab switches, so no second switch or drag can start
        ' mid-acquisition. The error handler re-enables them too.
        UserDisable()

        If CommOpen Then
            'FBUG 14 when selection is changed, turn off realtime if active
            Select Case TAB_PreviousSelection

                ' Tabs 1, 4, 5 and 6 start acquisitions from the unit (RealtimeAcquire,
                ' DemoAcquire, CableAcquire, FILTER_RT_Acq). Leaving one of them sends a command
                ' to stop the stream, and SerialClear then discards the leftover input.
                Case 1, 4, 5, 6
                    '$if in interrupt Realtime data routine
                    oSerial.Write("?VERSION")

            End Select

            SerialClear()

        Else
            ' Without a connection, the operation becomes PARAMETER. Tab 3 then clears the model
            ' data, because only MODEL and REPLAY keep it.
            CurrentOperation = eCurrentOperation.PARAMETER

        End If

        ' Until Form1_Load sets StartValid, a tab change only toggles the user lock and the serial
        ' state.
        If StartValid Then

            Message("")

            Select Case TabControlParameters.SelectedIndex

                Case 0
                    AlarmRefresh()

                    TreeViewHighLight = eTreeViewHighlight.HZONE_ONLY
                    SerialClear()
                    ' Zone menu item 0 is offered on tabs 1 and 6 and item 1 only on tab 0. The
                    ' hyperzone menu item is enabled only on tab 0.
                    ContextMenuZone.MenuItems(0).Enabled = False
                    ContextMenuZone.MenuItems(0).Visible = False
                    ContextMenuZone.MenuItems(1).Enabled = True
                    ContextMenuZone.MenuItems(1).Visible = True
                    SetContextMenHZ(True)

                Case 1
                    RealtimeRefresh()

                    TreeViewHighLight = eTreeViewHighlight.ZONE_ONLY
                    RealtimeAcquire()

                    ContextMenuZone.MenuItems(0).Enabled = True
                    ContextMenuZone.MenuItems(0).Visible = True
                    ContextMenuZone.MenuItems(1).Enabled = False
                    ContextMenuZone.MenuItems(1).Visible = False
                    SetContextMenHZ(False)

                Case 2

                    ContextMenuZone.MenuItems(0).Enabled = False
                    ContextMenuZone.MenuItems(0).Visible = False
                    ContextMenuZone.MenuItems(1).Enabled = False
                    ContextMenuZone.MenuItems(1).Visible = False
                    SetContextMenHZ(False)
                    'SNAP29    Clear only for no data
                    If TextBoxReplayFilename.Text = "" Then
                        'SNAP31    Clear graphs replay when substituting empty file name for DataFolder
                        GraphReplayFreq.Clear()
                        GraphReplayTime.Clear()
                    End If

                    ReplayResize(False)

                    ' Set treeview mode next tswitch
                    TreeViewHighLight = eTreeViewHighlight.ZONE_ONLY
                    SerialClear()

                Case 3
                    ContextMenuZone.MenuItems(0).Enabled = False
                    ContextMenuZone.MenuItems(0).Visible = False
                    ContextMenuZone.MenuItems(1).Enabled = False
                    ContextMenuZone.MenuItems(1).Visible = False
                    SetContextMenHZ(False)

                    If Not (CurrentOperation = eCurrentOperation.MODEL) And _
                            Not (CurrentOperation = eCurrentOperation.REPLAY) Then
                        TextBoxModelFilename.Text = ""
                        TextBoxModelDate.Text = ""
                        ' ModelData holds three series of 100 points, indices 0 to 99.
                        For i As Integer = 0 To 99
                            ModelData(0, i) = 0
                            ModelData(1, i) = 0
                            ModelData(2, i) = 0
                        Next
                        ModelCalc(False)
                    Else
                        ModelCalc(True)
                    End If

                    ' Set treeview mode next tswitch
                    TreeViewHighLight = eTreeViewHighlight.ZONE_ONLY
                    SerialClear()

                Case 4
                    ContextMenuZone.MenuItems(0).Enabled = False
                    ContextMenuZone.MenuItems(0).Visible = False
                    ContextMenuZone.MenuItems(1).Enabled = False
                    ContextMenuZone.MenuItems(1).Visible = False
                    SetContextMenHZ(False)
                    DemoResize()
                    DemoRefresh()

                    TreeViewHighLight = eTreeViewHighlight.NOHIGHLIGHT
                    DemoAcquire()

                Case 5
                    ContextMenuZone.MenuItems(0).Enabled = False
                    ContextMenuZone.MenuItems(0).Visible = False
                    ContextMenuZone.MenuItems(1).Enabled = False
                    ContextMenuZone.MenuItems(1).Visible = False
                    SetContextMenHZ(False)

                    TreeViewHighLight = eTreeViewHighlight.NOHIGHLIGHT
                    CableAcquire()

                Case 6          '$Added Filter processing for Embedded Version
                    FILTER_Get(CurrentHyperZone)

                    ' FreqData row 0 holds 61 points, indices 0 to 60. This matches the replay
                    ' frequency markers placed at 0 and 60.
                    For i As Integer = 0 To 60
                        FreqData(0, i) = 0
                    Next

                    gphEqual.YValues = FreqData     'Set Graph to zero
                    gphEqual.Refresh()
                    ' Set treeview mode next tswitch
                    TreeViewHighLight = eTreeViewHighlight.ZONE_ONLY
                    FILTER_RT_Acq()
                    ContextMenuZone.MenuItems(0).Enabled = True
                    ContextMenuZone.MenuItems(0).Visible = True
                    ContextMenuZone.MenuItems(1).Enabled = False
                    ContextMenuZone.MenuItems(1).Visible = False
                    SetContextMenHZ(False)

                    'Slider Move Balloon
                    If Not FILTER_TipShown Then
                        ' The flag is set before showing, so the balloon appears on the first
                        ' visit to the filter tab only.
                        FILTER_TipShown = True
                        ttpBalloon.ToolTipTitle = "Move sliders with your mouse:"
                        ttpBalloon.Show("", Me.gbxSliders, 10000)
                        ttpBalloon.Show("Hold the [CTRL] key and move the mouse over the sliders", Me.gbxSliders, 10000)
                    End If

            End Select

        End If 'If StartOK

        ProgressBarActivity.Value = 0       'Upon rt resume clear these
        ReDrawTreeView()

        UserEnable()

        ' This is updated only on the success path, so after an error the older tab index is the
        ' one used to stop streaming next time.
        TAB_PreviousSelection = TabControlParameters.SelectedIndex

        Exit Sub
L1:
        MsgBox(Err.Description)
        UserEnable()

    End Sub


    Private Sub TabControlParameters_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlParameters.SizeChanged
        ' Only the replay and demo tabs lay out their graphs again on resize.
        Select Case TabControlParameters.SelectedIndex

            Case 2
                ReplayResize(True)
            Case 4
                DemoResize()

        End Select

    End Sub


    Private Sub SetContextMenHZ(ByVal Enable As Boolean)
        'SNAP42Q    Duplicate Context Menu item disabled in Context Menu HyperZone
        ContextMenuHyperzone.MenuItems(0).Enabled = Enable
    End Sub


    Public Sub UserEnable()
        TabControlParameters.Enabled = True
        TreeViewZone.Enabled = True
    End Sub


    Public Sub UserDisable()
        TabControlParameters.Enabled = False
        TreeViewZone.Enabled = False
    End Sub


    Public Sub CursorWait()
        Me.Cursor = Cursors.WaitCursor
    End Sub


    Public Sub CursorNormal()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

    '*************************************************************************
    '
    ' Subroutine:   GET_ZoneNames
    '
    'Purpose:       Return Zonename data from APU data stream
    '
    'Calls:         NONE
    '
    'Input:         NONE
    '
    'Returns:          If TREE_ZoneName(x) = "", Zone is undefined
    '
    '*************************************************************************
#Region "Get Zonenames from APU"
    Private Sub TREE_ZoneNamesGet()

        On Error GoTo L0

        Dim msg As String
        Dim zonenumbervalue As String
        Dim value As Object = ""
        Dim zone_start As Integer       'If next zonename if empty string, return -1
        Dim zone_end As Integer         'If next zonename if empty string, return -1
        Dim zonenumber As Integer

        For zonenumber = 1 To APU_ZoneCount

            'SNAP31
            'if zone name is null and reported error, screw up command parser

            oSerial.QueryText("?ZONENAME " & zonenumber, "ZONENAME=", value)
            msg = System.Text.Encoding.ASCII.GetString(CType(value, Byte()))

            'Get Hyperzone data
            zonenumbervalue = (zonenumber) & ","
            ' The reply is expected to hold "<zone>," followed by the name and then a CRLF and ">"
            ' prompt. Example: for zone 12, the key "12," is 3 characters, and the name runs from
            ' just after it up to the CRLF.
            zone_start = msg.IndexOf(zonenumbervalue)
            zone_end = msg.IndexOf(vbCrLf & ">")

            'Zone start and zone end found?
            If Not (zone_start = -1) And Not (zone_end = -1) _
            And (zone_end > (zone_start + 2)) Then
                zone_start = zone_start + Len(zonenumbervalue)
                TREE_ZoneNames(zonenumber - 1) = msg.Substring(zone_start, zone_end - zone_start)
            End If

        Next

        Exit Sub

' An error ends the loop, so the names of the remaining zones are not read.
L0:

        MsgBox(Err.Description)

    End Sub
#End Region

    '*************************************************************************
    '
    '  Subroutine: SET_Tree
    '
    '  Purpose:   Set Hyperzone parameter set equal to the Tree structure
    '
    '
    '  Note:      Will be called when (1) changes in Zone settings are changed
    '             but the user wants to cancel or reset, (2) zones are moved/switch
    '             in the treeview, (3) Parameters are read from a file, (4) all
    '             are new (assume HZ1, Z1 selected, (5) first application
    '             start up for HZ1, Z1
    '
    '*************************************************************************
#Region "Set Tree"
    Private Sub SetTreeView()

        Dim HZ_ARR(TreeViewZone.GetNodeCount(False) - 1) As Integer
        Dim Node As TreeNode
        Dim HyperZone As Integer
        Dim GetCount As Integer

        ' Get hyperzone numbers
        GetCount = 0
        ' Hyperzone order in oParam.HyperZones follows the on-screen order of the tree, taken from
        ' each node's Tag.
        For Each Node In TreeViewZone.Nodes
            HyperZone = Node.Tag
            HZ_ARR(GetCount) = HyperZone
            GetCount += 1
        Next
        oParam.HyperZones = HZ_ARR

        Dim ZONE_ARR() As Integer

        ' COPY redundant Zone parameters (per HyperZone) into tree structure
        For Each Node In TreeViewZone.Nodes

            HyperZone = Node.Tag

            ' ReDim without Preserve allocates a new array on every pass. Each hyperzone therefore
            ' gets its own array rather than sharing one. A hyperzone with no zones gets a
            ' zero-length array.
            ReDim ZONE_ARR(Node.GetNodeCount(False) - 1)
            GetCount = 0

            ' Get zone numbers assigned to this hyperzone
            For Each ChildNode As TreeNode In Node.Nodes

                ZONE_ARR(GetCount) = ChildNode.Tag
                GetCount += 1

            Next

            oParam.Zones(HyperZone) = ZONE_ARR

        Next

    End Sub
#End Region

    '*************************************************************************
    '
    '  Subroutine:   REFRESH TreeView
    '
    '  Purpose:      HyperZone-Zone Tree View list update from oParam HyperZone
    '                and Zone parameter sets.
    '
    '  Note:         Called at start and if read aborted
    '
    '  Globals:      CurrentHyperZone    Form1.vb
    '
    '*************************************************************************
#Region "Refresh Tree View"
    Private Sub RefreshTreeView()
        On Error Resume Next

        Dim PageNode As TreeNode
        Dim ZoneNode As TreeNode

        Dim HyperZoneNumber As Integer
        Dim ZoneArray() As Integer
        Dim ZoneNumber As Integer

        TreeViewZone.Nodes.Clear()

        For Each HyperZoneNumber In CType(oParam.HyperZones, Integer())

            PageNode = TreeViewZone.Nodes.Add(String.Concat(HYPERZONENAME, CStr(HyperZoneNumber)))
            PageNode.Tag = CType(HyperZoneNumber, Integer)

            ZoneArray = CType(oParam.Zones(HyperZoneNumber), Integer())

            For Each ZoneNumber In ZoneArray

                ' Zone numbers are 1-based: zone n takes its label from TREE_ZoneNames(n - 1).
                ' With On Error Resume Next, a failing line here is skipped rather than ending the
                ' rebuild.
                ZoneNode = PageNode.Nodes.Add(TREE_ZoneNames(ZoneNumber - 1))
                ZoneNode.Tag = CType(ZoneNumber, Integer)
            Next

        Next

        TreeViewZone.ExpandAll()

        ReDrawTreeView()

    End Sub
#End Region

    '*************************************************************************
    '
    '  Subroutine:   REDRAW Selected Treenode
    '
    '  Purpose:      Highlight Selected HyperZone and Zone nodes in tree view
    '                Reset all other nodes' backcolor to transparent
    '
    '  Globals:      TreeviewZone        Form1.vb
    '                CurrentHyperZone    Form1.vb
    '                CurrentZone         Form1.vb
    '
    '*************************************************************************
#Region "Redraw Treeview"
    Private Sub ReDrawTreeView()

        On Error Resume Next

        Dim HyperZoneNode As TreeNode
        Dim HyperZone As Integer
        Dim ZoneNode As TreeNode
        Dim ZoneCount As Integer

        For Each HyperZoneNode In TreeViewZone.Nodes

            ' Clear background color of HyperZones
            HyperZoneNode.BackColor = Color.Transparent

            HyperZone = HyperZoneNode.Tag

            ' Every node is first reset to transparent. Then only the hyperzone and/or zone
            ' matching the current selection is highlighted, according to the mode. NOHIGHLIGHT
            ' leaves everything cleared.
            If (TreeViewHighLight = eTreeViewHighlight.ALLHIGHLIGHT) _
                Or (TreeViewHighLight = eTreeViewHighlight.HZONE_ONLY) Then

                ' Current Hyperzone - highlight in yellow
                If HyperZone = CurrentHyperZone Then
                    HyperZoneNode.BackColor = Color.Yellow
                End If

            End If

            ' Clear background color for zones
            For Each ZoneNode In HyperZoneNode.Nodes

                ZoneNode.BackColor = Color.Transparent
                ZoneCount = ZoneNode.Tag

                If (TreeViewHighLight = eTreeViewHighlight.ALLHIGHLIGHT) _
                    Or (TreeViewHighLight = eTreeViewHighlight.ZONE_ONLY) Then

                    ' Current Zone - highlight in yellow
                    If (ZoneCount = CurrentZone) Then
                        ZoneNode.BackColor = Color.Yellow
                    End If

                End If
            Next

        Next

        TreeViewZone.Refresh()

    End Sub
#End Region

    '*************************************************************************
    '
    '  Sub Routine:   Treeview Drag and Drop
    '
    '  Purpose:      Drag/drop zone to a different hyperzone
    '                1) Allow only drags from zone to hyperzone
    '                2) Drop will only occur if zone is not dropped back onto its
    '                   hyperzone
    '
    '*************************************************************************
#Region "TreeView Drag and Drop"

    Private Sub TreeViewZone_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewZone.ItemDrag

        On Error Resume Next

        Dim TREEV As TreeView = CType(sender, TreeView)

        ' Hyperzone nodes (level 0) cannot be dragged; only zones move.
        If CType(e.Item, TreeNode).Level = 0 Then
            Exit Sub
        End If

        Dim SelectedNode As TreeNode = CType(e.Item, TreeNode)

        Dim HyperZoneNumber As Integer
        Dim ZoneNumber As Integer

        ' Do the drag/drop operation. DoDrag will
        ' raise Drag events on the target that can
        ' determine whether the drop is allowed.

        DoDragDrop(e.Item, DragDropEffects.Move)
        ' DoDragDrop blocks until the drop ends. By then DragOver and DragDrop have set
        ' SelectedNode to the target hyperzone, so the Level check below tells whether the zone
        ' landed on a hyperzone. A cancelled drag leaves the dragged zone selected, and nothing
        ' below runs.
        ZoneNumber = CInt(SelectedNode.Tag)

        ' If selected node is a Hyperzone then update parameter structure

        ' REPLAY SET CURRENT ZONE
        If TREEV.SelectedNode.Level = 0 Then

            ' The number is the text after the prefix. Example: "HyperZone-12" is 12 characters,
            ' and the prefix is 10, so Right takes "12". Renaming a hyperzone node away from this
            ' pattern makes CInt throw.
            HyperZoneNumber = CInt(Microsoft.VisualBasic.Strings.Right(TREEV.SelectedNode.Text, TREEV.SelectedNode.Text.Length - HYPERZONENAME.Length))

            CurrentHyperZone = HyperZoneNumber
            CurrentZone = ZoneNumber

            If (CurrentOperation = eCurrentOperation.APU And CommOpen = True) Then    ' Cancel selections

                'Upon zone change within hyper zone, parameters must be read again
                oParam.HyperZone = CurrentHyperZone
                oParam.ReadAPU(eAPUInfo.eHeader)
                Message("Hyperzone " & CurrentHyperZone & " read complete")

            End If

            AlarmRefresh()
            ReDrawTreeView()

        End If

    End Sub

    Private Sub TreeViewZone_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewZone.DragEnter

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub


    Private Sub TreeViewZone_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewZone.DragOver

        ' Outside tab 0, the effect set by DragEnter stays in place, but DragDrop rejects the drop
        ' as well.
        If Not (TabControlParameters.SelectedIndex = 0) Then
            'No dragdrop through selected tab modes
            Exit Sub
        End If

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            'Get mouse Coordinates
            Dim treev As TreeView = CType(sender, TreeView)

            'Get Drag destination node.
            Dim TargetNode As TreeNode = treev.GetNodeAt(treev.PointToClient(New Point(e.X, e.Y)))

            'Retrieve the node that represents dragged data.
            Dim NodeMoving As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' A drop is allowed only onto a hyperzone other than the zone's current parent. Making
            ' the target the selected node is what DragDrop and ItemDrag later read as the
            ' destination.
            If (Not (TargetNode Is Nothing) AndAlso (TargetNode.Level = 0) AndAlso (Not (TargetNode Is NodeMoving.Parent))) Then

                e.Effect = DragDropEffects.Move
                treev.SelectedNode = TargetNode     ' Set Selected Node when moving

            Else

                e.Effect = DragDropEffects.None

            End If

        End If

    End Sub


    Private Sub TreeViewZone_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewZone.DragDrop

        Dim ReassignedZone As Integer
        Dim OldHyperZone As Integer
        Dim SaveZone As Integer

        On Error GoTo L0

        OldHyperZone = CurrentHyperZone             ' Save current HZ
        SaveZone = CurrentZone

        If Not (TabControlParameters.SelectedIndex = 0) Then
            'No dragdrop through selected tab modes
            Exit Sub
        End If

        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        ' Initialise variables.
        Dim TREEV As TreeView = CType(sender, TreeView)
        Dim NodeMoving As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        Dim OldHyperZoneNode As TreeNode = NodeMoving.Parent                    ' Save parent node
        Dim SwapHyperZone() As String = Split(OldHyperZoneNode.Text, "-")
        Dim SwapHyperZoneNumber As Integer = CInt(SwapHyperZone(SwapHyperZone.Length - 1))
        Dim NewHyperZone As Integer
        Dim i As Integer

        'Get mouse Coordinates
        Dim DestinBox As TreeNode = TREEV.SelectedNode          'Get Drag destination node.

        ' DestinBox is the node DragOver last selected. If it is a zone, the drop is ignored
        ' before anything is removed.
        If DestinBox.Parent IsNot Nothing Then  'Exit if dropping on a zone node
            Exit Sub
        End If

        i = OldHyperZoneNode.GetNodeCount(True)     'Get # of zones in old hyperzone
        ' The zone is detached before the empty check, so dragging the last zone out of a
        ' hyperzone deletes that hyperzone node as well.
        NodeMoving.Remove()                         'Remove Zone from HyperZone

        ' Remove hyperzone containing this zone if empty

        i = OldHyperZoneNode.GetNodeCount(True)     'Get # of zones in old hyperzone
        If OldHyperZoneNode.GetNodeCount(True) < 1 Then
            OldHyperZoneNode.Remove()             'Remove HyperZone
        End If

        If DestinBox Is Nothing Then
            Exit Sub
        End If

        ZoneAdd(DestinBox, NodeMoving)

        NodeMoving.EnsureVisible()              'ensure zone is shown

        TREEV.SelectedNode = DestinBox          'Highlight Destination node.

        ' oParam.HyperZones and oParam.Zones are rebuilt from the tree before HyperZoneAssign, so
        ' the parameter set already reflects the move when the unit is told.
        SetTreeView()                           ' Set Parameters to Tree View values

        ' AAA. Reassign zone to destination hyperzone, else cancel operation
        If (CurrentOperation = eCurrentOperation.APU And CommOpen = True) Then    ' Cancel selections
            ReassignedZone = CInt(NodeMoving.Tag)
            NewHyperZone = CInt(Microsoft.VisualBasic.Strings.Right(DestinBox.Text, DestinBox.Text.Length - HYPERZONENAME.Length))

            oParam.HyperZoneAssign(CShort(NewHyperZone), CShort(ReassignedZone))
            Message("Zone" & ReassignedZone & " assigned to HyperZone" & NewHyperZone)

            ' If not zonemove, reset apu hyperzone & zone to older values
            If Not (CurrentHyperZone = NewHyperZone) Then
                ReadSelectedHyperzoneParameters()   ' Read APU's parameters based on current HyperZone/Zone selection
            End If

        End If

        ' ZoneAdd overwrote CurrentHyperZone with the destination. Restoring the saved pair keeps
        ' the highlighted selection where it was before the drag.
        CurrentHyperZone = OldHyperZone                     ' Resume current HZ
        CurrentZone = SaveZone
        Exit Sub

L0:
        MsgBox(Err.Description)

    End Sub
#End Region

    Private Sub ZoneAdd(ByVal HyperZoneNode As TreeNode, ByVal ZoneNode As TreeNode)

        Dim i As Integer = 0
        Dim HyperZoneTreeViewNode As TreeNode
        Dim ReassignedZone As Integer = CInt(ZoneNode.Tag)

        'Insert new Assigned Node
        For Each HyperZoneTreeViewNode In HyperZoneNode.Nodes
            ' i counts the children whose Tag is not greater than the moved zone, which keeps
            ' zones in ascending order. Example: children 2, 5 and 9 with zone 6 give i = 2, so
            ' zone 6 is inserted between 5 and 9.
            If (HyperZoneTreeViewNode.Tag > ReassignedZone) Then
                Exit For
            End If
            i += 1
        Next

        ' Zone 0 is appended at the end. Zones above 50 are not re-inserted, and CurrentHyperZone
        ' is then left unchanged.
        If ReassignedZone = 0 Then
            HyperZoneNode.Nodes.Add(ZoneNode)
        Else
            If ReassignedZone > 50 Then
                Exit Sub
            End If
            HyperZoneNode.Nodes.Insert(i, ZoneNode)
        End If

        CurrentHyperZone = CInt(Microsoft.VisualBasic.Strings.Right(HyperZoneNode.Text, HyperZoneNode.Text.Length - HYPERZONENAME.Length))

    End Sub

    Private Sub HyperZoneAdd()

        Dim i As Integer = 0
        Dim HyperZoneNode As TreeNode
        Dim NewHyperZoneNode As TreeNode
        Dim HyperZone As Integer

        ' This finds the first gap in the 1..n numbering and relies on the nodes being in
        ' ascending order. Example: HyperZone-1, -2, -4 stops at i = 2, and HyperZone-3 is
        ' inserted at index 2. With no gap, the For loop leaves i equal to the node count, so the
        ' new node is appended.
        For i = 0 To (TreeViewZone.GetNodeCount(False) - 1)
            HyperZoneNode = TreeViewZone.Nodes.Item(i)
            HyperZone = CInt(Microsoft.VisualBasic.Strings.Right(HyperZoneNode.Text, HyperZoneNode.Text.Length - HYPERZONENAME.Length))
            If (HyperZone <> i + 1) Then
                Exit For
            End If
        Next

        ' At most NUMZONES_FOR_ARG (25) hyperzones can be created this way.
        If (i < NUMZONES_FOR_ARG) Then
            NewHyperZoneNode = New TreeNode
            NewHyperZoneNode.Text = HYPERZONENAME & (i + 1)
            TreeViewZone.Nodes.Insert(i, NewHyperZoneNode)

        End If

    End Sub

End Class
