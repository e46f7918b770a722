' Event handlers for the cable graph, the replay and model event markers, the help menus and a
' spectral filter editor that holds 64 slider values per hyperzone. Filter values arrive through
' FILTER_Get, either from the serial instrument when CommOpen is set or from the "Filters" section
' of the FileOperation profile file when it is not, and fill both FILTER_SliderValues and
' FILTER_OldSliderValues. FILTER_LoadSliders copies the values into the faders, and fader events
' write edits back into FILTER_SliderValues. FILTER_SetFromSliders sends or stores them and copies
' them into the old array. FILTER_SettingsChanged compares the two arrays, and
' FILTER_SetChangeIndicator turns that comparison into UI feedback.
Imports System.Collections.Generic
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.IO
Imports CALBETOR.SPIDeR.Common
Imports System.Text.RegularExpressions
Imports System.Text
Imports FD400_Definitions
Imports sax_mon_lib
Imports ModelAuto
Imports APU_control_lib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Cable Tab"

    ''' <summary>
    ''' Copies rows 0, 3 and 5 of RawData into rows 2, 4 and 6 for points 0 to 50 (51 points), and
    ''' hands the whole RawData array to GraphCable on each pass. The graph is redrawn once, after
    ''' the loop.
    ''' </summary>
    Private Sub ButtonCableStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCableUpdate.Click
        Dim i_plot As Integer                   ' Index for plots

        For i_plot = 0 To 50
            RawData(2, i_plot) = RawData(0, i_plot)
            RawData(4, i_plot) = RawData(3, i_plot)
            RawData(6, i_plot) = RawData(5, i_plot)
            GraphCable.YValues() = RawData
        Next i_plot
        GraphCable.Refresh()
    End Sub
    ''' <summary>
    ''' Plot 1 of GraphCable is shown only in peak mode. Leaving peak mode calls CableClearPeaks
    ''' before the plot is hidden, so peaks start afresh the next time the mode is turned on.
    ''' </summary>
    Private Sub CheckBoxShowPeaks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxShowPeaks.CheckedChanged


        CablePeakMode = CheckBoxShowPeaks.Checked

        If CablePeakMode = True Then
            lblZoneRdg.Text = "Peak"
            GraphCable.Plots(1).Visible = True
        Else
            lblZoneRdg.Text = "Current"
            CableClearPeaks()
            GraphCable.Plots(1).Visible = False
        End If

    End Sub
    Private Sub ButtonWriteRefLvl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWriteRefLvl.Click
        ' ButtonWriteRefLvl_Click: Write the reference level to the interrogator
        '--------------------------------------------------------------

        Dim InstString As String            ' String to write to AVLP

        ' The command is the keyword followed by the control's value, e.g. a value of 12 gives
        ' "REFLVL 12".
        InstString = "REFLVL " + NumericUpDownRefLvl.Value.ToString

        oSerial.Write(InstString)

        ' The button stays disabled until NumericUpDownRefLvl_ValueChanged enables it again, so
        ' the same level is not written twice without an edit.
        ButtonWriteRefLvl.Enabled = False  'Disable button after writing

        'Cable Setup Does not update automatically unless clicked
        CableAcquire()

    End Sub
    ''' <summary>
    ''' Hooked to TextChanged as well as ValueChanged, so typing a new number enables the write
    ''' button before the control commits the value.
    ''' </summary>
    Private Sub NumericUpDownRefLvl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRefLvl.TextChanged, NumericUpDownRefLvl.ValueChanged
        ' NumericUpDownRefLevel_ValueChanged: The value in the reference level up down control has changed
        '---------------------------------------------------------------------------------------------

        ButtonWriteRefLvl.Enabled = True    ' Enable write button

    End Sub

#End Region

#Region "Replay Tab"
    '********************************************************************************************
    'Replay
    '********************************************************************************************
    Private Sub AddEventMarker(ByVal Status As EventMarker.eEventType, ByVal XAxisIndex As Integer)
        ' Add an event marker to the collection

        Dim NewEvent As Object

        ' NewEvent is declared as Object, so the properties set below are resolved late-bound on
        ' the EventMarker instance.
        NewEvent = New EventMarker(Status, XAxisIndex)

        EventCollReplay.Add(NewEvent)
        Me.GraphReplayTime.Controls.Add(NewEvent)

        ' The marker spans the plot area of the replay graph, e.g. a PlotRectangle with Left 40
        ' and Width 500 gives MinX 40 and MaxX 540. It sits on the top edge of the plot, is 10
        ' pixels high and is positioned over 100 points at XAxisIndex.
        NewEvent.MinX = Me.GraphReplayTime.PlotRectangle.Left
        NewEvent.MaxX = Me.GraphReplayTime.PlotRectangle.Left + Me.GraphReplayTime.PlotRectangle.Width
        NewEvent.Top = Me.GraphReplayTime.PlotRectangle.Top
        NewEvent.Height = 10
        NewEvent.NumPoints = 100
        NewEvent.Index = XAxisIndex

    End Sub
    Private Sub RemoveEventMarker()
        ' RemoveEventMarker: Remove all event markers from the collection

        Dim TempMarker As EventMarker

        ' Each marker is hidden and detached from the graph while the collection still holds it.
        ' Only after that is the collection emptied.
        If EventCollReplay.Count Then
            For Each TempMarker In EventCollReplay
                TempMarker.Visible = False
                Me.GraphReplayTime.Controls.Remove(TempMarker)
            Next
        End If

        ' Each pass calls Remove with the current Count and repeats until Count reaches zero.
        While EventCollReplay.Count
            EventCollReplay.Remove(EventCollReplay.Count)
        End While

    End Sub
    Private Sub AddEventMarkerModelAPU(ByVal Status As EventMarker.eEventType, ByVal XAxisIndex As Integer)
        ' AddEventMarker: Add an event marker to the collection

        Dim NewEvent As Object

        ' Markers are created only while CheckBoxModelAPU is ticked. When it is clear the call
        ' does nothing, and the collection and graph are left as they are.
        If CheckBoxModelAPU.Checked = True Then
            NewEvent = New EventMarker(Status, XAxisIndex)

            EventCollModelAPU.Add(NewEvent)
            Me.GraphModel.Controls.Add(NewEvent)

            NewEvent.MinX = Me.GraphModel.PlotRectangle.Left
            NewEvent.MaxX = Me.GraphModel.PlotRectangle.Left + Me.GraphModel.PlotRectangle.Width
            NewEvent.Top = Me.GraphModel.PlotRectangle.Top
            NewEvent.Height = 10
            NewEvent.NumPoints = 100
            NewEvent.Index = XAxisIndex
        End If
    End Sub
    ''' <summary>
    ''' Mirrors RemoveEventMarker for the APU markers on GraphModel: the markers are detached from
    ''' the graph first, then the collection is emptied.
    ''' </summary>
    Private Sub RemoveEventMarkerModelAPU()
        ' RemoveEventMarker: Remove all event markers from the collection

        Dim TempMarker As EventMarker

        If EventCollModelAPU.Count Then
            For Each TempMarker In EventCollModelAPU
                TempMarker.Visible = False
                Me.GraphModel.Controls.Remove(TempMarker)
            Next
        End If

        While EventCollModelAPU.Count
            EventCollModelAPU.Remove(EventCollModelAPU.Count)
        End While

    End Sub
    Private Sub AddEventMarkerModelModel(ByVal Status As EventMarker.eEventType, ByVal XAxisIndex As Integer)
        ' AddEventMarker: Add an event marker to the collection

        Dim NewEvent As Object

        ' Model markers share GraphModel with the APU markers but sit 20 pixels below the top of
        ' the plot, which gives the two kinds separate rows.
        If CheckBoxModelModel.Checked = True Then
            NewEvent = New EventMarker(Status, XAxisIndex)

            EventCollModelModel.Add(NewEvent)
            Me.GraphModel.Controls.Add(NewEvent)

            NewEvent.MinX = Me.GraphModel.PlotRectangle.Left
            NewEvent.MaxX = Me.GraphModel.PlotRectangle.Left + Me.GraphModel.PlotRectangle.Width
            NewEvent.Top = Me.GraphModel.PlotRectangle.Top + 20
            NewEvent.Height = 10
            NewEvent.NumPoints = 100
            NewEvent.Index = XAxisIndex
        End If
    End Sub
    ''' <summary>
    ''' Mirrors RemoveEventMarker for the model markers on GraphModel. APU markers on the same graph
    ''' are untouched.
    ''' </summary>
    Private Sub RemoveEventMarkerModelModel()
        ' RemoveEventMarker: Remove all event markers from the collection

        Dim TempMarker As EventMarker

        If EventCollModelModel.Count Then
            For Each TempMarker In EventCollModelModel
                TempMarker.Visible = False
                Me.GraphModel.Controls.Remove(TempMarker)
            Next
        End If

        While EventCollModelModel.Count
            EventCollModelModel.Remove(EventCollModelModel.Count)
        End While

    End Sub

#End Region

#Region "Exit"

    Private Sub HelpToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem2.Click
        ' Help opens only when the help provider has ShowHelp set for the control that opened
        ' chsHelpPopup, and it uses that control's help keyword as the topic.
        If hprHelpProvider.GetShowHelp(chsHelpPopup.SourceControl) Then
            Dim helpKeyword As String = hprHelpProvider.GetHelpKeyword(chsHelpPopup.SourceControl)
            ' This overload opens the keyword as a topic, as HelpNavigator.Topic does; Mono's overload
            ' that takes a HelpNavigator does nothing.
            Help.ShowHelp(frmHelpDummy, hprHelpProvider.HelpNamespace, helpKeyword)
        End If
    End Sub

    Private Sub VersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionToolStripMenuItem.Click
        'Version
        MsgBox("Version " + Constants.SPIDeRSuiteVersion.ToString, , "Version")
    End Sub
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click

        ' Opens a fixed topic page inside the help namespace rather than the default page.
        Help.ShowHelp(frmHelpDummy, hprHelpProvider.HelpNamespace, "html\hs10.htm")

    End Sub


    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Without a topic, F1 opens the help file at its default page.
            Help.ShowHelp(frmHelpDummy, hprHelpProvider.HelpNamespace)
        End If
    End Sub
#End Region

#Region "Apu Filter Stuff"

    ''' <summary>
    ''' Does nothing unless the serial link is open. Any runtime error is shown in a message box and
    ''' the sub ends.
    ''' </summary>
    Private Sub FILTER_RT_Acq()
        On Error GoTo ErrHandler

        ' FILTER_RT_Acq: Selects the current zone to display
        '--------------------------------------------------------------
        If CommOpen Then

            '-- Set the acquisition mode to just the one selected zone (live)

            If (CurrentOperation <> eCurrentOperation.APU) Then

                ' Set RT to Zone1 so that acquisition doesn't spin forever.
                CurrentHyperZone = 1
                ' Entering APU mode from any other operation forces hyperzone 1 and zone 1 and
                ' reloads that hyperzone's parameters before the mode flag is set. Later calls
                ' made while already in APU mode keep whatever zone is current.
                CurrentZone = 1
                ReadSelectedHyperzoneParameters()

                CurrentOperation = eCurrentOperation.APU
            End If

            ' Switches the spectrometer to live acquisition of the single zone CurrentZone.
            oSpec.Live(eLiveType.ltZone, CShort(CurrentZone)) = True
            Message("Acquiring Zone " & CurrentZone & " ...")

        End If

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
    End Sub
    Private Sub FILTER_LoadSliders()
        ' FILTER_LoadSliders() loads the values read from the APU into the sliders
        '-----------------------------------------------------------------------------------------
        On Error GoTo ErrHandler

        Dim CB As AVFader.AVFader
        Dim Items() As Object

        Dim i, Count As Integer

        Count = 0

        ' Only faders AvFader1 to AvFader60 exist to receive values 0 to 59. Entries 60 to 63 stay
        ' in the array without a control.
        For i = 0 To 59

            ' Find with True searches every nested container, and a fader name that is not found
            ' is skipped rather than raising an error.
            Items = Me.Controls.Find("AvFader" & (i + 1), True)

            If Items.GetLength(0) > 0 Then
                CB = Items(0)
                CB.Value = FILTER_SliderValues(i)
            End If
        Next i

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Returns False only when the user cancels. Yes applies the edits first; No continues and
    ''' leaves the edited values in place, still unapplied. With no pending change it returns True
    ''' without asking.
    ''' </summary>
    Private Function FILTER_Check4Change() As Boolean
        Dim Results As MsgBoxResult

        If FILTER_SettingsChanged() Then
            Results = MessageBox.Show("Filter settings changed. Do you want to apply the changes before continuing?" + vbCrLf, "Apply changed settings?", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' MessageBox.Show returns a DialogResult, which is compared with MsgBoxResult members
            ' here. The numbers for Cancel and Yes are the same in both enums.
            If Results = MsgBoxResult.Cancel Then
                Return False
            ElseIf Results = MsgBoxResult.Yes Then
                FILTER_SetFromSliders()
            End If
        End If
        Return True
    End Function
    Private Sub FILTER_Get(ByVal h_zone As Integer)
        On Error GoTo ErrHandler

        Dim values As String
        Dim tokens() As String
        Dim num As Integer
        Dim reducer As Regex
        If CommOpen Then
            Dim test As Object = ""
            ' Sends "?SPECADJUST n" and waits for a reply starting "SPECADJUST=". The reply comes
            ' back as a byte array and is decoded as ASCII.
            oSerial.QueryText("?SPECADJUST " & CStr(h_zone), "SPECADJUST=", test)
            values = System.Text.Encoding.ASCII.GetString(test)
        Else
            Dim values2 As New StringBuilder(512)
            ' Without a link, the same data is read from key "HZONE n" of section "Filters" in the
            ' FileOperation file.
            GetPrivateProfileString("Filters", "HZONE " & CStr(h_zone), "", values2, 512, FileOperation)
            ' A result shorter than 128 characters, which includes a missing key that falls back
            ' to the empty default, leaves both arrays and the faders unchanged.
            If values2.Length < 128 Then Exit Sub
            values = values2.ToString
        End If
        ' Any run of whitespace becomes a single space, so the split yields one token per field.
        ' The first two tokens are skipped, e.g. 10 tokens give num 8 and 70 tokens are capped at
        ' 64.
        reducer = New Regex("\s+")
        values = reducer.Replace(values, " ")
        tokens = values.Split(" ")
        num = tokens.Length - 2
        If num > 64 Then num = 64
        ' Both arrays receive the same values, so a successful read leaves FILTER_SettingsChanged
        ' False.
        For index = 0 To num - 1
            FILTER_SliderValues(index) = CInt(tokens(index + 2))
            FILTER_OldSliderValues(index) = FILTER_SliderValues(index)
        Next

        ' Slots that the reply did not cover are set to 0 in both arrays, e.g. num 8 clears
        ' entries 8 to 63.
        For i As Integer = num To 63
            FILTER_SliderValues(i) = 0
            FILTER_OldSliderValues(i) = FILTER_SliderValues(i)
        Next
        FILTER_SetChangeIndicator()
        FILTER_LoadSliders()
        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
    End Sub
    Private Sub FILTER_SetFromSliders()
        On Error GoTo ErrHandler

        ' Builds "hz 0, v0, v1, …, v63", e.g. hyperzone 2 with every value 5 gives "2 0, 5, 5, …,
        ' 5". FILTER_Get skips those first two fields when reading the text back.
        Dim values As String = CStr(CurrentHyperZone) & " 0, "
        For index = 0 To 63
            values = values & CStr(FILTER_SliderValues(index))
            If index < 63 Then
                values = values & ", "
            End If
        Next
        ' The old array is updated before sending, so the change indicator switches off even
        ' though the write happens afterwards.
        For index = 0 To 63
            FILTER_OldSliderValues(index) = FILTER_SliderValues(index)
        Next
        FILTER_SetChangeIndicator()
        If CommOpen Then
            oSerial.Write("SPECADJUST " & values)
        Else
            WritePrivateProfileString("Filters", "HZONE " & CurrentHyperZone, values, FileOperation)
        End If
        ' Live acquisition is restarted so the display reflects the newly applied filter.
        FILTER_RT_Acq()

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only for faders it is attached to at run
    ''' time. Each fader's Tag holds its index into FILTER_SliderValues.
    ''' </summary>
    Private Sub FILTER_Fader_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is AVFader.AVFader Then
            Dim CB As AVFader.AVFader
            CB = CType(sender, AVFader.AVFader)

            lblEqualVal.Text = CB.Value

            FILTER_SliderValues(CInt(CB.Tag)) = CB.Value
            FILTER_SetChangeIndicator()
        End If

    End Sub
    Private Sub FILTER_Fader_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is AVFader.AVFader Then
            Dim CB As AVFader.AVFader
            CB = CType(sender, AVFader.AVFader)

            ' Shows the slider bin's centre frequency from FILTER_BinToFreq_Slider, e.g. Tag 3
            ' shows 35.
            lblEqualFreq.Text = FILTER_BinToFreq_Slider(CInt(CB.Tag))
            lblEqualVal.Text = CB.Value
        End If
    End Sub

    ''' <summary>
    ''' Dragging sets the value only while Ctrl is held down, because any non-zero key state counts
    ''' as pressed.
    ''' </summary>
    Private Sub FILTER_Fader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' FILTER_Fader_MouseMove() sets the control's value to equal the position of the mouse
        '-----------------------------------------------------------------------------------------
        If GetAsyncKeyState(Keys.ControlKey) = False Then
            Exit Sub
        End If

        If TypeOf sender Is AVFader.AVFader Then

            Dim CB As AVFader.AVFader
            Dim newval As Integer

            CB = CType(sender, AVFader.AVFader)

            ' The top and bottom 15 pixels of the fader are treated as margins. With Height 230
            ' and Maximum 254, a cursor at Y 15 gives 0, which a non-inverted fader turns into
            ' 254, and Y 115 gives 127 either way.
            newval = ((CB.PointToClient(Cursor.Position).Y - 15) / (CB.Height - 30)) * CB.Maximum
            If CB.Inverted = False Then
                newval = CB.Maximum - newval
            End If
            ' The cursor can move past the margins or outside the control, so the result is
            ' clamped to the fader's Minimum and Maximum.
            If newval > CB.Maximum Then
                newval = CB.Maximum
            ElseIf newval < CB.Minimum Then
                newval = CB.Minimum
            End If

            CB.Value = newval

            FILTER_SliderValues(CInt(CB.Tag)) = newval
            lblEqualVal.Text = CB.Value
            FILTER_SetChangeIndicator()
        End If
    End Sub

    ''' <summary>
    ''' Scales the argument and rounds down, e.g. 100 gives Floor(9.98…) = 9.
    ''' </summary>
    Private Function FILTER_FreqToBin(ByVal index As Integer) As Integer
        ' FILTER_FreqToBin() -> returns the bin for a frequency in Hz
        '-----------------------------------------------------------------------------------------
        Return Floor(0.09983361064891846 * index)

    End Function
    ''' <summary>
    ''' Works out to (bin + 0.5) × 10, e.g. bin 0 gives 5 and bin 3 gives 35.
    ''' </summary>
    Private Function FILTER_BinToFreq_Slider(ByVal bin As Integer) As Integer
        ' FILTER_BinToFreq_Slider() -> returns the centre frequency of a slider bin in Hz
        '-----------------------------------------------------------------------------------------
        Return System.Math.Round((bin + 0.5) / 60.0 * 600)

    End Function
    ''' <summary>
    ''' Works out to bin × 10, e.g. bin 3 gives 30.
    ''' </summary>
    Private Function FILTER_BinToFreq_Marker(ByVal bin As Integer) As Integer
        ' FILTER_BinToFreq_Marker() -> returns the start frequency of a bin in Hz
        '-----------------------------------------------------------------------------------------
        Return System.Math.Round(bin / 60.0 * 600)

    End Function

    Private Sub btnEqualApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEqualApply.Click
        FILTER_SetFromSliders()
    End Sub
    ''' <summary>
    ''' Every one of the 64 values is set to the value chosen in the dialog. The old array is left
    ''' alone, so the change indicator marks the result as unapplied.
    ''' </summary>
    Private Sub mniTo0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniTo0.Click
        If fResetSliders.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i As Integer = 0 To 63
                FILTER_SliderValues(i) = fResetSliders.SliderValue
            Next
            FILTER_LoadSliders()
            FILTER_SetChangeIndicator()
        End If
    End Sub

    ''' <summary>
    ''' The folder of the chosen file becomes DataDirectory for the next dialog. On an error the
    ''' reader is disposed, the message is shown and the status text is cleared.
    ''' </summary>
    Private Sub LoadSettingsFromFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettingsFromFileToolStripMenuItem.Click
        On Error GoTo ErrHandler

        Dim SettingsFile As OpenFileDialog
        Dim FileLine As String
        Dim reducer As Regex
        Dim streamreader As StreamReader = Nothing
        SettingsFile = New OpenFileDialog
        FileLine = ""
        SettingsFile.InitialDirectory = DataDirectory
        SettingsFile.Filter = "Spectral Filters (*.spec)|*.spec"
        SettingsFile.FilterIndex = 0
        If SettingsFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataDirectory = System.IO.Path.GetDirectoryName(SettingsFile.FileName)
            streamreader = New StreamReader(SettingsFile.FileName)
            ' Every line with more than two tokens replaces all 64 values, so in a file with
            ' several such lines the last one wins.
            While streamreader.EndOfStream <> True
                FileLine = streamreader.ReadLine()
                FileLine = FileLine.Trim
                Dim tokens() As String
                Dim index, num As Integer
                reducer = New Regex("\s+")
                FileLine = reducer.Replace(FileLine, " ")
                tokens = FileLine.Split(" ")
                If tokens.Length > 2 Then
                    num = tokens.Length - 2
                    If num > 64 Then num = 64
                    For index = 0 To num - 1
                        FILTER_SliderValues(index) = CInt(tokens(index + 2))
                        ' Values read from the file are clamped to 0 to 254. Slots the line does
                        ' not cover are set to 0. The old array is not updated, so the change
                        ' shows as pending until it is applied.
                        If FILTER_SliderValues(index) > 254 Then
                            FILTER_SliderValues(index) = 254
                        ElseIf FILTER_SliderValues(index) < 0 Then
                            FILTER_SliderValues(index) = 0
                        End If
                    Next
                    For index = num To 63
                        FILTER_SliderValues(index) = 0
                    Next
                    FILTER_LoadSliders()
                    FILTER_SetChangeIndicator()
                End If
            End While
            Message("Reading spectral filter file " & SettingsFile.FileName & " complete")
            streamreader.Close()
            streamreader.Dispose()
            SettingsFile.Dispose()
        End If

        Exit Sub

ErrHandler:
        If streamreader IsNot Nothing Then streamreader.Dispose()
        MsgBox(Err.Description)
        Message("")
    End Sub
    Private Sub SaveSettingToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingToFileToolStripMenuItem.Click
        On Error GoTo ErrHandler
        Dim SavefileDlg As SaveFileDialog
        SavefileDlg = New SaveFileDialog
        SavefileDlg.OverwritePrompt = True
        SavefileDlg.InitialDirectory = DataDirectory
        SavefileDlg.Filter = "Spectral Filters (*.spec)|*.spec"
        SavefileDlg.FilterIndex = 0
        If SavefileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataDirectory = System.IO.Path.GetDirectoryName(SavefileDlg.FileName)
            Dim streamwriter As StreamWriter = New StreamWriter(SavefileDlg.FileName)
            ' The hyperzone is right-aligned in three characters, e.g. 2 becomes "  2 0, …". The
            ' loader trims the line and collapses whitespace, so the padding does not shift the
            ' tokens it skips.
            Dim values As String = String.Format("{0,3} 0, ", CurrentHyperZone)
            For index = 0 To 63
                values = values & CStr(FILTER_SliderValues(index))
                If index < 63 Then
                    values = values & ", "
                End If
            Next
            streamwriter.Write(values & vbCrLf)
            streamwriter.Close()
            streamwriter.Dispose()
            SavefileDlg.Dispose()

        End If

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        Message("")
    End Sub

#End Region

    ''' <summary>
    ''' Sets the Inverted flag on faders 1 to 60, which also reverses how FILTER_Fader_MouseMove
    ''' maps cursor height to value.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo ErrHandler

        Dim CB As AVFader.AVFader
        Dim Items() As Object

        Dim i As Integer

        For i = 0 To 59

            Items = Me.Controls.Find("AvFader" & (i + 1), True)

            If Items.GetLength(0) > 0 Then
                CB = Items(0)
                CB.Inverted = CheckBox1.Checked
            End If
        Next i

        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
    End Sub

    Private Function FILTER_SettingsChanged() As Boolean
        Dim changed As Boolean = False

        ' Stops at the first index whose value differs from the last read or applied value.
        For index = 0 To 63
            If (FILTER_OldSliderValues(index) <> FILTER_SliderValues(index)) Then
                changed = True
                Exit For
            End If
        Next
        FILTER_SettingsChanged = changed
    End Function
    ''' <summary>
    ''' While any value differs, TMR_WriteNotify is enabled. Once none differ, the timer stops and
    ''' both write buttons get their parent's background colour back.
    ''' </summary>
    Private Sub FILTER_SetChangeIndicator()
        If FILTER_SettingsChanged() Then
            TMR_WriteNotify.Enabled = True
        Else
            TMR_WriteNotify.Enabled = False
            btnEqualApply.BackColor = btnEqualApply.Parent.BackColor
            ButtonAPUWrite.BackColor = ButtonAPUWrite.Parent.BackColor
        End If
    End Sub

    Private Sub ApplyToAllHyperzonesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ApplyToAllHyperzonesToolStripMenuItem.Click
        Dim hz As Integer
        Dim results As MsgBoxResult
        results = MessageBox.Show("Do you wish to set all hyperzone filters to the current slider settings?" + vbCrLf + vbCrLf + "WARNING: All existing settings will be overwritten!", "Overwrite Settings?", _
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If results = MsgBoxResult.Cancel Then
            ' Do nothing
        Else
            ' The shared tail " 0, v0, …, v63" is built once, and each hyperzone number is put in
            ' front of it, e.g. hyperzone 3 gives "SPECADJUST 3 0, …" followed by a CRLF.
            Dim values As String = " 0, "
            For index = 0 To 63
                values = values & CStr(FILTER_SliderValues(index))
                If index < 63 Then
                    values = values & ", "
                End If
                ' The old array is updated inside the same loop, so the indicator clears after the
                ' writes.
                FILTER_OldSliderValues(index) = FILTER_SliderValues(index)
            Next
            For Each hz In oParam.HyperZones
                oSerial.Write("SPECADJUST " & CStr(hz) & values & vbCrLf)
            Next

            FILTER_SetChangeIndicator()
            FILTER_RT_Acq()
        End If
    End Sub

    Private Sub cmsFilter_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cmsFilter.Opening
        ' Applying to all hyperzones is offered only when there is more than one.
        If oParam.NumHyperZones > 1 Then
            ApplyToAllHyperzonesToolStripMenuItem.Enabled = True
        Else
            ApplyToAllHyperzonesToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub btnEqualRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEqualRead.Click
        ' Asks for confirmation only when there are unapplied edits, because FILTER_Get replaces
        ' both arrays.
        If FILTER_SettingsChanged() Then
            Dim results As MsgBoxResult
            results = MessageBox.Show("Reading the filter from the APU will undo all changes. Continue?", "Continue?", _
                                       MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If results = MsgBoxResult.Cancel Then
                Return
            End If
        End If

        FILTER_Get(CurrentHyperZone)
        FILTER_RT_Acq()

    End Sub

    Private Sub TreeViewZone_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewZone.MouseDown
        ' TreeViewZone_MouseDown: Handles the selection of TreeViewZone items with a single click
        ' it also initiates the display of context menus.
        '---------------------------------------------------------------------------------------

        Dim WhichTree As TreeView
        Dim ClickedNode As TreeNode

        WhichTree = CType(sender, TreeView)

        ClickedNode = WhichTree.GetNodeAt(e.X, e.Y)

        ' The context menu is cleared at the start, so a right-click on empty space shows no menu.
        TreeViewZone.ContextMenu = Nothing

        If IsNothing(ClickedNode) Then Exit Sub  ' Not on a node

        ' A second click on a node that is already selected at level 1 turns on label editing.
        ' Every other click turns it off.
        If (WhichTree.SelectedNode Is ClickedNode) And (ClickedNode.Level = 1) Then
            TreeViewZone.LabelEdit = True                       ' Already selected, enable editing
        Else
            TreeViewZone.LabelEdit = False
        End If

        ' The node is selected before the menu is chosen, so a right-click also selects it.
        WhichTree.SelectedNode = ClickedNode                    ' Select the current node

        ' Level 0 nodes get the hyperzone menu and deeper nodes get the zone menu.
        If e.Button = MouseButtons.Right Then                   ' Display context menu on right click only
            If ClickedNode.Level = 0 Then
                TreeViewZone.ContextMenu = Nothing
                TreeViewZone.ContextMenu = Me.ContextMenuHyperzone
            Else
                TreeViewZone.ContextMenu = Nothing
                TreeViewZone.ContextMenu = Me.ContextMenuZone
            End If
        End If

    End Sub
End Class
