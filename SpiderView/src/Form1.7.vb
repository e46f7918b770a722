' Holds the handlers and helpers behind three tabs of the form: model processing, a demo status
' grid and a cable view. Model code loads a recorded file, runs ModelCalc and then GetModelData,
' which fills the shared ModelData array (three rows by 100 zones) that GraphModel plots. Demo
' code sizes and places 25 labels in a 5-by-5 grid, colours them by zone index, asks the device
' for live status and can start a text log. Cable code fills the shared RawData array (seven rows
' by 51 points) from the device, from an INI-style .cbs file or from zeros, saves it to such a
' file and redraws GraphCable.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Dratalin.GI

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	' Local method.
    Private Sub GetModelData(ByVal InitCalc As Boolean)
        ' pkpk and Integ are declared outside the zone loop and are not reset for each zone. When
        ' a checkbox is cleared, each zone keeps the value from the previous zone, or zero for the
        ' first zone.
        Dim pkpk As Integer
        Dim RawZone As Object
        Dim index1 As Integer
        Dim Integ As Integer
        Dim ModelThreshold, HistModelThresh As Integer

        ' Clears all three rows for the 100 zones before they are filled again. Row 0 holds the
        ' scaled peak-to-peak value, row 1 the integrator value and row 2 the threshold.
        For index1 = 0 To 99
            ModelData(0, index1) = 0 ' zone arg
            ModelData(1, index1) = 0 ' prev integration value
            ModelData(2, index1) = 0 ' current integration threshold
        Next index1

        ModelThreshold = 0
        HistModelThresh = 0
        ' Tab 0 uses threshold set 1 and tab 1 uses set 2. The live model threshold is paired with
        ' the threshold captured when the file was loaded. Only on tab 0 with InitCalc set does
        ' the pair become equal, which makes the scale factor 1.
        If TabControlModelProc.SelectedIndex = 0 Then
            ModelThreshold = oModel.Threshold1
            HistModelThresh = origThresh1
            If InitCalc Then HistModelThresh = ModelThreshold
        ElseIf TabControlModelProc.SelectedIndex = 1 Then
            ModelThreshold = oModel.Threshold2
            HistModelThresh = origThresh2
        End If

        For index1 = 0 To 99
            ' oSpec.Data(index1) is indexed as a byte record for one zone. Late binding (Option
            ' Strict Off) allows RawZone(n) on an Object.
            RawZone = oSpec.Data(index1)
            If TabControlModelProc.SelectedIndex = 0 Then
                ' P1 or both P1 and P2
                If CheckBoxModelAPU.Checked Then
                    ' Byte 68 is the high byte and byte 67 the low byte of a 16-bit value. For
                    ' example, 0x01 and 0xF4 give 500. The value is then scaled by the ratio of
                    ' the current threshold to the loaded one: with 120/100 it becomes 600. The
                    ' Double result is converted back to Integer on assignment.
                    pkpk = CInt(RawZone(68)) << 8
                    pkpk = pkpk Or RawZone(67)
                    pkpk = (ModelThreshold / HistModelThresh) * (pkpk)
                End If
                If CheckBoxModelModel.Checked Then
                    Integ = oModel.Integrator1(index1)
                End If
            ElseIf TabControlModelProc.SelectedIndex = 1 Then
                ' P2
                If CheckBoxModelAPU.Checked Then
                    ' Same as the tab 0 path, but it reads bytes 70 (high) and 69 (low).
                    pkpk = CInt(RawZone(70)) << 8
                    pkpk = pkpk Or RawZone(69)
                    pkpk = (ModelThreshold / HistModelThresh) * (pkpk)
                End If
                If CheckBoxModelModel.Checked Then
                    Integ = oModel.Integrator2(index1)
                End If
            End If
            ' Row 2 holds the same threshold for every zone, so it plots as a flat line next to
            ' each zone's peak value and integrator value.
            ModelData(0, index1) = pkpk + 3
            ModelData(1, index1) = Integ
            ModelData(2, index1) = ModelThreshold
            RawZone = Nothing
        Next index1

        ' Scales the left axis so the threshold sits at 80 percent of its height. For example, a
        ' threshold of 80 gives a maximum of 100.
        GraphModel.YLeftAxis.MaxValue = CDbl(ModelThreshold) / 0.8

    End Sub

    ''' <summary>
    ''' A tab switch reruns the model calculation only after StartValid is set, so events raised
    ''' while the form is starting up are ignored.
    ''' </summary>
    Private Sub TabControlModelProc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlModelProc.SelectedIndexChanged
        If StartValid Then
            ModelCalc(False)
        End If
    End Sub

    Private Sub NumericUpDownModelP1EventCnt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownModelP1EventMask.ValueChanged, _
        NumericUpDownModelP1Duration.ValueChanged, _
        NumericUpDownModelP1HiFreq.ValueChanged, _
        NumericUpDownModelP1LoFreq.ValueChanged, _
        NumericUpDownModelP1Signal.ValueChanged, _
        NumericUpDownModelGain.ValueChanged, _
        NumericUpDownModelP2Signal.ValueChanged, _
        NumericUpDownModelP2EventMask.ValueChanged, _
        NumericUpDownModelP2Duration.ValueChanged, _
        NumericUpDownModelP2HiFreq.ValueChanged, _
        NumericUpDownModelP2LoFreq.ValueChanged, _
        NumericUpDownModelP1Tolerance.ValueChanged, _
        NumericUpDownModelP2Tolerance.ValueChanged, _
        NumericUpDownModelP1EventWin.ValueChanged, _
        NumericUpDownModelP1EventCnt.ValueChanged, _
        NumericUpDownModelP2EventWin.ValueChanged, _
        NumericUpDownModelP2EventCnt.ValueChanged
        ' While RefreshONLY is True, value changes do nothing here. Code can therefore set these
        ' controls without ModelSet pushing the values back. Otherwise the new settings are
        ' applied first and then recalculated.
        If Not RefreshONLY Then
            ModelSet()
            ModelCalc(False)
        End If
    End Sub

    Private Sub CheckBoxModelAPU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxModelAPU.CheckedChanged, _
        CheckBoxModelModel.CheckedChanged
        ' Toggling which series are shown only rebuilds ModelData from data already held and
        ' redraws. ModelCalc is not run again.
        If StartValid Then
            GetModelData(False)
            ModelRefresh()
        End If
    End Sub

    Private Sub ButtonModelPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModelPrevious.Click
        Dim RevFile As String
        Dim RawHyperZone As Object

        On Error GoTo ErrHandler
        ' Does nothing until a file is already shown, because the previous file is found relative
        ' to the current name. An empty result from PreviousAvailFile means there is no earlier
        ' file, and the current view is left unchanged.
        If TextBoxModelFilename.Text <> "" Then
            RevFile = PreviousAvailFile(TextBoxModelFilename.Text)
            If RevFile = "" Then
                Exit Sub
            End If
            TextBoxModelFilename.Text = RevFile
            TextBoxReplayFilename.Text = RevFile
            ' Parameters and spectrum data come from the same file. The hyperzone comes from the
            ' parameters, and the current zone comes from byte 74 of the record at index 51.
            oParam.ReadBinFile(RevFile)
            oSpec.Load(RevFile)
            CurrentHyperZone = oParam.HyperZone
            RawHyperZone = oSpec.Data(51)
            CurrentZone = RawHyperZone(74)
            TextBoxModelDate.Text = oSpec.Time.Trim
            TextBoxReplayDate.Text = oSpec.Time.Trim
            CurrentOperation = eCurrentOperation.MODEL
            ' The original thresholds are captured only after ModelCalc(True) has run.
            ' GetModelData divides by them on later calls with InitCalc False, so the scale stays
            ' relative to this load.
            Call ModelCalc(True)
            origThresh1 = oModel.Threshold1
            origThresh2 = oModel.Threshold2
        End If
        Exit Sub

