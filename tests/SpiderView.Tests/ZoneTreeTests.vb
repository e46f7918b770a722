Imports System.Drawing
Imports System.IO
Imports System.Reflection

''' <summary>
''' The hyperzone and zone tree beside the tabs.
''' </summary>
<Collection("stand-in")>
Public Class ZoneTreeTests

    ''' <summary>
    ''' The three zones start in hyperzone 1. The context menu is expected to create HyperZone-2,
    ''' move zone 2 into it and carry over the filter read under index 1, so the map reads 1,2,1.
    ''' </summary>
    <Fact>
    Public Sub AddToNewHyperzoneMovesTheZoneWithItsFilter()
        Using run As New ViewRun()
            ThreeZones(run, "1,1,1")
            ' Enumerable.Range(100, 64) gives the 64 values 100 to 163, which makes the filter
            ' easy to tell from any default.
            oSerial.Write("SPECADJUST 1 0, " & String.Join(", ", Enumerable.Range(100, 64)))
            Dim filter As String = run.Query("?SPECADJUST 1", "SPECADJUST=1 ")
            ' With map 1,1,1 every zone sits under the first hyperzone node, so its second child
            ' is zone 2.
            Dim zone As TreeNode = run.Form.TreeViewZone.Nodes(0).Nodes(1)
            run.Form.TreeViewZone.SelectedNode = zone
            run.Form.ContextMenuZone.MenuItems(1).PerformClick()
            Assert.Equal("HyperZone-2", zone.Parent.Text)
            ' The query reply is compared with its "HZONEMAP=" prefix put back, so a failure shows
            ' the whole setting.
            Assert.Equal("HZONEMAP=1,2,1", "HZONEMAP=" & run.Query("?HZONEMAP", "HZONEMAP="))
            Assert.Equal(filter, run.Query("?SPECADJUST 2", "SPECADJUST=2 "))
            Assert.Equal("Zone 2 assigned to HyperZone 2", run.Form.LabelMessage.Text)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' With map 1,2,1, hyperzone 1 holds zones 1 and 3, so Nodes(0).Nodes(1) is zone 3 and Nodes(1)
    ''' is hyperzone 2. The drop makes the map 1,2,2.
    ''' </summary>
    <Fact>
    Public Sub DroppingAZoneOnAHyperzoneAssignsItThere()
        Using run As New ViewRun()
            ThreeZones(run, "1,2,1")
            Dim zone As TreeNode = run.Form.TreeViewZone.Nodes(0).Nodes(1)
            Dim target As TreeNode = run.Form.TreeViewZone.Nodes(1)
            ' DragEventArgs carries screen coordinates. 5,5 past the corner of the target's bounds
            ' lands inside its label.
            Dim at As Point = run.Form.TreeViewZone.PointToScreen(target.Bounds.Location + New Size(5, 5))
            ' A key state of 1 is the left mouse button held. The dragged TreeNode is the data.
            Dim e As New DragEventArgs(New DataObject(zone), 1, at.X, at.Y, DragDropEffects.Move, DragDropEffects.Move)
            ' Over and drop are raised in the order a real drag sends them, sharing one args
            ' object.
            Raise(run.Form.TreeViewZone, "OnDragOver", e)
            Raise(run.Form.TreeViewZone, "OnDragDrop", e)
            Assert.Same(target, zone.Parent)
            Assert.Equal("HZONEMAP=1,2,2", "HZONEMAP=" & run.Query("?HZONEMAP", "HZONEMAP="))
            Assert.Equal("Zone3 assigned to HyperZone2", run.Form.LabelMessage.Text)
            Assert.Empty(run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub F2RenamesAZoneOnTheUnit()
        Using run As New ViewRun()
            ThreeZones(run, "1,1,1")
            Dim zone As TreeNode = run.Form.TreeViewZone.Nodes(0).Nodes(1)
            ' A rename left unchanged ends the one edit that F2 allowed.
            Rename(run, zone, zone.Text)
            ' Committing unchanged text still ends label editing, so F2 is needed again before the
            ' next rename.
            Assert.False(run.Form.TreeViewZone.LabelEdit)
            Rename(run, zone, "gate")
            ' The name is stored upper-cased, both on the tree and on the unit.
            Assert.Equal("GATE", zone.Text)
            Assert.Equal("GATE", run.Query("?ZONENAME 2", "ZONENAME=2,"))
            Assert.Empty(run.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub OfflineARenameGoesToTheFileAndADuplicateIsRefused()
        Using run As New ViewRun()
            ThreeZones(run, "1,1,1")
            Dim file As String = Path.Combine(run.Folder, "site.prm")
            run.FileName = file
            run.Form.LoadSettingsToolStripMenuItem.PerformClick()
            ' The queue is taken in order. Close is only pressed once Disconnect has run and Close
            ' shows enabled.
            run.Presses.Enqueue({"APU Connection", "Disconnect"})
            run.Presses.Enqueue({"APU Connection", "Close"})
            run.Answers("Use File-only mode?") = "Yes"
            run.Form.ConnectionToolStripMenuItem1.PerformClick()
            run.Form.RestoreSettingsToolStripMenuItem.PerformClick()
            Dim zones As TreeNodeCollection = run.Form.TreeViewZone.Nodes(0).Nodes
            Rename(run, zones(1), "gate")
            Assert.Contains("ZONENAME 2=GATE", IO.File.ReadAllText(file))
            ' "Gate" collides with the stored "GATE", so the comparison ignores case. The node
            ' keeps its old name, and the refusal arrives as a message box.
            Rename(run, zones(2), "Gate")
            Assert.Equal("Zone 3", zones(2).Text)
            Assert.Equal("XML Zone Name: Invalid XML zone name." & vbCr & "Duplicate zone names are not allowed", run.Messages.Last())
        End Using
    End Sub

    ''' <summary>
    ''' F2 on the zone, and the new name typed into its label.
    ''' </summary>
    Private Shared Sub Rename(ByVal run As ViewRun, ByVal zone As TreeNode, ByVal name As String)
        run.Form.TreeViewZone.SelectedNode = zone
        ' F2 reaches the tree through PreviewKeyDown and acts on the selected node, so selection
        ' must come first.
        Raise(run.Form.TreeViewZone, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.F2))
        ' The label editor is the tree's only TextBox child. Single() throws if F2 opened none.
        run.Form.TreeViewZone.Controls.OfType(Of TextBox)().Single().Text = name
        ' EndEdit(False) commits the typed text rather than cancelling it.
        zone.EndEdit(False)
    End Sub

