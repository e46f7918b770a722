Imports System.IO

''' <summary>
''' The Filter tab: its sliders, their context menu and the live spectrum.
''' </summary>
<Collection("stand-in")>
Public Class FilterTests

    <Fact>
    Public Sub ASliderChangeIsWrittenAndReadBack()
        Using run As New ViewRun()
            ' Index 6 selects the Filter tab; every slider starts at 127.
            run.Form.TabControlParameters.SelectedIndex = 6
            Assert.Equal(127, run.Form.AvFader5.Value)
            run.Form.AvFader5.Value = 40
            ' A slider change starts the write-notify timer; Apply writes at once and stops it.
            Assert.True(run.Form.TMR_WriteNotify.Enabled)
            run.Form.btnEqualApply.PerformClick()
            Assert.False(run.Form.TMR_WriteNotify.Enabled)
            ' Field 0 of the answer precedes the sliders, so field n is slider n, here slider 5.
            Assert.Equal("40", run.Query("?SPECADJUST 1", "SPECADJUST=").Split(","c)(5).Trim())
            run.Form.AvFader5.Value = 10
            run.Answers("Continue?") = "OK"
            ' Read asks first, and the OK answer lets it replace the local 10 with the unit's 40.
            run.Form.btnEqualRead.PerformClick()
            Assert.Equal(40, run.Form.AvFader5.Value)
            ' Polls until a spectrum bin arrives; the graph plots the FreqData array itself, not a
            ' copy.
            run.WaitFor(Function() Enumerable.Range(1, 60).Any(Function(b) FreqData(0, b) <> 0))
            Assert.Same(FreqData, run.Form.gphEqual.YValues)
            Assert.Equal({"Continue?: Reading the filter from the APU will undo all changes. Continue?"}, run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SpecFileRoundTripRestoresTheSlidersAfterAReset()
        Using run As New ViewRun()
            run.Form.TabControlParameters.SelectedIndex = 6
            run.Form.AvFader1.Value = 30
            run.Form.AvFader60.Value = 200
            run.FileName = Path.Combine(run.Folder, "f.spec")
            run.Form.SaveSettingToFileToolStripMenuItem.PerformClick()
            ' Set before the menu click so that OK in the Set all sliders dialog sets every slider
            ' to 5.
            fResetSliders.SliderValue = 5
            run.Presses.Enqueue({"Set all sliders to ...", "OK"})
            run.Form.mniTo0.PerformClick()
            Assert.Equal(5, run.Form.AvFader1.Value)
            Assert.Equal(5, run.Form.AvFader60.Value)
            run.Form.LoadSettingsFromFileToolStripMenuItem.PerformClick()
            Assert.Equal(30, run.Form.AvFader1.Value)
            Assert.Equal(200, run.Form.AvFader60.Value)
            ' Sliders left at 127 come back at 127 from the file as well.
            Assert.Equal(127, run.Form.AvFader2.Value)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyToAllHyperzonesWritesEveryHyperzoneAndAZoneShowsItsOwn()
        Using run As New ViewRun()
            ThreeZones(run, "1,2,2")
            run.Form.TabControlParameters.SelectedIndex = 6
            run.Form.AvFader3.Value = 60
            run.Answers("Overwrite Settings?") = "OK"
            run.Form.ApplyToAllHyperzonesToolStripMenuItem.PerformClick()
            Assert.False(run.Form.TMR_WriteNotify.Enabled)
            Assert.Equal("60", run.Query("?SPECADJUST 2", "SPECADJUST=").Split(","c)(3).Trim())
            ' Zone 2 is given 9 on every slider directly, so double-clicking its node must load
            ' its own values rather than what the form last applied.
            oSerial.Write("SPECADJUST 2 0, " & String.Join(", ", Enumerable.Repeat(9, 64)))
            run.Form.TreeViewZone.SelectedNode = run.Form.TreeViewZone.Nodes(1).Nodes(0)
            Raise(run.Form.TreeViewZone, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(9, run.Form.AvFader3.Value)
            Assert.Equal("Acquiring Zone 2 ...", run.Form.LabelMessage.Text)
            ' The one message is the overwrite confirmation.
            Assert.Single(run.Messages)
        End Using
    End Sub

End Class
