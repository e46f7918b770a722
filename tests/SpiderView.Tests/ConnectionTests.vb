''' <summary>
''' Start, connection and exit, through Form1 as the program starts it.
''' </summary>
<Collection("stand-in")>
Public Class ConnectionTests

    <Fact>
    Public Sub StartConnectsAndReadsTheFirstHyperzone()
        ' The arguments set the firmware version the unit reports, which the form shows as read.
        Using run As New ViewRun("--firmware", "2.18.0")
            Assert.True(CommOpen)
            Assert.Equal(run.Unit.PortName, CStr(oSerial.CommPort))
            Assert.Equal("FD525", run.Form.TextBoxModel.Text)
            Assert.Equal("2.18.0", run.Form.TextBoxFirmware.Text)
            ' Relay settings come with firmware 2.10.1, the XML relay mode with 2.18.0.
            Assert.True(run.Form.m_RelaySettingsPanel.Visible)
            Assert.True(run.Form.m_CheckBox_XMLRelayCompatibilityMode.Visible)
            Dim first As TreeNode = run.Form.TreeViewZone.Nodes(0)
            Assert.Equal("HyperZone-1", first.Text)
            ' The first hyperzone's first child must carry the name the unit answers for zone 1.
            Assert.Equal(run.Query("?ZONENAME 1", "ZONENAME=1,"), first.Nodes(0).Text)
            Assert.EndsWith("complete", run.Form.LabelMessage.Text)
            ' Start must finish without any message box.
            Assert.Empty(run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareBefore2_10_1HasNoRelayOrXmlRelaySettings()
        Using run As New ViewRun("--firmware", "2.10.0")
            Assert.Equal("2.10.0", run.Form.TextBoxFirmware.Text)
            Assert.False(run.Form.m_RelaySettingsPanel.Visible)
            Assert.False(run.Form.m_CheckBox_XMLRelayCompatibilityMode.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionMenuGoesOfflineAndConnectsAgain()
        Using run As New ViewRun()
            ' Queued title-and-button pairs are pressed in order in the connection window; Answers
            ' gives the reply to a question by its title.
            run.Presses.Enqueue({"APU Connection", "Disconnect"})
            run.Presses.Enqueue({"APU Connection", "Close"})
            run.Answers("Use File-only mode?") = "Yes"
            run.Form.ConnectionToolStripMenuItem1.PerformClick()
            Assert.False(CommOpen)
            Assert.Equal("Comm port disabled ...", run.Form.LabelMessage.Text)
            ' With the port closed, Read does not query the unit and asks for a port instead.
            run.Form.ButtonAPURead.PerformClick()
            Assert.Equal("Select Comm Port", run.Form.LabelMessage.Text)

            run.Presses.Enqueue({"APU Connection", "Connect"})
            run.Presses.Enqueue({"APU Connection", "Close"})
            run.Form.ConnectionToolStripMenuItem1.PerformClick()
            Assert.True(CommOpen)
            Assert.Equal("FD525", run.Query("?MODEL", "MODEL="))
            ' The File-only question appeared only once, for the disconnect, and reconnecting
            ' raised nothing.
            Assert.Equal({"Use File-only mode?: No APU was selected, do you want to use File-only mode?" & vbCrLf & "(In this mode you cannot communicate with an APU)"}, run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndShutsDown()
        Using run As New ViewRun()
            run.Form.ExitToolStripMenuItem.PerformClick()
            ' The test polls because the form need not be disposed yet when the click returns.
            run.WaitFor(Function() run.Form.IsDisposed)
            Assert.Null(oSerial)
        End Using
    End Sub

End Class
