' Runs the main form's UI logic for the serial link, the zone tree and default-parameter display.
' Startup, the connection menu and the port combo box all follow the same steps: release the
' config screen's device link, open oSerial, reset to hyperzone 1 and zone 1, send ECHO=0, then
' read parameters. The CommOpen flag chooses whether edits such as zone renames go to the device
' or to the profile file. While a connection change is in progress, input is turned off by
' UserDisable and turned back on by UserEnable.
Imports System.Threading
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flag values for the Windows thread execution state, which can be combined with Or.
    ''' ES_CONTINUOUS uses the top bit, so the enum is UInteger.
    ''' </summary>
    <Flags()> _
    Private Enum EXECUTION_STATE As UInteger
        ES_SYSTEM_REQUIRED = &H1
        ES_DISPLAY_REQUIRED = &H2
        ES_AWAYMODE_REQUIRED = &H40
        ES_CONTINUOUS = &H80000000UI
    End Enum

    Private Enum eTreeViewHighlight
        NOHIGHLIGHT
        HZONE_ONLY
        ZONE_ONLY
        ALLHIGHLIGHT
    End Enum

    Private Enum eCurrentOperation
        MISC
        APU
        PARAMETER
        REPLAY
        MODEL
    End Enum

    'Passthrough rename of XML zone name, no filename change
    'return -1 for invalid XML zone name (duplicate)
    Private Function TREE_Rename(ByRef node As TreeNode, ByRef new_name As String) As Integer
        On Error GoTo OnErrGoTo
        Dim zone_index As Integer

        new_name = new_name.ToUpper

        'Check for duplicated zone name
        For zone_index = 1 To APU_ZoneCount
            If zone_index = node.Tag Then Continue For
            If TREE_ZoneNames(zone_index - 1) = new_name Then Return -1
        Next

        If CommOpen Then
            ' With Tag 3 and the name "gate", this sends "ZONENAME 3=GATE" followed by a newline.
            oSerial.Write("ZONENAME " & node.Tag & "=" & new_name & vbNewLine)
        Else
            ' With no open port, the name goes to the ZoneNames section of the profile file
            ' FileOperation, under the key "ZONENAME n".
            WritePrivateProfileString("ZoneNames", "ZONENAME " & node.Tag, new_name, FileOperation)
        End If
        TREE_ZoneNames(CInt(node.Tag - 1)) = new_name

        node.Text = new_name

        Return 0