ErrHandler:
        ' Any failure while loading shows the error and moves CurrentOperation to MISC. Text boxes
        ' already updated above keep the new file name.
        MsgBox(Err.Description)
        CurrentOperation = eCurrentOperation.MISC
        Exit Sub
    End Sub

    Private Sub ButtonModelNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModelNext.Click
        Dim RevFile As String
        Dim RawHyperZone As Object

        On Error GoTo ErrHandler
        If TextBoxModelFilename.Text <> "" Then
            ' Mirrors ButtonModelPrevious_Click but uses NextAvailFile. Any change to the load
            ' sequence must be made in both handlers.
            RevFile = NextAvailFile(TextBoxModelFilename.Text)
            If RevFile = "" Then
                Exit Sub
            End If
            TextBoxModelFilename.Text = RevFile
            TextBoxReplayFilename.Text = RevFile
            oParam.ReadBinFile(RevFile)
            oSpec.Load(RevFile)
            CurrentHyperZone = oParam.HyperZone
            RawHyperZone = oSpec.Data(51)
            ' The current zone is taken from byte 74 of record 51, the same as in the
            ' previous-file handler.
            CurrentZone = RawHyperZone(74)
            TextBoxModelDate.Text = oSpec.Time.Trim
            TextBoxReplayDate.Text = oSpec.Time.Trim
            CurrentOperation = eCurrentOperation.MODEL
            Call ModelCalc(True)
            origThresh1 = oModel.Threshold1
            origThresh2 = oModel.Threshold2
        End If
        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        CurrentOperation = eCurrentOperation.MISC
        Exit Sub
    End Sub

    ' Local method.
    Private Sub DemoResize()
        Dim LeftPad As Integer ' value used to establish distance (gap) between labels in horizontal and vertical direction
        ' Splits the tab width, less 48 pixels of margin, into five columns. For example, a width
        ' of 548 gives columns 100 wide.
        Dim Width As Integer = CInt((TabPageDemo.Width - 48) / 5)
        Dim topDiff As Integer
        ' Splits the space below GroupBoxLog, less 88 pixels, into ten parts. For example, a tab
        ' 600 high with the log box ending at 112 gives 40. Labels get this height, but rows are
        ' spaced at twice this value.
        Dim Height As Integer = CInt((TabPageDemo.Height - (GroupBoxLog.Top + GroupBoxLog.Height) - 88) / 10)

        topDiff = 37 'This fixed the LblDemo2 problem also
        LeftPad = 7 'This variable controls the spacing

        LabelDemo1.Width = Width
        LabelDemo2.Width = Width
        LabelDemo3.Width = Width
        LabelDemo4.Width = Width
        LabelDemo5.Width = Width
        LabelDemo6.Width = Width
        LabelDemo7.Width = Width
        LabelDemo8.Width = Width
        LabelDemo9.Width = Width
        LabelDemo10.Width = Width
        LabelDemo11.Width = Width
        LabelDemo12.Width = Width
        LabelDemo13.Width = Width
        LabelDemo14.Width = Width
        LabelDemo15.Width = Width
        LabelDemo16.Width = Width
        LabelDemo17.Width = Width
        LabelDemo18.Width = Width
        LabelDemo19.Width = Width
        LabelDemo20.Width = Width
        LabelDemo21.Width = Width
        LabelDemo22.Width = Width
        LabelDemo23.Width = Width
        LabelDemo24.Width = Width
        LabelDemo25.Width = Width

        LabelDemo1.Height = Height
        LabelDemo2.Height = Height
        LabelDemo3.Height = Height
        LabelDemo4.Height = Height
        LabelDemo5.Height = Height
        LabelDemo6.Height = Height
        LabelDemo7.Height = Height
        LabelDemo8.Height = Height
        LabelDemo9.Height = Height
        LabelDemo10.Height = Height
        LabelDemo11.Height = Height
        LabelDemo12.Height = Height
        LabelDemo13.Height = Height
        LabelDemo14.Height = Height
        LabelDemo15.Height = Height
        LabelDemo16.Height = Height
        LabelDemo17.Height = Height
        LabelDemo18.Height = Height
        LabelDemo19.Height = Height
        LabelDemo20.Height = Height
        LabelDemo21.Height = Height
        LabelDemo22.Height = Height
        LabelDemo23.Height = Height
        LabelDemo24.Height = Height
        LabelDemo25.Height = Height

        ' Column c (0 to 4) starts at TabPageDemo.Left + (c+1)*LeftPad + c*Width. With a width of
        ' 100, the columns start at offsets 7, 114, 221, 328 and 435.
        LabelDemo1.Left = TabPageDemo.Left + (LeftPad)
        LabelDemo2.Left = TabPageDemo.Left + (LeftPad)
        LabelDemo3.Left = TabPageDemo.Left + (LeftPad)
        LabelDemo4.Left = TabPageDemo.Left + (LeftPad)
        LabelDemo5.Left = TabPageDemo.Left + (LeftPad)
        LabelDemo6.Left = TabPageDemo.Left + (2 * LeftPad) + (Width)
        LabelDemo7.Left = TabPageDemo.Left + (2 * LeftPad) + (Width)
        LabelDemo8.Left = TabPageDemo.Left + (2 * LeftPad) + (Width)
        LabelDemo9.Left = TabPageDemo.Left + (2 * LeftPad) + (Width)
        LabelDemo10.Left = TabPageDemo.Left + (2 * LeftPad) + (Width)
        LabelDemo11.Left = TabPageDemo.Left + (3 * LeftPad) + (2 * Width)
        LabelDemo12.Left = TabPageDemo.Left + (3 * LeftPad) + (2 * Width)
        LabelDemo13.Left = TabPageDemo.Left + (3 * LeftPad) + (2 * Width)
        LabelDemo14.Left = TabPageDemo.Left + (3 * LeftPad) + (2 * Width)
        LabelDemo15.Left = TabPageDemo.Left + (3 * LeftPad) + (2 * Width)
        LabelDemo16.Left = TabPageDemo.Left + (4 * LeftPad) + (3 * Width)
        LabelDemo17.Left = TabPageDemo.Left + (4 * LeftPad) + (3 * Width)
        LabelDemo18.Left = TabPageDemo.Left + (4 * LeftPad) + (3 * Width)
        LabelDemo19.Left = TabPageDemo.Left + (4 * LeftPad) + (3 * Width)
        LabelDemo20.Left = TabPageDemo.Left + (4 * LeftPad) + (3 * Width)
        LabelDemo21.Left = TabPageDemo.Left + (5 * LeftPad) + (4 * Width)
        LabelDemo22.Left = TabPageDemo.Left + (5 * LeftPad) + (4 * Width)
        LabelDemo23.Left = TabPageDemo.Left + (5 * LeftPad) + (4 * Width)
        LabelDemo24.Left = TabPageDemo.Left + (5 * LeftPad) + (4 * Width)
        LabelDemo25.Left = TabPageDemo.Left + (5 * LeftPad) + (4 * Width)

        ' From here on, Height is the row pitch, not the label height. Each row starts 2*Height +
        ' LeftPad below the one above, which leaves a gap of one label height plus the padding.
        Height = 2 * Height

        ' Each column's first label is placed just under the log group box, offset by the padding
        ' and topDiff. The others chain downward from earlier labels' Top values, so the first two
        ' column blocks must be placed first.
        LabelDemo1.Top = GroupBoxLog.Top + (GroupBoxLog.Height) + (LeftPad) + (topDiff)
        LabelDemo2.Top = LabelDemo1.Top + (Height) + (LeftPad)
        LabelDemo3.Top = LabelDemo2.Top + (Height) + (LeftPad)
        LabelDemo4.Top = LabelDemo3.Top + (Height) + (LeftPad)
        LabelDemo5.Top = LabelDemo4.Top + (Height) + (LeftPad)

        LabelDemo6.Top = GroupBoxLog.Top + (GroupBoxLog.Height) + (LeftPad) + (topDiff)
        LabelDemo7.Top = LabelDemo6.Top + (Height) + (LeftPad)
        LabelDemo8.Top = LabelDemo7.Top + (Height) + (LeftPad)
        LabelDemo9.Top = LabelDemo8.Top + (Height) + (LeftPad)
        LabelDemo10.Top = LabelDemo9.Top + (Height) + (LeftPad)

        LabelDemo11.Top = GroupBoxLog.Top + (GroupBoxLog.Height) + (LeftPad) + (topDiff)
        LabelDemo12.Top = LabelDemo1.Top + (Height) + (LeftPad)
        LabelDemo13.Top = LabelDemo2.Top + (Height) + (LeftPad)
        LabelDemo14.Top = LabelDemo3.Top + (Height) + (LeftPad)
        LabelDemo15.Top = LabelDemo4.Top + (Height) + (LeftPad)

        LabelDemo16.Top = GroupBoxLog.Top + (GroupBoxLog.Height) + (LeftPad) + (topDiff)
        LabelDemo17.Top = LabelDemo6.Top + (Height) + (LeftPad)
        LabelDemo18.Top = LabelDemo7.Top + (Height) + (LeftPad)
        LabelDemo19.Top = LabelDemo8.Top + (Height) + (LeftPad)
        LabelDemo20.Top = LabelDemo9.Top + (Height) + (LeftPad)

        LabelDemo21.Top = GroupBoxLog.Top + (GroupBoxLog.Height) + (LeftPad) + (topDiff)
        LabelDemo22.Top = LabelDemo1.Top + (Height) + (LeftPad)
        LabelDemo23.Top = LabelDemo2.Top + (Height) + (LeftPad)
        LabelDemo24.Top = LabelDemo3.Top + (Height) + (LeftPad)
        LabelDemo25.Top = LabelDemo4.Top + (Height) + (LeftPad)

        ' Enable only the number of zones you have...
        LabelDemo1.Visible = (APU_ZoneCount >= 1)
        ' Shows one label per configured zone, in order. Label 25 is compared with
        ' NUMZONES_FOR_ARG instead of a literal.
        LabelDemo2.Visible = (APU_ZoneCount >= 2)
        LabelDemo3.Visible = (APU_ZoneCount >= 3)
        LabelDemo4.Visible = (APU_ZoneCount >= 4)
        LabelDemo5.Visible = (APU_ZoneCount >= 5)
        LabelDemo6.Visible = (APU_ZoneCount >= 6)
        LabelDemo7.Visible = (APU_ZoneCount >= 7)
        LabelDemo8.Visible = (APU_ZoneCount >= 8)
        LabelDemo9.Visible = (APU_ZoneCount >= 9)
        LabelDemo10.Visible = (APU_ZoneCount >= 10)
        LabelDemo11.Visible = (APU_ZoneCount >= 11)
        LabelDemo12.Visible = (APU_ZoneCount >= 12)
        LabelDemo13.Visible = (APU_ZoneCount >= 13)
        LabelDemo14.Visible = (APU_ZoneCount >= 14)
        LabelDemo15.Visible = (APU_ZoneCount >= 15)
        LabelDemo16.Visible = (APU_ZoneCount >= 16)
        LabelDemo17.Visible = (APU_ZoneCount >= 17)
        LabelDemo18.Visible = (APU_ZoneCount >= 18)
        LabelDemo19.Visible = (APU_ZoneCount >= 19)
        LabelDemo20.Visible = (APU_ZoneCount >= 20)
        LabelDemo21.Visible = (APU_ZoneCount >= 21)
        LabelDemo22.Visible = (APU_ZoneCount >= 22)
        LabelDemo23.Visible = (APU_ZoneCount >= 23)
        LabelDemo24.Visible = (APU_ZoneCount >= 24)
        LabelDemo25.Visible = (APU_ZoneCount >= NUMZONES_FOR_ARG)

        TabPageDemo.Refresh()

    End Sub

    ' Local method.
    Private Sub DemoRefresh()
        Dim index As Integer

        ' Resets all 25 demo labels through DemoLabelColor to a transparent background.
        For index = 0 To 24
            DemoLabelColor(index, Color.Transparent)
        Next index

    End Sub

    ' Local method.
    Private Sub DemoAcquire()

        On Error GoTo ErrHandler

        ' Sends a request only when the serial link is open. Setting the live flag on oSpec for
        ' the current hyperzone starts status acquisition, and the message line reports it.
        If CommOpen Then
            oSpec.Live(FD400.eLiveType.luStatus, CShort(CurrentHyperZone)) = True
            Call Message("Acquiring status data ...")
        End If

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    Public Sub DemoLabelColor(ByVal index As Integer, ByVal color As Color)

        ' Maps a zero-based zone index to LabelDemo(index+1). Any index outside 0 to 24 matches no
        ' case and changes nothing.
        Select Case index
            Case 0
                LabelDemo1.BackColor = color
            Case 1
                LabelDemo2.BackColor = color
            Case 2
                LabelDemo3.BackColor = color
            Case 3
                LabelDemo4.BackColor = color
            Case 4
                LabelDemo5.BackColor = color
            Case 5
                LabelDemo6.BackColor = color
            Case 6
                LabelDemo7.BackColor = color
            Case 7
                LabelDemo8.BackColor = color
            Case 8
                LabelDemo9.BackColor = color
            Case 9
                LabelDemo10.BackColor = color
            Case 10
                LabelDemo11.BackColor = color
            Case 11
                LabelDemo12.BackColor = color
            Case 12
                LabelDemo13.BackColor = color
            Case 13
                LabelDemo14.BackColor = color
            Case 14
                LabelDemo15.BackColor = color
            Case 15
                LabelDemo16.BackColor = color
            Case 16
                LabelDemo17.BackColor = color
            Case 17
                LabelDemo18.BackColor = color
            Case 18
                LabelDemo19.BackColor = color
            Case 19
                LabelDemo20.BackColor = color
            Case 20
                LabelDemo21.BackColor = color
            Case 21
                LabelDemo22.BackColor = color
            Case 22
                LabelDemo23.BackColor = color
            Case 23
                LabelDemo24.BackColor = color
            Case 24
                LabelDemo25.BackColor = color
        End Select

    End Sub

    Private Sub CheckBoxDemoLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDemoLog.CheckedChanged
        Dim FileNo As Integer
        Dim currentDate As String
        Dim currentTime As String
        Dim Exists As Boolean
        Dim headerLine As String
        Dim dashes As String
        Dim index As Integer

        On Error GoTo ErrHandler

        ' Checking the box asks for a log file. Cancelling the dialog sets the box back to
        ' unchecked, which runs this handler again through the Else branch and leaves DemoLog
        ' False.
        If CheckBoxDemoLog.Checked Then
            Dim SaveFileDialog1 As New SaveFileDialog
            ' Configure save file dialog box 
            SaveFileDialog1.OverwritePrompt = False
            SaveFileDialog1.InitialDirectory = DataDirectory
            SaveFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 0

            ' Determine if there is a valid log file name
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Remembers the chosen folder so later dialogs open there.
                DataDirectory = Path.GetDirectoryName(SaveFileDialog1.FileName)
                TextBoxDemoLogFile.Text = SaveFileDialog1.FileName

                currentDate = DateString
                ' Pads the date to 11 characters and the time to 9, so every timestamp takes the
                ' same width at the start of a row.
                currentDate = currentDate.PadRight(11)
                currentTime = TimeString
                currentTime = currentTime.PadRight(9)

                ' Get an available file number.
                FileNo = FreeFile()

                ' The file's existence has to be checked before FileOpen, because opening in
                ' Append mode creates the file. After that point, a new file could not be told
                ' apart from an existing one.
                If My.Computer.FileSystem.FileExists(fMain.TextBoxDemoLogFile.Text) Then
                    Exists = True
                Else
                    Exists = False
                End If

                ' Open file for writing. If the file does not exist, it is created.
                FileOpen(FileNo, fMain.TextBoxDemoLogFile.Text, OpenMode.Append)

                ' An existing log only gets a blank separator line. A new file gets a header with
                ' one column per zone first.
                If Exists Then
                    PrintLine(FileNo, ControlChars.NewLine)
                Else
                    ' Create headers for each detector for any new file name.
                    headerLine = "Date       Time    "
                    ' Each zone header is " Zone" plus the number, padded with three spaces below
                    ' 10 and two from 10 up. This keeps every column 9 characters wide, matching
                    ' each " --------" dash group.
                    dashes = "---------- --------"
                    For index = 1 To oParam.NumZones
                        headerLine = headerLine & " Zone" & index
                        If (index < 10) Then
                            headerLine = headerLine & "   "
                        Else
                            headerLine = headerLine & "  "
                        End If
                        dashes = dashes & " --------"
                    Next
                    PrintLine(FileNo, headerLine)
                    PrintLine(FileNo, dashes)
                    PrintLine(FileNo, currentDate & currentTime)
                End If

                ' At a logging session start mark a new line with a timestamp
                PrintLine(FileNo, currentDate & currentTime)

                ' The file is closed straight away. DemoLog only signals that logging is active,
                ' and the file is reopened by name for each write.
                FileClose(FileNo)
                DemoLog = True
            Else
                DemoLog = False
                CheckBoxDemoLog.Checked = False
            End If
            SaveFileDialog1 = Nothing
        Else
            DemoLog = False
        End If

        Exit Sub

