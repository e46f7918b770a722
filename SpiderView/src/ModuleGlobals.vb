' Connects the serial link and the device objects to the main form and routes device data to the
' screen, the settings store and data files. StartUp creates the shared serial object, then Reinit
' builds the parameter, spectral and modeler objects and loads the user's settings. The oSpec
' event handlers unpack spectral, cable, reflectometry and zone-status data into the module-level
' arrays, colour the form's status labels and redraw the graphs. Message, MessageAppend and
' ProgressTick are the shared way to report progress, and NextSeq, NextAvailFile and
' PreviousAvailFile work out data file names. Most routines reach the form through fMain, so it
' must be assigned before any of them run.
Imports System.IO
Imports System.Text
Imports System.Text.StringBuilder
Imports CALBETOR.SPIDeR.Common
Imports System.Threading.Thread

Module ModuleGlobals


#Region " Constant "

    'Global Constants
    Public Const AppName As String = "_SpiderView"

    Public Const TENSECONDS As Integer = 99

    ''' <summary>
    ''' Low-byte status bits, one per flag, so several can be set in one status word and each is
    ''' tested with And.
    ''' </summary>
    Public Const EVENT1 As Integer = 1
    Public Const EVENT2 As Integer = 2
    Public Const EVENT3 As Integer = 4
    Public Const EVENT4 As Integer = 8
    Public Const ALARM1 As Integer = 16
    Public Const ALARM2 As Integer = 32
    Public Const ALARM3 As Integer = 64
    Public Const ALARM4 As Integer = 128

    ''' <summary>
    ''' High-byte status bits: the code shifts a status right by 8 before testing these, so FAULT in
    ''' a status word is &amp;H800.
    ''' </summary>
    Public Const WINDY As Integer = 1
    Public Const TAMPER As Integer = 2
    Public Const RELAY As Integer = 4
    Public Const FAULT As Integer = 8

    Private Const STATUSLO As Integer = 72
    Private Const STATUSHI As Integer = 73
    Public Const INT1LO As Integer = 67
    Public Const INT1HI As Integer = 68
    Public Const INT2LO As Integer = 69
    Public Const INT2HI As Integer = 70
    Public Const ZONENO As Integer = 74
    Private Const SPECSIZE As Integer = 77

    ''' <summary>
    ''' RawReady writes cable data to RawData column 2 * i, so columns 0 to 50 hold at most 26 zones
    ''' (i = 0 to 25).
    ''' </summary>
    Public Const MAXZONES As Integer = 25
    Public Const MAXHYPERZONES As Integer = 25
    Public Const MAXZONES_POSSIBLE As Integer = 50
    ''' <summary>
    ''' Multiplier applied to raw cable and reference readings in RawReady, for example 16384 *
    ''' YSCALE = 50.
    ''' </summary>
    Public Const YSCALE As Double = 0.0030517578125
    Public Const APU_MAX_STR_LEN As Integer = 15

#End Region

#Region " Public "

#Region " Thread Declares "

    ''' <summary>
    ''' Main form used by nearly every routine here; it must be set before StartUp, because
    ''' GetEnvironment and the event handlers read and write its controls.
    ''' </summary>
    Public fMain As Form1

    Public WithEvents oSerial As Sax.CSerialClass
    Public oParam As FD400.CParametersClass
    Public WithEvents oSpec As FD400.CSpectralClass
    Public enc As System.Text.ASCIIEncoding
    Public oModel As Model.CModelerClass

    ''' <summary>
    ''' When True, RawReady keeps a running maximum per zone in RawData row 1. Nothing in this
    ''' module clears it.
    ''' </summary>
    Public CablePeakMode As Boolean

#End Region

#Region " APU Declares "

    Public Declare Ansi Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" ( _
        ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) As Integer

    Public Declare Ansi Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" ( _
        ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As StringBuilder, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer

#End Region

