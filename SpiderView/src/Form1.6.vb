' Drives the replay and model views of the spectral records in a loaded file. The open, previous
' and next buttons read parameters into oParam and records into oSpec, and update the zone state.
' ReplayRefresh then averages the records between the time markers into the frequency graph and
' sums each record over the frequency-marker span into the time graph. The marker mouse handlers
' share move and scroll flags: MouseDown sets them, MouseUp clears them, and each MouseMove with a
' flag set recomputes the graphs. On the model side, ModelSet copies control values into oParam
' and ModelCalc runs oModel.Calc; ModelRefresh then writes oParam back into the controls and
' redraws the model graph and its markers.
Option Strict Off
Option Explicit On
Imports AVFader
Imports System.Math
Imports CALBETOR.SPIDeR.Common

Partial Public Class Form1

  Inherits System.Windows.Forms.Form

#Region "MODEL Processing"

  ''' <summary>
  ''' Recomputes both replay graphs from oSpec at the current marker indexes. Old event markers are
  ''' removed first and re-added last, so each call rebuilds them. The time markers are brought to
  ''' front after the time graph refreshes, so they are drawn above it.
  ''' </summary>
  Private Sub ReplayRefresh()
    RemoveEventMarker()
    Avg()
    GraphReplayFreq.YValues = AvgFreqData
    GraphReplayFreq.Refresh()
    Sum()
    GraphReplayTime.YValues = TimeData
    GraphReplayTime.Refresh()
    VertMarkerReplayTimeLeft.BringToFront()
    VertMarkerReplayTimeLeft.Refresh()
    VertMarkerReplayTimeRight.BringToFront()
    VertMarkerReplayTimeRight.Refresh()
    ShowEventMarker()
  End Sub

  ''' <summary>
  ''' Fills AvgFreqData(0, 1..60) with the bin-by-bin mean of the 60-value spectra of the records
  ''' between the time markers; Data(k) lands in slot k+1. Example: First 10 and Last 12 sum three
  ''' records per bin and divide by 3. Any error jumps to the label at the end and leaves the sums
  ''' as they stood, with no message.
  ''' </summary>
  Private Sub Avg()
    On Error GoTo ErrorHandler
    Dim i, j, First, Last As Integer
    Dim Data As Object


    ' Slot 0 is cleared here, and the loops below never write it.
    For i = 0 To 60
      AvgFreqData(0, i) = 0.0#
    Next i
    ' The right marker's last place, 100, stands past the last record (TENSECONDS).
    Last = Min(VertMarkerReplayTimeRight.Index, TENSECONDS) : First = Min(VertMarkerReplayTimeLeft.Index, Last)
    For j = First To Last
      ' Data is late-bound (Option Strict Off), so indexing it below is resolved at run time.
      Data = oSpec.Data(CShort(j))
      For i = 1 To 60
        AvgFreqData(0, i) = AvgFreqData(0, i) + Data(i - 1)
      Next i
    Next j
    For i = 1 To 60
      ' The divisor counts the records added, First to Last inclusively; it is never zero, as
      ' First is kept at or below Last.
      AvgFreqData(0, i) = AvgFreqData(0, i) / (Last - First + 1)
    Next i
ErrorHandler:
  End Sub

  ''' <summary>
  ''' Sums Data over marker indexes treated as 1-based, converting each to a 0-based element index.
  ''' Example: Begin 3 and End 5 sum elements 2..4. Begin 0 and End 5 sum elements 0..4, since an
  ''' index of 0 is left as is. Both below 1 returns 0, and indexes 0 and 1 both map to element 0.
  ''' The indexes are ByVal, so the caller's values are not changed.
  ''' </summary>
  Private Function SumFreq(ByRef Data As Object, ByVal BeginIndex As Integer, ByVal EndIndex As Integer) As Double
    Dim That As Integer : SumFreq = 0.0#
    If BeginIndex < 1 And EndIndex < 1 Then Exit Function
    If BeginIndex > 0 Then BeginIndex -= 1
    If EndIndex > 0 Then EndIndex -= 1
    For That = BeginIndex To EndIndex
      SumFreq += Data(That)
    Next That
  End Function

  ''' <summary>
  ''' For each of the 100 records, writes the sum of its frequency bins between the frequency
  ''' markers into TimeData(0, i). That gives one point per record for the time graph.
  ''' </summary>
  Private Sub Sum()
    On Error GoTo ErrorHandler
    Dim i As Integer
    Dim Data As Object

    For i = 0 To 99
      Data = oSpec.Data(CShort(i))
      TimeData(0, i) = SumFreq(Data, VertMarkerReplayFreqLeft.Index, VertMarkerReplayFreqRight.Index)
    Next i
ErrorHandler:
  End Sub

  ''' <summary>
  ''' Adds at most one marker per record, testing status bits in the order Alarm1, Alarm2, Event1,
  ''' Event2. A record flagged with both Alarm1 and Event1 therefore gets only an Alarm1 marker.
  ''' Afterwards, every marker in EventCollReplay is made visible.
  ''' </summary>
  Private Sub ShowEventMarker()
    On Error GoTo ErrorHandler
    Dim sm As EventMarker
    Dim i As Integer
    Dim Status As Short

    For i = 0 To 99
      Status = oSpec.Status(CShort(i))
      If (Status And SpectralStatus.Alarm1) <> 0 Then
        AddEventMarker(EventMarker.eEventType.Alarm1, i)
      ElseIf (Status And SpectralStatus.Alarm2) <> 0 Then
        AddEventMarker(EventMarker.eEventType.Alarm2, i)
      ElseIf (Status And SpectralStatus.Event1) <> 0 Then
        AddEventMarker(EventMarker.eEventType.Event1, i)
      ElseIf (Status And SpectralStatus.Event2) <> 0 Then
        AddEventMarker(EventMarker.eEventType.Event2, i)
      End If
    Next i
    For Each sm In EventCollReplay
      sm.Visible = True
    Next