ErrHandler:
        ' On any file or dialog error, logging is turned off and the box is unchecked before the
        ' message is shown.
        DemoLog = False
        CheckBoxDemoLog.Checked = False
        MsgBox(Err.Description)
        Exit Sub

    End Sub

    ' Local method.
    Private Sub CableGraphClear()
        Dim index As Integer

        ' RawData has 51 points (0 to 50) in seven rows: live value, peaks, detector values,
        ' reference, reference from disk and two noise offset rows.
        For index = 0 To 50
            RawData(0, index) = 0 ' Value dataset
            RawData(1, index) = 0 ' Peak values dataset
            RawData(2, index) = 0 ' Detector values
            RawData(3, index) = 0 ' Reference values
            RawData(4, index) = 0 ' Reference values from disk
            RawData(5, index) = 0 ' Noise offset values
            RawData(6, index) = 0 'Noise offset values
        Next index

    End Sub

    ' Local method.
    Private Sub CableRefresh()
        Dim arg As Object
        Dim LinearRef As String
        Dim ReceivedArray() As String

        ' arg is passed to QueryText to receive the reply and is later read as bytes by
        ' ASCII.GetString, which relies on late binding under Option Strict Off.
        arg = ""

        ' Clears the graph before any device query, so the cable view always starts from zeros.
        Call CableGraphClear()
        GraphCable.YValues = RawData
        GraphCable.Refresh()

        ' The reference-level group is shown only when the MODEL parameter ends with "SM". The
        ' device is then asked for its level, and the text before the first carriage return is
        ' loaded into the control. The write button is disabled because the shown value now
        ' matches the device.
        If oParam.Value("MODEL").ToString.EndsWith("SM") Then
            GroupBoxSetRefLvl.Visible = True
            oSerial.QueryText("?REFLVL", "REFLVL=", arg)
            LinearRef = System.Text.Encoding.ASCII.GetString(arg)
            ReceivedArray = Split(LinearRef, Chr(13))
            NumericUpDownRefLvl.Value = ReceivedArray(0)
            ButtonWriteRefLvl.Enabled = False
        Else
            GroupBoxSetRefLvl.Visible = False
        End If

    End Sub

    ' Local method.
    Private Sub CableAcquire()

        On Error GoTo ErrHandler

        ' Like DemoAcquire, but it requests cable data for CurrentZone instead of status for the
        ' hyperzone.
        If CommOpen Then
            oSpec.Live(FD400.eLiveType.luCable, CShort(CurrentZone)) = True
            Call Message("Acquiring cable data ...")
        End If

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    ' Local method.
    Private Sub CableClearPeaks()
        Dim index As Integer

        ' Clears only the peak row and leaves live, reference and noise data as they are.
        For index = 0 To 50
            RawData(1, index) = 0 ' Clear peak levels buffer
        Next index

    End Sub

    Public Sub RefreshRef(ByVal Ref As Short)
        ' Raising Minimum above the current Value makes the NumericUpDown raise Value to the new
        ' Minimum.
        NumericUpDownRefLvl.Minimum = Ref
    End Sub

    Private Sub ButtonCableOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCableOpen.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        Dim Status As String
        Dim buf As System.Text.StringBuilder
        Dim i, j As Integer

        On Error GoTo ErrHandler

        OpenFileDialog1.InitialDirectory = DataDirectory
        OpenFileDialog1.Filter = "CBS Cable Status non log-files (*.cbs)|*.cbs"
        OpenFileDialog1.FilterIndex = 0

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataDirectory = Path.GetDirectoryName(OpenFileDialog1.FileName)
            ' The chosen folder is stored in the user's application registry key as well as in
            ' DataDirectory, so it carries over between sessions.
            Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)

            Status = ""
            ' A single 80-character buffer is reused for every key read. GetPrivateProfileString
            ' fills it from the file's CableAppName section, and "0" is returned when a key is
            ' missing.
            buf = New System.Text.StringBuilder(80)

            Status = "Reference"

            'retrieve saved reference levels
            Call GetPrivateProfileString(CableAppName, _
                                         Status, _
                                         "0", _
                                         buf, _
                                         80, _
                                         OpenFileDialog1.FileName)

            ' The file holds one reference value, which is copied to all 51 points of row 4 so it
            ' plots as a flat line. Under Option Strict Off the string is converted to the row's
            ' element type on assignment.
            For i = 0 To 50
                RawData(4, i) = buf.ToString
            Next i

            Status = "Detector"

            Call GetPrivateProfileString(CableAppName, _
                                         Status, _
                                         "0", _
                                         buf, _
                                         80, _
                                         OpenFileDialog1.FileName)
            TextBoxCableAPD.Text = buf.ToString

            ' Zone n is stored at even point 2*(n-1): ZoneValue1 goes to 0 and ZoneValue25 to 48.
            ' Odd points and point 50 of row 2 are left unchanged. Loaded zone values go into row
            ' 2, not row 0.
            j = 2

            For i = 0 To 24
                Status = "ZoneValue" & i + 1
                Call GetPrivateProfileString(CableAppName, _
                                             Status, _
                                             "0", _
                                             buf, _
                                             80, _
                                             OpenFileDialog1.FileName)
                RawData(2, j * i) = buf.ToString()
            Next i

            ' retrieve saved noise offset values
            Status = "Noise"

            Call GetPrivateProfileString(CableAppName, _
                                         Status, _
                                         "0", _
                                         buf, _
                                         80, _
                                         OpenFileDialog1.FileName)

            ' The single noise value is spread across all 51 points of row 6, in the same way as
            ' the reference value.
            For i = 0 To 50
                RawData(6, i) = buf.ToString
            Next i

            GraphCable.YValues = RawData
            GraphCable.Refresh()
        End If

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    Private Sub ButtonCableSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCableSave.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim Status As String
        Dim Data As String
        Dim i, j As Integer

        On Error GoTo ErrHandler

        ' Configure save file dialog box
        SaveFileDialog1.OverwritePrompt = False
        ' OverwritePrompt is off because WritePrivateProfileString updates keys in place. Saving
        ' to an existing .cbs file replaces matching keys and keeps the others.
        SaveFileDialog1.InitialDirectory = DataDirectory
        SaveFileDialog1.Title = "Enter Cable Status File Name"
        SaveFileDialog1.SupportMultiDottedExtensions = True
        SaveFileDialog1.Filter = "CBS Cable Status non log-files (*.cbs)|*.cbs"
        SaveFileDialog1.FilterIndex = 0

        ' Determine if there is a valid cable status file name
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataDirectory = Path.GetDirectoryName(SaveFileDialog1.FileName)
            Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)

            ' Adds the .cbs extension when the user typed a name without it, so the Open dialog's
            ' filter will list the file.
            If Not SaveFileDialog1.FileName.EndsWith(".cbs", StringComparison.CurrentCulture) Then
                SaveFileDialog1.FileName = SaveFileDialog1.FileName & ".cbs"
            End If

            Status = ""
            Data = ""

            'store reference levels 
            Status = "Reference"
            ' Only the first point of the reference row and of the noise row is saved. On load
            ' that single value is spread across the whole graph.
            Data = RawData(3, 0)
            Call WritePrivateProfileString(CableAppName, _
                                     Status, _
                                     Data, _
                                     SaveFileDialog1.FileName)

            'store detector value
            Status = "Detector"
            Call WritePrivateProfileString(CableAppName, _
                                         Status, _
                                         TextBoxCableAPD.Text, _
                                         SaveFileDialog1.FileName)
            'store noise offset levels
            Status = "Noise"
            Data = RawData(5, 0)
            Call WritePrivateProfileString(CableAppName, _
                                     Status, _
                                     Data, _
                                     SaveFileDialog1.FileName)
            ' Store zone values.
            j = 2
            ' Zone and peak values are read from the even points 0, 2, ..., 48, the same mapping
            ' the Open handler uses for ZoneValue keys. Peak values are written here but are not
            ' read back by ButtonCableOpen_Click.
            For i = 0 To 24
                Status = "ZoneValue" & i + 1
                Data = RawData(0, j * i)
                Call WritePrivateProfileString(CableAppName, _
                                             Status, _
                                             Data, _
                                             SaveFileDialog1.FileName)
            Next i
            ' Store peak values.
            For i = 0 To 24
                Status = "PeakValue" & i + 1
                Data = RawData(1, j * i)
                Call WritePrivateProfileString(CableAppName, _
                                             Status, _
                                             Data, _
                                             SaveFileDialog1.FileName)
            Next i
        End If

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    Private Sub ButtonCableClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCableClear.Click

        ' Zeros all seven rows and redraws, the same steps CableRefresh takes before it queries
        ' the device.
        CableGraphClear()
        GraphCable.YValues = RawData
        GraphCable.Refresh()

    End Sub
End Class
