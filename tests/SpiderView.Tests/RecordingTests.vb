Imports System.IO
Imports System.Reflection
Imports CALBETOR.SPIDeR.Common

''' <summary>
''' The Realtime tab's live graphs and recordings, and the Replay and Model tabs that read them back.
''' </summary>
<Collection("stand-in")>
Public Class RecordingTests

    <Fact>
    Public Sub LiveFramesReachTheGraphsAndThePowerHistory()
        Using run As New ViewRun()
            Dim frame() As Byte = Nothing, bins(60) As Double, power As Double = -1
            AddHandler oSpec.SpectralReady, Sub(v)
                                                frame = CType(v, Byte())
                                                bins = Enumerable.Range(0, 61).Select(Function(i) FreqData(0, i)).ToArray()
                                                power = run.Form.m_RealtimeAcousticPowerGraph.YValues(0, 99)
                                            End Sub
            run.Form.TabControlParameters.SelectedIndex = 1
            run.WaitFor(Function() frame IsNot Nothing)
            Assert.Equal(frame.Take(60).Select(Function(b) CDbl(b)), bins.Skip(1))
            Assert.Equal(New Spec2Data(frame).CalculateAcousticPower(), power)
            Assert.Equal("Acquiring Zone 1 ...", run.Form.LabelMessage.Text)

            run.Form.RadioButtonTime.Checked = True
            run.WaitFor(Function() RawReflData(0, 0) <> 0)
            Assert.Same(RawReflData, run.Form.GraphRealtime.YValues)
            Assert.Equal(128, run.Form.GraphRealtime.XAxis.MaxValue)
        End Using
    End Sub

    ''' <summary>
    ''' A manual recording takes the first free number of its head; replay shows its average
    ''' spectrum, its power over time and its events, and steps to the next and previous file.
    ''' </summary>
    <Fact>
    Public Sub ManualRecordingTakesTheNextNumberAndReplaysItsData()
        Using run As New ViewRun()
            run.Form.TabControlParameters.SelectedIndex = 1
            File.WriteAllText(Path.Combine(run.Folder, "Site.001.000.calbetor"), "")
            ' Typed anew, as the head may be the one the box shows already.
            run.Form.TextBoxFileHead.Text = ""
            run.Form.TextBoxFileHead.Text = "Site"
            Assert.Equal("1", run.Form.m_FileSeqTextBox.Text)
            run.Form.ButtonManualRecord.PerformClick()
            Dim name As String = Path.Combine(run.Folder, "Site.001.001.calbetor")
            run.WaitFor(Function() run.Form.LabelMessage.Text.StartsWith("Save "))
            Assert.Equal("Save " & name & " complete", run.Form.LabelMessage.Text)
            Assert.Equal("2", run.Form.m_FileSeqTextBox.Text)
            Assert.Contains("[Parameters]", File.ReadAllLines(name))

            File.Copy(name, Path.Combine(run.Folder, "Site.001.002.calbetor"))
            run.Form.TabControlParameters.SelectedIndex = 2
            run.FileName = name
            run.Form.ButtonReplayOpen.PerformClick()
            Assert.Equal(oSpec.Time, run.Form.TextBoxReplayDate.Text)
            Dim frames = Enumerable.Range(0, 100).Select(Function(i) CType(oSpec.Data(CShort(i)), Byte())).ToArray()
            For Each b As Integer In Enumerable.Range(0, 60)
                Assert.Equal(frames.Average(Function(f) CDbl(f(b))), AvgFreqData(0, b + 1), 6)
            Next
            For i As Integer = 0 To 99
                Assert.Equal(frames(i).Take(60).Sum(Function(x) CDbl(x)), TimeData(0, i))
            Next
            Assert.Equal(frames.Count(Function(f) (BitConverter.ToInt16(f, 72) And 51) <> 0), EventCollReplay.Count)

            run.Form.ButtonReplayNext.PerformClick()
            Assert.Equal(Path.Combine(run.Folder, "Site.001.002.calbetor"), run.Form.TextBoxReplayFilename.Text)
            run.Form.ButtonReplayPrev.PerformClick()
            Assert.Equal(name, run.Form.TextBoxModelFilename.Text)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' An event on the unit writes a recording around it; the model finds the event in it again,
    ''' and no longer with a gain too low for the disturbance.
    ''' </summary>
    <Fact>
    Public Sub ModelFlagsTheEventOfAnEventRecording()
        Using run As New ViewRun()
            run.Form.TabControlParameters.SelectedIndex = 1
            run.Form.CheckBoxEvent1.Checked = True
            run.WaitFor(Function() run.Form.LabelMessage.Text.StartsWith("Save "))
            run.Form.TabControlParameters.SelectedIndex = 3
            run.FileName = Directory.GetFiles(run.Folder).Single()
            run.Form.ButtonModelOpen.PerformClick()
            Assert.NotEmpty(EventCollModelModel)
            Dim recorded As Integer = EventCollModelAPU.Count
            Assert.NotEqual(0, recorded)
            Assert.Equal(oModel.Threshold1, ModelData(2, 0))

            run.Form.NumericUpDownModelGain.Value = 1
            Assert.Equal("1", CStr(oParam.Value("G")))
            Assert.Empty(EventCollModelModel)
            Assert.Equal(recorded, EventCollModelAPU.Count)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Numbers go by head alone, whatever the zone, and count pre-processed (.txt) files too;
    ''' previous and next go by name among the head's recordings.
    ''' </summary>
    <Fact>
    Public Sub FilesAreNumberedAndSteppedByHead()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "SpiderView.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            For Each name As String In {"Site.002.002.calbetor", "Site.001.000.calbetor", "Site.003.001.calbetor.txt", "Gate.001.003.calbetor"}
                File.WriteAllText(Path.Combine(folder, name), "")
            Next
            Assert.Equal(3, NextSeq(folder, "Site"))
            Assert.Equal(0, NextSeq(folder, "Gate"))
            Dim first As String = Path.Combine(folder, "Site.001.000.calbetor"), last As String = Path.Combine(folder, "Site.002.002.calbetor")
            Assert.Equal(last, NextAvailFile(first))
            Assert.Equal("", NextAvailFile(last))
            Assert.Equal(first, PreviousAvailFile(last))
            Assert.Equal("", PreviousAvailFile(first))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' A marker dragged with the left button stops at the plot's edges and at its partner; with
    ''' the right button both move together while they stay inside the plot.
    ''' </summary>
    <Fact>
    Public Sub ReplayMarkersStayInsideThePlotAndInOrder()
        Using run As New ViewRun()
            run.Form.TabControlParameters.SelectedIndex = 2
            Dim left As VertMarker = run.Form.VertMarkerReplayTimeLeft, right As VertMarker = run.Form.VertMarkerReplayTimeRight
            Drag(left, MouseButtons.Left, 5000)
            Assert.Equal(100, left.Index)
            Drag(right, MouseButtons.Left, -5000)
            Assert.Equal(100, right.Index)
            Drag(left, MouseButtons.Left, -5000)
            Assert.Equal(0, left.Index)
            Drag(right, MouseButtons.Left, (right.MaxX - right.MinX) \ 2 - right.Position + right.MinX)
            Assert.Equal(50, right.Index)
            Drag(right, MouseButtons.Right, 5000)
            Assert.Equal({0, 50}, {left.Index, right.Index})
            Drag(left, MouseButtons.Right, (right.MaxX - right.MinX) \ 4)
            Assert.Equal({25, 75}, {left.Index, right.Index})
        End Using
    End Sub

    Private Shared Sub Drag(ByVal marker As VertMarker, ByVal button As MouseButtons, ByVal x As Integer)
        For Each name As String In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(marker, {New MouseEventArgs(button, 1, x, 0, 0)})
        Next
    End Sub

End Class