ErrorHandler:
  End Sub

  ''' <summary>
  ''' Lets the user pick a file and loads it as both the parameter set and the spectral records,
  ''' then switches to REPLAY and redraws. On any error, it shows the message and falls back to
  ''' MISC.
  ''' </summary>
  Private Sub ButtonReplayOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonReplayOpen.Click
    On Error GoTo ErrorHandler
    Dim dlgOpen As New System.Windows.Forms.OpenFileDialog
    Dim Zone

    dlgOpen.InitialDirectory = DataDirectory
    dlgOpen.Filter = "CALBETOR files (*.calbetor)|*.calbetor|All files (*.*)|*.*"
    dlgOpen.FilterIndex = 0
    If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
      DataDirectory = IO.Path.GetDirectoryName(dlgOpen.FileName)
      ' Keeps the chosen folder in the user's application registry key and in DataDirectory, which
      ' later dialogs use as their starting folder.
      Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)
      TextBoxReplayFilename.Text = dlgOpen.FileName
      TextBoxModelFilename.Text = dlgOpen.FileName
      oParam.ReadBinFile(dlgOpen.FileName)
      oSpec.Load(dlgOpen.FileName)
      Zone = oSpec.Data(CShort(SpectralDataIdx.Zone))
      ' A zero displacement leaves CurrentZone and CurrentHyperZone at their previous values.
      If Zone(SpectralZoneIdx.Displacement) <> 0 Then
        CurrentZone = Zone(SpectralZoneIdx.Displacement)
        CurrentHyperZone = oParam.HyperZone
      End If
      TextBoxReplayDate.Text = oSpec.Time.Trim()
      TextBoxModelDate.Text = oSpec.Time.Trim()
      ' REPLAY is set before ReplayRefresh, so the refresh runs in the new mode.
      CurrentOperation = eCurrentOperation.REPLAY
      GraphRealtime.Refresh()
      ReplayRefresh()
    End If
    Exit Sub
ErrorHandler:
    MsgBox(Err.Description) : CurrentOperation = eCurrentOperation.MISC
  End Sub


  ''' <summary>
  ''' A left press arms a drag of this marker alone. A right press arms a scroll that moves both
  ''' frequency markers together. The flag stays set until MouseUp.
  ''' </summary>
  Private Sub VertMarkerReplayFreqLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayFreqLeft.MouseDown
    If eventArgs.Button = MouseButtons.Left Then
      FreqLeftMove = True
    ElseIf eventArgs.Button = MouseButtons.Right Then
      FreqScroll = True
    End If
  End Sub

  ''' <summary>
  ''' eventArgs.X is the pointer offset inside the marker control, so adding it to Position moves
  ''' the marker with the mouse. A left drag stops at the right marker. A scroll shifts both markers
  ''' by the same offset, but only if neither would leave its MinX..MaxX range; otherwise neither
  ''' moves and the span is kept. Example: markers at 100 and 200 with X = 5 go to 105 and 205.
  ''' Moves with no flag set do nothing.
  ''' </summary>
  Private Sub VertMarkerReplayFreqLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayFreqLeft.MouseMove
    Dim MarkerX As Integer
    Dim MoveX As Integer
    Dim LastX As Integer


    MoveX = eventArgs.X
    MarkerX = VertMarkerReplayFreqLeft.Position + MoveX
    If FreqLeftMove Then
      If MarkerX > VertMarkerReplayFreqRight.Position Then MarkerX = VertMarkerReplayFreqRight.Position
      VertMarkerReplayFreqLeft.Position = MarkerX
      ReplayRefresh()
    ElseIf FreqScroll Then
      LastX = VertMarkerReplayFreqRight.Position + MoveX
      If MarkerX >= VertMarkerReplayFreqLeft.MinX AndAlso LastX <= VertMarkerReplayFreqRight.MaxX Then
        VertMarkerReplayFreqLeft.Position = MarkerX
        VertMarkerReplayFreqRight.Position = LastX
      End If
      ' The graphs are recomputed even when the shift was refused.
      ReplayRefresh()
    End If
  End Sub

  ''' <summary>
  ''' Both flags are cleared, because FreqScroll is shared with the right marker.
  ''' </summary>
  Private Sub VertMarkerReplayFreqLeft_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayFreqLeft.MouseUp
    FreqLeftMove = False
    FreqScroll = False
  End Sub

  Private Sub VertMarkerReplayFreqRight_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayFreqRight.MouseDown
    If eventArgs.Button = MouseButtons.Left Then
      FreqRightMove = True
    ElseIf eventArgs.Button = MouseButtons.Right Then
      FreqScroll = True
    End If
  End Sub

  ''' <summary>
  ''' Mirror of the left-marker handler. A right drag stops at the left marker, and a scroll applies
  ''' the same bounds test with the roles swapped.
  ''' </summary>
  Private Sub VertMarkerReplayFreqRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayFreqRight.MouseMove
    Dim MarkerX As Integer
    Dim MoveX As Integer
    Dim LastX As Integer


    MoveX = eventArgs.X
    MarkerX = VertMarkerReplayFreqRight.Position + MoveX
    If FreqRightMove Then
      If MarkerX < VertMarkerReplayFreqLeft.Position Then MarkerX = VertMarkerReplayFreqLeft.Position
      VertMarkerReplayFreqRight.Position = MarkerX
      ReplayRefresh()
    ElseIf FreqScroll Then
      LastX = VertMarkerReplayFreqLeft.Position + MoveX
      If LastX >= VertMarkerReplayFreqLeft.MinX AndAlso MarkerX <= VertMarkerReplayFreqRight.MaxX Then
        VertMarkerReplayFreqLeft.Position = LastX
        VertMarkerReplayFreqRight.Position = MarkerX
      End If
      ReplayRefresh()
    End If
  End Sub

  Private Sub VertMarkerReplayFreqRight_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayFreqRight.MouseUp
    FreqRightMove = False
    FreqScroll = False
  End Sub

  ''' <summary>
  ''' Same left-drag and right-scroll scheme for the time markers, whose indexes choose the records
  ''' that Avg averages.
  ''' </summary>
  Private Sub VertMarkerReplayTimeLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayTimeLeft.MouseDown
    If eventArgs.Button = MouseButtons.Left Then
      TimeLeftMove = True
    ElseIf eventArgs.Button = MouseButtons.Right Then
      TimeScroll = True
    End If
  End Sub

  ''' <summary>
  ''' Left drag is clamped at the right time marker. A scroll moves both time markers only while
  ''' they stay inside MinX..MaxX.
  ''' </summary>
  Private Sub VertMarkerReplayTimeLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayTimeLeft.MouseMove
    Dim MarkerX As Integer
    Dim MoveX As Integer
    Dim LastX As Integer


    MoveX = eventArgs.X
    MarkerX = VertMarkerReplayTimeLeft.Position + MoveX
    If TimeLeftMove Then
      If MarkerX > VertMarkerReplayTimeRight.Position Then MarkerX = VertMarkerReplayTimeRight.Position
      VertMarkerReplayTimeLeft.Position = MarkerX
      ReplayRefresh()
    ElseIf TimeScroll Then
      LastX = VertMarkerReplayTimeRight.Position + MoveX
      If MarkerX >= VertMarkerReplayTimeLeft.MinX AndAlso LastX <= VertMarkerReplayTimeRight.MaxX Then
        VertMarkerReplayTimeLeft.Position = MarkerX
        VertMarkerReplayTimeRight.Position = LastX
      End If
      ReplayRefresh()
    End If
  End Sub

  Private Sub VertMarkerReplayTimeLeft_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayTimeLeft.MouseUp
    TimeLeftMove = False
    TimeScroll = False
  End Sub

  Private Sub VertMarkerReplayTimeRight_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayTimeRight.MouseDown
    If eventArgs.Button = MouseButtons.Left Then
      TimeRightMove = True
    ElseIf eventArgs.Button = MouseButtons.Right Then
      TimeScroll = True
    End If
  End Sub

  ''' <summary>
  ''' Right drag is clamped at the left time marker. A scroll shifts both time markers by the same
  ''' offset, within their bounds.
  ''' </summary>
  Private Sub VertMarkerReplayTimeRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayTimeRight.MouseMove
    Dim MarkerX As Integer
    Dim MoveX As Integer
    Dim LastX As Integer


    MoveX = eventArgs.X
    MarkerX = VertMarkerReplayTimeRight.Position + MoveX
    If TimeRightMove Then
      If MarkerX < VertMarkerReplayTimeLeft.Position Then MarkerX = VertMarkerReplayTimeLeft.Position
      VertMarkerReplayTimeRight.Position = MarkerX
      ReplayRefresh()
    ElseIf TimeScroll Then
      LastX = VertMarkerReplayTimeLeft.Position + MoveX
      If LastX >= VertMarkerReplayTimeLeft.MinX AndAlso MarkerX <= VertMarkerReplayTimeRight.MaxX Then
        VertMarkerReplayTimeLeft.Position = LastX
        VertMarkerReplayTimeRight.Position = MarkerX
      End If
      ReplayRefresh()
    End If
  End Sub

  ''' <summary>
  ''' TimeScroll is shared by both time markers, so releasing either one ends a scroll.
  ''' </summary>
  Private Sub VertMarkerReplayTimeRight_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles VertMarkerReplayTimeRight.MouseUp
    TimeRightMove = False
    TimeScroll = False
  End Sub

  ''' <summary>
  ''' Resets the frequency span to indexes 0..60, which SumFreq turns into elements 0..59, all 60
  ''' bins.
  ''' </summary>
  Private Sub GraphReplayFreq_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GraphReplayFreq.DoubleClick
    VertMarkerReplayFreqLeft.Index = 0
    VertMarkerReplayFreqRight.Index = 60
    ReplayRefresh()
  End Sub

  ''' <summary>
  ''' Resets the time span to its widest range, 0..100.
  ''' </summary>
  Private Sub GraphReplayTime_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GraphReplayTime.DoubleClick
    VertMarkerReplayTimeLeft.Index = 0
    VertMarkerReplayTimeRight.Index = 100
    ReplayRefresh()
  End Sub

  ''' <summary>
  ''' Loads the file that PreviousAvailFile returns for the current name. Nothing happens when the
  ''' box is empty or the returned name is empty. Unlike the open button, it sets CurrentZone even
  ''' when the displacement is zero. On an error it shows no message and only sets MISC.
  ''' </summary>
  Private Sub ButtonReplayPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonReplayPrev.Click
    Dim FileName As String, Zone As Object

    On Error GoTo ErrorHandler
    If TextBoxReplayFilename.Text <> "" Then
      FileName = PreviousAvailFile(TextBoxReplayFilename.Text)
      If FileName <> "" Then
        TextBoxReplayFilename.Text = FileName
        TextBoxModelFilename.Text = FileName
        oParam.ReadBinFile(FileName)
        oSpec.Load(FileName)
        Zone = oSpec.Data(CShort(SpectralDataIdx.Zone))
        CurrentZone = Zone(SpectralZoneIdx.Displacement)
        CurrentHyperZone = oParam.HyperZone
        TextBoxReplayDate.Text = oSpec.Time.Trim()
        TextBoxModelDate.Text = oSpec.Time.Trim()
        CurrentOperation = eCurrentOperation.REPLAY
        ReplayRefresh()
      End If
    End If
    Exit Sub
