Imports System.Drawing
Imports System.IO
Imports CALBETOR.SPIDeR.Common

''' <summary>
''' The Alarm Status tab (zone colours, text log) and the Cable Status tab (live levels, peaks,
''' capture, clear, .cbs files, reference level), against the device stand-in's streams.
''' </summary>
<Collection("stand-in")>
Public Class StatusTests

    Private Const DemoTab As Integer = 4
    Private Const CableTab As Integer = 5

    <Fact>
    Public Sub AStatusFrameColoursItsZone()
        Using run As New ViewRun()
            Dim zone1 As Integer
            AddHandler oSpec.StatusReady, Sub(v) zone1 = CType(v, Integer())(0)
            run.Form.TabControlParameters.SelectedIndex = DemoTab
            run.WaitFor(Function() zone1 <> 0)
            Assert.Equal(StatusColor(CShort(zone1)), run.Form.LabelDemo1.BackColor)
            ' The unit has one zone: the other labels are hidden.
            Assert.True(run.Form.LabelDemo1.Visible)
            Assert.False(run.Form.LabelDemo2.Visible)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' A fault outranks the alarms, an alarm the events, and processor 1 processor 2.
    ''' </summary>
    <Fact>
    Public Sub StatusColourShowsTheHighestCondition()
        Assert.Equal(Color.Transparent, StatusColor(0))
        Assert.Equal(Constants.FaultColor, StatusColor(&H800 Or ALARM1))
        Assert.Equal(Constants.Alarm1Color, StatusColor(ALARM1 Or ALARM2 Or EVENT1))
        Assert.Equal(Constants.Alarm2Color, StatusColor(ALARM2 Or EVENT1))
        Assert.Equal(Constants.Event1Color, StatusColor(EVENT1 Or EVENT2))
        Assert.Equal(Constants.Event2Color, StatusColor(EVENT2))
    End Sub

    ''' <summary>
    ''' The log gets a header for a new file, then each non-zero status line, and ends with the
    ''' time of the last frame.
    ''' </summary>
    <Fact>
    Public Sub TextLogWritesEachNonZeroStatus()
        Using run As New ViewRun()
            Dim log As String = Path.Combine(run.Folder, "status.txt")
            run.FileName = log
            run.Form.CheckBoxDemoLog.Checked = True
            Assert.Equal(log, run.Form.TextBoxDemoLogFile.Text)
            run.Form.TabControlParameters.SelectedIndex = DemoTab
            Dim lines() As String = {}
            run.WaitFor(Function()
                            lines = File.ReadAllLines(log)
                            Return lines.Length > 4
                        End Function)
            run.Form.CheckBoxDemoLog.Checked = False
            Assert.Equal("Date       Time     Zone1", lines(0).TrimEnd())
            Assert.Equal("---------- -------- --------", lines(1).TrimEnd())
            Dim status() As String = lines(3).Substring(20).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(25, status.Length)
            Assert.NotEqual("0", status(0))
            Assert.Equal(20, lines.Last().Length)
            Assert.False(run.Form.DemoLog)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Each zone's level goes to its grid row and its even graph point; the reference and noise
    ''' are flat lines. Show Peaks keeps the highest level, and clears it when turned off.
    ''' </summary>
    <Fact>
    Public Sub LiveCableDataFillsTheGridAndGraph()
        Using run As New ViewRun()
            run.Form.TabControlParameters.SelectedIndex = CableTab
            ' The FD525 has no reference level setting.
            Assert.False(run.Form.GroupBoxSetRefLvl.Visible)
            run.WaitFor(Function() run.Form.TextBoxCableAPD.Text <> "")
            Assert.InRange(CInt(run.Form.TextBoxCableAPD.Text), 1800, 2000)
            Assert.Same(RawData, run.Form.GraphCable.YValues)
            Assert.Equal(RawData(0, 0), CDbl(run.Form.DataGridCable(1, 1)))
            Assert.Equal(RawData(3, 0), CDbl(run.Form.DataGridCable(0, 1)))
            Assert.Equal(RawData(3, 0), RawData(3, 50))
            Assert.Equal(RawData(5, 0), RawData(5, 50))
            Assert.Equal(0.0, RawData(0, 1))

            run.Form.CheckBoxShowPeaks.Checked = True
            Dim levels As New List(Of Double)
            run.WaitFor(Function()
                            If levels.Count = 0 OrElse levels.Last() <> RawData(0, 0) Then levels.Add(RawData(0, 0))
                            Return levels.Count > 3
                        End Function)
            Assert.Equal(levels.Max(), RawData(1, 0))
            Assert.Equal(RawData(1, 0), CDbl(run.Form.DataGridCable(1, 1)))
            run.Form.CheckBoxShowPeaks.Checked = False
            Assert.Equal(0.0, RawData(1, 0))
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Capture copies the live traces to the stored ones; a .cbs file keeps the reference, noise
    ''' and zone levels and opens them as the stored traces after Clear, and the detector value.
    ''' </summary>
    <Fact>
    Public Sub CaptureAndCableFileRoundTripKeepTheLevels()
        Using run As New ViewRun()
            run.Form.TabControlParameters.SelectedIndex = CableTab
            run.WaitFor(Function() run.Form.TextBoxCableAPD.Text <> "")
            run.Form.ButtonCableUpdate.PerformClick()
            Assert.Equal({RawData(0, 0), RawData(3, 0), RawData(5, 0)}, {RawData(2, 0), RawData(4, 50), RawData(6, 50)})
            run.FileName = Path.Combine(run.Folder, "cable.cbs")
            run.Form.ButtonCableSave.PerformClick()
            Dim saved() As Double = {RawData(0, 0), RawData(3, 0), RawData(5, 0)}
            File.WriteAllText(run.FileName, System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(run.FileName), "Detector=\d+", "Detector=1234"))

            run.Form.ButtonCableClear.PerformClick()
            Assert.True(RawData.Cast(Of Double)().All(Function(v) v = 0))
            run.Form.ButtonCableOpen.PerformClick()
            Assert.Equal(saved, {RawData(2, 0), RawData(4, 50), RawData(6, 50)})
            Assert.True(saved.All(Function(v) v > 0))
            Assert.Equal("1234", run.Form.TextBoxCableAPD.Text)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' A model whose name ends in SM shows its reference level, which Write sets on the unit.
    ''' </summary>
    <Fact>
    Public Sub ReferenceLevelWriteReachesTheUnitAndReadsBack()
        Using run As New ViewRun()
            oSerial.Write("MODEL=FD525SM")
            oSerial.Write("REFLVL 42")
            run.Presses.Enqueue({"APU Connection", "Close"})
            run.Form.ConnectionToolStripMenuItem1.PerformClick()
            run.Form.TabControlParameters.SelectedIndex = CableTab
            Assert.True(run.Form.GroupBoxSetRefLvl.Visible)
            Assert.Equal(42D, run.Form.NumericUpDownRefLvl.Value)

            run.Form.NumericUpDownRefLvl.Value = 37
            Assert.True(run.Form.ButtonWriteRefLvl.Enabled)
            run.Form.ButtonWriteRefLvl.PerformClick()
            Assert.False(run.Form.ButtonWriteRefLvl.Enabled)
            ' The stream starts again after the write: the noise floor is the lowest level.
            run.WaitFor(Function() run.Form.TextBoxCableAPD.Text <> "")
            Assert.InRange(run.Form.NumericUpDownRefLvl.Minimum, 1D, 10D)
            Assert.Equal("37", run.Query("?REFLVL", "REFLVL="))
            run.Form.NumericUpDownRefLvl.Value = 40
            run.Presses.Enqueue({"APU Connection", "Close"})
            run.Form.ConnectionToolStripMenuItem1.PerformClick()
            Assert.Equal(37D, run.Form.NumericUpDownRefLvl.Value)
            Assert.Empty(run.Messages)
        End Using
    End Sub

End Class
