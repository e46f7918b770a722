Imports System.IO
Imports System.Reflection
Imports Dratalin.GI

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Value the asserts expect in YValues cells with nothing to draw: clear bits, rows past a
    ''' line's last field, and all of the first and last columns.
    ''' </summary>
    Private Const NA As Double = -2
    ''' <summary>
    ''' xUnit builds a new instance per test, so each test has its own shown form and temporary log
    ''' file, both released in Dispose.
    ''' </summary>
    Private ReadOnly Form As New SpiderLog.Form1()
    Private ReadOnly LogFile As String = Path.GetTempFileName()

    Public Sub New()
        Form.Show()
        ' One message pump after Show lets the form create and lay out its controls before a test
        ' finds or clicks them.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        File.Delete(LogFile)
    End Sub

    Private Function Ctl(ByVal name As String) As Object
        Return Form.Controls.Find(name, True)(0)
    End Function

    Private ReadOnly Property View As Graph
        Get
            Return CType(Ctl("GraphView"), Graph)
        End Get
    End Property

    ''' <summary>Writes the log and opens it with the Open button, filling in Mono's file dialog.</summary>
    Private Sub OpenLog(ByVal ParamArray lines() As String)
        File.WriteAllLines(LogFile, lines)
        ' The Open click blocks in a modal dialog; this timer ticks on the UI thread inside that
        ' dialog's message loop and, every 200 ms, looks for a form other than the main one.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot Form)
                If dialog Is Nothing Then Return
                t.Stop()
                ' Puts the path in the first combo box with empty text, then presses Open, which
                ' ends the modal wait.
                dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = LogFile
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
            End Sub
        t.Start()
        CType(Ctl("ButtonOpen"), Button).PerformClick()
        t.Dispose()
        Assert.Equal(LogFile, CType(Ctl("TextBoxFile"), TextBox).Text)
    End Sub

    Private Sub OpenSample()
        ' As the first test traces it, the repeated 10:00:02 becomes a column 100 ms later, the
        ' all-zero 10:00:04 line gets none, and the doubled space still parses.
        OpenLog("SPIDeR alarm log",
                "01-15-2020 10:00:00 0 0 0",
                "01-15-2020 10:00:01 1",
                "01-15-2020  10:00:02 0 48 0",
                "01-15-2020 10:00:02 2 0 2048",
                "01-15-2020 10:00:04 0 0 0",
                "01-15-2020 10:00:05 0 32 16",
                "01-15-2020 10:00:06 0 0 0")
    End Sub

    Private Sub SetChecked(ByVal name As String, ByVal value As Boolean)
        CType(Ctl(name), CheckBox).Checked = value
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OpenGraphsEachZoneAndStatCountsAlarms()
        OpenSample()
        Dim y = View.YValues
        ' Column 0 is the first timestamp, 4 lines with status bits follow, then the closing column.
        Assert.Equal(New Date() {#1/15/2020 10:00:00 AM#, #1/15/2020 10:00:01 AM#, #1/15/2020 10:00:02 AM#,
                                 #1/15/2020 10:00:02 AM#.AddMilliseconds(100), #1/15/2020 10:00:05 AM#,
                                 #1/15/2020 10:00:06 AM#}, View.XDateValues)
        Assert.Equal(6, y.GetLength(1))
        ' Row zone * 3 holds events (bits 1, 2), + 1 alarms (16, 32), + 2 faults (2048).
        Assert.Equal(1.0, y(3, 1))
        Assert.Equal(NA, y(6, 1)) ' past the short line's last field
        ' A set cell holds its zone's number: zone 2's 48 (alarm bits 16 and 32) gives 2.0 in row
        ' 7, and zone 3's 2048 gives 3.0 in fault row 11.
        Assert.Equal(2.0, y(7, 2))
        Assert.Equal(1.0, y(3, 3))
        Assert.Equal(3.0, y(11, 3))
        Assert.Equal(2.0, y(7, 4))
        Assert.Equal(3.0, y(10, 4))
        Assert.Equal(NA, y(4, 4))
        Assert.True(Enumerable.Range(0, 78).All(Function(r) y(r, 0) = NA AndAlso y(r, 5) = NA))

        CType(Ctl("NumericUpDownStatZone"), NumericUpDown).Value = 2
        CType(Ctl("TabControl1"), TabControl).SelectedIndex = 1
        Application.DoEvents()
        ' Only alarm bits count: zone 2 has them in two columns (48, 32) and zone 3 in one (16),
        ' so the total is 3, zone 2 shows 2, and the bars from zone 1 read 0, 2, 1, 0.
        Assert.Equal("3", CType(Ctl("TextBoxStatTotal"), TextBox).Text)
        Assert.Equal("2", CType(Ctl("TextBoxStatZone"), TextBox).Text)
        Dim bars = CType(Ctl("GraphStat"), Graph).YValues
        Assert.Equal(New Double() {0, 2, 1, 0}, Enumerable.Range(0, 4).Select(Function(z) bars(0, z)))
    End Sub

    <Fact>
    Public Sub StatDrawsEachZonesBarOverItsLabel()
        ' Only zones 1, 20 and 25 get alarm bit 16 in the single data line: a first, a middle and
        ' the last zone test placement along the axis.
        Dim zones = {1, 20, 25}
        OpenLog("01-15-2020 10:00:00 0",
                "01-15-2020 10:00:01 " & String.Join(" ", Enumerable.Range(1, 25).Select(Function(z) If(zones.Contains(z), 16, 0))),
                "01-15-2020 10:00:02 0")
        CType(Ctl("TabControl1"), TabControl).SelectedIndex = 1
        Application.DoEvents()
        Dim stat = CType(Ctl("GraphStat"), Graph)
        Dim bmp As New Bitmap(stat.Width, stat.Height)
        stat.DrawToBitmap(bmp, New Rectangle(Point.Empty, stat.Size))
        Dim plot = stat.PlotRectangle
        Dim red = Function(x As Integer) bmp.GetPixel(x, plot.Bottom - 2).ToArgb() = Color.Red.ToArgb()
        Dim labels = stat.XAxis.Labels.Cast(Of TickLabel)().Select(Function(t) t.Label).ToList()
        For Each zone In zones
            ' The axis centres each zone's label between two major ticks.
            Dim x = CInt(plot.Left + (labels.IndexOf(CStr(zone)) + 0.5) * plot.Width / (stat.XAxis.MajorTickCount + 1))
            Assert.True(red(x))
            Dim left = x, right = x
            ' Walks out to the red bar's edges; its midpoint must lie within 1 px of the label's
            ' centre.
            Do While red(left - 1) : left -= 1 : Loop
            Do While red(right + 1) : right += 1 : Loop
            Assert.InRange((left + right) / 2 - x, -1, 1)
        Next
    End Sub

    <Fact>
    Public Sub ProcBoxesRereadWithEachProcessorsBits()
        OpenSample()
        SetChecked("CkBoxProc1", False)
        Dim y = View.YValues
        Assert.Equal(New Double() {NA, NA, 1, 2, NA, 3}, {y(3, 1), y(10, 4), y(3, 3), y(7, 4), y(4, 1), y(11, 3)})

        SetChecked("CkBoxProc1", True)
        SetChecked("CkBoxProc2", False)
        y = View.YValues
        Assert.Equal(New Double() {1, 2, NA, NA, 3, 3}, {y(3, 1), y(7, 2), y(3, 3), y(7, 4), y(10, 4), y(11, 3)})
    End Sub

    <Fact>
    Public Sub ViewBoxesShowAndHideTheirPlots()
        OpenSample()
        Dim boxes = {"CheckBoxViewEvents", "CheckBoxViewAlarms", "CheckBoxViewFaults"}
        For offset = 0 To 2
            SetChecked(boxes(offset), False)
            Dim o = offset
            Assert.All(View.Plots.Skip(3).Select(Function(p, i) New With {p.Visible, .Hidden = i Mod 3 = o}),
                       Sub(v) Assert.NotEqual(v.Hidden, v.Visible))
            SetChecked(boxes(offset), True)
        Next
        Assert.True(View.Plots.Skip(3).All(Function(p) p.Visible))
    End Sub

    <Fact>
    Public Sub ZoomSnapsYToWholeZones()
        OpenSample()
        Dim mouse = Sub(name As String, x As Integer, yPix As Integer)
                        ' Invokes Control's protected OnMouseDown and OnMouseUp on the graph
                        ' through reflection, so the drag needs no real mouse.
                        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                            View, {New MouseEventArgs(MouseButtons.Left, 1, x, yPix, 0)})
                    End Sub
        Dim plot = View.PlotRectangle
        mouse("OnMouseDown", plot.Left + plot.Width \ 3, plot.Top + plot.Height \ 3 + 3)
        ' After this drag, the asserts need even limits, a span of 2 to 24, and a span the major
        ' ticks divide evenly.
        mouse("OnMouseUp", plot.Left + plot.Width \ 2, plot.Top + plot.Height * 2 \ 3 - 5)
        Dim ax = View.YLeftAxis
        Assert.InRange(ax.MaxValue - ax.MinValue, 2, 24)
        Assert.Equal(0.0, ax.MinValue Mod 2)
        Assert.Equal(0.0, ax.MaxValue Mod 2)
        Assert.Equal(0.0, (ax.MaxValue - ax.MinValue) Mod (ax.MajorTickCount + 1))
    End Sub

    <Fact>
    Public Sub MalformedLinesAreSkippedAndTheirColumnsReused()
        ' The 10:00:01 and 10:00:03 lines hold an x and are skipped, leaving 4 columns: the first
        ' line, 10:00:02, 10:00:04 and the closing 10:00:05.
        OpenLog("01-15-2020 10:00:00 0 0",
                "01-15-2020 10:00:01 16 x",
                "01-15-2020 10:00:02 0 16",
                "01-15-2020 10:00:03 x 0",
                "01-15-2020 10:00:04 16 0",
                "01-15-2020 10:00:05 0 0")
        Dim y = View.YValues
        Assert.Equal(4, y.GetLength(1))
        Assert.Equal({#1/15/2020 10:00:02 AM#, #1/15/2020 10:00:04 AM#}, View.XDateValues.Skip(1).Take(2))
        ' Zone 2's alarm lands in column 1 from 10:00:02 and zone 1's in column 2 from 10:00:04,
        ' so the skipped lines left no trace.
        Assert.Equal({NA, 2.0, 1.0, NA}, {y(4, 1), y(7, 1), y(4, 2), y(7, 2)})
        Assert.EndsWith("complete.", CType(Ctl("LabelMessage"), Label).Text)

        ' A last line of fewer than two fields closes the series without a final column.
        OpenLog("01-15-2020 10:00:00 0", "01-15-2020 10:00:01 16", "")
        Assert.EndsWith("complete.", CType(Ctl("LabelMessage"), Label).Text)
        ' Two columns only: the first line and 10:00:01, whose 16 sets zone 1's alarm row to 1.
        Assert.Equal({NA, 1.0}, {View.YValues(4, 0), View.YValues(4, 1)})
        Assert.Equal(2, View.YValues.GetLength(1))
    End Sub
End Class
