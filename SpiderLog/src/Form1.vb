' Loads a text log of timestamped per-zone status words, turns selected status bits into plot
' points, and shows them on a time graph plus per-zone counts on a statistics tab. FileRead fills
' the shared Data and TimeData arrays and DataCnt. GraphViewRefresh then hands those arrays to
' GraphView, and GraphStatRefresh counts points inside the graph's visible time range. The open
' button and the processor checkboxes call FileRead before a view refresh. Zoom events re-snap the
' Y axis through YZoomControl.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Globalization

Public Class Form1
    ''' <summary>
    ''' Upper bound on the columns FileRead builds; reading stops once DataCnt reaches it, even if
    ''' lines remain.
    ''' </summary>
    Private Const DATAMAX As Integer = 4000
    Private Const NUMZONES As Integer = 25
    Private Const ARRAYSPERZONE As Integer = 3
    ''' <summary>
    ''' Used as the highest row index, so Data has 78 rows: three per zone index 0 to 25, at zn*3
    ''' (bits 1 and 2), zn*3+1 (bits 16 and 32) and zn*3+2 (bit 2048).
    ''' </summary>
    Private Const NUMARRAYS As Integer = 77
    ''' <summary>
    ''' Value stored for an empty point; at -2 it lies below every zone number 1 to 25 that a set
    ''' point holds.
    ''' </summary>
    Private Const NA As Integer = -2

    ''' <summary>
    ''' Rows are plot series and columns are samples paired by index with TimeData; both are grown
    ''' together so their column counts match.
    ''' </summary>
    Private Data(NUMARRAYS, 1) As Double
    Private TimeData(1) As DateTime
    Private DataCnt As Integer = 0

    ''' <summary>
    ''' Parallel with MinorTick: YZoomControl takes the first index whose major step divides the
    ''' axis span and uses the minor count at the same index.
    ''' </summary>
    Private MajorTick() As Integer = New Integer() {10, 5, 4, 3, 2}
    Private MinorTick() As Integer = New Integer() {4, 4, 3, 2, 1}

    ''' <summary>
    ''' Designer axis settings captured in New so GraphViewRefresh and ZoomedNormal can restore
    ''' them.
    ''' </summary>
    Private m_Graph_YMin As Integer
    Private m_Graph_YMax As Integer
    Private m_Graph_YMajorTickCnt As Integer
    Private m_Graph_YMinorTickCnt As Integer

    ''' <summary>
    ''' One row of per-zone counts for GraphStat, indexed by zone number minus one.
    ''' </summary>
    Private StatData(0, NUMZONES) As Double
    ''' <summary>
    ''' Set only after FileRead gets through both loops; GraphStatRefresh does nothing while it is
    ''' False.
    ''' </summary>
    Private DataValid As Boolean = False

    ''' <summary>
    ''' Builds one multi-column-cluster series in the given color; every series shares the other
    ''' settings.
    ''' </summary>
    Private Function CreatePlot(ByVal color As System.Drawing.Color) As Dratalin.GI.Plot
        Return New Dratalin.GI.Plot(color, True, Dratalin.GI.PlotType.MultiColumnCluster, _
                            "", 0, Dratalin.GI.Symbol.None, Nothing, 0.0, 10.0, color, color, False, False)
    End Function

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Dim i As Integer
        Dim plots As New List(Of Dratalin.GI.Plot)

        'Clear plots
        Array.Clear(GraphView.Plots, 0, GraphView.Plots.Length - 1)

        'Add plots
        For i = 0 To NUMZONES
            plots.Add(CreatePlot(Color.Yellow))
            plots.Add(CreatePlot(Color.Red))
            plots.Add(CreatePlot(Color.LightBlue))
        Next
        GraphView.Plots = plots.ToArray

        ' Remembers the designer Y axis so each reload and a normal zoom start from the same
        ' range.
        m_Graph_YMin = CInt(GraphView.YLeftAxis.MinValue)
        m_Graph_YMax = CInt(GraphView.YLeftAxis.MaxValue)
        m_Graph_YMajorTickCnt = GraphView.YLeftAxis.MajorTickCount
        m_Graph_YMinorTickCnt = GraphView.YLeftAxis.MinorTickCount
    End Sub

    ''' <summary>
    ''' Refresh repaints the label at once, so the text shows before a long read begins.
    ''' </summary>
    Private Sub Message(ByVal msg As String)
        LabelMessage.Text = msg
        LabelMessage.Refresh()
    End Sub

    Private Sub MessageAppend(ByVal msg As String)
        LabelMessage.Text &= msg
        LabelMessage.Refresh()
    End Sub

    ''' <summary>
    ''' Snaps the Y axis to even bounds and picks a tick layout that divides the span evenly.
    ''' </summary>
    Private Sub YZoomControl(ByVal Grph As Dratalin.GI.Graph)
        Dim i, min, max, interval As Integer

        min = CInt(Math.Floor(Grph.YLeftAxis.MinValue))
        max = CInt(Math.Floor(Grph.YLeftAxis.MaxValue))
        ' Both bounds become even, so the span is even and the final divisor 2 always fits. Mod
        ' keeps the sign: min 3 becomes 2 and -3 becomes -2, while max 7 becomes 8 and -3 becomes
        ' -4.
        min -= min Mod 2
        max += max Mod 2
        interval = max - min
        i = 0
        Dim j As Integer
        Dim remainder As Integer = 0
        j = 0
        ' Example: bounds -3 and 27 become -2 and 28, span 30; 30 Mod 10 is 0, giving 3 intervals,
        ' MajorTickCount 2, MinorTickCount 4. A span of 26 fails 10, 5, 4 and 3, then takes 2: 13
        ' intervals, MajorTickCount 12, MinorTickCount 1.
        Do While True
            i = CInt(CDbl(interval) / CDbl(MajorTick(j)))
            remainder = interval Mod MajorTick(j)
            If (remainder = 0) Then
                Grph.YLeftAxis.MajorTickCount = i - 1
                Grph.YLeftAxis.MinorTickCount = MinorTick(j)
                Exit Do
            End If
            j += 1
            If (j > 4) Then
                Exit Do 'Should not happen
            End If
        Loop

        Grph.YLeftAxis.MinValue = CDbl(min)
        Grph.YLeftAxis.MaxValue = CDbl(max)
        Grph.Refresh()

    End Sub

    ''' <summary>
    ''' Accepts only month-day-year with a 24-hour time and two-digit fields, in invariant culture;
    ''' any other layout returns False and Result becomes DateTime.MinValue.
    ''' </summary>
    Private Function TryParseDateTime(ByVal TheDate As String, ByVal TheTime As String, ByRef Result As DateTime) As Boolean
        Return DateTime.TryParseExact(TheDate & " " & TheTime, "MM-dd-yyyy HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, Result)
    End Function

    ''' <summary>
    ''' Returns the number of sample columns kept, column 0 from the header included; a closing
    ''' column, when appended, sits at index DataCnt outside that count.
    ''' </summary>
    Private Function FileRead(ByVal Filename As String) As Integer
        Dim dt As DateTime
        Dim dtPrev As DateTime
        Dim ItemAry() As String
        Dim i As Integer
        Dim bx As Integer
        Dim bFound As Boolean
        Dim str As String
        Dim fldCnt As Integer
        Dim m_Proc1, m_Proc2 As Boolean
        Dim oFile As StreamReader = File.OpenText(Filename)
        Dim oRex As New Regex("\s+")
        Dim zn As Integer

        ItemAry = Nothing
        i = 0
        bx = 0
        zn = 1

        DataValid = False

        ' Starts with two columns; column 0 comes from the header and recorded lines grow the
        ' arrays from index 1.
        ReDim TimeData(1)
        ReDim Data(NUMARRAYS, 1)

        ' The processor boxes are read once here, so a change only takes effect on a new read,
        ' which their handlers trigger.
        m_Proc1 = CkBoxProc1.Checked
        m_Proc2 = CkBoxProc2.Checked

        DataCnt = 1

        On Error GoTo e
e:
        ' Skips lines until the first two fields parse as a timestamp; that line only sets column
        ' 0's time and blank values, and its status fields are not examined.
        Do While (oFile.Peek > -1)
            str = oRex.Replace(oFile.ReadLine(), " ")
            ItemAry = Split(str)
            'Is this a header line?
            If (ItemAry.Length >= 2) Then
                If TryParseDateTime(ItemAry(0), ItemAry(1), dt) Then
                    'New data, initialize
                    'Data found so far is plotted
                    TimeData(0) = dt
                    For bx = 0 To NUMARRAYS
                        Data(bx, 0) = CDbl(NA)
                        Data(bx, 0) = CDbl(NA)
                        Data(bx, 0) = CDbl(NA)
                    Next
                    Exit Do
                End If
            End If
        Loop

        'Read until the next header
        fldCnt = 0
        bFound = False
        On Error GoTo s
        ' Each pass reads one line; a line with no qualifying bit is dropped and does not advance
        ' DataCnt.
        Do While (oFile.Peek > -1) And (DataCnt < DATAMAX)
            bFound = False
            str = oFile.ReadLine()
            ' Whitespace runs collapse to one space so Split yields date in field 0, time in field
            ' 1, then one status word per zone from field 2.
            str = oRex.Replace(str, " ")
            ItemAry = Split(str, " ")
            ' Last field index, capped at 26 so only zones 1 to 25 are read.
            fldCnt = ItemAry.Length - 1
            'Check for a zone fault with a relay fault
            If (fldCnt > NUMZONES + 1) Then fldCnt = NUMZONES + 1

            ' 2099 is 2048 + 32 + 16 + 2 + 1, every bit tested below, so a line is kept when any
            ' zone has one of them; a non-numeric field raises an error that drops the line
            ' through s.
            For i = 2 To fldCnt
                ' There are fields beyond fldCnt that containt the same
                ' field.  Hence, we don't want to interpret them.
                If (ItemAry(i) = "") Then Exit For

                'If there is a fault then there is data
                If (CLng(ItemAry(i)) And 2099) Then
                    bFound = True
                    Exit For
                End If
            Next

            ' A kept line also needs a valid timestamp in its first two fields.
            If (bFound AndAlso TryParseDateTime(ItemAry(0), ItemAry(1), dt)) Then
                ' dtPrev holds the last unshifted stamp, so a line repeating it is plotted 100 ms
                ' after that stamp.
                If (dtPrev = dt) Then
                    'Next data, will show as multiple point, add 100ms
                    dt = dt.AddMilliseconds(100)
                Else
                    dtPrev = dt
                End If

                ' Preserve can only grow the last dimension, which is why samples are columns;
                ' both arrays grow together to keep index DataCnt paired.
                ReDim Preserve TimeData(DataCnt)
                ReDim Preserve Data(NUMARRAYS, DataCnt)

                'Found a date time stamp
                TimeData(DataCnt) = dt
                ' Rows 0 to 2 belong to zone index 0, which no field feeds, so they stay blank.
                Data(0, DataCnt) = CDbl(NA)
                Data(1, DataCnt) = CDbl(NA)
                Data(2, DataCnt) = CDbl(NA)

                ' Zone is field index minus one: field 2 is zone 1 with rows 3, 4, 5. A set point
                ' stores its zone number, so each zone plots at its own height.
                For i = 2 To fldCnt
                    zn = i - 1

                    'Relay
                    bx = zn * 3
                    Data(bx + 2, DataCnt) = CDbl(NA)
                    If (CLng(ItemAry(i)) And 2048) Then
                        Data(bx + 2, DataCnt) = CDbl(zn)
                    End If

                    'Events and Alarms
                    Data(bx + 1, DataCnt) = CDbl(NA)
                    ' CLng(True) is -1 with all bits set and CLng(False) is 0, so the checkbox
                    ' keeps or clears the bit test: bit 16 counts only with the first box, bit 32
                    ' only with the second.
                    If (CLng(ItemAry(i)) And 16 And CLng(m_Proc1)) Then
                        Data(bx + 1, DataCnt) = CDbl(zn)
                    ElseIf (CLng(ItemAry(i)) And 32 And CLng(m_Proc2)) Then
                        Data(bx + 1, DataCnt) = CDbl(zn)
                    End If

                    'Faults
                    Data(bx, DataCnt) = CDbl(NA)
                    ' Same scheme for bits 1 and 2 in the row at bx.
                    If (CLng(ItemAry(i)) And 1 And CLng(m_Proc1)) Then
                        Data(bx, DataCnt) = CDbl(zn)
                    ElseIf (CLng(ItemAry(i)) And 2 And CLng(m_Proc2)) Then
                        Data(bx, DataCnt) = CDbl(zn)
                    End If
                Next

                'No Fault in this zone, set fault array to NA
                For i = zn + 1 To NUMZONES
                    bx = i * 3
                    Data(bx, DataCnt) = CDbl(NA)
                    Data(bx + 1, DataCnt) = CDbl(NA)
                    Data(bx + 2, DataCnt) = CDbl(NA)
                Next

                DataCnt += 1
            End If
' A runtime error in the loop body lands here through s and skips DataCnt += 1. A partly written
' column is then overwritten by the next recorded line.
r:
            ' The bar cycles since the line count is unknown; DoEvents lets the form repaint
            ' during the read.
            ProgressBar1.Value = (ProgressBar1.Value + 1) Mod ProgressBar1.Maximum
            System.Windows.Forms.Application.DoEvents()
        Loop
        On Error GoTo 0 ' s resumes in the loop, so it must not catch errors past it

        ' ItemAry still holds the last line read; if it has a timestamp, a blank column with that
        ' time is appended at index DataCnt, and DataCnt is not raised. A last line that was
        ' already recorded gets 100 ms added here.
        If (ItemAry IsNot Nothing AndAlso ItemAry.Length >= 2 AndAlso TryParseDateTime(ItemAry(0), ItemAry(1), dt)) Then
            If (dtPrev = dt) Then
                'Next data, will show as multiple point, add 100ms
                dt = dt.AddMilliseconds(100)
            Else
                dtPrev = dt
            End If

            ReDim Preserve TimeData(DataCnt)
            ReDim Preserve Data(NUMARRAYS, DataCnt)
            'Found a date time stamp
            TimeData(DataCnt) = dt
            Data(0, DataCnt) = CDbl(NA)
            Data(1, DataCnt) = CDbl(NA)
            Data(2, DataCnt) = CDbl(NA)
            'No Fault in this zone, set fault array to NA
            For i = 1 To NUMZONES
                bx = i * 3
                Data(bx, DataCnt) = CDbl(NA)
                Data(bx + 1, DataCnt) = CDbl(NA)
                Data(bx + 2, DataCnt) = CDbl(NA)
            Next
        Else
            'Timestamp not in the expected format, abandon last entry
        End If

        oFile.Close()
        DataValid = True
        Return DataCnt
' Resume clears the error, so the handler stays ready for the next bad line.
s:
        Resume r
    End Function

    ''' <summary>
    ''' Pushes the current arrays to GraphView; Cnt is FileRead's count and sets the time range from
    ''' column 0 to Cnt - 1.
    ''' </summary>
    Private Sub GraphViewRefresh(ByVal Cnt As Integer)
        Dim zn(2) As Boolean
        Dim pn As Integer

        zn(0) = False : zn(1) = False : zn(2) = False

        If (CheckBoxViewEvents.Checked) Then zn(0) = True
        If (CheckBoxViewAlarms.Checked) Then zn(1) = True
        If (CheckBoxViewFaults.Checked) Then zn(2) = True

        ' Starting at 3 leaves the zone index 0 plots untouched; each later plot follows the
        ' checkbox at pn Mod 3, so plot 7 follows Alarms.
        For pn = 3 To GraphView.Plots.Length - 1
            GraphView.Plots(pn).Visible = zn(pn Mod 3)
        Next pn

        GraphView.XAxis.MinDateValue = TimeData(0)
        GraphView.XAxis.MaxDateValue = TimeData(Cnt - 1)
        GraphView.XDateValues = Nothing
        GraphView.XDateValues = CType(TimeData, Array)

        'Set scrollbar to current settings
        GraphView.XAxisScrollbar.MinDateValue = GraphView.XAxis.MinDateValue
        GraphView.XAxisScrollbar.MaxDateValue = GraphView.XAxis.MaxDateValue
        GraphView.XAxisScrollbar.ScrollMode = Dratalin.GI.ScrollMode.MovingWindow

        GraphView.YValues = Nothing 'Flush
        GraphView.YValues = CType(Data, Array)

        'The following only seem to work if the target is assigned Nothing before 
        'it is assigned a value
        GraphView.YLeftAxis.MinValue = CDbl(m_Graph_YMin)
        GraphView.YLeftAxis.MaxValue = CDbl(m_Graph_YMax)
        GraphView.YLeftAxis.MajorTickCount = m_Graph_YMajorTickCnt
        GraphView.YLeftAxis.MinorTickCount = m_Graph_YMinorTickCnt

        GraphView.Refresh() 'Not required just for fun

    End Sub

    ''' <summary>
    ''' Zooming in re-snaps the new Y range to even bounds.
    ''' </summary>
    Private Sub GraphView_ZoomedIn(ByVal sender As Object, ByVal e As System.EventArgs) Handles GraphView.ZoomedIn
        Dim Grph = CType(sender, Dratalin.GI.Graph)
        YZoomControl(Grph)
    End Sub

    ''' <summary>
    ''' Restores the designer range first, then re-snaps, so a normal zoom ends on even bounds of
    ''' the original axis.
    ''' </summary>
    Private Sub GraphView_ZoomedNormal(ByVal sender As Object, ByVal e As System.EventArgs) Handles GraphView.ZoomedNormal
        Dim Grph = CType(sender, Dratalin.GI.Graph)
        Grph.YLeftAxis.MinValue = CDbl(m_Graph_YMin)
        Grph.YLeftAxis.MaxValue = CDbl(m_Graph_YMax)
        YZoomControl(Grph)
    End Sub

    ''' <summary>
    ''' Zooming out re-snaps the new Y range the same way.
    ''' </summary>
    Private Sub GraphView_ZoomedOut(ByVal sender As Object, ByVal e As System.EventArgs) Handles GraphView.ZoomedOut
        Dim Grph = CType(sender, Dratalin.GI.Graph)
        YZoomControl(Grph)
    End Sub

    ''' <summary>
    ''' Reads the chosen file and redraws; an exception reaching here shows as failed with a full
    ''' progress bar.
    ''' </summary>
    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        Dim OpenFileDialog As New OpenFileDialog
        Dim Cnt As Integer

        OpenFileDialog.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"

        OpenFileDialog.FilterIndex = 0
        TextBoxFile.Text = OpenFileDialog.FileName

        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
            Try
                TextBoxFile.Text = OpenFileDialog.FileName
                Message("Reading """ & OpenFileDialog.FileName & """...")

                Cnt = FileRead(OpenFileDialog.FileName)

                MessageAppend(" complete.")

                GraphViewRefresh(Cnt)
                GraphViewRefresh(Cnt)

                ProgressBar1.Value = 0
            Catch ex As Exception
                MessageAppend(" failed!")
                ProgressBar1.Value = ProgressBar1.Maximum
            End Try
        End If
    End Sub

    ''' <summary>
    ''' View boxes only change plot visibility, so loaded arrays are redrawn without rereading, and
    ''' only when TextBoxFile names an existing file.
    ''' </summary>
    Private Sub CheckBoxViewAlarms_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxViewAlarms.CheckedChanged
        Dim ckBox = CType(sender, CheckBox)
        ckBox.Refresh()

        'Get the file name
        If (Not (TextBoxFile.Text = "")) And File.Exists(TextBoxFile.Text) Then
            Message("Updating ... ")
            GraphViewRefresh(DataCnt)
            MessageAppend("complete")
        End If
    End Sub

    Private Sub CheckBoxViewEvents_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxViewEvents.CheckedChanged
        Dim ckBox = CType(sender, CheckBox)
        ckBox.Refresh()

        'Get the file name
        If (Not (TextBoxFile.Text = "")) And File.Exists(TextBoxFile.Text) Then
            Message("Updating ... ")
            GraphViewRefresh(DataCnt)
            MessageAppend("complete")
        End If
    End Sub

    Private Sub CheckBoxViewFaults_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxViewFaults.CheckedChanged
        Dim ckBox = CType(sender, CheckBox)
        ckBox.Refresh()

        'Get the file name
        If (Not (TextBoxFile.Text = "")) And File.Exists(TextBoxFile.Text) Then
            Message("Updating ... ")
            GraphViewRefresh(DataCnt)
            MessageAppend("complete")
        End If
    End Sub

    ''' <summary>
    ''' Counts per zone the set points in rows 4, 7, ... 76 whose columns fall in the graph's
    ''' visible time range, plus a total and a count for the zone picked in NumericUpDownStatZone.
    ''' </summary>
    Private Sub GraphStatRefresh()
        Dim zn As Integer
        Dim x As Integer
        Dim y As Integer
        Dim msecStart As Double
        Dim msecEnd As Double
        Dim tot As Integer
        Dim tot_zn As Integer
        Dim tot_msec As Double
        Dim TimeStart As Integer
        Dim TimeEnd As Integer

        Array.Clear(StatData, 0, NUMZONES)

        If (DataValid) Then
            tot = 0
            tot_zn = 0
            zn = 0
            x = 0
            y = 0

            ' Visible range in the graph's numeric X units, compared with XSeriesValues row 0, one
            ' value per sample column.
            msecStart = GraphView.XAxis.MinValue
            msecEnd = GraphView.XAxis.MaxValue

            'Find closest points
            TimeStart = 0
            ' TimeEnd stays DataCnt when column DataCnt - 1 is nearest, so the exclusive loop
            ' below still counts it; a found TimeEnd is excluded. With DataCnt 10 and nearest end
            ' 6, columns TimeStart to 5 are counted.
            TimeEnd = DataCnt

            tot_msec = Math.Abs(msecStart - GraphView.XSeriesValues(0, 0))
            For x = 1 To DataCnt - 1
                If (Math.Abs(msecStart - GraphView.XSeriesValues(0, x)) < tot_msec) Then
                    tot_msec = Math.Abs(msecStart - GraphView.XSeriesValues(0, x))
                    TimeStart = x
                End If
            Next

            TextBoxStatStart.Text = CStr(GraphView.XAxis.MinDateValue)

            tot_msec = Math.Abs(msecEnd - GraphView.XSeriesValues(0, DataCnt - 1))
            For x = DataCnt - 1 To TimeStart + 1 Step -1
                If (Math.Abs(msecEnd - GraphView.XSeriesValues(0, x)) < tot_msec) Then
                    tot_msec = Math.Abs(msecEnd - GraphView.XSeriesValues(0, x))
                    TimeEnd = x
                End If
            Next

            TextBoxStatEnd.Text = CStr(GraphView.XAxis.MaxDateValue)

            'Count all faults
            For x = 4 To NUMARRAYS Step 3
                For y = TimeStart To TimeEnd - 1
                    zn = CInt(Data(x, y))
                    If (zn > 0) Then
                        StatData(0, zn - 1) = StatData(0, zn - 1) + 1
                        tot += 1
                        If (zn = NumericUpDownStatZone.Value) Then
                            tot_zn += 1
                        End If
                    End If
                Next
            Next

            TextBoxStatTotal.Text = CStr(tot)
            TextBoxStatZone.Text = CStr(tot_zn)

            'Refresh graph
            GraphStat.YValues = Nothing
            GraphStat.YValues = StatData
            GraphStat.Refresh()
        End If
    End Sub

    Private Sub NumericUpDownStatZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownStatZone.ValueChanged
        GraphStatRefresh()
    End Sub

    ''' <summary>
    ''' Index 1 is the statistics tab; counts are recomputed each time it is selected.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim tabs = CType(sender, TabControl)

        If (tabs.SelectedIndex = 1) Then
            'Statistics Tab
            GraphStatRefresh()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Appends the suite version to the window title at load.
        Text &= " " & CALBETOR.SPIDeR.Common.Constants.SPIDeRSuiteVersion.ToString
    End Sub

    ''' <summary>
    ''' Processor boxes change which bits FileRead accepts, so the file is read again before
    ''' redrawing.
    ''' </summary>
    Private Sub CkBoxProc1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CkBoxProc1.CheckedChanged
        Dim ckBox = CType(sender, CheckBox)
        ckBox.Refresh()

        'Get the file name
        If (Not (TextBoxFile.Text = "")) And File.Exists(TextBoxFile.Text) Then
            Message("Updating ... ")
            FileRead(TextBoxFile.Text)
            GraphViewRefresh(DataCnt)
            MessageAppend("complete")
        End If
    End Sub

    ''' <summary>
    ''' The second processor box rereads the file the same way.
    ''' </summary>
    Private Sub CkBoxProc2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CkBoxProc2.CheckedChanged
        Dim ckBox = CType(sender, CheckBox)
        ckBox.Refresh()

        'Get the file name
        If (Not (TextBoxFile.Text = "")) And File.Exists(TextBoxFile.Text) Then
            Message("Updating ... ")
            FileRead(TextBoxFile.Text)
            GraphViewRefresh(DataCnt)
            MessageAppend("complete")
        End If
    End Sub
End Class