ErrorHandler:
    CurrentOperation = eCurrentOperation.MISC
  End Sub

  ''' <summary>
  ''' Same as the previous button, but steps with NextAvailFile.
  ''' </summary>
  Private Sub ButtonReplayNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonReplayNext.Click
    Dim FileName As String, Zone As Object

    On Error GoTo ErrorHandler
    If TextBoxReplayFilename.Text <> "" Then
      FileName = NextAvailFile(TextBoxReplayFilename.Text)
      If FileName <> "" Then
        TextBoxReplayFilename.Text = FileName
        TextBoxModelFilename.Text = FileName
        oParam.ReadBinFile(FileName)
        oSpec.Load(FileName)
        Zone = oSpec.Data(CShort(SpectralDataIdx.Zone))
        CurrentZone = Zone(SpectralZoneIdx.Displacement)
        CurrentHyperZone = oParam.HyperZone
        TextBoxReplayDate.Text = oSpec.Time.Trim()
        TextBoxModelDate.Text = oSpec.Time.Trim()
        CurrentOperation = eCurrentOperation.REPLAY
        ReplayRefresh()
      End If
    End If
    Exit Sub
ErrorHandler:
    CurrentOperation = eCurrentOperation.MISC
  End Sub


  ''' <summary>
  ''' Copies the model controls into oParam, only while StartValid. Duration, window and mask values
  ''' are stored as whole tenths: 1.5 becomes 15, and ModelRefresh divides by 10 on the way back.
  ''' Keys ending in 1 and 2 hold the two parameter sets.
  ''' </summary>
  Private Sub ModelSet()
    If StartValid Then
      oParam.Value("G") = CInt(NumericUpDownModelGain.Value)
      oParam.Value("L1") = CInt(NumericUpDownModelP1Signal.Value)
      oParam.Value("LF1") = CInt(NumericUpDownModelP1LoFreq.Value)
      oParam.Value("HF1") = CInt(NumericUpDownModelP1HiFreq.Value)
      oParam.Value("D1") = CInt(CDbl(NumericUpDownModelP1Duration.Value) * 10)
      oParam.Value("T1") = CInt(NumericUpDownModelP1Tolerance.Value)
      oParam.Value("C1") = CInt(NumericUpDownModelP1EventCnt.Value)
      oParam.Value("W1") = CInt(CDbl(NumericUpDownModelP1EventWin.Value) * 10)
      oParam.Value("M1") = CInt(CDbl(NumericUpDownModelP1EventMask.Value) * 10)

      oParam.Value("L2") = CInt(NumericUpDownModelP2Signal.Value)
      oParam.Value("LF2") = CInt(NumericUpDownModelP2LoFreq.Value)
      oParam.Value("HF2") = CInt(NumericUpDownModelP2HiFreq.Value)
      oParam.Value("D2") = CInt(CDbl(NumericUpDownModelP2Duration.Value) * 10)
      oParam.Value("T2") = CInt(NumericUpDownModelP2Tolerance.Value)
      oParam.Value("C2") = CInt(NumericUpDownModelP2EventCnt.Value)
      oParam.Value("W2") = CInt(CDbl(NumericUpDownModelP2EventWin.Value) * 10)
      oParam.Value("M2") = CInt(CDbl(NumericUpDownModelP2EventMask.Value) * 10)
    End If
  End Sub

  ''' <summary>
  ''' Marks oSpec records for the parameter set on the selected tab: tab 0 checks Alarm1 then
  ''' Event1, tab 1 checks Alarm2 then Event2. Any other tab index adds nothing. An alarm bit takes
  ''' precedence over an event bit on the same record.
  ''' </summary>
  Private Sub ShowEventMarkerModelAPU()
    On Error GoTo ErrorHandler
    Dim sm As EventMarker
    Dim i As Integer
    Dim Status As Short

    For i = 0 To 99
      Status = oSpec.Status(CShort(i))
      Select Case TabControlModelProc.SelectedIndex
        Case 0
          If (Status And SpectralStatus.Alarm1) <> 0 Then
            AddEventMarkerModelAPU(EventMarker.eEventType.Alarm1, i)
          ElseIf (Status And SpectralStatus.Event1) <> 0 Then
            AddEventMarkerModelAPU(EventMarker.eEventType.Event1, i)
          End If
        Case 1
          If (Status And SpectralStatus.Alarm2) <> 0 Then
            AddEventMarkerModelAPU(EventMarker.eEventType.Alarm2, i)
          ElseIf (Status And SpectralStatus.Event2) <> 0 Then
            AddEventMarkerModelAPU(EventMarker.eEventType.Event2, i)
          End If
      End Select
    Next i
    For Each sm In EventCollModelAPU
      sm.Visible = True
    Next
ErrorHandler:
  End Sub

  ''' <summary>
  ''' Same selection as the function above, but it reads oModel.Status and adds to the model marker
  ''' collection.
  ''' </summary>
  Private Sub ShowEventMarkerModeLModel()
    On Error GoTo ErrorHandler
    Dim sm As EventMarker
    Dim i As Integer
    Dim Status As Short

    For i = 0 To 99
      Status = oModel.Status(CShort(i))
      Select Case TabControlModelProc.SelectedIndex
        Case 0
          If (Status And SpectralStatus.Alarm1) <> 0 Then
            AddEventMarkerModelModel(EventMarker.eEventType.Alarm1, i)
          ElseIf (Status And SpectralStatus.Event1) <> 0 Then
            AddEventMarkerModelModel(EventMarker.eEventType.Event1, i)
          End If
        Case 1
          If (Status And SpectralStatus.Alarm2) <> 0 Then
            AddEventMarkerModelModel(EventMarker.eEventType.Alarm2, i)
          ElseIf (Status And SpectralStatus.Event2) <> 0 Then
            AddEventMarkerModelModel(EventMarker.eEventType.Event2, i)
          End If
      End Select
    Next i
    For Each sm In EventCollModelModel
      sm.Visible = True
    Next
ErrorHandler:
  End Sub

  ''' <summary>
  ''' Writes oParam back into the model controls, with RefreshONLY set to True for the duration and
  ''' reset to False at the end. Markers are removed first so that they are rebuilt.
  ''' </summary>
  Private Sub ModelRefresh()
    RefreshONLY = True
    RemoveEventMarkerModelAPU()
    RemoveEventMarkerModelModel()
    NumericUpDownModelGain.Value = CDec(oParam.Value("G"))

    NumericUpDownModelP1Signal.Value = CInt(oParam.Value("L1"))
    NumericUpDownModelP1LoFreq.Value = CInt(oParam.Value("LF1"))
    NumericUpDownModelP1HiFreq.Value = CInt(oParam.Value("HF1"))
    ' The stored tenths go back to units: 15 shows as 1.5.
    NumericUpDownModelP1Duration.Value = CDec(oParam.Value("D1")) / 10.0#
    NumericUpDownModelP1Tolerance.Value = CInt(oParam.Value("T1"))
    NumericUpDownModelP1EventCnt.Value = CInt(oParam.Value("C1"))
    NumericUpDownModelP1EventWin.Value = CDec(oParam.Value("W1")) / 10.0#
    NumericUpDownModelP1EventMask.Value = CDec(oParam.Value("M1")) / 10.0#

    NumericUpDownModelP2Signal.Value = CInt(oParam.Value("L2"))
    NumericUpDownModelP2LoFreq.Value = CInt(oParam.Value("LF2"))
    NumericUpDownModelP2HiFreq.Value = CInt(oParam.Value("HF2"))
    NumericUpDownModelP2Duration.Value = CDec(oParam.Value("D2")) / 10.0#
    NumericUpDownModelP2Tolerance.Value = CInt(oParam.Value("T2"))
    NumericUpDownModelP2EventCnt.Value = CInt(oParam.Value("C2"))
    NumericUpDownModelP2EventWin.Value = CDec(oParam.Value("W2")) / 10.0#
    NumericUpDownModelP2EventMask.Value = CDec(oParam.Value("M2")) / 10.0#

    ' The graph data is cleared. New data and markers are shown only in MODEL or REPLAY operation.
    GraphModel.YValues = Nothing
    If CurrentOperation = eCurrentOperation.MODEL Or CurrentOperation = eCurrentOperation.REPLAY Then
      GraphModel.YValues = ModelData
      GraphModel.Refresh()
      ShowEventMarkerModelAPU()
      ShowEventMarkerModeLModel()
    End If
    RefreshONLY = False
  End Sub

  ''' <summary>
  ''' Runs the model on oParam and oSpec, fetches its data and refreshes the view, only when
  ''' StartValid. With On Error Resume Next, a failing step is skipped and the following steps still
  ''' run.
  ''' </summary>
  Private Sub ModelCalc(ByVal InitCalc As Boolean)
    On Error Resume Next

    If StartValid Then
      oModel.Calc(oParam, oSpec)
      GetModelData(InitCalc)
      ModelRefresh()
    End If
  End Sub

  ''' <summary>
  ''' Loads spectra for modelling. The file's parameters replace oParam only when
  ''' CheckBoxModelParams is checked; otherwise the current parameters are applied to the new
  ''' records.
  ''' </summary>
  Private Sub ButtonModelOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonModelOpen.Click
    On Error GoTo ErrorHandler
    Dim dlgOpen As New System.Windows.Forms.OpenFileDialog
    Dim Zone

    dlgOpen.InitialDirectory = DataDirectory
    dlgOpen.Filter = "CALBETOR files (*.calbetor)|*.calbetor|All files (*.*)|*.*"
    dlgOpen.FilterIndex = 0
    If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
      DataDirectory = IO.Path.GetDirectoryName(dlgOpen.FileName)
      Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)
      TextBoxModelFilename.Text = dlgOpen.FileName
      If CheckBoxModelParams.Checked Then
        oParam.ReadBinFile(dlgOpen.FileName)
      End If
      oSpec.Load(dlgOpen.FileName)
      Zone = oSpec.Data(CShort(SpectralDataIdx.Zone))
      ' When the file is read without its parameters, CurrentHyperZone comes from the oParam
      ' already in memory.
      If Zone(SpectralZoneIdx.Displacement) <> 0 Then
        CurrentZone = Zone(SpectralZoneIdx.Displacement)
        CurrentHyperZone = oParam.HyperZone
      End If
      ' MODEL is set before ModelCalc, so ModelRefresh draws the model graph and markers.
      CurrentOperation = eCurrentOperation.MODEL
      TextBoxModelDate.Text = oSpec.Time.Trim()

      ModelCalc(True)
      ' The thresholds from this first calculation, with InitCalc set to True, are kept in
      ' origThresh1 and origThresh2.
      origThresh1 = oModel.Threshold1
      origThresh2 = oModel.Threshold2
    End If
    Exit Sub
ErrorHandler:
    MsgBox(Err.Description) : CurrentOperation = eCurrentOperation.MISC
  End Sub

#End Region


End Class