OnErrGoTo:
        MsgBox(Err.Description)
        Message("Zone rename failed: please reload all parameters and retry")
        Return -1
    End Function

    Private Sub TreeViewZone_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeViewZone.AfterLabelEdit
        ' A null label means the edit was abandoned or left the text unchanged, so only LabelEdit
        ' is turned off.
        If e.Label Is Nothing Then
            TreeViewZone.LabelEdit = False
            Exit Sub
        End If

        ' Accepts 1 to 31 characters.
        If e.Label.Length > 0 And e.Label.Length < 32 Then
            If e.Label.IndexOfAny(New Char() {" "c, "<"c, ">"c, "\"c, "/"c, "."c, "="c}) = -1 Then
                ' Any nonzero return counts as True here, so both a duplicate name and an error
                ' reach the failure branch.
                If Me.TREE_Rename(e.Node, e.Label) Then
                    'Cancel edit if failed from Rename (dup name)
                    e.CancelEdit = True
                    MessageBox.Show("Invalid XML zone name." + ControlChars.Cr + _
                                    "Duplicate zone names are not allowed", "XML Zone Name", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Node.BeginEdit()
                Else
                    ' On success the edit is still cancelled, because TREE_Rename has already set
                    ' node.Text to the upper-case name. Cancelling stops the tree from putting
                    ' back the label exactly as typed.
                    e.CancelEdit = True
                End If
            Else
                e.CancelEdit = True
                MessageBox.Show("Invalid XML zone name." + ControlChars.Cr + _
                                "The invalid characters are: "" <>/\.=\""", "XML Zone Name", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Node.BeginEdit()
            End If
        Else
            'Cancel edit if empty or too long
            e.CancelEdit = True
            MessageBox.Show("Invalid XML zone name." + ControlChars.Cr + _
                            "Enter at least 1 and less than 32 characters", "XML Zone Name", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Node.BeginEdit()
        End If
        TreeViewZone.LabelEdit = False
    End Sub

    Private Sub TreeViewZone_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles TreeViewZone.PreviewKeyDown
        Dim tree As TreeView
        Dim node As TreeNode

        tree = CType(sender, TreeView)

        node = tree.SelectedNode

        ' F2 starts a rename only on a selected node at level 1. LabelEdit is switched on just for
        ' this edit, and AfterLabelEdit switches it off again.
        If e.KeyCode = Keys.F2 And Not node Is Nothing Then
            If node.Level = 1 Then
                tree.LabelEdit = True
                node.BeginEdit()
            End If
        End If
    End Sub

#Region "Default Value Labels"

    Private Sub rbtnFence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnFence.CheckedChanged
        UpdateDefaultValueLabels()
    End Sub

    Private Sub rbtnBuried_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnBuried.CheckedChanged
        UpdateDefaultValueLabels()
    End Sub

    Private Sub rbtnNetwork_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnNetwork.CheckedChanged
        UpdateDefaultValueLabels()
    End Sub

    Private Sub UpdateDefaultValueLabels()
        ' CheckedChanged can fire while the form is hidden. Labels are only refreshed when the
        ' form is visible.
        If Not Me.Visible Then
            Return
        End If

        ' Stored values are in tenths, so 25 shows as "2.5" and 20 shows as "2.0".
        lblDef_XMLReportInter.Text = String.Format("{0:F1}", CDec(GetDefaultValue("XMLREPORTINTER") / 10.0))

        lblDefRelayLatchTime.Text = String.Format("{0:F1}", CDec(GetDefaultValue("RT") / 10.0))

        lblDefRelayHoldTime.Text = String.Format("{0:F1}", CDec(GetDefaultValue("HOLDOFF") / 10.0))

        lblDef_Gain.Text = CStr(GetDefaultValue("G"))
        lblDef_Sens.Text = CStr(GetDefaultValue("SENS"))
        lblDef_WReject.Text = CStr(GetDefaultValue("WREJECT"))

        lblDefPrefilterPerc.Text = CStr(GetDefaultValue("SMOOTH%"))

        ' These values are divided by 10 and printed with no fixed decimal places, so a stored 25
        ' reads "2.5" but 20 reads "2".
        lblDefP1_D.Text = CStr(CType(GetDefaultValue("D1"), Decimal) / 10.0)
        lblDefP1_EvtCnt.Text = CStr(GetDefaultValue("C1"))
        lblDefP1_EvtMsk.Text = CStr(CType(GetDefaultValue("M1"), Decimal) / 10.0)
        lblDefP1_EvtWin.Text = CStr(CType(GetDefaultValue("W1"), Decimal) / 10.0)
        lblDefP1_HF.Text = CStr(GetDefaultValue("HF1"))
        lblDefP1_LF.Text = CStr(GetDefaultValue("LF1"))
        lblDefP1_Sig.Text = CStr(GetDefaultValue("L1"))
        lblDefP1_Tol.Text = CStr(GetDefaultValue("T1"))

        lblDefP2_D.Text = CStr(CType(GetDefaultValue("D2"), Decimal) / 10.0)
        lblDefP2_EvtCnt.Text = CStr(GetDefaultValue("C2"))
        lblDefP2_EvtMsk.Text = CStr(CType(GetDefaultValue("M2"), Decimal) / 10.0)
        lblDefP2_EvtWin.Text = CStr(CType(GetDefaultValue("W2"), Decimal) / 10.0)
        lblDefP2_HF.Text = CStr(GetDefaultValue("HF2"))
        lblDefP2_LF.Text = CStr(GetDefaultValue("LF2"))
        lblDefP2_Sig.Text = CStr(GetDefaultValue("L2"))
        lblDefP2_Tol.Text = CStr(GetDefaultValue("T2"))
    End Sub

    ''' <summary>
    ''' Looks up a parameter in the default table that matches the checked radio button. Any
    ''' unmatched mode falls back to the fence table.
    ''' </summary>
    Private Function GetDefaultValue(ByVal parameter As String) As Object
        Dim setupType As FD400.eHyperzoneUsage

        setupType = GetHyperzoneUsageMode()

        Select Case setupType
            Case FD400.eHyperzoneUsage.Fence
                Return oParam.Default_Fence(parameter)
            Case FD400.eHyperzoneUsage.Buried
                Return oParam.Default_Buried(parameter)
            Case FD400.eHyperzoneUsage.Network
                Return oParam.Default_Network(parameter)
            Case Else
                Return oParam.Default_Fence(parameter)
        End Select
    End Function

    ''' <summary>
    ''' Buried and Network are checked in that order. If neither is checked, the result is Fence.
    ''' </summary>
    Private Function GetHyperzoneUsageMode() As FD400.eHyperzoneUsage
        'Default is fence
        If Me.rbtnBuried.Checked Then
            Return FD400.eHyperzoneUsage.Buried
        ElseIf Me.rbtnNetwork.Checked Then
            Return FD400.eHyperzoneUsage.Network
        Else
            Return FD400.eHyperzoneUsage.Fence
        End If
    End Function

#End Region

    ''' <summary>
    ''' Writes the defaults for the selected usage mode, then reads the parameters back from the
    ''' device so the screen shows what the device now holds. CursorNormal and UserEnable run on
    ''' every path, including the error path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo OnErrGoTo
        If CommOpen Then
            Message("Writing defaults for hyperzone " & CurrentHyperZone & "...")
            CursorWait()
            UserDisable()
            oParam.SetDefaults(GetHyperzoneUsageMode())
            oParam.ReadAPU(FD400.eAPUInfo.PARAMETERS)
            AlarmRefresh()
            MessageAppend(" complete")
            fMain.ProgressBarActivity.Value = 0
        Else
            Message("Select Comm Port")
        End If
        CursorNormal()
        UserEnable()
        Exit Sub
OnErrGoTo:
        MsgBox(Err.Description)
        Message("")
        CursorNormal()
        UserEnable()
    End Sub

    Private Sub tmrStartup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartup.Tick
        Dim response As DialogResult
        'Disable timer, done only once
        tmrStartup.Enabled = False
        ' Disposing the timer makes this startup step run once only.
        tmrStartup.Dispose()

        COM_ConfigScreen.ShowDialog()
        response = COM_ConfigScreen.DialogResult
        ' Cancelling the dialog closes the application. If OK is pressed but no device is
        ' connected, nothing more happens here.
        If response = Windows.Forms.DialogResult.OK Then
            If COM_ConfigScreen.IsConnected Then
                ' The config screen's own device link is dropped before oSerial opens the same
                ' port.
                COM_ConfigScreen.oAPU.Disconnect()
                oSerial.CommPort = COM_ConfigScreen.oAPU.APU_Info.COM_port
                CommOpen = oSerial.Open()
                If CommOpen Then
                    CommOpen = True
                    Me.CurrentHyperZone = 1
                    Me.CurrentZone = 1
                    oSerial.Write("ECHO=0")
                    ReadSelectedHyperzoneParameters()
                Else
                    MessageBox.Show(COM_ConfigScreen.oAPU.APU_Info.COM_port & " could not be opened." _
                        & ControlChars.CrLf & "The port might be busy or not available.", _
                                    "I/O error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    UserEnable()
                End If
            End If
        Else
            Application.Exit()
        End If
    End Sub


    Private Sub ComboBoxPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxPort.SelectedIndexChanged
        UserDisable()
        ' Any open port is closed first, so changing the selection never leaves two ports open.
        If CommOpen Then oSerial.Close()
        ' Index 0 means no port: choosing it turns off communication instead of opening anything.
        If ComboBoxPort.SelectedIndex > 0 Then
            oSerial.CommPort = ComboBoxPort.SelectedItem
            CommOpen = oSerial.Open()
            If CommOpen Then
                CommOpen = True
                Me.CurrentHyperZone = 1
                Me.CurrentZone = 1
                oSerial.Write("ECHO=0")
                ReadSelectedHyperzoneParameters()
            Else
                MessageBox.Show(Me.ComboBoxPort.SelectedItem & " could not be opened." _
                    & ControlChars.CrLf & "The port might be busy or not available.", _
                                "I/O error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                UserEnable()
                ' A failed open exits before the registry write, so the last working port stays
                ' saved.
                Exit Sub
            End If
        Else
            Me.CurrentOperation = Form1.eCurrentOperation.MISC
            CommOpen = False
            Message("Comm port disabled ...")
        End If

        ' The chosen entry is saved under CommPort in the per-user application registry key. This
        ' happens both when a port is opened and when communication is turned off.
        Application.UserAppDataRegistry.SetValue("CommPort", Me.ComboBoxPort.SelectedItem.ToString)
        Thread.Sleep(1000)
        UserEnable()
    End Sub

    Private Sub ConnectionToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConnectionToolStripMenuItem1.Click
        Dim response As DialogResult
        'GO TO FORM
        If CommOpen Then
            oSerial.Close()
            COM_ConfigScreen.oAPU.Connect()
        End If

        COM_ConfigScreen.ShowDialog()
        response = COM_ConfigScreen.DialogResult
        If response = Windows.Forms.DialogResult.OK Then
            If COM_ConfigScreen.IsConnected Then

                COM_ConfigScreen.oAPU.Disconnect()

                oSerial.CommPort = COM_ConfigScreen.oAPU.APU_Info.COM_port
                CommOpen = oSerial.Open()
                If CommOpen Then
                    CommOpen = True
                    Me.CurrentHyperZone = 1
                    Me.CurrentZone = 1
                    oSerial.Write("ECHO=0")
                    ReadSelectedHyperzoneParameters()
                Else
                    MessageBox.Show(COM_ConfigScreen.oAPU.APU_Info.COM_port & " could not be opened." _
                        & ControlChars.CrLf & "The port might be busy or not available.", _
                                    "I/O error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    UserEnable()
                End If
            Else
                Me.CurrentOperation = Form1.eCurrentOperation.MISC
                CommOpen = False
                Message("Comm port disabled ...")
            End If
        Else
            Application.Exit()
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub TreeViewZone_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeViewZone.BeforeLabelEdit
        'allow operation only on parameters set
        If TabControlParameters.SelectedIndex <> 0 Then e.CancelEdit = True
    End Sub

    Private Sub TMR_WriteNotify_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TMR_WriteNotify.Tick
        ' Each tick swaps both buttons between gold and their parent's background, which makes
        ' them blink. Only btnEqualApply's color is checked, so the two buttons stay in step.
        If Me.btnEqualApply.BackColor = Color.Gold Then
            Me.btnEqualApply.BackColor = btnEqualApply.Parent.BackColor
            Me.ButtonAPUWrite.BackColor = Me.ButtonAPUWrite.Parent.BackColor
        Else
            Me.btnEqualApply.BackColor = Color.Gold
            Me.ButtonAPUWrite.BackColor = Color.Gold
        End If
    End Sub

    Private Sub TextBoxSerial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles  _
        TextBoxSerial.TextChanged, TextBoxMfgDate.TextChanged, TextBoxComment.TextChanged, TextBoxCalDate.TextChanged
    End Sub

    ''' <summary>
    ''' Removes every character that is not a letter, digit or hyphen, so "AB C!" becomes "ABC".
    ''' Setting Text fires this handler again, but that second pass finds nothing to remove, so it
    ''' does not loop.
    ''' </summary>
    Private Sub OnTextBoxDeviceNameTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDeviceName.TextChanged
        Dim x As Integer
        Dim c As Char
        Dim touched As Boolean
        Dim result As New System.Text.StringBuilder()

        touched = False
        For x = 0 To TextBoxDeviceName.Text.Length - 1
            c = TextBoxDeviceName.Text.Chars(x)
            If Char.IsLetterOrDigit(c) Or c = CStr("-") Then
                result.Append(c)
            Else
                touched = True
            End If
        Next
        If touched Then
            TextBoxDeviceName.Text = result.ToString
            TextBoxDeviceName.SelectionLength = 0
            ' Moves the caret to the end after the rewrite, because replacing Text would otherwise
            ' reset the cursor position.
            TextBoxDeviceName.SelectionStart = TextBoxDeviceName.Text.Length
        End If
    End Sub

    'dll APU (USB, Bluetooth) been enabled asynchronously from COM_ConfigScreen form
    'so the Main form1 might be hidden behind the COM_ConfigScreen form, distracting the user
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' While the config screen is open, it keeps focus each time the main form is activated.
        If COM_ConfigScreen.Visible Then
            COM_ConfigScreen.Focus()
        End If
    End Sub

    Private Sub ManualToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ManualToolStripMenuItem.Click
        Try
            Dim p As New Process
            Dim uri As String

            uri = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

            p.StartInfo.FileName = "explorer.exe"
            ' Opens the Documents folder next to the running assembly in Explorer.
            p.StartInfo.Arguments = uri & "\Documents\"
            If Not Directory.Exists(p.StartInfo.Arguments) Then
                ' A missing folder is raised as an error so it shows the same message as a failed
                ' launch.
                Throw New DirectoryNotFoundException
            End If
            p.Start()
        Catch ex As Exception
            MessageBox.Show("Failed to open the 500 Series manual.  Please go to http://www.vendor.example/ or contact Technical Support at 555-0100 or support@vendor.example for further assistance.")
        End Try
    End Sub

End Class
