' Handles the zone tree and alarm panel of the main form. Tree clicks and menu commands pick a
' hyperzone (a top-level node) and a zone (a child node), load that hyperzone's parameters into
' oParam from the device or the open file, and show them in the controls. CurrentHyperZone,
' CurrentZone, CurrentOperation, FileOperation and CommOpen are shared with the rest of the form
' and decide which source is read. Each read sets oParam.HyperZone first, then calls ReadAPU or
' ReadFileZone; AlarmRefresh then copies oParam into the controls and ReDrawTreeView repaints the
' tree. AlarmSet copies the controls back, and small helpers gate controls on model and firmware.
Imports System.IO
Imports System.Runtime.InteropServices
Imports CALBETOR.SPIDeR.Common
Imports APUInterface
Imports System.Text
Imports FD400

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Double-click loads the clicked node's hyperzone. On a zone node it switches to that zone and
    ''' reloads the parent hyperzone only when it differs from CurrentHyperZone. Nothing happens in
    ''' REPLAY or MODEL operation or while tab index 4 or 5 is shown.
    ''' </summary>
    Private Sub TreeViewZone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewZone.DoubleClick

        ' Any runtime error jumps to err_exit, which reports it and calls UserEnable so the form
        ' is not left disabled after UserDisable.
        On Error GoTo err_exit

        If CurrentOperation = eCurrentOperation.REPLAY Or _
            CurrentOperation = eCurrentOperation.MODEL Or _
            TabControlParameters.SelectedIndex = 4 Or _
            TabControlParameters.SelectedIndex = 5 Then Exit Sub

        Dim Selected As TreeNode = TreeViewZone.SelectedNode

        ' Level 0 nodes are hyperzones; level 1 nodes are zones whose Tag holds the zone number.
        If Selected.Level = 0 Then
            If TabControlParameters.SelectedIndex = 6 Or TabControlParameters.SelectedIndex = 1 Then Exit Sub
            UserDisable()
            ' The hyperzone number is the text after the HYPERZONENAME prefix. For a node text of
            ' HYPERZONENAME & "12", Right keeps the last 2 characters and CInt gives 12. Text
            ' without a numeric suffix makes CInt fail and goes to err_exit.
            CurrentHyperZone = CInt(Microsoft.VisualBasic.Right(Selected.Text, Selected.Text.Length - HYPERZONENAME.Length))
            ' oParam.HyperZone is set before the read, the same order used by every read in this
            ' file.
            oParam.HyperZone = CurrentHyperZone
            ' The device is read only in APU operation with the port open, and the file only in
            ' PARAMETER operation with FileOperation set. Otherwise the message still appears but
            ' nothing is reloaded.
            If CurrentOperation = eCurrentOperation.APU And CommOpen Then
                oParam.ReadAPU(eAPUInfo.All)
            ElseIf (CurrentOperation = eCurrentOperation.PARAMETER) And FileOperation <> "" Then
                oParam.ReadFileZone(FileOperation)
            End If
            Message("Hyperzone " & CurrentHyperZone & " read complete")
        ElseIf Selected.Level = 1 Then
            Dim PnodeHz As Integer
            Dim MyParentNode As TreeNode = Selected.Parent
            PnodeHz = CInt(Microsoft.VisualBasic.Right(MyParentNode.Text, MyParentNode.Text.Length - HYPERZONENAME.Length))
            Dim GrandChildZone As Integer = CInt(Selected.Tag)
            ' On tab index 6, FILTER_Check4Change returning False cancels the click before the
            ' form is disabled, so no UserEnable is needed.
            If TabControlParameters.SelectedIndex = 6 Then If Not FILTER_Check4Change() Then Exit Sub
            UserDisable()
            CurrentZone = GrandChildZone
            If CurrentOperation = eCurrentOperation.APU And CommOpen Then
                ' The full device read is skipped when the zone belongs to the hyperzone already
                ' loaded; only the zone-level acquisition below runs.
                If Not CurrentHyperZone = PnodeHz Then
                    CurrentHyperZone = PnodeHz
                    oParam.HyperZone = CurrentHyperZone
                    oParam.ReadAPU(eAPUInfo.All)
                    CurrentZone = GrandChildZone
                    Message("Hyperzone " & CurrentHyperZone & " read complete")
                End If
                ' Tab index 1 starts RealtimeAcquire for the new zone. Tab index 6 loads the
                ' filter settings of CurrentHyperZone and then starts FILTER_RT_Acq.
                If TabControlParameters.SelectedIndex = 1 Then
                    RealtimeAcquire()
                ElseIf TabControlParameters.SelectedIndex = 6 Then
                    FILTER_Get(CurrentHyperZone)
                    FILTER_RT_Acq()
                End If
            ElseIf (CurrentOperation = eCurrentOperation.PARAMETER) And FileOperation <> "" Then
                ' In file mode nothing is reloaded when the parent hyperzone is already current,
                ' and CurrentZone keeps the value set above.
                If Not CurrentHyperZone = PnodeHz Then
                    CurrentHyperZone = PnodeHz
                    oParam.HyperZone = CurrentHyperZone
                    oParam.ReadFileZone(FileOperation)
                    Message("Hyperzone " & CurrentHyperZone & " read complete")
                    CurrentZone = GrandChildZone
                    FILTER_Get(CurrentHyperZone)
                    FILTER_RT_Acq()
                End If
            End If
        End If

        ' Both branches end here, so the alarm controls and the tree show the new selection before
        ' the form is re-enabled.
        AlarmRefresh()
        ReDrawTreeView()
        UserEnable()
        Exit Sub

        '///////////////////////////////////////////////////////////////////////////
err_exit:
        MsgBox(Err.Description)
        UserEnable()
    End Sub

    Private Sub OnExpandAllHyperzonesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TreeViewZone.ExpandAll()
    End Sub

    Private Sub OnCollapseAllHyperzonesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TreeViewZone.CollapseAll()
    End Sub

    ''' <summary>
    ''' Context-menu selection of a hyperzone, active only on tab index 0. With On Error Resume
    ''' Next, a failing statement such as a parse of node text or Tag is skipped. CurrentHyperZone
    ''' or CurrentZone then keeps its previous value, while the read and refresh still run.
    ''' </summary>
    Private Sub menuHyperzoneSelect(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TabControlParameters.SelectedIndex = 0 Then
            Dim Selected As TreeNode = TreeViewZone.SelectedNode
            CurrentHyperZone = CInt(Microsoft.VisualBasic.Right(Selected.Text, Selected.Text.Length - HYPERZONENAME.Length))
            CurrentZone = CInt(Selected.Tag)
            oParam.HyperZone = CurrentHyperZone
            If CurrentOperation = eCurrentOperation.APU And CommOpen Then
                oParam.ReadAPU(eAPUInfo.All)
            ElseIf (CurrentOperation = eCurrentOperation.PARAMETER) And FileOperation <> "" Then
                oParam.ReadFileZone(FileOperation)
            End If
            Message("Hyperzone " & CurrentHyperZone & " read complete")
            AlarmRefresh()
            ReDrawTreeView()
        End If
    End Sub

    ''' <summary>
    ''' Adds a hyperzone through HyperZoneAdd and rebuilds the tree with SetTreeView, only while tab
    ''' index 0 is shown; errors are skipped silently.
    ''' </summary>
    Private Sub menuHyperzoneAdd(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TabControlParameters.SelectedIndex = 0 Then HyperZoneAdd() : SetTreeView()
    End Sub

    ''' <summary>
    ''' Moves the selected zone into a new hyperzone numbered by the first gap among the top-level
    ''' nodes. In APU operation it then assigns the zone on the device and copies the old
    ''' hyperzone's SPECADJUST text to the new one.
    ''' </summary>
    Private Sub menuToNewHzone(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Zone 1 moves to the highest hyperzone in the treeview, or can be the hidden
        'next zone if all hyperzones are full already 
        '/////////////////////////////////////////////////////////////////////////////
        On Error GoTo err_exit

        Dim i As Integer
        'zone array pos
        Dim y As Integer
        'next hyperzone
        Dim t As Integer
        'temp int var
        Dim AddToNode As New TreeNode
        'node
        Dim Selected As TreeNode = TreeViewZone.SelectedNode
        'selected zone
        Dim Pnode As TreeNode = TreeViewZone.SelectedNode.Parent
        'selected zone parent

        i = 0 : y = 0

        'check for comm port
        If CommOpen = False Then
            MessageBox.Show("This feature is not supported in File-Only mode", "Unsupported feature", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only zone nodes (level 1) can be moved; on a hyperzone node the method only redraws the
        ' tree.
        If Selected.Level = 1 Then
            Dim Pchild As TreeNode
            Dim SelectedZone As Integer = CInt(Selected.Tag)
            Dim pHZ As Integer = CInt(Microsoft.VisualBasic.Right(Pnode.Text, Pnode.Text.Length - HYPERZONENAME.Length))

            'find next available hyperzone
            For i = 0 To TreeViewZone.GetNodeCount(False) - 1
                ' Top-level nodes are expected in ascending order, and the first index whose
                ' number is not index+1 marks the gap. With nodes 1, 2, 4 the loop stops at i = 2
                ' (4 ≠ 3), so t = 3 is inserted at index 2. With 1, 2, 3 it finishes with i = 3,
                ' and t = 4 is appended at the end.
                Pchild = TreeViewZone.Nodes(i)
                y = CInt(Microsoft.VisualBasic.Right(Pchild.Text, Pchild.Text.Length - HYPERZONENAME.Length))
                If y <> i + 1 Then Exit For
            Next


            'next available hyperzone
            t = i + 1

            'move node and change the text and tag values

            If i < NUMZONES_FOR_ARG Then  'no need to move things if we check the numhyperzones; THIS CHECKS WHAT WE CREATE!

                ' Runs only when i < NUMZONES_FOR_ARG; otherwise nothing moves and only the tree
                ' is redrawn. The new node's Tag holds the same hyperzone number as its text.
                AddToNode.Text = HYPERZONENAME & t
                TreeViewZone.Nodes.Insert(i, AddToNode)
                TreeViewZone.Nodes(i).Tag = t
                ' The zone node is detached from its old parent before ZoneAdd attaches it under
                ' the new node. The old parent is then removed if no zones are left in it.
                Selected.Remove()
                ZoneAdd(AddToNode, Selected)

                'remove empty hyperzone and shuffle
                If Pnode.GetNodeCount(True) = 0 Then Pnode.Remove()

                Selected.EnsureVisible()
                TreeViewZone.SelectedNode = Selected
                SetTreeView()

                Dim spec As Object
                If CurrentOperation = eCurrentOperation.APU And CommOpen Then
                    CursorWait()
                    UserDisable()
                    ' HyperZoneAssign receives the new hyperzone t and the zone number from the
                    ' node Tag, both narrowed to Short.
                    oParam.HyperZoneAssign(CShort(t), CShort(SelectedZone))

                    Dim Sadjust As String
                    Dim CommaPos As Integer
                    Dim LastPos As Integer
                    spec = ""
                    ' SPECADJUST is queried for the old hyperzone pHZ and the reply is decoded as
                    ' ASCII. spec must come back as a Byte array, or the CType fails and goes to
                    ' err_exit.
                    oSerial.QueryText("?SPECADJUST " & CStr(pHZ), "SPECADJUST=", spec)
                    Sadjust = System.Text.Encoding.ASCII.GetString(CType(spec, Byte()))

                    CommaPos = Sadjust.IndexOf(",")
                    LastPos = Sadjust.LastIndexOf(">")

                    ' The text is forwarded only when a comma exists and the last '>' lies past
                    ' position 192; otherwise no SPECADJUST is sent. With the comma at 10 and the
                    ' last '>' at 200, Substring(10, 190) keeps characters 10 to 199, comma
                    ' included and '>' excluded.
                    If CommaPos <> -1 And LastPos > 192 Then  ' If got Spec adjust
                        Sadjust = Sadjust.Substring(CommaPos, LastPos - CommaPos)
                        oSerial.Write("SPECADJUST " & CStr(t) & " " & Sadjust & vbCrLf)
                    End If

                    ' The hyperzone shown in the form is re-read (CurrentHyperZone, not t), so its
                    ' controls reflect the device after the move.
                    oParam.HyperZone = CurrentHyperZone
                    oParam.ReadAPU(eAPUInfo.All)

                    Message("Zone " & SelectedZone & " assigned to HyperZone " & t)
                    CursorNormal()
                    UserEnable()

                ElseIf CommOpen = False Then

                    Dim HZ(TreeViewZone.GetNodeCount(False) - 1) As Integer
                    Dim s As Integer = 0
                    Dim q As Integer = 0
                    Dim HzIndex As Integer
                    Dim x As TreeNode

                    For Each x In TreeViewZone.Nodes
                        HZ(s) = CInt(x.Tag)
                        s += 1
                        q = 0
                        Dim Z(x.GetNodeCount(False) - 1) As Integer
                        For Each p As TreeNode In x.Nodes
                            Z(q) = CInt(p.Tag)
                            q += 1
                        Next
                        oParam.Zones(HzIndex) = Z
                    Next

                    oParam.HyperZones = HZ
                    oParam.WriteFile(FileOperation)

                End If

                ' CurrentZone follows the moved zone, so later reads and refreshes act on it.
                CurrentZone = SelectedZone
            End If

        End If

        ReDrawTreeView()
        Exit Sub

        '///////////////////////////////////////////////////////////////////////////
err_exit:
        ' Restores the cursor and re-enables the form, since the error may have occurred after
        ' CursorWait and UserDisable.
        CursorNormal()
        UserEnable()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Context-menu zone selection, active on tab index 1 or 6 and only in APU operation with the
    ''' port open. It mirrors the zone branch of the double-click handler, including the
    ''' FILTER_Check4Change veto on tab 6. Under On Error Resume Next, a failed step lets the
    ''' remaining steps still run.
    ''' </summary>
    Private Sub menuZoneSelect(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TabControlParameters.SelectedIndex = 1 Or TabControlParameters.SelectedIndex = 6 Then
            Dim ParentHyperZone As Integer
            Dim GrandChild As TreeNode = TreeViewZone.SelectedNode
            Dim MyParentNode As TreeNode = GrandChild.Parent
            ParentHyperZone = CInt(Microsoft.VisualBasic.Right(MyParentNode.Text, MyParentNode.Text.Length - HYPERZONENAME.Length))
            Dim GrandChildZone As Integer = CInt(GrandChild.Tag)
            If TabControlParameters.SelectedIndex = 6 Then If Not FILTER_Check4Change() Then Exit Sub
            If CurrentOperation = eCurrentOperation.APU And CommOpen Then
                If Not CurrentHyperZone = ParentHyperZone Then
                    CurrentHyperZone = ParentHyperZone
                    oParam.HyperZone = ParentHyperZone
                    oParam.ReadAPU(eAPUInfo.All)
                    Message("Hyperzone " & CurrentHyperZone & " read complete")
                End If
                CurrentZone = GrandChildZone
                If TabControlParameters.SelectedIndex = 1 Then
                    RealtimeAcquire()
                ElseIf TabControlParameters.SelectedIndex = 6 Then
                    FILTER_Get(CurrentHyperZone)
                    FILTER_RT_Acq()
                End If
                AlarmRefresh()
                ReDrawTreeView()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the form controls into oParam by key, and these keys must match those AlarmRefresh
    ''' reads back. Manufacturing fields are written only when mfgFlag is set. Time-like values are
    ''' multiplied by 10 and rounded by CInt, which rounds halves to even: 1.25 becomes 12.5 and is
    ''' stored as 12, while 1.35 becomes 13.5 and is stored as 14.
    ''' </summary>
    Private Sub AlarmSet()
        On Error GoTo err_exit
        'stores the various user entered fields locally
        '//////////////////////////////////////////////////////////////////////////////
        If mfgFlag Then
            oParam.Value("SERNUM") = TextBoxSerial.Text
            oParam.Value("MFGDATE") = TextBoxMfgDate.Text
            oParam.Value("CALDATE") = TextBoxCalDate.Text
            oParam.Value("MODEL") = TextBoxModel.Text
        End If
        oParam.Value("DEVNAME") = TextBoxDeviceName.Text
        oParam.Value("COMMENT") = TextBoxComment.Text
        oParam.Value("TAMPENA") = m_CheckBox_Tamper.Checked
        oParam.Value("XMLFAULTISINTRUSION") = m_CheckBox_XMLRelayCompatibilityMode.Checked
        oParam.Value("XMLREPORTINTER") = CInt(Convert.ToDouble(NumericUpDownXMLRptInt.Value) * 10)
        oParam.Value("RT") = CInt(Convert.ToDouble(nudRelayLatchTime.Value) * 10)
        oParam.Value("HOLDOFF") = CInt(Convert.ToDouble(nudRelayHoldTime.Value) * 10)
        oParam.Value("E1") = CheckBoxAlarm1P1.Checked
        oParam.Value("L1") = CInt(NumericUpDownSignalAlarm1P1.Value)
        oParam.Value("LF1") = CInt(NumericUpDownLoFreqAlarm1P1.Value)
        oParam.Value("HF1") = CInt(NumericUpDownHiFreqAlarm1P1.Value)
        oParam.Value("D1") = CInt(Convert.ToDouble(NumericUpDownDurationAlarm1P1.Value) * 10)
        oParam.Value("T1") = CInt(NumericUpDownToleranceAlarm1P1.Value)
        oParam.Value("C1") = CInt(NumericUpDownEventCntAlarm1P1.Value)
        oParam.Value("W1") = CInt(Convert.ToDouble(NumericUpDownEventWinAlarm1P1.Value) * 10)
        oParam.Value("M1") = CInt(Convert.ToDouble(NumericUpDownEventMskAlarm1P1.Value) * 10)
        oParam.Value("E2") = CheckBoxAlarm1P2.Checked
        oParam.Value("L2") = CInt(NumericUpDownSignalAlarm1P2.Value)
        oParam.Value("LF2") = CInt(NumericUpDownLoFreqAlarm1P2.Value)
        oParam.Value("HF2") = CInt(NumericUpDownHiFreqAlarm1P2.Value)
        oParam.Value("D2") = CInt(Convert.ToDouble(NumericUpDownDurationAlarm1P2.Value) * 10)
        oParam.Value("T2") = CInt(NumericUpDownToleranceAlarm1P2.Value)
        oParam.Value("C2") = CInt(NumericUpDownEventCntAlarm1P2.Value)
        oParam.Value("W2") = CInt(Convert.ToDouble(NumericUpDownEventWinAlarm1P2.Value) * 10)
        oParam.Value("M2") = CInt(Convert.ToDouble(NumericUpDownEventMskAlarm1P2.Value) * 10)
        oParam.Value("WE") = CheckBoxWindReject.Checked
        oParam.Value("WREJECT") = CInt(NumericUpDownRejectAlarm1.Value)
        oParam.Value("G") = CInt(NumericUpDownGain.Value)
        oParam.Value("SENS") = CInt(NumericUpDownSens.Value)
        oParam.Value("SMOOTH%") = CInt(nudPreFilterLvl.Value)
        ' Only the buried radio button's state is stored; RefreshHyperzoneUsageMode may still show
        ' another mode based on the model.
        oParam.Value("BURIED") = rbtnBuried.Checked
        Exit Sub
err_exit:
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Fills the controls from oParam for the current hyperzone. With On Error Resume Next, a
    ''' failing assignment is skipped and that control keeps its old value. One case is a stored
    ''' value outside a NumericUpDown's Minimum–Maximum range, which throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub AlarmRefresh()
        '////////////////////////////////////////////////////////////////////////////////////////
        On Error Resume Next
        'sub shows the current alarms and zone names for the current zone
        '
        RefreshONLY = True
        ' Manufacturing fields become editable only with mfgFlag; nothing in this method sets them
        ' back to read-only.
        If mfgFlag Then
            TextBoxModel.ReadOnly = False
            TextBoxSerial.ReadOnly = False
            TextBoxMfgDate.ReadOnly = False
            TextBoxCalDate.ReadOnly = False
        End If
        ' Visibility depends on the firmware VER in oParam, so it must be refreshed after each
        ' read.
        m_RelaySettingsPanel.Visible = SupportsRelaySettings
        m_CheckBox_XMLRelayCompatibilityMode.Visible = SupportsXMLRelayCompatibilityMode
        TextBoxDeviceName.Text = oParam.Value("DEVNAME")
        TextBoxDeviceName.ReadOnly = False
        TextBoxModel.Text = oParam.Value("MODEL")
        TextBoxSerial.Text = oParam.Value("SERNUM")
        TextBoxMfgDate.Text = oParam.Value("MFGDATE")
        TextBoxFirmware.Text = oParam.Value("VER")
        TextBoxCalDate.Text = oParam.Value("CALDATE")
        TextBoxComment.Text = oParam.Value("COMMENT")
        m_CheckBox_Tamper.Checked = oParam.Value("TAMPENA")
        m_CheckBox_XMLRelayCompatibilityMode.Checked = CBool(oParam.Value("XMLFAULTISINTRUSION"))
        ' RefreshONLY is True only during the text and checkbox assignments above; the numeric
        ' controls are set with it already False.
        RefreshONLY = False
        ' Stored integers are divided by 10 for display, the inverse of AlarmSet: a stored 15 is
        ' shown as 1.5.
        NumericUpDownXMLRptInt.Value = CDec(Convert.ToDouble(CDec(oParam.Value("XMLREPORTINTER"))) / 10)
        nudRelayLatchTime.Value = CDec(Convert.ToDouble(CDec(oParam.Value("RT"))) / 10)
        nudRelayHoldTime.Value = CDec(Convert.ToDouble(CDec(oParam.Value("HOLDOFF"))) / 10)
        CheckBoxAlarm1P1.Checked = oParam.Value("E1")
        NumericUpDownSignalAlarm1P1.Value = CInt(oParam.Value("L1"))
        NumericUpDownLoFreqAlarm1P1.Value = CInt(oParam.Value("LF1"))
        NumericUpDownHiFreqAlarm1P1.Value = CInt(oParam.Value("HF1"))
        NumericUpDownDurationAlarm1P1.Value = CDec(Convert.ToDouble(CDec(oParam.Value("D1"))) / 10)
        NumericUpDownToleranceAlarm1P1.Value = CInt(oParam.Value("T1"))
        NumericUpDownEventCntAlarm1P1.Value = CInt(oParam.Value("C1"))
        NumericUpDownEventWinAlarm1P1.Value = CDec(Convert.ToDouble(CDec(oParam.Value("W1"))) / 10)
        NumericUpDownEventMskAlarm1P1.Value = CDec(Convert.ToDouble(CDec(oParam.Value("M1"))) / 10)
        CheckBoxAlarm1P2.Checked = oParam.Value("E2")
        NumericUpDownSignalAlarm1P2.Value = CInt(oParam.Value("L2"))
        NumericUpDownLoFreqAlarm1P2.Value = CInt(oParam.Value("LF2"))
        NumericUpDownHiFreqAlarm1P2.Value = CInt(oParam.Value("HF2"))
        NumericUpDownDurationAlarm1P2.Value = CDec(Convert.ToDouble(CDec(oParam.Value("D2"))) / 10)
        NumericUpDownToleranceAlarm1P2.Value = CInt(oParam.Value("T2"))
        NumericUpDownEventCntAlarm1P2.Value = CInt(oParam.Value("C2"))
        NumericUpDownEventWinAlarm1P2.Value = CDec(Convert.ToDouble(CDec(oParam.Value("W2"))) / 10)
        NumericUpDownEventMskAlarm1P2.Value = CDec(Convert.ToDouble(CDec(oParam.Value("M2"))) / 10)
        CheckBoxWindReject.Checked = oParam.Value("WE")
        NumericUpDownRejectAlarm1.Value = CInt(oParam.Value("WREJECT"))
        ' G, SENS and SMOOTH% are assigned without an explicit conversion and rely on implicit
        ' conversion to Decimal.
        NumericUpDownGain.Value = oParam.Value("G")
        NumericUpDownSens.Value = oParam.Value("SENS")
        nudPreFilterLvl.Value = oParam.Value("SMOOTH%")

        ' We need this at all times to cover the case of a re-read param. to have hyperzones defined in the file
        RefreshRelayMaskTimeWarningIcon()

        ' The usage-mode radio buttons are set last, after all stored values are in the controls.
        RefreshHyperzoneUsageMode()

        RefreshONLY = False
    End Sub

    ''' <summary>
    ''' Picks the usage radio button in priority order: a network-only model first, then a
    ''' fence-only model, then the stored BURIED flag, with fence as the default. So model FD508
    ''' shows fence even when BURIED is True.
    ''' </summary>
    Private Sub RefreshHyperzoneUsageMode()
        If (True = IsNetworkOnlyAPU) Then
            rbtnNetwork.Checked = True
        ElseIf (True = IsFenceOnlyAPU) Then
            rbtnFence.Checked = True
        ElseIf (CBool(oParam.Value("BURIED"))) Then
            rbtnBuried.Checked = True
        Else
            rbtnFence.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' True when MODEL begins with "SL" or "HC", using the case-sensitive, culture-sensitive
    ''' String.StartsWith.
    ''' </summary>
    Private Function IsNetworkOnlyAPU() As Boolean
        Dim __rtrn As Boolean
        Dim Model As String
        Model = oParam.Value("MODEL")
        __rtrn = (True = Model.StartsWith("SL")) Or (True = Model.StartsWith("HC"))

        Return __rtrn
    End Function

    ''' <summary>
    ''' Parses VER as a System.Version and requires at least 2.10.1. Components compare numerically,
    ''' so "2.9.0" is below 2.10.1, and "2.10" has no build part and also counts as lower. A VER
    ''' that Version cannot parse, such as a single number, throws and yields False.
    ''' </summary>
    Private Function SupportsRelaySettings() As Boolean
        Try
            Dim __rtrn As Boolean
            Dim v2_10_1 As New Version(2, 10, 1)

            Dim FirmVer As New Version(CStr(oParam.Value("VER")))

            __rtrn = (FirmVer >= v2_10_1)

            Return __rtrn

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same rule as SupportsRelaySettings with a 2.18.0 minimum. "2.18" without a build part is
    ''' below it and returns False, while "2.18.0" returns True.
    ''' </summary>
    Private Function SupportsXMLRelayCompatibilityMode() As Boolean
        Try
            Dim __rtrn As Boolean
            Dim v2_18_0 As New Version(2, 18, 0)

            Dim FirmVer As New Version(CStr(oParam.Value("VER")))

            __rtrn = (FirmVer >= v2_18_0)

            Return __rtrn
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True only for the exact MODEL text "FD508"; unlike IsNetworkOnlyAPU, no prefix match is
    ''' done.
    ''' </summary>
    Private Function IsFenceOnlyAPU() As Boolean
        Dim __rtrn As Boolean
        Dim Model As String
        Model = oParam.Value("MODEL")
        __rtrn = (Model = "FD508")

        Return __rtrn
    End Function

    ''' <summary>
    ''' Re-reads every parameter of the current hyperzone from the device and switches to APU
    ''' operation. It clears FileOperation so later tree clicks read the device rather than a file.
    ''' Without an open port it only shows a message.
    ''' </summary>
    Private Sub ButtonAPURead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAPURead.Click

        On Error GoTo err_exit

        If CommOpen Then

            CurrentOperation = eCurrentOperation.APU   ''''''''''''''''''''''''''mod
            FileOperation = ""

            Message("Retrieving HyperZone " & CurrentHyperZone & " parameters ...")
            CursorWait()
            UserDisable()
            oParam.HyperZone = CurrentHyperZone
            oParam.ReadAPU(eAPUInfo.All)
            AlarmRefresh()
            MessageAppend(" complete")

        Else
            Message("Select Comm Port")
        End If
        ' The cursor and enabled state are restored on both paths, even when UserDisable was never
        ' called.
        CursorNormal()
        UserEnable()
        Exit Sub

        '///////////////////////////////////////////////////////////////////////////
err_exit:
        Message("")
        MsgBox(Err.Description)
        CursorNormal()
        UserEnable()
    End Sub

    ''' <summary>
    ''' Works like the Read button, but first reads status to learn which hyperzones exist. It then
    ''' loads the first listed hyperzone and its first zone and rebuilds the zone names, tree,
    ''' alarms and cable view.
    ''' </summary>
    Private Sub ReadSelectedHyperzoneParameters()

        On Error GoTo err_exit

        If CommOpen Then

            CurrentOperation = eCurrentOperation.APU   ''''''''''''''''''''''''''mod
            FileOperation = ""

            Message("Retrieving HyperZone " & CurrentHyperZone & " parameters ...")
            CursorWait()
            UserDisable()
            oParam.HyperZone = CurrentHyperZone
            ' The Status read comes first because oParam.HyperZones is taken from its result, and
            ' that list's first entry becomes CurrentHyperZone before the full read.
            oParam.ReadAPU(eAPUInfo.Status)
            Dim hyperzs() As Integer = CType(oParam.HyperZones, Global.System.Int32())
            CurrentHyperZone = hyperzs(0)
            oParam.HyperZone = CurrentHyperZone
            oParam.ReadAPU(eAPUInfo.All)
            ' oParam.Zones is indexed by the hyperzone number itself, not its position. An empty
            ' hyperzone or zone list raises an error and goes to err_exit.
            CurrentZone = CType(oParam.Zones(CurrentHyperZone)(0), Global.System.Int32)
            ' Counts, zone names and the tree are refreshed before AlarmRefresh, so all of them
            ' match the newly loaded hyperzone.
            APU_GetCPNcount()
            TREE_ZoneNamesGet()
            RefreshTreeView()
            AlarmRefresh()
            CableRefresh()
            MessageAppend(" complete")

        Else
            Message("Select Comm Port")
        End If
        CursorNormal()
        UserEnable()
        Exit Sub

        '///////////////////////////////////////////////////////////////////////////
err_exit:
        ' Clears the partial "Retrieving..." status text before showing the error.
        Message("")
        MsgBox(Err.Description)
        CursorNormal()
        UserEnable()
    End Sub

End Class
