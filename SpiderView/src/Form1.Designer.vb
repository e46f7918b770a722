Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TreeViewZone = New System.Windows.Forms.TreeView
        Me.ContextMenuHyperzone = New System.Windows.Forms.ContextMenu
        Me.TabControlParameters = New System.Windows.Forms.TabControl
        Me.TabPageAlarm = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ButtonAPURead = New System.Windows.Forms.Button
        Me.chsHelpPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_IconsImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonAPUWrite = New System.Windows.Forms.Button
        Me.ptxLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.m_CheckBox_XMLRelayCompatibilityMode = New System.Windows.Forms.CheckBox
        Me.m_RelaySettingsPanel = New System.Windows.Forms.Panel
        Me.m_RelayMaskTimeWarningPictureBox = New System.Windows.Forms.PictureBox
        Me.nudRelayHoldTime = New System.Windows.Forms.NumericUpDown
        Me.lblDefRelayHoldTime = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblDefRelayLatchTime = New System.Windows.Forms.Label
        Me.nudRelayLatchTime = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.TextBoxFirmware = New System.Windows.Forms.TextBox
        Me.TextBoxModel = New System.Windows.Forms.TextBox
        Me.TextBoxSerial = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.TextBoxMfgDate = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.NumericUpDownXMLRptInt = New System.Windows.Forms.NumericUpDown
        Me.TextBoxCalDate = New System.Windows.Forms.TextBox
        Me.LabelXMLReportInterval = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBoxConfig = New System.Windows.Forms.GroupBox
        Me.ButtonParameterSaveAll = New System.Windows.Forms.Button
        Me.ButtonParameterRestore = New System.Windows.Forms.Button
        Me.GroupBoxComm = New System.Windows.Forms.GroupBox
        Me.ComboBoxPort = New System.Windows.Forms.ComboBox
        Me.lblDef_XMLReportInter = New System.Windows.Forms.Label
        Me.GroupBoxParameterFile = New System.Windows.Forms.GroupBox
        Me.ButtonParameterSave = New System.Windows.Forms.Button
        Me.ButtonParameterOpen = New System.Windows.Forms.Button
        Me.m_CheckBox_Tamper = New System.Windows.Forms.CheckBox
        Me.TextBoxDeviceName = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBoxComment = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbtnNetwork = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.rbtnBuried = New System.Windows.Forms.RadioButton
        Me.rbtnFence = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxWindReject = New System.Windows.Forms.CheckBox
        Me.PanelSWAlarm1 = New System.Windows.Forms.Panel
        Me.lblDef_WReject = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.NumericUpDownRejectAlarm1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBoxProc1 = New System.Windows.Forms.GroupBox
        Me.PanelAlarm1P1 = New System.Windows.Forms.Panel
        Me.Label69 = New System.Windows.Forms.Label
        Me.lblDefP1_EvtMsk = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.lblDefP1_EvtWin = New System.Windows.Forms.Label
        Me.lblDefP1_EvtCnt = New System.Windows.Forms.Label
        Me.lblDefP1_Tol = New System.Windows.Forms.Label
        Me.lblDefP1_D = New System.Windows.Forms.Label
        Me.lblDefP1_HF = New System.Windows.Forms.Label
        Me.lblDefP1_LF = New System.Windows.Forms.Label
        Me.lblDefP1_Sig = New System.Windows.Forms.Label
        Me.NumericUpDownEventMskAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownEventWinAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownEventCntAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownToleranceAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownDurationAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownHiFreqAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownLoFreqAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownSignalAlarm1P1 = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBoxAlarm1P1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblDefPrefilterPerc = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.nudPreFilterLvl = New System.Windows.Forms.NumericUpDown
        Me.GroupBoxProc2 = New System.Windows.Forms.GroupBox
        Me.PanelAlarm1P2 = New System.Windows.Forms.Panel
        Me.Label74 = New System.Windows.Forms.Label
        Me.lblDefP2_EvtMsk = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.lblDefP2_EvtWin = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.lblDefP2_EvtCnt = New System.Windows.Forms.Label
        Me.lblDefP2_Tol = New System.Windows.Forms.Label
        Me.lblDefP2_D = New System.Windows.Forms.Label
        Me.lblDefP2_HF = New System.Windows.Forms.Label
        Me.lblDefP2_LF = New System.Windows.Forms.Label
        Me.lblDefP2_Sig = New System.Windows.Forms.Label
        Me.NumericUpDownEventMskAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownEventWinAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownEventCntAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownToleranceAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownDurationAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownHiFreqAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownLoFreqAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownSignalAlarm1P2 = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.CheckBoxAlarm1P2 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.NumericUpDownGain = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownSens = New System.Windows.Forms.NumericUpDown
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.lblDef_Gain = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.lblDef_Sens = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.lblConnectionStatus = New System.Windows.Forms.Label
        Me.TabPageRealtime = New System.Windows.Forms.TabPage
        Me.m_WindGroupBox = New System.Windows.Forms.GroupBox
        Me.m_P2WindAmount = New System.Windows.Forms.ProgressBar
        Me.m_P1WindAmount = New System.Windows.Forms.ProgressBar
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.m_RealtimeTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Me.GraphRealtime = New Dratalin.GI.Graph
        Me.m_RealtimeAcousticPowerGraph = New Dratalin.GI.Graph
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.LabelTamper = New System.Windows.Forms.Label
        Me.LabelRelay = New System.Windows.Forms.Label
        Me.LabelFault = New System.Windows.Forms.Label
        Me.GroupBoxFile = New System.Windows.Forms.GroupBox
        Me.m_RealtimeRecordBrowseButton = New System.Windows.Forms.Button
        Me.m_FileSeqTextBox = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxRealtimeDir = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TextBoxFileHead = New System.Windows.Forms.TextBox
        Me.GroupBoxManualRecord = New System.Windows.Forms.GroupBox
        Me.ButtonManualRecord = New System.Windows.Forms.Button
        Me.PanelRealtime = New System.Windows.Forms.Panel
        Me.RadioButtonTime = New System.Windows.Forms.RadioButton
        Me.RadioButtonSpectral = New System.Windows.Forms.RadioButton
        Me.GroupBoxAlert = New System.Windows.Forms.GroupBox
        Me.lblP2EventKey = New System.Windows.Forms.Label
        Me.lblP2AlarmKey = New System.Windows.Forms.Label
        Me.lblP1EventKey = New System.Windows.Forms.Label
        Me.lblP1AlarmKey = New System.Windows.Forms.Label
        Me.LabelEventP2 = New System.Windows.Forms.Label
        Me.LabelAlarmP2 = New System.Windows.Forms.Label
        Me.LabelEventP1 = New System.Windows.Forms.Label
        Me.LabelAlarmP1 = New System.Windows.Forms.Label
        Me.GroupBoxEventRecord = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.CheckBoxAlarm2 = New System.Windows.Forms.CheckBox
        Me.CheckBoxEvent2 = New System.Windows.Forms.CheckBox
        Me.CheckBoxAlarm1 = New System.Windows.Forms.CheckBox
        Me.CheckBoxEvent1 = New System.Windows.Forms.CheckBox
        Me.TabPageReplay = New System.Windows.Forms.TabPage
        Me.GraphReplayTime = New Dratalin.GI.Graph
        Me.GraphReplayFreq = New Dratalin.GI.Graph
        Me.GroupBoxReplayFile = New System.Windows.Forms.GroupBox
        Me.TextBoxReplayDate = New System.Windows.Forms.TextBox
        Me.ButtonReplayNext = New System.Windows.Forms.Button
        Me.ButtonReplayPrev = New System.Windows.Forms.Button
        Me.TextBoxReplayFilename = New System.Windows.Forms.TextBox
        Me.ButtonReplayOpen = New System.Windows.Forms.Button
        Me.TabPageModel = New System.Windows.Forms.TabPage
        Me.GroupBoxModel = New System.Windows.Forms.GroupBox
        Me.NumericUpDownModelGain = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.CheckBoxModelModel = New System.Windows.Forms.CheckBox
        Me.CheckBoxModelAPU = New System.Windows.Forms.CheckBox
        Me.LabelModelModel = New System.Windows.Forms.Label
        Me.LabelModelAPU = New System.Windows.Forms.Label
        Me.TabControlModelProc = New System.Windows.Forms.TabControl
        Me.TabPageModelProc1 = New System.Windows.Forms.TabPage
        Me.NumericUpDownModelP1EventWin = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP1EventCnt = New System.Windows.Forms.NumericUpDown
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.NumericUpDownModelP1EventMask = New System.Windows.Forms.NumericUpDown
        Me.Label54 = New System.Windows.Forms.Label
        Me.NumericUpDownModelP1Tolerance = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP1Duration = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP1HiFreq = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP1LoFreq = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP1Signal = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.TabPageModelProc2 = New System.Windows.Forms.TabPage
        Me.NumericUpDownModelP2EventWin = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP2EventCnt = New System.Windows.Forms.NumericUpDown
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.NumericUpDownModelP2EventMask = New System.Windows.Forms.NumericUpDown
        Me.Label57 = New System.Windows.Forms.Label
        Me.NumericUpDownModelP2Tolerance = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP2Duration = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP2HiFreq = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP2LoFreq = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownModelP2Signal = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.GroupBoxModelFile = New System.Windows.Forms.GroupBox
        Me.CheckBoxModelParams = New System.Windows.Forms.CheckBox
        Me.TextBoxModelDate = New System.Windows.Forms.TextBox
        Me.ButtonModelNext = New System.Windows.Forms.Button
        Me.ButtonModelPrevious = New System.Windows.Forms.Button
        Me.TextBoxModelFilename = New System.Windows.Forms.TextBox
        Me.ButtonModelOpen = New System.Windows.Forms.Button
        Me.GraphModel = New Dratalin.GI.Graph
        Me.TabPageDemo = New System.Windows.Forms.TabPage
        Me.GroupBoxLog = New System.Windows.Forms.GroupBox
        Me.TextBoxDemoLogFile = New System.Windows.Forms.TextBox
        Me.CheckBoxDemoLog = New System.Windows.Forms.CheckBox
        Me.GroupBoxLegend = New System.Windows.Forms.GroupBox
        Me.m_AlarmStatusLegendP2AlarmLabel = New System.Windows.Forms.Label
        Me.m_AlarmStatusLegendP2EventLabel = New System.Windows.Forms.Label
        Me.m_AlarmStatusLegendFaultLabel = New System.Windows.Forms.Label
        Me.m_AlarmStatusLegendP1AlarmLabel = New System.Windows.Forms.Label
        Me.m_AlarmStatusLegendP1EventLabel = New System.Windows.Forms.Label
        Me.LabelDemo10 = New System.Windows.Forms.Label
        Me.LabelDemo20 = New System.Windows.Forms.Label
        Me.LabelDemo25 = New System.Windows.Forms.Label
        Me.LabelDemo24 = New System.Windows.Forms.Label
        Me.LabelDemo23 = New System.Windows.Forms.Label
        Me.LabelDemo22 = New System.Windows.Forms.Label
        Me.LabelDemo21 = New System.Windows.Forms.Label
        Me.LabelDemo9 = New System.Windows.Forms.Label
        Me.LabelDemo8 = New System.Windows.Forms.Label
        Me.LabelDemo7 = New System.Windows.Forms.Label
        Me.LabelDemo6 = New System.Windows.Forms.Label
        Me.LabelDemo5 = New System.Windows.Forms.Label
        Me.LabelDemo4 = New System.Windows.Forms.Label
        Me.LabelDemo3 = New System.Windows.Forms.Label
        Me.LabelDemo2 = New System.Windows.Forms.Label
        Me.LabelDemo1 = New System.Windows.Forms.Label
        Me.LabelDemo19 = New System.Windows.Forms.Label
        Me.LabelDemo18 = New System.Windows.Forms.Label
        Me.LabelDemo17 = New System.Windows.Forms.Label
        Me.LabelDemo16 = New System.Windows.Forms.Label
        Me.LabelDemo15 = New System.Windows.Forms.Label
        Me.LabelDemo14 = New System.Windows.Forms.Label
        Me.LabelDemo13 = New System.Windows.Forms.Label
        Me.LabelDemo12 = New System.Windows.Forms.Label
        Me.LabelDemo11 = New System.Windows.Forms.Label
        Me.TabPageCable = New System.Windows.Forms.TabPage
        Me.GroupBoxSetRefLvl = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.ButtonWriteRefLvl = New System.Windows.Forms.Button
        Me.NumericUpDownRefLvl = New System.Windows.Forms.NumericUpDown
        Me.CheckBoxShowPeaks = New System.Windows.Forms.CheckBox
        Me.DataGridCable = New System.Windows.Forms.DataGrid
        Me.lblZoneRdg = New System.Windows.Forms.Label
        Me.LabelCableCurrent = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBoxCableGraph = New System.Windows.Forms.GroupBox
        Me.ButtonCableUpdate = New System.Windows.Forms.Button
        Me.ButtonCableClear = New System.Windows.Forms.Button
        Me.GroupBoxCable = New System.Windows.Forms.GroupBox
        Me.ButtonCableSave = New System.Windows.Forms.Button
        Me.ButtonCableOpen = New System.Windows.Forms.Button
        Me.GroupBoxDetector = New System.Windows.Forms.GroupBox
        Me.TextBoxCableAPD = New System.Windows.Forms.TextBox
        Me.GraphCable = New Dratalin.GI.Graph
        Me.tapEqualizer = New System.Windows.Forms.TabPage
        Me.btnSaveEqual = New System.Windows.Forms.Button
        Me.btnPathEqual = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.tbxPathEqual = New System.Windows.Forms.TextBox
        Me.gphEqual = New Dratalin.GI.Graph
        Me.gbxSliders = New System.Windows.Forms.GroupBox
        Me.cmsFilter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mniTo0 = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadSettingsFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSettingToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyToAllHyperzonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.btnEqualRead = New System.Windows.Forms.Button
        Me.AvFader31 = New AVFader.AVFader
        Me.AvFader32 = New AVFader.AVFader
        Me.AvFader33 = New AVFader.AVFader
        Me.AvFader34 = New AVFader.AVFader
        Me.AvFader35 = New AVFader.AVFader
        Me.AvFader36 = New AVFader.AVFader
        Me.AvFader37 = New AVFader.AVFader
        Me.AvFader38 = New AVFader.AVFader
        Me.AvFader39 = New AVFader.AVFader
        Me.AvFader40 = New AVFader.AVFader
        Me.AvFader41 = New AVFader.AVFader
        Me.AvFader42 = New AVFader.AVFader
        Me.AvFader43 = New AVFader.AVFader
        Me.AvFader44 = New AVFader.AVFader
        Me.AvFader45 = New AVFader.AVFader
        Me.AvFader46 = New AVFader.AVFader
        Me.AvFader47 = New AVFader.AVFader
        Me.AvFader48 = New AVFader.AVFader
        Me.AvFader49 = New AVFader.AVFader
        Me.AvFader50 = New AVFader.AVFader
        Me.AvFader51 = New AVFader.AVFader
        Me.AvFader52 = New AVFader.AVFader
        Me.AvFader53 = New AVFader.AVFader
        Me.AvFader54 = New AVFader.AVFader
        Me.AvFader55 = New AVFader.AVFader
        Me.AvFader56 = New AVFader.AVFader
        Me.AvFader57 = New AVFader.AVFader
        Me.AvFader58 = New AVFader.AVFader
        Me.AvFader59 = New AVFader.AVFader
        Me.AvFader60 = New AVFader.AVFader
        Me.btnEqualApply = New System.Windows.Forms.Button
        Me.lblEqualFreq = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.lblEqualVal = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.AvFader12 = New AVFader.AVFader
        Me.AvFader1 = New AVFader.AVFader
        Me.AvFader2 = New AVFader.AVFader
        Me.AvFader27 = New AVFader.AVFader
        Me.AvFader8 = New AVFader.AVFader
        Me.AvFader28 = New AVFader.AVFader
        Me.AvFader7 = New AVFader.AVFader
        Me.AvFader29 = New AVFader.AVFader
        Me.AvFader6 = New AVFader.AVFader
        Me.AvFader30 = New AVFader.AVFader
        Me.AvFader5 = New AVFader.AVFader
        Me.AvFader4 = New AVFader.AVFader
        Me.AvFader3 = New AVFader.AVFader
        Me.AvFader26 = New AVFader.AVFader
        Me.AvFader9 = New AVFader.AVFader
        Me.AvFader25 = New AVFader.AVFader
        Me.AvFader10 = New AVFader.AVFader
        Me.AvFader19 = New AVFader.AVFader
        Me.AvFader16 = New AVFader.AVFader
        Me.AvFader20 = New AVFader.AVFader
        Me.AvFader15 = New AVFader.AVFader
        Me.AvFader21 = New AVFader.AVFader
        Me.AvFader14 = New AVFader.AVFader
        Me.AvFader22 = New AVFader.AVFader
        Me.AvFader13 = New AVFader.AVFader
        Me.AvFader23 = New AVFader.AVFader
        Me.AvFader11 = New AVFader.AVFader
        Me.AvFader24 = New AVFader.AVFader
        Me.AvFader17 = New AVFader.AVFader
        Me.AvFader18 = New AVFader.AVFader
        Me.LabelMessage = New System.Windows.Forms.Label
        Me.ProgressBarActivity = New System.Windows.Forms.ProgressBar
        Me.ContextMenuZone = New System.Windows.Forms.ContextMenu
        Me.hprHelpProvider = New System.Windows.Forms.HelpProvider
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestoreSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ttpBalloon = New System.Windows.Forms.ToolTip(Me.components)
        Me.imlLogo = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.TMR_WriteNotify = New System.Windows.Forms.Timer(Me.components)
        Me.VertMarkerReplayFreqLeft = New SpiderView.VertMarker
        Me.VertMarkerReplayFreqRight = New SpiderView.VertMarker
        Me.VertMarkerReplayTimeLeft = New SpiderView.VertMarker
        Me.VertMarkerReplayTimeRight = New SpiderView.VertMarker
        Me.TabControlParameters.SuspendLayout()
        Me.TabPageAlarm.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.chsHelpPopup.SuspendLayout()
        CType(Me.ptxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.m_RelaySettingsPanel.SuspendLayout()
        CType(Me.m_RelayMaskTimeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRelayHoldTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRelayLatchTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownXMLRptInt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConfig.SuspendLayout()
        Me.GroupBoxComm.SuspendLayout()
        Me.GroupBoxParameterFile.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelSWAlarm1.SuspendLayout()
        CType(Me.NumericUpDownRejectAlarm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxProc1.SuspendLayout()
        Me.PanelAlarm1P1.SuspendLayout()
        CType(Me.NumericUpDownEventMskAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownEventWinAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownEventCntAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownToleranceAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownDurationAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHiFreqAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownLoFreqAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSignalAlarm1P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudPreFilterLvl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxProc2.SuspendLayout()
        Me.PanelAlarm1P2.SuspendLayout()
        CType(Me.NumericUpDownEventMskAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownEventWinAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownEventCntAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownToleranceAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownDurationAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHiFreqAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownLoFreqAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSignalAlarm1P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRealtime.SuspendLayout()
        Me.m_WindGroupBox.SuspendLayout()
        Me.m_RealtimeTableLayoutPanel.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBoxFile.SuspendLayout()
        Me.GroupBoxManualRecord.SuspendLayout()
        Me.PanelRealtime.SuspendLayout()
        Me.GroupBoxAlert.SuspendLayout()
        Me.GroupBoxEventRecord.SuspendLayout()
        Me.TabPageReplay.SuspendLayout()
        Me.GroupBoxReplayFile.SuspendLayout()
        Me.TabPageModel.SuspendLayout()
        Me.GroupBoxModel.SuspendLayout()
        CType(Me.NumericUpDownModelGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlModelProc.SuspendLayout()
        Me.TabPageModelProc1.SuspendLayout()
        CType(Me.NumericUpDownModelP1EventWin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1EventCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1EventMask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1Tolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1Duration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1HiFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1LoFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP1Signal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageModelProc2.SuspendLayout()
        CType(Me.NumericUpDownModelP2EventWin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2EventCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2EventMask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2Tolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2Duration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2HiFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2LoFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownModelP2Signal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxModelFile.SuspendLayout()
        Me.TabPageDemo.SuspendLayout()
        Me.GroupBoxLog.SuspendLayout()
        Me.GroupBoxLegend.SuspendLayout()
        Me.TabPageCable.SuspendLayout()
        Me.GroupBoxSetRefLvl.SuspendLayout()
        CType(Me.NumericUpDownRefLvl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridCable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCableGraph.SuspendLayout()
        Me.GroupBoxCable.SuspendLayout()
        Me.GroupBoxDetector.SuspendLayout()
        Me.tapEqualizer.SuspendLayout()
        Me.gbxSliders.SuspendLayout()
        Me.cmsFilter.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeViewZone
        '
        Me.TreeViewZone.AllowDrop = True
        Me.TreeViewZone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeViewZone.ContextMenu = Me.ContextMenuHyperzone
        Me.TreeViewZone.Location = New System.Drawing.Point(0, 27)
        Me.TreeViewZone.Name = "TreeViewZone"
        Me.TreeViewZone.Size = New System.Drawing.Size(181, 642)
        Me.TreeViewZone.TabIndex = 1
        '
        'TabControlParameters
        '
        Me.TabControlParameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlParameters.Controls.Add(Me.TabPageAlarm)
        Me.TabControlParameters.Controls.Add(Me.TabPageRealtime)
        Me.TabControlParameters.Controls.Add(Me.TabPageReplay)
        Me.TabControlParameters.Controls.Add(Me.TabPageModel)
        Me.TabControlParameters.Controls.Add(Me.TabPageDemo)
        Me.TabControlParameters.Controls.Add(Me.TabPageCable)
        Me.TabControlParameters.Controls.Add(Me.tapEqualizer)
        Me.hprHelpProvider.SetHelpKeyword(Me.TabControlParameters, "")
        Me.TabControlParameters.Location = New System.Drawing.Point(183, 27)
        Me.TabControlParameters.Name = "TabControlParameters"
        Me.TabControlParameters.SelectedIndex = 0
        Me.hprHelpProvider.SetShowHelp(Me.TabControlParameters, False)
        Me.TabControlParameters.Size = New System.Drawing.Size(831, 643)
        Me.TabControlParameters.TabIndex = 2
        '
        'TabPageAlarm
        '
        Me.TabPageAlarm.Controls.Add(Me.GroupBox5)
        Me.TabPageAlarm.Controls.Add(Me.ptxLogo)
        Me.TabPageAlarm.Controls.Add(Me.GroupBox4)
        Me.TabPageAlarm.Controls.Add(Me.GroupBox3)
        Me.TabPageAlarm.Controls.Add(Me.TextBox1)
        Me.TabPageAlarm.Controls.Add(Me.lblConnectionStatus)
        Me.TabPageAlarm.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAlarm.Name = "TabPageAlarm"
        Me.TabPageAlarm.Size = New System.Drawing.Size(823, 617)
        Me.TabPageAlarm.TabIndex = 1
        Me.TabPageAlarm.Text = "APU Parameters"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ButtonAPURead)
        Me.GroupBox5.Controls.Add(Me.ButtonAPUWrite)
        Me.GroupBox5.Location = New System.Drawing.Point(321, 172)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(345, 77)
        Me.GroupBox5.TabIndex = 102
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "APU Parameter Control"
        '
        'ButtonAPURead
        '
        Me.ButtonAPURead.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonAPURead, "html\hs1032.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonAPURead, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonAPURead.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAPURead.ImageKey = "EnvelopeOpen.gif"
        Me.ButtonAPURead.ImageList = Me.m_IconsImageList
        Me.ButtonAPURead.Location = New System.Drawing.Point(53, 25)
        Me.ButtonAPURead.Name = "ButtonAPURead"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonAPURead, True)
        Me.ButtonAPURead.Size = New System.Drawing.Size(89, 36)
        Me.ButtonAPURead.TabIndex = 41
        Me.ButtonAPURead.Text = "Read  "
        Me.ButtonAPURead.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.ButtonAPURead, "Read the current Proc1 and Proc2 settings from the APU for selected hyperzone." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'chsHelpPopup
        '
        Me.chsHelpPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem2})
        Me.chsHelpPopup.Name = "chsHelpPopup"
        Me.chsHelpPopup.Size = New System.Drawing.Size(100, 26)
        '
        'HelpToolStripMenuItem2
        '
        Me.HelpToolStripMenuItem2.Name = "HelpToolStripMenuItem2"
        Me.HelpToolStripMenuItem2.Size = New System.Drawing.Size(99, 22)
        Me.HelpToolStripMenuItem2.Text = "&Help"
        '
        'm_IconsImageList
        '
        Me.m_IconsImageList.ImageStream = CType(resources.GetObject("m_IconsImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.m_IconsImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.m_IconsImageList.Images.SetKeyName(0, "Delete.gif")
        Me.m_IconsImageList.Images.SetKeyName(1, "Draw.gif")
        Me.m_IconsImageList.Images.SetKeyName(2, "EnvelopeOpen.gif")
        Me.m_IconsImageList.Images.SetKeyName(3, "InsInst.gif")
        Me.m_IconsImageList.Images.SetKeyName(4, "InsInst.gif")
        Me.m_IconsImageList.Images.SetKeyName(5, "Hammer.gif")
        Me.m_IconsImageList.Images.SetKeyName(6, "RowSearch.gif")
        Me.m_IconsImageList.Images.SetKeyName(7, "dark_red_triangle.gif")
        Me.m_IconsImageList.Images.SetKeyName(8, "dark_yellow_triangle.gif")
        '
        'ButtonAPUWrite
        '
        Me.ButtonAPUWrite.ContextMenuStrip = Me.chsHelpPopup
        Me.ButtonAPUWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAPUWrite.ForeColor = System.Drawing.Color.Black
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonAPUWrite, "html\hs1035.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonAPUWrite, System.Windows.Forms.HelpNavigator.TopicId)
        Me.hprHelpProvider.SetHelpString(Me.ButtonAPUWrite, "")
        Me.ButtonAPUWrite.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAPUWrite.ImageKey = "Draw.gif"
        Me.ButtonAPUWrite.ImageList = Me.m_IconsImageList
        Me.ButtonAPUWrite.Location = New System.Drawing.Point(204, 25)
        Me.ButtonAPUWrite.Name = "ButtonAPUWrite"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonAPUWrite, True)
        Me.ButtonAPUWrite.Size = New System.Drawing.Size(89, 36)
        Me.ButtonAPUWrite.TabIndex = 42
        Me.ButtonAPUWrite.Text = "Write  "
        Me.ButtonAPUWrite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.ButtonAPUWrite, "Write the current Proc1 and Proc2 settings to the APU for selected hyperzone." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ptxLogo
        '
        Me.ptxLogo.BackColor = System.Drawing.SystemColors.Control
        Me.ptxLogo.Location = New System.Drawing.Point(386, 47)
        Me.ptxLogo.Name = "ptxLogo"
        Me.ptxLogo.Size = New System.Drawing.Size(240, 48)
        Me.ptxLogo.TabIndex = 101
        Me.ptxLogo.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.m_CheckBox_XMLRelayCompatibilityMode)
        Me.GroupBox4.Controls.Add(Me.m_RelaySettingsPanel)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label83)
        Me.GroupBox4.Controls.Add(Me.TextBoxFirmware)
        Me.GroupBox4.Controls.Add(Me.TextBoxModel)
        Me.GroupBox4.Controls.Add(Me.TextBoxSerial)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label98)
        Me.GroupBox4.Controls.Add(Me.TextBoxMfgDate)
        Me.GroupBox4.Controls.Add(Me.Label99)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownXMLRptInt)
        Me.GroupBox4.Controls.Add(Me.TextBoxCalDate)
        Me.GroupBox4.Controls.Add(Me.LabelXMLReportInterval)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.GroupBoxConfig)
        Me.GroupBox4.Controls.Add(Me.GroupBoxComm)
        Me.GroupBox4.Controls.Add(Me.lblDef_XMLReportInter)
        Me.GroupBox4.Controls.Add(Me.GroupBoxParameterFile)
        Me.GroupBox4.Controls.Add(Me.m_CheckBox_Tamper)
        Me.GroupBox4.Controls.Add(Me.TextBoxDeviceName)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.TextBoxComment)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(310, 301)
        Me.GroupBox4.TabIndex = 97
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "APU Parameters"
        '
        'm_CheckBox_XMLRelayCompatibilityMode
        '
        Me.m_CheckBox_XMLRelayCompatibilityMode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.hprHelpProvider.SetHelpKeyword(Me.m_CheckBox_XMLRelayCompatibilityMode, "")
        Me.hprHelpProvider.SetHelpNavigator(Me.m_CheckBox_XMLRelayCompatibilityMode, System.Windows.Forms.HelpNavigator.Index)
        Me.m_CheckBox_XMLRelayCompatibilityMode.Location = New System.Drawing.Point(17, 274)
        Me.m_CheckBox_XMLRelayCompatibilityMode.Name = "m_CheckBox_XMLRelayCompatibilityMode"
        Me.hprHelpProvider.SetShowHelp(Me.m_CheckBox_XMLRelayCompatibilityMode, True)
        Me.m_CheckBox_XMLRelayCompatibilityMode.Size = New System.Drawing.Size(258, 18)
        Me.m_CheckBox_XMLRelayCompatibilityMode.TabIndex = 104
        Me.m_CheckBox_XMLRelayCompatibilityMode.Text = "XML Relay Compatibility Mode           OFF"
        Me.m_CheckBox_XMLRelayCompatibilityMode.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.m_CheckBox_XMLRelayCompatibilityMode, "Makes XML behavior more closely match relay behavior.")
        Me.m_CheckBox_XMLRelayCompatibilityMode.Visible = False
        '
        'm_RelaySettingsPanel
        '
        Me.m_RelaySettingsPanel.Controls.Add(Me.m_RelayMaskTimeWarningPictureBox)
        Me.m_RelaySettingsPanel.Controls.Add(Me.nudRelayHoldTime)
        Me.m_RelaySettingsPanel.Controls.Add(Me.lblDefRelayHoldTime)
        Me.m_RelaySettingsPanel.Controls.Add(Me.Label36)
        Me.m_RelaySettingsPanel.Controls.Add(Me.Label33)
        Me.m_RelaySettingsPanel.Controls.Add(Me.lblDefRelayLatchTime)
        Me.m_RelaySettingsPanel.Controls.Add(Me.nudRelayLatchTime)
        Me.m_RelaySettingsPanel.Location = New System.Drawing.Point(3, 221)
        Me.m_RelaySettingsPanel.Name = "m_RelaySettingsPanel"
        Me.m_RelaySettingsPanel.Size = New System.Drawing.Size(301, 50)
        Me.m_RelaySettingsPanel.TabIndex = 103
        '
        'm_RelayMaskTimeWarningPictureBox
        '
        Me.m_RelayMaskTimeWarningPictureBox.Image = CType(resources.GetObject("m_RelayMaskTimeWarningPictureBox.Image"), System.Drawing.Image)
        Me.m_RelayMaskTimeWarningPictureBox.Location = New System.Drawing.Point(221, 30)
        Me.m_RelayMaskTimeWarningPictureBox.Name = "m_RelayMaskTimeWarningPictureBox"
        Me.m_RelayMaskTimeWarningPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.m_RelayMaskTimeWarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.m_RelayMaskTimeWarningPictureBox.TabIndex = 103
        Me.m_RelayMaskTimeWarningPictureBox.TabStop = False
        Me.ToolTip.SetToolTip(Me.m_RelayMaskTimeWarningPictureBox, resources.GetString("m_RelayMaskTimeWarningPictureBox.ToolTip"))
        '
        'nudRelayHoldTime
        '
        Me.nudRelayHoldTime.DecimalPlaces = 1
        Me.nudRelayHoldTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRelayHoldTime.Location = New System.Drawing.Point(246, 26)
        Me.nudRelayHoldTime.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudRelayHoldTime.Name = "nudRelayHoldTime"
        Me.nudRelayHoldTime.Size = New System.Drawing.Size(46, 20)
        Me.nudRelayHoldTime.TabIndex = 102
        '
        'lblDefRelayHoldTime
        '
        Me.lblDefRelayHoldTime.AutoSize = True
        Me.lblDefRelayHoldTime.Location = New System.Drawing.Point(193, 30)
        Me.lblDefRelayHoldTime.Name = "lblDefRelayHoldTime"
        Me.lblDefRelayHoldTime.Size = New System.Drawing.Size(22, 13)
        Me.lblDefRelayHoldTime.TabIndex = 101
        Me.lblDefRelayHoldTime.Text = "0.0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(15, 30)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(127, 13)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "Relay Mask Time (0-30 s)"
        Me.ToolTip.SetToolTip(Me.Label36, resources.GetString("Label36.ToolTip"))
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(15, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(137, 13)
        Me.Label33.TabIndex = 87
        Me.Label33.Text = "Relay Latch Time (0.5-30 s)"
        Me.ToolTip.SetToolTip(Me.Label33, "The amount of time a relay output will be held in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "its change state. This parameter is provided to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "support integration with dry contact inputs requiring" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "longer activation " & _
                "time.")
        '
        'lblDefRelayLatchTime
        '
        Me.lblDefRelayLatchTime.Location = New System.Drawing.Point(189, 4)
        Me.lblDefRelayLatchTime.Name = "lblDefRelayLatchTime"
        Me.lblDefRelayLatchTime.Size = New System.Drawing.Size(26, 20)
        Me.lblDefRelayLatchTime.TabIndex = 96
        Me.lblDefRelayLatchTime.Text = "1.5"
        Me.lblDefRelayLatchTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudRelayLatchTime
        '
        Me.nudRelayLatchTime.DecimalPlaces = 1
        Me.nudRelayLatchTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRelayLatchTime.Location = New System.Drawing.Point(246, 4)
        Me.nudRelayLatchTime.Maximum = New Decimal(New Integer() {300, 0, 0, 65536})
        Me.nudRelayLatchTime.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudRelayLatchTime.Name = "nudRelayLatchTime"
        Me.nudRelayLatchTime.Size = New System.Drawing.Size(46, 20)
        Me.nudRelayLatchTime.TabIndex = 88
        Me.nudRelayLatchTime.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 20)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Model"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 20)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Firmware"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 20)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Serial Number"
        '
        'Label83
        '
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(182, 164)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(48, 15)
        Me.Label83.TabIndex = 99
        Me.Label83.Text = "Default"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxFirmware
        '
        Me.TextBoxFirmware.Location = New System.Drawing.Point(141, 140)
        Me.TextBoxFirmware.Name = "TextBoxFirmware"
        Me.TextBoxFirmware.ReadOnly = True
        Me.TextBoxFirmware.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxFirmware.TabIndex = 23
        '
        'TextBoxModel
        '
        Me.TextBoxModel.Location = New System.Drawing.Point(141, 120)
        Me.TextBoxModel.Name = "TextBoxModel"
        Me.TextBoxModel.ReadOnly = True
        Me.TextBoxModel.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxModel.TabIndex = 21
        '
        'TextBoxSerial
        '
        Me.TextBoxSerial.Location = New System.Drawing.Point(141, 60)
        Me.TextBoxSerial.MaxLength = 15
        Me.TextBoxSerial.Name = "TextBoxSerial"
        Me.TextBoxSerial.ReadOnly = True
        Me.TextBoxSerial.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxSerial.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 20)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Manufacturing Date"
        '
        'Label98
        '
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(251, 164)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(40, 15)
        Me.Label98.TabIndex = 98
        Me.Label98.Text = "Value"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxMfgDate
        '
        Me.TextBoxMfgDate.Location = New System.Drawing.Point(141, 80)
        Me.TextBoxMfgDate.MaxLength = 15
        Me.TextBoxMfgDate.Name = "TextBoxMfgDate"
        Me.TextBoxMfgDate.ReadOnly = True
        Me.TextBoxMfgDate.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxMfgDate.TabIndex = 19
        '
        'Label99
        '
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(14, 164)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(64, 15)
        Me.Label99.TabIndex = 97
        Me.Label99.Text = "Parameter"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownXMLRptInt
        '
        Me.NumericUpDownXMLRptInt.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownXMLRptInt.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownXMLRptInt, "html\hs1015.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownXMLRptInt, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownXMLRptInt.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownXMLRptInt.Location = New System.Drawing.Point(249, 184)
        Me.NumericUpDownXMLRptInt.Maximum = New Decimal(New Integer() {600, 0, 0, 65536})
        Me.NumericUpDownXMLRptInt.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownXMLRptInt.Name = "NumericUpDownXMLRptInt"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownXMLRptInt, True)
        Me.NumericUpDownXMLRptInt.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownXMLRptInt.TabIndex = 88
        Me.NumericUpDownXMLRptInt.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'TextBoxCalDate
        '
        Me.TextBoxCalDate.Location = New System.Drawing.Point(141, 100)
        Me.TextBoxCalDate.MaxLength = 15
        Me.TextBoxCalDate.Name = "TextBoxCalDate"
        Me.TextBoxCalDate.ReadOnly = True
        Me.TextBoxCalDate.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxCalDate.TabIndex = 20
        '
        'LabelXMLReportInterval
        '
        Me.LabelXMLReportInterval.AutoSize = True
        Me.LabelXMLReportInterval.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.LabelXMLReportInterval, "html\hs1015.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.LabelXMLReportInterval, System.Windows.Forms.HelpNavigator.TopicId)
        Me.LabelXMLReportInterval.Location = New System.Drawing.Point(18, 186)
        Me.LabelXMLReportInterval.Name = "LabelXMLReportInterval"
        Me.hprHelpProvider.SetShowHelp(Me.LabelXMLReportInterval, True)
        Me.LabelXMLReportInterval.Size = New System.Drawing.Size(149, 13)
        Me.LabelXMLReportInterval.TabIndex = 87
        Me.LabelXMLReportInterval.Text = "XML Report Interval (0.1-60 s)"
        Me.ToolTip.SetToolTip(Me.LabelXMLReportInterval, "Specifies the maximum interval with which XML alarms are output." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 20)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Calibration Date"
        '
        'GroupBoxConfig
        '
        Me.GroupBoxConfig.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxConfig.Controls.Add(Me.ButtonParameterSaveAll)
        Me.GroupBoxConfig.Controls.Add(Me.ButtonParameterRestore)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxConfig, "html\hs1040.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxConfig, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxConfig.Location = New System.Drawing.Point(336, 36)
        Me.GroupBoxConfig.Name = "GroupBoxConfig"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxConfig, True)
        Me.GroupBoxConfig.Size = New System.Drawing.Size(168, 64)
        Me.GroupBoxConfig.TabIndex = 82
        Me.GroupBoxConfig.TabStop = False
        Me.GroupBoxConfig.Text = "File/APU"
        Me.ToolTip.SetToolTip(Me.GroupBoxConfig, "Write the current Proc1 and Proc2 settings to the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        Me.GroupBoxConfig.Visible = False
        '
        'ButtonParameterSaveAll
        '
        Me.ButtonParameterSaveAll.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonParameterSaveAll, "html\hs1042.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonParameterSaveAll, System.Windows.Forms.HelpNavigator.TopicId)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
    End Sub

End Class
