' Handles the parameter and realtime screens of the main form. With CommOpen set, parameters go to
' and from the APU over oSerial and oParam; without it, they go to and from a .prm file, and the
' path of the last file used is kept in FileOperation. Restore reads the file's ZONES count and
' checks it against the count from APU_GetCPNcount. It then writes the header and card positions,
' then each hyperzone with its SPECADJUST filter line, then the zone names. Save reads the same
' data back from the APU in the same order. Long operations call CursorWait and UserDisable first,
' and both the normal exit and ErrHandler restore the cursor and re-enable the UI.
Imports System.Math
Imports Dratalin.GI
Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When connected, the alarm controls are pushed into oParam by AlarmSet and sent as the alert
    ''' group for CurrentHyperZone. The zone is then read back and AlarmRefresh shows the values the
    ''' APU holds. When offline, the same settings go to FileOperation, the file last restored or
    ''' saved.
    ''' </summary>
    Private Sub ButtonAPUWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAPUWrite.Click

        On Error GoTo ErrHandler

        If CommOpen Then

            CurrentOperation = eCurrentOperation.APU

            Message("Writing hyperzone " & CurrentHyperZone & " parameters ...")

            CursorWait()
            UserDisable()

            oParam.HyperZone = CurrentHyperZone

            ' need to save the current alarm settings to the apu
            AlarmSet()

            oParam.WriteAPU(FD400.eAPUInfo.apuALERTGROUP)

            ' Runs 11 passes of 200 ms, about 2.2 s, before the read-back below. DoEvents keeps
            ' the window painting and the progress bar moving during the wait.
            For i As Integer = 0 To 10

                Application.DoEvents()
                ProgressTick()
                Thread.Sleep(200)

            Next

            MessageAppend(" complete")

            fMain.ProgressBarActivity.Value = 0
            oParam.HyperZone = CurrentHyperZone

            oParam.ReadAPU(FD400.eAPUInfo.apuZONE)
            AlarmRefresh()

        Else

            ' need to save the current alarm settings to the apu
            AlarmSet()

            oParam.WriteFile(FileOperation)

        End If

        CursorNormal()
        UserEnable()

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)

        Message("")

        CursorNormal()
        UserEnable()

    End Sub

    ''' <summary>
    ''' Counts the "44" entries that QueryText returns for ?CPN, starting from 1, and sets the zone
    ''' count to that figure minus 2. For example, three "44" entries give APU_CPNcount 4 and
    ''' APU_ZoneCount 2. With no "44" entries the result is 1 and -1.
    ''' </summary>
    Private Sub APU_GetCPNcount()

        ' Read from APU the max card position count in the APU

        Dim TreeData As Object = ""

        oSerial.QueryText("?CPN", "CPN=", TreeData)

        APU_CPNcount = 1

        For Each SerialPortData As String In TreeData
            If SerialPortData = "44" Then APU_CPNcount += 1
        Next

        APU_ZoneCount = APU_CPNcount - 2

    End Sub


    ''' <summary>
    ''' SYS_AllowQuit is false for the whole restore and is set back to true on every exit path,
    ''' including the early exits and ErrHandler. The three early exits run before CursorWait, so
    ''' they have no cursor or UI state to undo.
    ''' </summary>
    Private Sub ButtonParameterRestore_Click(sender As Object, e As System.EventArgs) Handles ButtonParameterRestore.Click, RestoreSettingsToolStripMenuItem.Click

        On Error GoTo ErrHandler

        SYS_AllowQuit = False

        If CommOpen Then

            CurrentOperation = eCurrentOperation.APU

            APU_GetCPNcount()

            ' A count below 2 means the reply held no "44" entry at all.
            If APU_CPNcount < 2 Then

                MsgBox("The APU is not properly calibrated, please run SPIDeR Config" _
                    , MsgBoxStyle.OkOnly _
                    )
                SYS_AllowQuit = True
                Exit Sub
            End If

        End If

        Dim ofDialog As OpenFileDialog = New OpenFileDialog()

        ofDialog.InitialDirectory = DataDirectory
        ofDialog.Filter = "APU Param files (*.prm)|*.prm"
        ofDialog.FilterIndex = 0

        If ofDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Refresh()

            DataDirectory = System.IO.Path.GetDirectoryName(ofDialog.FileName)
            Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)

            Dim szBuffer As StringBuilder
            Dim Nout As Integer
            Dim I, Jhz As Integer
            Dim cmd As String

            Dim PrmZoneCount As Integer

            Dim KeyValue As String

            ' get number of zones stored in the file
            Using sr As New StreamReader(ofDialog.FileName)
                Dim line As String
                ' Stops at the first line containing "ZONES=". Substring(6) assumes the key starts
                ' the line, so "ZONES=4" gives 4. A value that is not a number makes
                ' Convert.ToInt16 throw, which lands in ErrHandler.
                Do
                    line = sr.ReadLine
                    If line Is Nothing Then
                        MsgBox("File does not contain number of zones.", MsgBoxStyle.Information, "Cannot proceed")
                        SYS_AllowQuit = True
                        Exit Sub
                    Else
                        If line.Contains("ZONES=") Then
                            Dim data As String
                            data = line.Substring(6)
                            PrmZoneCount = Convert.ToInt16(data)
                            Exit Do
                        End If
                    End If
                Loop Until line Is Nothing
                sr.Close()
            End Using

            ' The zone count is checked only against a connected APU; offline, a file with any
            ' zone count can be loaded.
            If CommOpen AndAlso PrmZoneCount <> APU_ZoneCount Then
                Dim sb As String
                sb = "The number of zones in the selected file does not match the number of zones in the APU." & vbCrLf
                sb += "Configure zones with SpiderConfig or select different file." & vbCrLf

                MsgBox(sb, MsgBoxStyle.Information, "Cannot proceed")

                SYS_AllowQuit = True
                Exit Sub
            End If

            ' Remembered so that ButtonAPUWrite writes back to this file when offline.
            FileOperation = ofDialog.FileName

            CursorWait()
            UserDisable()

            Message("Reading parameter file  " & ofDialog.FileName & " ...")

            If Not (CommOpen) Then
                ' restore file info into the .param object but dont write to APU
                oParam.ReadFile(ofDialog.FileName, CurrentHyperZone, -1)
                CurrentOperation = eCurrentOperation.PARAMETER
            Else

                ' restore file info into the .param object 
                oParam.ReadFile(ofDialog.FileName, Jhz, 0)

                ' The header and card positions are sent once, before the per-hyperzone sections
                ' below.
                oParam.WriteAPU(FD400.eAPUInfo.apuHEADER)
                oParam.WriteAPU(FD400.eAPUInfo.apuCPNS)

            End If

            ' HyperZones is the list that ReadFile just loaded from the file.
            Dim HyperZones() As Integer = oParam.HyperZones

            szBuffer = New StringBuilder(512)

            If CommOpen Then

                ' For each hyperzone, that section is loaded into oParam and written to the APU.
                ' The filter line from [Filters] "HZONE n" is then sent as a SPECADJUST command,
                ' followed by a 16 × 200 ms wait (about 3.2 s).
                For Each HZONE As Integer In HyperZones

                    Application.DoEvents()

                    Message("Reading parameter file  " & ofDialog.FileName & ", Hyperzone " & HZONE & " ...")
                    ProgressTick()

                    ' restore HZONE info into the .param object object and write to the APU (HZONE section of APU)
                    oParam.HyperZone = HZONE
                    CurrentHyperZone = HZONE

                    oParam.ReadFileZone(ofDialog.FileName)

                    Message("Writing hyperzone " & HZONE & " parameters to APU ...")
                    ProgressTick()
                    oParam.WriteAPU( _
                        FD400.eAPUInfo.apuHZONE _
                    )

                    KeyValue = "Filters"
                    GetPrivateProfileString(KeyValue, "HZONE " & HZONE, "", szBuffer, 512, ofDialog.FileName)

                    ' A missing key returns the empty default, and a value under 128 characters is
                    ' treated the same way, so both are skipped with a warning instead of being
                    ' sent.
                    If szBuffer.Length < 128 Then
                        MessageBox.Show("The filter for Hzone " & HZONE & " could not be read from the restore file." & vbCrLf & _
                        "No changes will be made for this item.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else

                        cmd = "SPECADJUST " & szBuffer.ToString() & vbCrLf
                        oSerial.Write(cmd)

                    End If

                    For Nout = 0 To 15
                        Application.DoEvents()
                        ProgressTick()
                        Thread.Sleep(200)
                    Next

                Next

            End If

            ' Reads "ZONENAME 1", "ZONENAME 2", and so on from [ZoneNames] into the zero-based
            ' TREE_ZoneNames, each limited to a 64-character buffer. The first empty or missing
            ' key ends the loop, so a gap at 2 leaves 3 and later unread. Online, each name is
            ' also sent as "ZONENAME n=name".
            I = 1
            Do

                KeyValue = "ZoneNames"
                cmd = "ZONENAME " & I

                GetPrivateProfileString(KeyValue, cmd, "", szBuffer, 64, ofDialog.FileName)

                If szBuffer.Length = 0 Then Exit Do

                TREE_ZoneNames(I - 1) = szBuffer.ToString()

                If CommOpen Then

                    cmd = "ZONENAME " & I & "=" & TREE_ZoneNames(I - 1) & vbCrLf
                    oSerial.Write(cmd)

                End If

                I += 1
            Loop

            ' Resets the selection to the first hyperzone and its first zone. An empty HyperZones
            ' or Zones array throws here and goes to ErrHandler.
            CurrentHyperZone = HyperZones(0)
            oParam.HyperZone = CurrentHyperZone

            Dim Zones() As Integer = oParam.Zones(CurrentHyperZone)

            CurrentZone = Zones(0)

            If CommOpen Then

                ' Reads the zone back from the APU so the tree and alarm view show what the device
                ' now holds.
                oParam.ReadAPU(FD400.eAPUInfo.apuZONE)

                Message(ofDialog.FileName & " restore complete")
            Else
                Message(ofDialog.FileName & " loaded successfully")
            End If

            RefreshTreeView()

            AlarmRefresh()

            fMain.ProgressBarActivity.Value = 0

        End If

        CursorNormal()
        UserEnable()

        SYS_AllowQuit = True

        Exit Sub

ErrHandler:
        SYS_AllowQuit = True

        MsgBox(Err.Description)
        CursorNormal()
        UserEnable()

    End Sub

    ''' <summary>
    ''' Does anything only while connected; offline it just restores the cursor and UI. Overwrite
    ''' prompting is off, so choosing an existing file writes into it without asking. The zone
    ''' sections are saved first, then the filters, then the zone names, in the layout that
    ''' ButtonParameterRestore_Click reads.
    ''' </summary>
    Private Sub ButtonParameterSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonParameterSaveAll.Click, LoadSettingsToolStripMenuItem.Click

        Dim I As Integer

        Dim szHyperZoneHeader As String
        Dim ReturnValue As Object

        ' Check serial port status
        On Error GoTo ErrHandler

        If CommOpen Then

            CurrentOperation = eCurrentOperation.APU

            ' Get filename and path from user
            Dim ofDialog As SaveFileDialog = New SaveFileDialog()

            ofDialog.InitialDirectory = DataDirectory
            ofDialog.OverwritePrompt = False
            ofDialog.Filter = "APU Param files (*.prm)|*.prm"
            ofDialog.FilterIndex = 0

            If ofDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DataDirectory = System.IO.Path.GetDirectoryName(ofDialog.FileName)
                Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)

                CursorWait()
                UserDisable()

                ' read apu info into the .param object
                Message("Reading APU configuration ...")
                oParam.ReadAPU(FD400.eAPUInfo.apuHEADER)

                Dim HyperZones() As Integer = oParam.HyperZones

                For Each HZONE As Integer In HyperZones

                    ' read zone info into the .param object
                    Message("Reading hyperzone " & HZONE & " parameters ...")
                    ProgressTick()
                    oParam.HyperZone = HZONE
                    CurrentHyperZone = HZONE
                    oParam.ReadAPU(FD400.eAPUInfo.apuZONE)

                    ' write .param to file
                    Message("Writing hyperzone " & HZONE & " parameters ...")
                    ProgressTick()
                    oParam.WriteFile(ofDialog.FileName)

                    FileOperation = ofDialog.FileName

                Next

                ReturnValue = ""

                Dim ws As New Regex("\s+")

                For Each HZONE As Integer In HyperZones

                    ' Tries each hyperzone up to three times. The reply bytes are decoded as
                    ' ASCII, runs of whitespace are collapsed to one space, and everything from
                    ' the last ">" onward is cut off. For example, "a  b>" becomes "a b>", then "a
                    ' b". If there is no ">" or it sits at position 0, the code waits 200 ms and
                    ' tries again.
                    For I = 0 To 2

                        ' read spectral filter info from APU and write to .prm file
                        oSerial.QueryText("?SPECADJUST " & HZONE, "SPECADJUST=", ReturnValue)

                        szHyperZoneHeader = System.Text.Encoding.ASCII.GetString(ReturnValue)

                        ' Remove embedded spaces
                        szHyperZoneHeader = ws.Replace(szHyperZoneHeader, " ")

                        Dim index As Integer = szHyperZoneHeader.LastIndexOf(">")
                        If index <= 0 Then
                            Thread.Sleep(200)
                            Continue For


                        Else

                            szHyperZoneHeader = szHyperZoneHeader.Substring(0, index)

                            ' write the data to the file
                            WritePrivateProfileString("Filters", "HZONE " & HZONE, szHyperZoneHeader, ofDialog.FileName)
                            Exit For

                        End If
                    Next

                    If I >= 3 Then
                        MessageBox.Show("Unexpected data format encountered (APU version should be equal or greater than 1.9.4 ?)" & vbCrLf & _
                        "Data was not saved completely", "Data format error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Exit For
                    End If

                Next

                ' Writes names 1 to APU_ZoneCount under the same keys the restore loop reads. It
                ' uses APU_ZoneCount as last set, for example by APU_GetCPNcount.
                For I = 1 To APU_ZoneCount

                    WritePrivateProfileString("ZoneNames", "ZONENAME " & I, TREE_ZoneNames(I - 1), ofDialog.FileName)

                Next

                Message(ofDialog.FileName & " save complete")

                RefreshTreeView()

                AlarmRefresh()

                fMain.ProgressBarActivity.Value = 0

            End If

        End If

        CursorNormal()
        UserEnable()

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        CursorNormal()
        UserEnable()

    End Sub

    ''' <summary>
    ''' Each of these check boxes enables or disables the panel of settings it governs.
    ''' </summary>
    Private Sub CheckBoxWindReject_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxWindReject.CheckedChanged
        PanelSWAlarm1.Enabled = CheckBoxWindReject.Checked
    End Sub

    Private Sub CheckBoxAlarm1P1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAlarm1P1.CheckedChanged
        PanelAlarm1P1.Enabled = CheckBoxAlarm1P1.Checked
    End Sub

    Private Sub CheckBoxAlarm1P2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAlarm1P2.CheckedChanged
        PanelAlarm1P2.Enabled = CheckBoxAlarm1P2.Checked
    End Sub

    ''' <summary>
    ''' When focus leaves, rounds the frequency to the nearest 10 using Math.Round's
    ''' round-half-to-even. For example, 1234 gives 123.4, then 123, then 1230. A value of 25 gives
    ''' 2.5, which rounds to 2, so the result is 20.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownLoFreqAlarm1P1.Leave, NumericUpDownHiFreqAlarm1P1.Leave, _
                                                                                      NumericUpDownLoFreqAlarm1P2.Leave, NumericUpDownHiFreqAlarm1P2.Leave
        Dim val As Double = sender.Value

        sender.Value = CInt(Round(val / 10) * 10)
    End Sub

    Private Sub OnRelayHoldTimeValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRelayHoldTime.ValueChanged
        RefreshRelayMaskTimeWarningIcon()
    End Sub

    ''' <summary>
    ''' The warning icon stays visible while the relay hold time differs from the HOLDOFF default.
    ''' </summary>
    Private Sub RefreshRelayMaskTimeWarningIcon()
        m_RelayMaskTimeWarningPictureBox.Visible = nudRelayHoldTime.Value <> CDec(GetDefaultValue("HOLDOFF"))
    End Sub

#Region "SPECDAT related routines"

    ''' <summary>
    ''' Shows the current directory and file head. Once StartValid is set, it zeroes the buffer for
    ''' the selected mode (61 frequency points or 128 time points) and redraws the graph.
    ''' </summary>
    Private Sub RealtimeRefresh()

        Dim I As Integer

        TextBoxRealtimeDir.Text = DataDirectory
        TextBoxFileHead.Text = FileHead

        ' clear the spectral graph

        If StartValid Then
            ' If Spectral and Commport open
            If RadioButtonSpectral.Checked Then

                For I = 0 To 60
                    FreqData(0, I) = 0
                Next
                GraphRealtime.YValues = FreqData
                ' If Time and Commport open   
            ElseIf RadioButtonTime.Checked Then
                For I = 0 To 127
                    RawReflData(0, I) = 0
                Next

            End If

            GraphRealtime.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' If the last operation was not on the APU, such as after an offline file load, it first
    ''' selects hyperzone 1, zone 1 and reads that hyperzone's parameters from the device. It then
    ''' starts live acquisition of the chosen type for CurrentZone.
    ''' </summary>
    Private Sub RealtimeAcquire()

        On Error GoTo ErrHandler


        If CommOpen Then

            If CurrentOperation <> eCurrentOperation.APU Then

                CurrentHyperZone = 1
                CurrentZone = 1
                ReadSelectedHyperzoneParameters()
                CurrentOperation = eCurrentOperation.APU
            End If

            ' set the spectral acquisition type

            If RadioButtonSpectral.Checked Then

                RealtimeAcousticPowerData.Clear()

                ' The wind group is shown only when the WE parameter is set, and both wind gauges
                ' top out at 10.
                m_WindGroupBox.Visible = oParam.Value("WE") ' wind enabled

                m_P1WindAmount.Maximum = 10
                m_P2WindAmount.Maximum = 10

                oSpec.Live(FD400.eLiveType.lvlSpectral, CurrentZone) = True

            ElseIf RadioButtonTime.Checked Then

                oSpec.Live(FD400.eLiveType.lvlTime, CurrentZone) = True

            End If

            Message("Acquiring Zone " & CurrentZone & " ...")

        End If


        Exit Sub

ErrHandler:
        MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so only the newly checked mode
    ''' acts. Spectral mode uses a hidden 0–255 Y axis and 0–600 Hz on X, turns zoom off, enables
    ''' recording and shows the acoustic power row at height 50.
    ''' </summary>
    Private Sub RadioButtonSpectral_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonSpectral.CheckedChanged

        On Error GoTo ErrHandler

        If StartValid And RadioButtonSpectral.Checked And CommOpen Then

            UserDisable()

            ' Enable event and manual record buttons for spectral data
            GroupBoxEventRecord.Enabled = True
            GroupBoxManualRecord.Enabled = True
            GroupBoxFile.Enabled = True

            GraphRealtime.XYValues = Nothing
            GraphRealtime.YValues = Nothing
            GraphRealtime.XSeriesValues = Nothing

            GraphRealtime.YLeftAxis.MinValue = 0
            GraphRealtime.YLeftAxis.MaxValue = 255
            GraphRealtime.YLeftAxis.Visible = False
            GraphRealtime.XAxis.MinValue = 0
            GraphRealtime.XAxis.MaxValue = 600
            GraphRealtime.XAxis.MajorTickCount = 5
            GraphRealtime.AllowZoom = False

            For I As Integer = 0 To 60
                FreqData(0, I) = 0
            Next

            GraphRealtime.XAxis.Label = "Frequency (Hz)"
            m_RealtimeTableLayoutPanel.RowStyles(1).Height = 50

            m_RealtimeAcousticPowerGraph.Visible = True

            RealtimeAcquire()

        End If

        UserEnable()

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        UserEnable()

    End Sub

    ''' <summary>
    ''' Time mode uses a hidden 0–65535 Y axis and 128 points on X, turns zoom on, and disables
    ''' recording. It also hides the acoustic power row by setting its height to 0 and hides the
    ''' wind group.
    ''' </summary>
    Private Sub RadioButtonTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonTime.CheckedChanged

        On Error GoTo ErrHandler

        If StartValid And RadioButtonTime.Checked And CommOpen Then

            UserDisable()

            ' Disable event and manual record buttons for time data
            GroupBoxEventRecord.Enabled = False
            GroupBoxManualRecord.Enabled = False
            GroupBoxFile.Enabled = False

            GraphRealtime.XYValues = Nothing
            GraphRealtime.YValues = Nothing
            GraphRealtime.XSeriesValues = Nothing

            GraphRealtime.YLeftAxis.MinValue = 0
            GraphRealtime.YLeftAxis.MaxValue = 65535
            GraphRealtime.YLeftAxis.Visible = False
            GraphRealtime.XAxis.MinValue = 0
            GraphRealtime.XAxis.MaxValue = 128
            GraphRealtime.XAxis.MajorTickCount = 1
            GraphRealtime.AllowZoom = True

            For I As Integer = 0 To 127
                RawReflData(0, I) = 0
            Next

            GraphRealtime.XAxis.Label = "Time (Pts)"

            m_RealtimeAcousticPowerGraph.Visible = False
            m_RealtimeTableLayoutPanel.RowStyles(1).Height = 0
            m_WindGroupBox.Visible = False

            RealtimeAcquire()

        End If

        UserEnable()

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        UserEnable()

    End Sub
#End Region

#Region "TAB_REALTIME EVENT RECORD"

    Private Sub CheckBoxAlarm1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAlarm1.CheckedChanged, _
        CheckBoxAlarm2.CheckedChanged, CheckBoxEvent1.CheckedChanged, CheckBoxEvent2.CheckedChanged

        SaveStatus()

    End Sub

    ''' <summary>
    ''' ORs one flag into the mask for each checked box; for example, Event1 plus Alarm2 gives
    ''' axEVENT1 Or axALRM2. The mask is handed to oSpec for event recording. Nothing is sent while
    ''' RefreshONLY is set or before StartValid.
    ''' </summary>
    Private Sub SaveStatus()

        Dim dgs As Short = 0

        If Not RefreshONLY Then

            If StartValid Then

                If CheckBoxEvent1.Checked = True Then
                    dgs = dgs Or FD400.eAlarmStatus.axEVENT1
                End If

                If CheckBoxEvent2.Checked = True Then
                    dgs = dgs Or FD400.eAlarmStatus.axEVENT2
                End If

                If CheckBoxAlarm1.Checked = True Then
                    dgs = dgs Or FD400.eAlarmStatus.axALRM1
                End If

                If CheckBoxAlarm2.Checked = True Then
                    dgs = dgs Or FD400.eAlarmStatus.axALRM2
                End If

                'hand the status flags to the SPECDAT object for event record management
                oSpec.SaveOn(dgs)

            End If
        End If

    End Sub

    Private Sub ButtonManualRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonManualRecord.Click
        ' Save data to file
        Message("Manual record ...")
        ' Writes the currently held realtime data to file through oSpec.
        oSpec.Save()

    End Sub

#End Region

#Region "TAB_REALTIME FILE MANAGEMENT"

    ''' <summary>
    ''' Stores the chosen folder in the registry under DataDirectory and recomputes the next file
    ''' sequence number for that folder and FileHead.
    ''' </summary>
    Private Sub OnRealtimeRecordBrowseButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RealtimeRecordBrowseButton.Click

        Dim dlg As FolderBrowserDialog
        dlg = New FolderBrowserDialog
        dlg.SelectedPath = DataDirectory
        dlg.Description = "Choose data directory"

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Update data directory
            DataDirectory = dlg.SelectedPath
            TextBoxRealtimeDir.Text = DataDirectory
            Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)
            m_FileSeqTextBox.Text = NextSeq(DataDirectory, FileHead).ToString()
        End If

    End Sub

    ''' <summary>
    ''' The tooltip shows the full path, and moving the caret to the end and scrolling keeps the end
    ''' of a long path visible.
    ''' </summary>
    Private Sub OnTextBoxRealtimeDirTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxRealtimeDir.TextChanged

        ToolTip.SetToolTip(TextBoxRealtimeDir, TextBoxRealtimeDir.Text)
        TextBoxRealtimeDir.SelectionLength = 0
        TextBoxRealtimeDir.SelectionStart = TextBoxRealtimeDir.Text.Length
        TextBoxRealtimeDir.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' Removes every invalid file name character. Setting Text raises this handler again, but that
    ''' second pass finds nothing to remove. FileHead and the next sequence number always follow the
    ''' cleaned text.
    ''' </summary>
    Private Sub TextBoxFileHead_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFileHead.TextChanged
        ' Keep only valid filename characters
        Dim chto_search As Char() = Path.GetInvalidFileNameChars()
        If TextBoxFileHead.Text.LastIndexOfAny(chto_search) >= 0 Then
            Dim sb As StringBuilder = New StringBuilder(TextBoxFileHead.Text)
            For Each ch As Char In chto_search
                sb.Replace(ch.ToString, String.Empty)
            Next
            TextBoxFileHead.Text = sb.ToString()
            TextBoxFileHead.SelectionLength = 0
            TextBoxFileHead.SelectionStart = TextBoxFileHead.Text.Length
        End If

        FileHead = TextBoxFileHead.Text
        m_FileSeqTextBox.Text = NextSeq(DataDirectory, FileHead).ToString()
    End Sub

#End Region

#Region "TAB_REPLAY"

    ''' <summary>
    ''' Splits the tab height, less 24 and the file group box, evenly between the two graphs with an
    ''' 8-pixel gap. For example, a tab of 524 and a box of 100 give each graph a height of 200. The
    ''' markers are then reset to each graph's plot rectangle, converted to the parent's
    ''' coordinates.
    ''' </summary>
    Private Sub ReplayResize(ByVal CallRefresh As Boolean)

        GraphReplayFreq.Height = (TabPageReplay.Height - 24 - GroupBoxReplayFile.Height) / 2
        GraphReplayTime.Top = GraphReplayFreq.Bottom + 8
        GraphReplayTime.Height = GraphReplayFreq.Height
        VertMarkerReplayFreqLeft.Reset(GraphReplayFreq.Left + GraphReplayFreq.PlotRectangle.Left, GraphReplayFreq.Left + GraphReplayFreq.PlotRectangle.Left + GraphReplayFreq.PlotRectangle.Width, GraphReplayFreq.Top + GraphReplayFreq.PlotRectangle.Top, GraphReplayFreq.PlotRectangle.Height)
        VertMarkerReplayFreqRight.Reset(GraphReplayFreq.Left + GraphReplayFreq.PlotRectangle.Left, GraphReplayFreq.Left + GraphReplayFreq.PlotRectangle.Left + GraphReplayFreq.PlotRectangle.Width, GraphReplayFreq.Top + GraphReplayFreq.PlotRectangle.Top, GraphReplayFreq.PlotRectangle.Height)
        VertMarkerReplayTimeLeft.Reset(GraphReplayTime.Left + GraphReplayTime.PlotRectangle.Left, GraphReplayTime.Left + GraphReplayTime.PlotRectangle.Left + GraphReplayTime.PlotRectangle.Width, GraphReplayTime.Top + GraphReplayTime.PlotRectangle.Top, GraphReplayTime.PlotRectangle.Height)
        VertMarkerReplayTimeRight.Reset(GraphReplayTime.Left + GraphReplayTime.PlotRectangle.Left, GraphReplayTime.Left + GraphReplayTime.PlotRectangle.Left + GraphReplayTime.PlotRectangle.Width, GraphReplayTime.Top + GraphReplayTime.PlotRectangle.Top, GraphReplayTime.PlotRectangle.Height)
        If CallRefresh Then ReplayRefresh()

    End Sub

#End Region

End Class
