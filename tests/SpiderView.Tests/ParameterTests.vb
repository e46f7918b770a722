Imports System.IO

''' <summary>
''' The APU Parameters tab and the .prm settings files of the File menu.
''' </summary>
<Collection("stand-in")>
Public Class ParameterTests

    <Fact>
    Public Sub WriteSendsTheParametersThatReadBringsBack()
        Using run As New ViewRun()
            run.Form.NumericUpDownGain.Value = 33
            run.Form.NumericUpDownLoFreqAlarm1P1.Value = 120
            run.Form.TextBoxDeviceName.Text = "GATE-1"
            ' Write sends these values; they are then scrambled locally so only a Read from the
            ' unit can bring them back.
            run.Form.ButtonAPUWrite.PerformClick()
            run.Form.NumericUpDownGain.Value = 1
            run.Form.NumericUpDownLoFreqAlarm1P1.Value = 10
            run.Form.TextBoxDeviceName.Text = ""
            run.Form.ButtonAPURead.PerformClick()
            Assert.Equal(33D, run.Form.NumericUpDownGain.Value)
            Assert.Equal(120D, run.Form.NumericUpDownLoFreqAlarm1P1.Value)
            Assert.Equal("GATE-1", run.Form.TextBoxDeviceName.Text)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SetDefaultsGivesTheUnitTheDefaultsOfTheUsage()
        Using run As New ViewRun()
            ' Buried usage is chosen first and the gain must differ from its default, so the Set
            ' Defaults button has something to change.
            run.Form.rbtnBuried.Checked = True
            Assert.NotEqual(CDec(run.Form.lblDef_Gain.Text), run.Form.NumericUpDownGain.Value)
            run.Form.Button1.PerformClick()
            Assert.Equal(CDec(run.Form.lblDef_Gain.Text), run.Form.NumericUpDownGain.Value)
            Assert.Equal(CDec(run.Form.lblDefP1_HF.Text), run.Form.NumericUpDownHiFreqAlarm1P1.Value)
            ' Setting defaults keeps the chosen usage.
            Assert.True(run.Form.rbtnBuried.Checked)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the unit's settings, changes the unit, and loads the file back into it.
    ''' </summary>
    <Fact>
    Public Sub SettingsFileRoundTripRestoresFiltersZoneNamesAndParameters()
        Using run As New ViewRun()
            Dim file As String = Path.Combine(run.Folder, "site.prm")
            Dim filter As String = run.Query("?SPECADJUST 1", "SPECADJUST=")
            Dim name As String = run.Form.TreeViewZone.Nodes(0).Nodes(0).Text
            ' The current filter, first zone name and gain are kept to compare after the restore.
            Dim gain As Decimal = run.Form.NumericUpDownGain.Value
            run.FileName = file
            ' This item writes the settings file, as its save complete message shows; Restore
            ' reads it back.
            run.Form.LoadSettingsToolStripMenuItem.PerformClick()
            Assert.Equal(file & " save complete", run.Form.LabelMessage.Text)

            ' The unit's filter, zone name and gain are changed after the file was saved so the
            ' restore has something to undo.
            oSerial.Write("SPECADJUST 1 0, " & String.Join(", ", Enumerable.Repeat("7", 64)))
            oSerial.Write("ZONENAME 1=CHANGED")
            run.Form.NumericUpDownGain.Value = gain + 1
            run.Form.ButtonAPUWrite.PerformClick()
            Assert.NotEqual(filter, run.Query("?SPECADJUST 1", "SPECADJUST="))

            ' Restore must put all three back on the unit and in the form.
            run.Form.RestoreSettingsToolStripMenuItem.PerformClick()
            Assert.Equal(file & " restore complete", run.Form.LabelMessage.Text)
            Assert.Equal(filter, run.Query("?SPECADJUST 1", "SPECADJUST="))
            Assert.Equal(name, run.Query("?ZONENAME 1", "ZONENAME=1,"))
            Assert.Equal(name, run.Form.TreeViewZone.Nodes(0).Nodes(0).Text)
            Assert.Equal(gain, run.Form.NumericUpDownGain.Value)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LoadRefusesAFileForAnotherZoneCount()
        Using run As New ViewRun()
            Dim file As String = Path.Combine(run.Folder, "other.prm")
            run.FileName = file
            run.Form.LoadSettingsToolStripMenuItem.PerformClick()
            Dim zones As Integer = run.Form.APU_ZoneCount
            ' The saved file's ZONES entry is raised by one, so it no longer matches the unit.
            IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("ZONES=" & zones, "ZONES=" & (zones + 1)))
            ' A changed zone name shows whether the refused restore touched the unit: it stays
            ' CHANGED.
            oSerial.Write("ZONENAME 1=CHANGED")

            run.Form.RestoreSettingsToolStripMenuItem.PerformClick()
            ' Only each message's first line, up to a carriage return, is compared.
            Assert.Equal({"Cannot proceed: The number of zones in the selected file does not match the number of zones in the APU."}, run.Messages.Select(Function(m) m.Split(ChrW(13))(0)))
            Assert.Equal("CHANGED", run.Query("?ZONENAME 1", "ZONENAME=1,"))
        End Using
    End Sub

    ''' <summary>
    ''' Offline, Load settings shows the file's values and Write changes the file alone.
    ''' </summary>
    <Fact>
    Public Sub OfflineLoadAndWriteUseTheFileOnly()
        Using run As New ViewRun()
            Dim file As String = Path.Combine(run.Folder, "site.prm")
            Dim gain As Decimal = run.Form.NumericUpDownGain.Value
            run.FileName = file
            ' The file keeps the old gain while the unit gets gain + 1, so file and unit differ
            ' before going offline.
            run.Form.LoadSettingsToolStripMenuItem.PerformClick()
            run.Form.NumericUpDownGain.Value = gain + 1
            run.Form.ButtonAPUWrite.PerformClick()
            run.Presses.Enqueue({"APU Connection", "Disconnect"})
            run.Presses.Enqueue({"APU Connection", "Close"})
            run.Answers("Use File-only mode?") = "Yes"
            ' Disconnect then Close, answering Yes to File-only mode, leaves the form offline.
            run.Form.ConnectionToolStripMenuItem1.PerformClick()

            run.Form.RestoreSettingsToolStripMenuItem.PerformClick()
            ' Offline, Restore shows the file's gain, not the unit's gain + 1.
            Assert.Equal(file & " loaded successfully", run.Form.LabelMessage.Text)
            Assert.Equal(gain, run.Form.NumericUpDownGain.Value)
            run.Form.NumericUpDownGain.Value = gain + 2
            ' Offline Write goes to the file: restoring after scrambling the gain brings back gain
            ' + 2.
            run.Form.ButtonAPUWrite.PerformClick()
            run.Form.NumericUpDownGain.Value = 1
            run.Form.RestoreSettingsToolStripMenuItem.PerformClick()
            Assert.Equal(gain + 2, run.Form.NumericUpDownGain.Value)
        End Using
    End Sub

End Class