#Region " Client Defaults "

    ''' <summary>
    ''' Defaults used until GetEnvironment replaces them with stored user settings.
    ''' </summary>
    Public AppDirectory As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
    Public DataDirectory As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
    Public StartValid As Boolean = False
    Public CommOpen As Boolean = False
    Public StartComIdx As Integer = 0
    Public Sound As Boolean = False
    Public FileHead As String = "Spider"
    Public COM_ConfigScreen As SpiderConfig.ConfigScreen = New SpiderConfig.ConfigScreen

#End Region

#Region " Arrays "

    Public fResetSliders As New frmResetSliders
    ''' <summary>
    ''' Plot buffers handed whole to the graphs as YValues. Row 0 of FreqData and RawReflData holds
    ''' the live trace.
    ''' </summary>
    Public FreqData(1, 60) As Double
    Public AvgFreqData(1, 60) As Double
    Public TimeData(1, 99) As Double
    Public RawData(6, 50) As Double
    Public RawReflData(1, 127) As Double
    Public ModelData(2, 99) As Double
    Public CableRow(51) As DataRow


#End Region

#Region " Files and Events "

    ''' <summary>
    ''' Holds the recent spectral frames that drive the realtime acoustic power graph; SpectralReady
    ''' adds one frame per update.
    ''' </summary>
    Public RealtimeAcousticPowerData As RealtimeAcousticPowerQueue = New RealtimeAcousticPowerQueue(100)


    Public GRAPH_YaxisMax As Double = 100

    Public EventCollReplay As New Collection
    Public EventCollModelAPU As New Collection
    Public EventCollModelModel As New Collection

#End Region

#Region " Authentication Globals "

    ''' <summary>
    ''' Both are set only from registry values in GetEnvironment. The manufacturing setting also
    ''' sets the admin flag.
    ''' </summary>
    Public mfgFlag As Boolean = False
    Public adminFlag As Boolean = False

#End Region

#End Region

#Region " Public Routines "

    ''' <summary>
    ''' The serial object must exist before Reinit, because Reinit passes it to the parameter and
    ''' spectral objects' Init. Any error shows a message box and skips the remaining steps.
    ''' </summary>
    Public Sub StartUp()
        On Error GoTo StartUpError
        Dim attr As System.Reflection.Assembly
        attr = System.Reflection.Assembly.GetExecutingAssembly()

        Dim copyrightAttr As System.Reflection.AssemblyCopyrightAttribute = DirectCast(attr.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)(0), System.Reflection.AssemblyCopyrightAttribute)

        oSerial = New Sax.CSerialClass
        Call Reinit()
        Return
StartUpError:
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' The parameter object is created and given its Sag default before GetEnvironment, so a
    ''' manufacturing setting in the registry can switch COM_Mode to Mfg afterwards.
    ''' </summary>
    Public Sub Reinit()
        oParam = New FD400.CParametersClass
        oParam.Init(oSerial)
        oParam.HyperZone = 1
        oParam.COM_Mode = FD400.eCOM_Mode.Sag
        oSpec = New FD400.CSpectralClass
        oSpec.Init(oSerial)
        oModel = New Model.CModelerClass
        Call GetEnvironment()
        ' Writes DataDirectory and FileHead straight back, so the registry holds them even when
        ' they were only defaults.
        Call SetEnvironment()
    End Sub

    ''' <summary>
    ''' The serial buffer is drained while the port is still open and before it is closed. After
    ''' this every device object is Nothing, so StartUp must run again before any of them is used.
    ''' </summary>
    Public Sub Shutdown()
        If CommOpen Then
            oSerial.Write("?VERSION")
            Sleep(200)
        End If
        EventCollReplay = Nothing
        EventCollModelAPU = Nothing
        EventCollModelModel = Nothing
        SerialClear()
        oSerial.Close()
        oParam = Nothing
        oSpec = Nothing
        oModel = Nothing
        oSerial = Nothing
    End Sub

    ''' <summary>
    ''' Each setting is read in its own Try with an empty Catch, so a failed read or a missing form
    ''' control skips only that one setting. Flags turn on only when the stored text is exactly
    ''' "True".
    ''' </summary>
    Private Sub GetEnvironment()
        Dim EnvValue As String = ""
        Try
            EnvValue = CStr(Application.UserAppDataRegistry.GetValue("CALBETORMfg", "False"))
            If EnvValue = "True" Then
                mfgFlag = True
                adminFlag = True
                oParam.COM_Mode = FD400.eCOM_Mode.Mfg
            End If
        Catch
        End Try

        Try
            EnvValue = CStr(Application.UserAppDataRegistry.GetValue("XMLAdmin", "False"))
            If EnvValue = "True" Then
                adminFlag = True
            End If
        Catch
        End Try

        Try
            DataDirectory = CStr(Application.UserAppDataRegistry.GetValue("DataDirectory", DataDirectory))
        Catch
        End Try

        Try
            FileHead = CStr(Application.UserAppDataRegistry.GetValue("FileHead", FileHead))
            ' FileHead is updated before the form is touched, so it keeps the stored value even if
            ' fMain is not yet set.
            fMain.TextBoxFileHead.Text = FileHead
        Catch
        End Try

        Try
            EnvValue = CStr(Application.UserAppDataRegistry.GetValue("Sound", "False"))
            If EnvValue = "True" Then
                Sound = True
            End If
        Catch
        End Try

        Try
            ' Only when this setting is on does the hyperzone context menu gain the item that runs
            ' GetSpectralFilter.
            EnvValue = CStr(Application.UserAppDataRegistry.GetValue("FSIR&D", "False"))
            If EnvValue = "True" Then
                fMain.GroupBoxDetector.Visible = True
                Dim spectralFilterItem As New System.Windows.Forms.MenuItem

                'Note: These are the values that appear as the menu items in the Hyperzone Graph Menu
                spectralFilterItem.Text = "Load Spectral Filter(s)"
                spectralFilterItem.Enabled = True

                'Note: The actual "Load Spectral Filter(s)" menu item is being inserted into the hyperzone menu item collection and not into the Graph Menu itself
                fMain.ContextMenuHyperzone.MenuItems.Add(spectralFilterItem)

                'Note: This tells the spectral filter which event handler should execute when clicked
                AddHandler spectralFilterItem.Click, AddressOf GetSpectralFilter

            End If
        Catch
        End Try
    End Sub

    Private Sub SetEnvironment()
        Application.UserAppDataRegistry.SetValue("DataDirectory", DataDirectory)
        Application.UserAppDataRegistry.SetValue("FileHead", FileHead)
    End Sub

    ''' <summary>
    ''' Does nothing unless the device has started and the port is open. Any error appends its text
    ''' to the status line and closes the file if it was opened.
    ''' </summary>
    Private Sub GetSpectralFilter(ByVal sender As Object, ByVal e As EventArgs)
        On Error GoTo FilterError
        Dim FreeFileiN As Integer = 0
        If StartValid And CommOpen Then

            Dim strFilterTemp As String = ""
            Dim strFilterSpectralFilterPath As String = ""
            strFilterSpectralFilterPath = CStr(Application.UserAppDataRegistry.GetValue("SpectralFilter", ""))

            ' An empty or missing registry path loads nothing and shows no message.
            If strFilterSpectralFilterPath <> "" Then
                FreeFileiN = FreeFile()
                FileOpen(FreeFileiN, strFilterSpectralFilterPath, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

                Message("Loading Spectral filter(s) ... ")
                Do While (EOF(FreeFileiN) <> True)
                    Application.DoEvents()

                    strFilterTemp = LineInput(FreeFileiN)
                    ' Each line of the filter file goes to the device as a SPECADJUST command. The
                    ' 200 ms pause paces the commands, and DoEvents keeps the form responsive
                    ' during the loop.
                    oSerial.Write("SPECADJUST " & strFilterTemp)

                    Sleep(200)
                    ProgressTick()
                Loop
                FileClose(FreeFileiN)
                MessageAppend("complete")

            End If
        End If
        ' Leaves before the error label so that a normal run does not print an error.
        Exit Sub

FilterError:
        MessageAppend("error " & Err.Description)
        If FreeFileiN <> 0 Then FileClose(FreeFileiN)

    End Sub

    ''' <summary>
    ''' Refresh repaints the label at once, so the text appears even while a long loop holds the UI
    ''' thread.
    ''' </summary>
    Public Sub Message(ByVal Msg As String)
        fMain.LabelMessage.Text = Msg
        fMain.LabelMessage.Refresh()
    End Sub

    ''' <summary>
    ''' Adds to the text already on the label, separated by a space, for example "Loading Spectral
    ''' filter(s) ...  complete".
    ''' </summary>
    Public Sub MessageAppend(ByVal msg As String)
        Message(fMain.LabelMessage.Text & " " & msg)
    End Sub

    ''' <summary>
    ''' Steps the bar by one and wraps back to Minimum once it passes Maximum. With Maximum 100, a
    ''' value of 100 becomes Minimum on the next tick. This gives an activity indicator rather than
    ''' a percentage.
    ''' </summary>
    Public Sub ProgressTick()
        Dim NewVal As Integer
        NewVal = fMain.ProgressBarActivity.Value + 1
        If NewVal > fMain.ProgressBarActivity.Maximum Then
            NewVal = fMain.ProgressBarActivity.Minimum
        End If
        fMain.ProgressBarActivity.Value = NewVal
    End Sub

    ''' <summary>
    ''' Drains whatever the port holds: it sends an empty write, reads twice with a 300 ms gap, then
    ''' sends another empty write. Errors are ignored, so a closed or failing port never stops
    ''' shutdown.
    ''' </summary>
    Public Sub SerialClear()
        On Error Resume Next
        If CommOpen Then
            oSerial.Write("")
            Dim buf As Object = ""
            oSerial.Read(buf)
            Sleep(300)
            oSerial.Read(buf)
            buf = Nothing
            oSerial.Write("")
        End If
    End Sub

    ''' <summary>
    ''' Only one colour can win, in this order: fault, alarm 1, alarm 2, event 1, event 2. For
    ''' example, status &amp;H0810 returns the fault colour even though the ALARM1 bit is set. A
    ''' status with none of these bits stays Transparent.
    ''' </summary>
    Public Function StatusColor(ByVal status As Short) As Color
        'Draws the appropriate Color box indicating an Event, Alarm, or Fault condition

        StatusColor = Color.Transparent
        ' The shift is applied before And, so this tests bit 8 of the high byte.
        If (status >> 8 And FAULT) Then
            StatusColor = Constants.FaultColor

        ElseIf (status And ALARM1) Then
            StatusColor = Constants.Alarm1Color

        ElseIf (status And ALARM2) Then
            StatusColor = Constants.Alarm2Color

        ElseIf (status And EVENT1) Then
            StatusColor = Constants.Event1Color

        ElseIf (status And EVENT2) Then
            StatusColor = Constants.Event2Color
        End If

    End Function

    ''' <summary>
    ''' Runs once for each spectral frame from the device. Errors are skipped line by line, so a bad
    ''' frame leaves some plot or label values as they were rather than stopping the updates.
    ''' </summary>
    Private Sub oSpec_SpectralReady(ByVal vSpectral As Object) Handles oSpec.SpectralReady
        On Error Resume Next

        'Unpack spectral data
        Dim spectral As New Spec2Data(CType(vSpectral, Byte()))
        vSpectral = Nothing

        'Apply spectral data to graph
        For nPnt As Integer = 1 To spectral.Bins.Length
            ' Bins are stored from column 1. FreqData has columns 0 to 60, so a bin index past 60
            ' fails and is skipped by Resume Next.
            FreqData(0, nPnt) = spectral.Bins(nPnt - 1)
        Next

        'Check to see if graph should be red due to an alarm
        fMain.GraphRealtime.PlotBackgroundColor = System.Drawing.Color.Black
        fMain.gphEqual.PlotBackgroundColor = System.Drawing.Color.Black

        ' Every indicator is reset on each frame, so a colour lasts only while the device keeps
        ' reporting that condition.
        fMain.LabelAlarmP1.BackColor = System.Drawing.Color.Transparent
        fMain.LabelEventP1.BackColor = System.Drawing.Color.Transparent
        fMain.LabelAlarmP2.BackColor = System.Drawing.Color.Transparent
        fMain.LabelEventP2.BackColor = System.Drawing.Color.Transparent
        fMain.LabelFault.BackColor = System.Drawing.Color.Transparent
        fMain.LabelRelay.BackColor = System.Drawing.Color.Transparent
        fMain.LabelTamper.BackColor = System.Drawing.Color.Transparent

        If spectral.Alarm1 Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Alarm1Color
            fMain.gphEqual.PlotBackgroundColor = Constants.Alarm1Color
            fMain.LabelAlarmP1.BackColor = Constants.Alarm1Color
        ElseIf spectral.Alarm2 Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Alarm2Color
            fMain.gphEqual.PlotBackgroundColor = Constants.Alarm2Color
            fMain.LabelAlarmP2.BackColor = Constants.Alarm2Color
        ElseIf spectral.Event1 Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Event1Color
            fMain.gphEqual.PlotBackgroundColor = Constants.Event1Color
            fMain.LabelEventP1.BackColor = Constants.Event1Color
        ElseIf spectral.Event2 Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Event2Color
            fMain.gphEqual.PlotBackgroundColor = Constants.Event2Color
            fMain.LabelEventP2.BackColor = Constants.Event2Color
        End If

        ' Fault, relay and tamper are shown independently of the alarm/event priority chain above,
        ' so they can light up alongside it.
        If spectral.Fault Then

            fMain.LabelFault.BackColor = Constants.FaultColor
        End If

        If spectral.SystemAlarmRelay Then

            fMain.LabelRelay.BackColor = System.Drawing.Color.Red
        End If

        If spectral.SystemTamper Then

            fMain.LabelTamper.BackColor = System.Drawing.Color.Red

        End If

        'Reduce the number of graph updates.
        If fMain.TabControlParameters.SelectedIndex = 1 Then

            'Redraw the graph
            fMain.GraphRealtime.YValues = FreqData
            ' Only the visible tab's graph is redrawn. The acoustic power queue also receives
            ' frames only while tab 1 is selected.
            fMain.GraphRealtime.Refresh()

            'Update the realtime acoustic power graph.
            RealtimeAcousticPowerData.Enqueue(spectral)
            RealtimeAcousticPowerData.UpdateDratalinYValues(fMain.m_RealtimeAcousticPowerGraph.YValues)
            fMain.m_RealtimeAcousticPowerGraph.Refresh()

            SetProgressBarValue(fMain.m_P1WindAmount, spectral.ExcessGain1)
            SetProgressBarValue(fMain.m_P2WindAmount, spectral.ExcessGain2)

        ElseIf fMain.TabControlParameters.SelectedIndex = 6 Then

            'Redraw the graph
            fMain.gphEqual.YValues = FreqData
            fMain.gphEqual.Refresh()
        End If

        If fMain.RecordRealtimeEvents = True Then
            fMain.KickWindowsSleepTimer()
        End If

        Call ProgressTick()

    End Sub

    ''' <summary>
    ''' The maximum grows to fit a larger value and never shrinks, so the bar keeps its largest
    ''' scale seen.
    ''' </summary>
    Private Sub SetProgressBarValue(ByVal progressBar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        If progressBar.Maximum < value Then
            progressBar.Maximum = value
        End If
        progressBar.Value = value
    End Sub

    ''' <summary>
    ''' When Param is set, the parameter file is written to the same file name as the saved data. A
    ''' nonzero hrResult is reported as an error.
    ''' </summary>
    Private Sub oSpec_SaveComplete(ByVal Filename As String, ByVal Param As Boolean, ByVal hrResult As Integer) Handles oSpec.SaveComplete
        On Error Resume Next
        If Param Then
            oParam.WriteBinFile(Filename)
        End If
        Application.UserAppDataRegistry.SetValue("FileHead", FileHead)
        If hrResult <> 0 Then
            Message("Save " & Filename & " Error ...")
        Else
            Message("Save " & Filename & " complete")
        End If

    End Sub

    ''' <summary>
    ''' Ref and Noise are passed ByVal, so scaling them changes only the local copies used below.
    ''' </summary>
    Private Sub oSpec_RawReady(ByVal vRaw As Object, ByVal Ref As Short, ByVal APD As Short, ByVal Noise As Short) Handles oSpec.RawReady
        On Error Resume Next
        Dim i, RawIdx As Integer
        Dim raw() As Integer = CType(vRaw, Integer())
        'Scale reflectometry to fullscale
        For i = 0 To oParam.NumZones - 1
            ' CInt rounds to the nearest whole number, so small raw values can scale to 0.
            raw(i) = CInt(raw(i) * YSCALE)
        Next i
        Ref = CShort(Ref * YSCALE)
        Noise = CShort(Noise * YSCALE)
        ' Zone i goes to plot column 2 * i and to CableRow(i + 1); CableRow(0) holds the
        ' reference. For example, zone index 2 lands in column 4 and CableRow(3).
        For i = 0 To oParam.NumZones - 1
            RawIdx = 2 * i
            RawData(0, RawIdx) = raw(i)
            'Only update cable peak if in cable peak mode
            If CablePeakMode Then
                ' Row 1 keeps the highest value seen so far, and the cable sheet shows that peak
                ' instead of the live reading.
                If raw(i) > RawData(1, RawIdx) Then
                    RawData(1, RawIdx) = raw(i)
                End If
                CableRow(i + 1).Item(1) = RawData(1, RawIdx)
            Else
                CableRow(i + 1).Item(1) = raw(i)
            End If
        Next i
        'Update Reflectometry and Noise cables
        For i = 0 To MAXZONES_POSSIBLE
            ' Rows 3 and 5 are filled across every column, so reference and noise draw as flat
            ' lines across the cable graph.
            RawData(3, i) = Ref
            RawData(5, i) = Noise
        Next i
        'Add to Cablesheet
        CableRow(0).Item(1) = Ref
        fMain.TextBoxCableAPD.Text = CStr(APD)
        fMain.GraphCable.YValues = RawData
        fMain.GraphCable.Refresh()
        fMain.RefreshRef(Noise)
        vRaw = Nothing
        ProgressTick()

    End Sub

    ''' <summary>
    ''' Copies 128 samples into row 0 and colours the indicators from the status word, using the
    ''' same bit layout and priority that StatusColor uses.
    ''' </summary>
    Private Sub oSpec_RawReflReady(ByVal vRaw As Object, ByVal Status As Integer) Handles oSpec.RawReflReady
        On Error Resume Next
        Dim i As Integer
        Dim Total As Double
        Dim raw(128) As Integer
        raw = CType(vRaw, Integer())
        Total = 0
        For i = 0 To 127
            RawReflData(0, i) = raw(i)
            Total = Total + raw(i)
        Next i
        fMain.GraphRealtime.PlotBackgroundColor = System.Drawing.Color.Black
        fMain.LabelAlarmP1.BackColor = System.Drawing.Color.Transparent
        fMain.LabelEventP1.BackColor = System.Drawing.Color.Transparent
        fMain.LabelAlarmP2.BackColor = System.Drawing.Color.Transparent
        fMain.LabelEventP2.BackColor = System.Drawing.Color.Transparent
        fMain.LabelFault.BackColor = System.Drawing.Color.Transparent
        fMain.LabelRelay.BackColor = System.Drawing.Color.Transparent
        fMain.LabelTamper.BackColor = System.Drawing.Color.Transparent
        If (Status And ALARM1) Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Alarm1Color
            fMain.LabelAlarmP1.BackColor = Constants.Alarm1Color
        ElseIf (Status And ALARM2) Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Alarm2Color
            fMain.LabelAlarmP2.BackColor = Constants.Alarm2Color
        ElseIf (Status And EVENT1) Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Event1Color
            fMain.LabelEventP1.BackColor = Constants.Event1Color
        ElseIf (Status And EVENT2) Then
            fMain.GraphRealtime.PlotBackgroundColor = Constants.Event2Color
            fMain.LabelEventP2.BackColor = Constants.Event2Color
        End If
        If (Status >> 8 And FAULT) Then
            fMain.LabelFault.BackColor = Constants.FaultColor
        End If
        If (Status >> 8 And RELAY) Then
            fMain.LabelRelay.BackColor = System.Drawing.Color.Red
        End If
        If (Status >> 8 And TAMPER) Then
            fMain.LabelTamper.BackColor = System.Drawing.Color.Red
        End If
        If Sound Then
            ' 15 covers EVENT1 to EVENT4, so only event bits sound the beep; alarm bits alone do
            ' not.
            If (Status And 15) Then
                Beep()
            End If
        End If
        fMain.GraphRealtime.YValues = RawReflData
        fMain.GraphRealtime.Refresh()
        vRaw = Nothing
        ProgressTick()
    End Sub

    ''' <summary>
    ''' The ByRef arguments hand the save details back to the spectral object: the sequence number,
    ''' the full path prefix DataDirectory\head, and the current zone.
    ''' </summary>
    Private Sub oSpec_OnSaveFile(ByRef FileHead As String, ByRef ZONE As Short, ByRef FileSeq As Short) Handles oSpec.OnSaveFile

        On Error Resume Next
        ' The prefix comes from the form's text box, not from the FileHead variable. The box then
        ' shows the sequence after the one just used.
        FileSeq = CShort(NextSeq(DataDirectory, fMain.TextBoxFileHead.Text))
        FileHead = DataDirectory + "\" & fMain.TextBoxFileHead.Text

        ZONE = CShort(fMain.CurrentZone)
        fMain.m_FileSeqTextBox.Text = (FileSeq + 1).ToString
    End Sub

    Private Sub oSpec_SaveEvent() Handles oSpec.SaveEvent
        On Error Resume Next
        Message("Event save in progress ...")
    End Sub

    ''' <summary>
    ''' Survives between calls to StatusReady and counts status frames. Masking with &amp;H7FFF
    ''' wraps it to 0 after 32767.
    ''' </summary>
    Private statusCount As Integer = 1

    ''' <summary>
    ''' Expects 25 zone status words. Each zone's label is coloured through StatusColor, and all
    ''' words are ORed so one test shows whether any zone reported anything.
    ''' </summary>
    Private Sub oSpec_StatusReady(ByVal vStatus As Object) Handles oSpec.StatusReady
        On Error Resume Next
        Dim i, statusall As Integer
        Dim statustxt As String
        Dim status() As Integer = New Integer(50) {}
        status = CType(vStatus, Integer())
        statusall = 0
        statustxt = ""
        For i = 0 To 24
            fMain.DemoLabelColor(i, StatusColor(CType(status(i), Short)))
            statusall = statusall Or status(i)
        Next i
        ' Sound is converted to -1 or 0 before And, so alarm is True only when Sound is on and
        ' some zone bit is set. Then -(-1) And 15 is 1, which beeps.
        Dim alarm As Boolean = Sound And statusall
        Dim intAlarm As Integer = alarm
        If (-intAlarm And APU_MAX_STR_LEN) Then
            Beep()
        End If

        ' The date is padded to 11 characters and the time to 9, so each date-time prefix is 20
        ' characters long.
        Dim SenseDate As String = DateString
        SenseDate = SenseDate.PadRight(11)
        Dim SenseTime As String = TimeString
        SenseTime = SenseTime.PadRight(9)

        statustxt = SenseDate & SenseTime

        'Count is used so that only every 128th zero status line is put into the file
        statusCount = statusCount + 1
        statusCount = statusCount And &H7FFF

        If fMain.DemoLog = True Then
            fMain.KickWindowsSleepTimer()
        End If

        'Write all non-zero status lines as well as every 128th zero status line
        If fMain.DemoLog = True And statusall > 0 Then
            Dim FFile As Integer
            Dim SenseText As String

            ' A frame with any status makes one line: the date and time, then 25 values each
            ' padded to 9 characters. A fresh date-time line follows it.
            FFile = FreeFile()
            SenseText = ""
            For i = 0 To 24
                SenseText = CStr(status(i))
                SenseText = SenseText.PadRight(9)
                statustxt = statustxt & SenseText
            Next


            FileOpen(FFile, fMain.TextBoxDemoLogFile.Text, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
            ' As a 1-based Seek position, LOF - 21 points at the first of the last 22 bytes. That
            ' is the length of one date-time line printed below (20 characters plus CR LF).
            Seek(FFile, LOF(FFile) - 21)
            PrintLine(FFile, statustxt)
            PrintLine(FFile, SenseDate & SenseTime)
            FileClose(FFile)
        ElseIf fMain.DemoLog = True And statusCount Mod 128 = 0 Then
            Dim FFile2 As Integer
            FFile2 = FreeFile()
            FileOpen(FFile2, fMain.TextBoxDemoLogFile.Text, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
            Seek(FFile2, LOF(FFile2) - 21)
            PrintLine(FFile2, SenseDate & SenseTime)
            FileClose(FFile2)
        End If
        vStatus = Nothing
        Call ProgressTick()
    End Sub

    ''' <summary>
    ''' Returns the lowest number from 0 to 999 that no matching file uses, checking both plain and
    ''' .txt files. For example, numbers 0, 1 and 3 in use give 2. It returns 0 both when 0 is free
    ''' and when all 1000 numbers are taken.
    ''' </summary>
    Public Function NextSeq(ByVal path As String, ByVal filehead As String) As Integer

        'This function accepts an explicit directory and filehead and returns the next
        'available, highest possible file sequence number.  The zonenumber in the 
        'filename is ignored.  If the next available sequence number is higher than
        '999 the function will return 0 as this represents all numbers being exhausted.

        Dim SliceVariable As Integer = 0
        Dim allfiles1() As String
        Dim allfiles2() As String
        Dim filters() As String

        ' A missing directory is created, so both listings below are empty rather than failing.
        If System.IO.Directory.Exists(path) = False Then
            My.Computer.FileSystem.CreateDirectory(path)
        End If

        'Get all full files in directory
        allfiles1 = System.IO.Directory.GetFiles(path, filehead & ".*.*.calbetor")

        ' For an empty listing the upper bound is -1, which declares an empty array.
        Dim fullupperbound As Integer = allfiles1.GetUpperBound(0)

        Dim arrayOfIntegers1(fullupperbound) As Integer

        Dim temp As String = ""

        'Find all sequence numbers of full files
        For Each temp In allfiles1
            filters = (temp.Substring(temp.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)).Split(CChar("."))
            ' The number is the third dot-separated field, the one just before "calbetor". Any
            ' name that splits differently leaves its slot at 0, which then counts as used. A
            ' field that is not a number makes CInt raise an error to the caller.
            If filters.Length = 4 Then
                'This is only setting array element to along with sequence number
                'so that the array element is the equivalent to the sequence number
                arrayOfIntegers1(System.Array.IndexOf(allfiles1, temp)) = CInt(filters(filters.GetUpperBound(0) - 1))
            End If
        Next

        'Get all preprocessed files in directory
        allfiles2 = System.IO.Directory.GetFiles(path, filehead & ".*.*.calbetor.txt")

        Dim ppupperbound As Integer = allfiles2.GetUpperBound(0)

        Dim arrayOfIntegers2(ppupperbound) As Integer
        'Find all sequence numbers of preprocessed files
        For Each temp In allfiles2
            filters = (temp.Substring(temp.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)).Split(CChar("."))
            ' The same third field is read here, because the ".txt" suffix adds one more part to
            ' the split.
            If filters.Length = 5 Then
                'This is only setting array element to along with sequence number
                'so that the array element is the equivalent to the sequence number
                arrayOfIntegers2(System.Array.IndexOf(allfiles2, temp)) = CInt(filters(filters.GetUpperBound(0) - 2))
            End If
        Next

        ' Lists the used numbers in any order, so each candidate is searched in both arrays in
        ' turn.
        For SliceVariable = 0 To 999
            'Both of these files do not exist in either array
            If (System.Array.IndexOf(arrayOfIntegers1, SliceVariable) < 0) AndAlso (System.Array.IndexOf(arrayOfIntegers2, SliceVariable) < 0) Then
                Return SliceVariable
            End If
        Next

        Return 0


    End Function

    ''' <summary>
    ''' The directory is everything up to and including the last separator in path. Candidates share
    ''' the text before the first dot of the file name.
    ''' </summary>
    Public Function NextAvailFile(ByVal path As String) As String
        On Error GoTo NextAvailError

        'This function accepts an explicit path and will return the next available calbetor file relative to it.
        'for example, if you pass it C:\path\file.001.001.calbetor, and it exists, it will return C:\path\file.002.001.calbetor
        'if that files exists, or C:\path\file.002.002.calbetor if it exists and C:\path\file.002.001.calbetor does not exist
        'and so on.  if no next available file exists it will return an empty string "".

        Dim NextAvailable As String = ""
        Dim dirpath() As String
        Dim filename As String
        Dim filenamenozone() As String
        Dim nameonly As String
        Dim location As Integer
        Dim dirname As String
        Dim fullpath() As String

        ' If path has no directory part, the last element is the whole string and dirname is
        ' empty.
        fullpath = Split(path, IO.Path.DirectorySeparatorChar)
        filename = fullpath(fullpath.GetUpperBound(0))
        filenamenozone = Split(filename, ".")
        nameonly = filenamenozone(0)

        location = (path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
        dirname = path.Remove(location, (path.Length - location))
        filename = nameonly & ".*.calbetor"

        dirpath = Directory.GetFiles(dirname, filename)
        Array.Sort(dirpath)

        For Each filename In dirpath
            If filename = path Then
                ' Neighbouring files are taken in name order, as sorted above. The
                ' match is an exact string compare, so path must be written the way GetFiles
                ' writes it. When path is the last file, index + 1 is out of range and the error
                ' jumps to the label, so "" is returned.
                NextAvailable = dirpath(System.Array.IndexOf(dirpath, filename) + 1)
            End If
        Next

NextAvailError:
        Return NextAvailable

    End Function

    ''' <summary>
    ''' Works like NextAvailFile but steps back one place in the sorted listing.
    ''' </summary>
    Public Function PreviousAvailFile(ByVal path As String) As String
        On Error GoTo PreviousAvailError

        'This function accepts an explicit path and will return the previous available calbetor file relative to it.
        'for example, if you pass it C:\path\file.002.001.calbetor, and it exists, it will return the file listed
        'before it, such as C:\path\file.001.001.calbetor.
        'if no previous available file exists it will return an empty string "".

        Dim PreviousAvailable As String = ""
        Dim dirpath() As String
        Dim filename As String
        Dim filenamenozone() As String
        Dim nameonly As String
        Dim location As Integer
        Dim dirname As String
        Dim fullpath() As String

        fullpath = Split(path, IO.Path.DirectorySeparatorChar)
        filename = fullpath(fullpath.GetUpperBound(0))
        filenamenozone = Split(filename, ".")
        nameonly = filenamenozone(0)

        location = (path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
        dirname = path.Remove(location, (path.Length - location))
        filename = nameonly & ".*.calbetor"

        dirpath = Directory.GetFiles(dirname, filename)
        Array.Sort(dirpath)

        For Each filename In dirpath
            If filename = path Then
                ' For the first file in the listing, index - 1 is out of range, so the error jumps
                ' to the label and "" is returned. A path not found in the listing also returns
                ' "".
                PreviousAvailable = dirpath(System.Array.IndexOf(dirpath, filename) - 1)
            End If
        Next

PreviousAvailError:
        Return PreviousAvailable

    End Function

#End Region

End Module