End Class

''' <summary>
''' Help: the Help menu, F1 and a control's Help context menu hand the help file and topic to the
''' help viewer, which is missing here; the manual and the version.
''' </summary>
<Collection("stand-in")>
Public Class HelpTests

    <Fact>
    Public Sub HelpHandsTheFileAndTopicToTheViewer()
        Using run As New ViewRun()
            run.Form.HelpToolStripMenuItem1.PerformClick()
            Raise(run.Form, "OnKeyDown", New KeyEventArgs(Keys.F1))
            ' A right click on the button (WM_CONTEXTMENU) opens its Help menu.
            Raise(run.Form.Button1, "WndProc", Windows.Forms.Message.Create(run.Form.Button1.Handle, &H7B, run.Form.Button1.Handle, New IntPtr(-1)))
            run.Form.HelpToolStripMenuItem2.PerformClick()
            Dim file As String = Path.Combine(Application.StartupPath, "SPIDeR View.chm")
            ' The three requests give, in turn, topic hs10 from the menu, the bare file from F1
            ' and topic hs1032 from the button. Skipping 14 characters passes "CommandLine=" and
            ' two more, and the text is cut at the next quote.
            Assert.Equal({file & "::/html\hs10.htm", file, file & "::/html\hs1032.htm"}, run.Messages.Select(Function(m) m.Substring(m.IndexOf("CommandLine=") + 14).Split(""""c)(0)))
            Assert.All(run.Messages, Sub(m) Assert.Contains("The help viewer could not load.", m))

            run.Messages.Clear()
            run.Form.ManualToolStripMenuItem.PerformClick()
            run.Form.VersionToolStripMenuItem.PerformClick()
            ' The manual's message box has an empty caption, so its entry starts with ": ".
            Assert.StartsWith(": Failed to open the 500 Series manual.", run.Messages(0))
            Assert.Equal("Version: Version " & CALBETOR.SPIDeR.Common.Constants.SPIDeRSuiteVersion.ToString(), run.Messages(1))
        End Using
    End Sub

End Class

Friend Module TreeRuns

    ''' <summary>
    ''' Raises a control's event as Windows Forms does, through its protected method.
    ''' </summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As Object)
        ' Looking the method up on Control still runs a derived override, since Invoke dispatches
        ' virtually. The event object is the single argument.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Gives the unit three zones in the hyperzones of the map, and connects again to read them.
    ''' </summary>
    Public Sub ThreeZones(ByVal run As ViewRun, ByVal map As String)
        oSerial.Write("CPN=100,200,300,400,500")
        ' The map has one entry per zone, giving the hyperzone each zone belongs to.
        oSerial.Write("HZONEMAP=" & map)
        ' Close is queued before the click, so the responder closes the connect dialog once it has
        ' reconnected and enabled Close.
        run.Presses.Enqueue({"APU Connection", "Close"})
        run.Form.ConnectionToolStripMenuItem1.PerformClick()
        ' Zones are counted across all hyperzone nodes, so three means the new map was read back
        ' in full.
        Assert.Equal(3, run.Form.TreeViewZone.Nodes.Cast(Of TreeNode)().Sum(Function(n) n.Nodes.Count))
    End Sub

End Module
