Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        'ButtonParameterSaveAll
        '
        Me.ButtonParameterSaveAll.Location = New System.Drawing.Point(96, 28)
        Me.ButtonParameterSaveAll.Name = "ButtonParameterSaveAll"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonParameterSaveAll, True)
        Me.ButtonParameterSaveAll.Size = New System.Drawing.Size(62, 20)
        Me.ButtonParameterSaveAll.TabIndex = 44
        Me.ButtonParameterSaveAll.Text = "Save"
        Me.ToolTip.SetToolTip(Me.ButtonParameterSaveAll, "Read parameters from the APU and save on disk." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonParameterRestore
        '
        Me.ButtonParameterRestore.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonParameterRestore, "html\hs1045.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonParameterRestore, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonParameterRestore.Location = New System.Drawing.Point(13, 28)
        Me.ButtonParameterRestore.Name = "ButtonParameterRestore"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonParameterRestore, True)
        Me.ButtonParameterRestore.Size = New System.Drawing.Size(63, 20)
        Me.ButtonParameterRestore.TabIndex = 43
        Me.ButtonParameterRestore.Text = "Restore"
        Me.ToolTip.SetToolTip(Me.ButtonParameterRestore, "Transmit parameters saved on disk to the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxComm
        '
        Me.GroupBoxComm.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxComm.Controls.Add(Me.ComboBoxPort)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxComm, "html\hs1050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxComm, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxComm.Location = New System.Drawing.Point(355, 16)
        Me.GroupBoxComm.Name = "GroupBoxComm"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxComm, True)
        Me.GroupBoxComm.Size = New System.Drawing.Size(168, 64)
        Me.GroupBoxComm.TabIndex = 64
        Me.GroupBoxComm.TabStop = False
        Me.GroupBoxComm.Text = "Port"
        Me.ToolTip.SetToolTip(Me.GroupBoxComm, "Select the RS-232 port to communicate to the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        Me.GroupBoxComm.Visible = False
        '
        'ComboBoxPort
        '
        Me.ComboBoxPort.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ComboBoxPort, "html\hs1050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ComboBoxPort, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ComboBoxPort.Location = New System.Drawing.Point(40, 28)
        Me.ComboBoxPort.Name = "ComboBoxPort"
        Me.hprHelpProvider.SetShowHelp(Me.ComboBoxPort, True)
        Me.ComboBoxPort.Size = New System.Drawing.Size(101, 21)
        Me.ComboBoxPort.TabIndex = 45
        Me.ToolTip.SetToolTip(Me.ComboBoxPort, "Select the RS-232 port to communicate to the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'lblDef_XMLReportInter
        '
        Me.lblDef_XMLReportInter.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDef_XMLReportInter, "html\hs1082.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDef_XMLReportInter, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDef_XMLReportInter.Location = New System.Drawing.Point(192, 184)
        Me.lblDef_XMLReportInter.Name = "lblDef_XMLReportInter"
        Me.hprHelpProvider.SetShowHelp(Me.lblDef_XMLReportInter, True)
        Me.lblDef_XMLReportInter.Size = New System.Drawing.Size(26, 20)
        Me.lblDef_XMLReportInter.TabIndex = 96
        Me.lblDef_XMLReportInter.Text = "1.0"
        Me.lblDef_XMLReportInter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxParameterFile
        '
        Me.GroupBoxParameterFile.Controls.Add(Me.ButtonParameterSave)
        Me.GroupBoxParameterFile.Controls.Add(Me.ButtonParameterOpen)
        Me.GroupBoxParameterFile.Enabled = False
        Me.GroupBoxParameterFile.Location = New System.Drawing.Point(338, 20)
        Me.GroupBoxParameterFile.Name = "GroupBoxParameterFile"
        Me.GroupBoxParameterFile.Size = New System.Drawing.Size(168, 64)
        Me.GroupBoxParameterFile.TabIndex = 54
        Me.GroupBoxParameterFile.TabStop = False
        Me.GroupBoxParameterFile.Text = "File"
        Me.GroupBoxParameterFile.Visible = False
        '
        'ButtonParameterSave
        '
        Me.ButtonParameterSave.Location = New System.Drawing.Point(0, 0)
        Me.ButtonParameterSave.Name = "ButtonParameterSave"
        Me.ButtonParameterSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonParameterSave.TabIndex = 0
        '
        'ButtonParameterOpen
        '
        Me.ButtonParameterOpen.Location = New System.Drawing.Point(0, 0)
        Me.ButtonParameterOpen.Name = "ButtonParameterOpen"
        Me.ButtonParameterOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonParameterOpen.TabIndex = 1
        '
        'm_CheckBox_Tamper
        '
        Me.m_CheckBox_Tamper.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.m_CheckBox_Tamper.Checked = True
        Me.m_CheckBox_Tamper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m_CheckBox_Tamper.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.m_CheckBox_Tamper, "html\hs1016.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.m_CheckBox_Tamper, System.Windows.Forms.HelpNavigator.TopicId)
        Me.m_CheckBox_Tamper.Location = New System.Drawing.Point(17, 206)
        Me.m_CheckBox_Tamper.Name = "m_CheckBox_Tamper"
        Me.hprHelpProvider.SetShowHelp(Me.m_CheckBox_Tamper, True)
        Me.m_CheckBox_Tamper.Size = New System.Drawing.Size(258, 18)
        Me.m_CheckBox_Tamper.TabIndex = 60
        Me.m_CheckBox_Tamper.Text = "Tamper Enable                                   OFF"
        Me.ToolTip.SetToolTip(Me.m_CheckBox_Tamper, "Enable or disable of tamper release detection" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help")
        '
        'TextBoxDeviceName
        '
        Me.TextBoxDeviceName.Location = New System.Drawing.Point(141, 20)
        Me.TextBoxDeviceName.MaxLength = 15
        Me.TextBoxDeviceName.Name = "TextBoxDeviceName"
        Me.TextBoxDeviceName.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxDeviceName.TabIndex = 16
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(114, 20)
        Me.Label31.TabIndex = 67
        Me.Label31.Text = "XML Device Name"
        '
        'TextBoxComment
        '
        Me.TextBoxComment.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.TextBoxComment, "html\hs1013.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.TextBoxComment, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TextBoxComment.Location = New System.Drawing.Point(141, 40)
        Me.TextBoxComment.MaxLength = 15
        Me.TextBoxComment.Name = "TextBoxComment"
        Me.hprHelpProvider.SetShowHelp(Me.TextBoxComment, True)
        Me.TextBoxComment.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxComment.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label6, "html\hs1013.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label6, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label6.Location = New System.Drawing.Point(12, 40)
        Me.Label6.Name = "Label6"
        Me.hprHelpProvider.SetShowHelp(Me.Label6, True)
        Me.Label6.Size = New System.Drawing.Size(114, 20)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Comment"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbtnNetwork)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.rbtnBuried)
        Me.GroupBox3.Controls.Add(Me.rbtnFence)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBoxProc1)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.GroupBoxProc2)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownGain)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownSens)
        Me.GroupBox3.Controls.Add(Me.Label76)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label77)
        Me.GroupBox3.Controls.Add(Me.lblDef_Gain)
        Me.GroupBox3.Controls.Add(Me.Label78)
        Me.GroupBox3.Controls.Add(Me.lblDef_Sens)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 333)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(663, 259)
        Me.GroupBox3.TabIndex = 95
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Hyperzone Parameters   "
        '
        'rbtnNetwork
        '
        Me.rbtnNetwork.AutoSize = True
        Me.rbtnNetwork.Location = New System.Drawing.Point(229, 0)
        Me.rbtnNetwork.Name = "rbtnNetwork"
        Me.rbtnNetwork.Size = New System.Drawing.Size(65, 17)
        Me.rbtnNetwork.TabIndex = 95
        Me.rbtnNetwork.TabStop = True
        Me.rbtnNetwork.Text = "Network"
        Me.rbtnNetwork.UseVisualStyleBackColor = True
        Me.rbtnNetwork.Visible = False
        '
        'Button1
        '
        Me.Button1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Button1, "html\hs1032.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Button1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Button1.Location = New System.Drawing.Point(505, 19)
        Me.Button1.Name = "Button1"
        Me.hprHelpProvider.SetShowHelp(Me.Button1, True)
        Me.Button1.Size = New System.Drawing.Size(92, 30)
        Me.Button1.TabIndex = 43
        Me.Button1.Text = "Set defaults"
        Me.ToolTip.SetToolTip(Me.Button1, "Read the current Proc1 and Proc2 settings from the APU for selected hyperzone." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'rbtnBuried
        '
        Me.rbtnBuried.AutoSize = True
        Me.rbtnBuried.Location = New System.Drawing.Point(175, 0)
        Me.rbtnBuried.Name = "rbtnBuried"
        Me.rbtnBuried.Size = New System.Drawing.Size(55, 17)
        Me.rbtnBuried.TabIndex = 1
        Me.rbtnBuried.Text = "Buried"
        Me.rbtnBuried.UseVisualStyleBackColor = True
        Me.rbtnBuried.Visible = False
        '
        'rbtnFence
        '
        Me.rbtnFence.AutoSize = True
        Me.rbtnFence.Checked = True
        Me.rbtnFence.Location = New System.Drawing.Point(122, 0)
        Me.rbtnFence.Name = "rbtnFence"
        Me.rbtnFence.Size = New System.Drawing.Size(55, 17)
        Me.rbtnFence.TabIndex = 0
        Me.rbtnFence.TabStop = True
        Me.rbtnFence.Text = "Fence"
        Me.rbtnFence.UseVisualStyleBackColor = True
        Me.rbtnFence.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxWindReject)
        Me.GroupBox2.Controls.Add(Me.PanelSWAlarm1)
        Me.GroupBox2.Location = New System.Drawing.Point(441, 206)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 38)
        Me.GroupBox2.TabIndex = 94
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Wind Reject  "
        '
        'CheckBoxWindReject
        '
        Me.CheckBoxWindReject.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxWindReject.Checked = True
        Me.CheckBoxWindReject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWindReject.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.CheckBoxWindReject, "html\hs1084.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.CheckBoxWindReject, System.Windows.Forms.HelpNavigator.TopicId)
        Me.CheckBoxWindReject.Location = New System.Drawing.Point(75, 0)
        Me.CheckBoxWindReject.Name = "CheckBoxWindReject"
        Me.CheckBoxWindReject.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.hprHelpProvider.SetShowHelp(Me.CheckBoxWindReject, True)
        Me.CheckBoxWindReject.Size = New System.Drawing.Size(17, 16)
        Me.CheckBoxWindReject.TabIndex = 38
        Me.ToolTip.SetToolTip(Me.CheckBoxWindReject, "Enable or disable wind reject processing." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'PanelSWAlarm1
        '
        Me.PanelSWAlarm1.Controls.Add(Me.lblDef_WReject)
        Me.PanelSWAlarm1.Controls.Add(Me.Label25)
        Me.PanelSWAlarm1.Controls.Add(Me.NumericUpDownRejectAlarm1)
        Me.PanelSWAlarm1.Location = New System.Drawing.Point(3, 11)
        Me.PanelSWAlarm1.Name = "PanelSWAlarm1"
        Me.PanelSWAlarm1.Size = New System.Drawing.Size(207, 24)
        Me.PanelSWAlarm1.TabIndex = 38
        '
        'lblDef_WReject
        '
        Me.lblDef_WReject.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDef_WReject, "html\hs1086.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDef_WReject, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDef_WReject.Location = New System.Drawing.Point(126, 1)
        Me.lblDef_WReject.Name = "lblDef_WReject"
        Me.hprHelpProvider.SetShowHelp(Me.lblDef_WReject, True)
        Me.lblDef_WReject.Size = New System.Drawing.Size(26, 20)
        Me.lblDef_WReject.TabIndex = 72
        Me.lblDef_WReject.Text = "50"
        Me.lblDef_WReject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label25, "html\hs1086.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label25, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label25.Location = New System.Drawing.Point(1, 4)
        Me.Label25.Name = "Label25"
        Me.hprHelpProvider.SetShowHelp(Me.Label25, True)
        Me.Label25.Size = New System.Drawing.Size(97, 20)
        Me.Label25.TabIndex = 25
        Me.Label25.Text = "Reject (20-80)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label25, "Sets the wind rejection factor." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'NumericUpDownRejectAlarm1
        '
        Me.NumericUpDownRejectAlarm1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownRejectAlarm1, "html\hs1086.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownRejectAlarm1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownRejectAlarm1.Location = New System.Drawing.Point(159, 1)
        Me.NumericUpDownRejectAlarm1.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.NumericUpDownRejectAlarm1.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDownRejectAlarm1.Name = "NumericUpDownRejectAlarm1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownRejectAlarm1, True)
        Me.NumericUpDownRejectAlarm1.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownRejectAlarm1.TabIndex = 39
        Me.NumericUpDownRejectAlarm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownRejectAlarm1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'GroupBoxProc1
        '
        Me.GroupBoxProc1.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxProc1.Controls.Add(Me.PanelAlarm1P1)
        Me.GroupBoxProc1.Controls.Add(Me.CheckBoxAlarm1P1)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxProc1, "html\hs1020.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxProc1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxProc1.Location = New System.Drawing.Point(7, 32)
        Me.GroupBoxProc1.Name = "GroupBoxProc1"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxProc1, True)
        Me.GroupBoxProc1.Size = New System.Drawing.Size(210, 212)
        Me.GroupBoxProc1.TabIndex = 0
        Me.GroupBoxProc1.TabStop = False
        Me.GroupBoxProc1.Text = "Processor 1  "
        Me.ToolTip.SetToolTip(Me.GroupBoxProc1, "Define parameters for the two individual alarm processors." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'PanelAlarm1P1
        '
        Me.PanelAlarm1P1.Controls.Add(Me.Label69)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_EvtMsk)
        Me.PanelAlarm1P1.Controls.Add(Me.Label68)
        Me.PanelAlarm1P1.Controls.Add(Me.Label70)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_EvtWin)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_EvtCnt)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_Tol)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_D)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_HF)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_LF)
        Me.PanelAlarm1P1.Controls.Add(Me.lblDefP1_Sig)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownEventMskAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownEventWinAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownEventCntAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownToleranceAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownDurationAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownHiFreqAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownLoFreqAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.NumericUpDownSignalAlarm1P1)
        Me.PanelAlarm1P1.Controls.Add(Me.Label16)
        Me.PanelAlarm1P1.Controls.Add(Me.Label15)
        Me.PanelAlarm1P1.Controls.Add(Me.Label14)
        Me.PanelAlarm1P1.Controls.Add(Me.Label13)
        Me.PanelAlarm1P1.Controls.Add(Me.Label12)
        Me.PanelAlarm1P1.Controls.Add(Me.Label11)
        Me.PanelAlarm1P1.Controls.Add(Me.Label10)
        Me.PanelAlarm1P1.Controls.Add(Me.Label9)
        Me.PanelAlarm1P1.Location = New System.Drawing.Point(6, 19)
        Me.PanelAlarm1P1.Name = "PanelAlarm1P1"
        Me.PanelAlarm1P1.Size = New System.Drawing.Size(200, 188)
        Me.PanelAlarm1P1.TabIndex = 77
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(157, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(40, 23)
        Me.Label69.TabIndex = 80
        Me.Label69.Text = "Value"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDefP1_EvtMsk
        '
        Me.lblDefP1_EvtMsk.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_EvtMsk, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_EvtMsk, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_EvtMsk.Location = New System.Drawing.Point(120, 163)
        Me.lblDefP1_EvtMsk.Name = "lblDefP1_EvtMsk"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_EvtMsk, True)
        Me.lblDefP1_EvtMsk.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_EvtMsk.TabIndex = 25
        Me.lblDefP1_EvtMsk.Text = "2"
        Me.lblDefP1_EvtMsk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(2, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(64, 23)
        Me.Label68.TabIndex = 79
        Me.Label68.Text = "Parameter"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(104, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(42, 23)
        Me.Label70.TabIndex = 78
        Me.Label70.Text = "Default"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_EvtWin
        '
        Me.lblDefP1_EvtWin.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_EvtWin, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_EvtWin, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_EvtWin.Location = New System.Drawing.Point(120, 143)
        Me.lblDefP1_EvtWin.Name = "lblDefP1_EvtWin"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_EvtWin, True)
        Me.lblDefP1_EvtWin.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_EvtWin.TabIndex = 24
        Me.lblDefP1_EvtWin.Text = "50"
        Me.lblDefP1_EvtWin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_EvtCnt
        '
        Me.lblDefP1_EvtCnt.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_EvtCnt, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_EvtCnt, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_EvtCnt.Location = New System.Drawing.Point(120, 123)
        Me.lblDefP1_EvtCnt.Name = "lblDefP1_EvtCnt"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_EvtCnt, True)
        Me.lblDefP1_EvtCnt.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_EvtCnt.TabIndex = 23
        Me.lblDefP1_EvtCnt.Text = "3"
        Me.lblDefP1_EvtCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_Tol
        '
        Me.lblDefP1_Tol.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_Tol, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_Tol, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_Tol.Location = New System.Drawing.Point(120, 103)
        Me.lblDefP1_Tol.Name = "lblDefP1_Tol"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_Tol, True)
        Me.lblDefP1_Tol.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_Tol.TabIndex = 22
        Me.lblDefP1_Tol.Text = "5"
        Me.lblDefP1_Tol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_D
        '
        Me.lblDefP1_D.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_D, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_D, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_D.Location = New System.Drawing.Point(120, 83)
        Me.lblDefP1_D.Name = "lblDefP1_D"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_D, True)
        Me.lblDefP1_D.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_D.TabIndex = 21
        Me.lblDefP1_D.Text = "3"
        Me.lblDefP1_D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_HF
        '
        Me.lblDefP1_HF.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_HF, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_HF, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_HF.Location = New System.Drawing.Point(120, 63)
        Me.lblDefP1_HF.Name = "lblDefP1_HF"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_HF, True)
        Me.lblDefP1_HF.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_HF.TabIndex = 20
        Me.lblDefP1_HF.Text = "600"
        Me.lblDefP1_HF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_LF
        '
        Me.lblDefP1_LF.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_LF, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_LF, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_LF.Location = New System.Drawing.Point(120, 43)
        Me.lblDefP1_LF.Name = "lblDefP1_LF"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_LF, True)
        Me.lblDefP1_LF.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_LF.TabIndex = 19
        Me.lblDefP1_LF.Text = "200"
        Me.lblDefP1_LF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP1_Sig
        '
        Me.lblDefP1_Sig.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP1_Sig, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP1_Sig, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP1_Sig.Location = New System.Drawing.Point(120, 23)
        Me.lblDefP1_Sig.Name = "lblDefP1_Sig"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP1_Sig, True)
        Me.lblDefP1_Sig.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP1_Sig.TabIndex = 18
        Me.lblDefP1_Sig.Text = "10"
        Me.lblDefP1_Sig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDownEventMskAlarm1P1
        '
        Me.NumericUpDownEventMskAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownEventMskAlarm1P1.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownEventMskAlarm1P1, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownEventMskAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownEventMskAlarm1P1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownEventMskAlarm1P1.Location = New System.Drawing.Point(152, 163)
        Me.NumericUpDownEventMskAlarm1P1.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.NumericUpDownEventMskAlarm1P1.Name = "NumericUpDownEventMskAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownEventMskAlarm1P1, True)
        Me.NumericUpDownEventMskAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownEventMskAlarm1P1.TabIndex = 26
        Me.NumericUpDownEventMskAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownEventMskAlarm1P1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDownEventWinAlarm1P1
        '
        Me.NumericUpDownEventWinAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownEventWinAlarm1P1.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownEventWinAlarm1P1, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownEventWinAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownEventWinAlarm1P1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownEventWinAlarm1P1.Location = New System.Drawing.Point(152, 143)
        Me.NumericUpDownEventWinAlarm1P1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownEventWinAlarm1P1.Name = "NumericUpDownEventWinAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownEventWinAlarm1P1, True)
        Me.NumericUpDownEventWinAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownEventWinAlarm1P1.TabIndex = 25
        Me.NumericUpDownEventWinAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownEventWinAlarm1P1.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        '
        'NumericUpDownEventCntAlarm1P1
        '
        Me.NumericUpDownEventCntAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownEventCntAlarm1P1, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownEventCntAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownEventCntAlarm1P1.Location = New System.Drawing.Point(152, 123)
        Me.NumericUpDownEventCntAlarm1P1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownEventCntAlarm1P1.Name = "NumericUpDownEventCntAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownEventCntAlarm1P1, True)
        Me.NumericUpDownEventCntAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownEventCntAlarm1P1.TabIndex = 24
        Me.NumericUpDownEventCntAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownEventCntAlarm1P1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NumericUpDownToleranceAlarm1P1
        '
        Me.NumericUpDownToleranceAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownToleranceAlarm1P1, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownToleranceAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownToleranceAlarm1P1.Location = New System.Drawing.Point(152, 103)
        Me.NumericUpDownToleranceAlarm1P1.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDownToleranceAlarm1P1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownToleranceAlarm1P1.Name = "NumericUpDownToleranceAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownToleranceAlarm1P1, True)
        Me.NumericUpDownToleranceAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownToleranceAlarm1P1.TabIndex = 23
        Me.NumericUpDownToleranceAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownToleranceAlarm1P1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDownDurationAlarm1P1
        '
        Me.NumericUpDownDurationAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownDurationAlarm1P1.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownDurationAlarm1P1, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownDurationAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.hprHelpProvider.SetHelpString(Me.NumericUpDownDurationAlarm1P1, "")
        Me.NumericUpDownDurationAlarm1P1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownDurationAlarm1P1.Location = New System.Drawing.Point(152, 83)
        Me.NumericUpDownDurationAlarm1P1.Maximum = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.NumericUpDownDurationAlarm1P1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownDurationAlarm1P1.Name = "NumericUpDownDurationAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownDurationAlarm1P1, True)
        Me.NumericUpDownDurationAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownDurationAlarm1P1.TabIndex = 22
        Me.NumericUpDownDurationAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownDurationAlarm1P1.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'NumericUpDownHiFreqAlarm1P1
        '
        Me.NumericUpDownHiFreqAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownHiFreqAlarm1P1, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownHiFreqAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownHiFreqAlarm1P1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownHiFreqAlarm1P1.Location = New System.Drawing.Point(152, 63)
        Me.NumericUpDownHiFreqAlarm1P1.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownHiFreqAlarm1P1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownHiFreqAlarm1P1.Name = "NumericUpDownHiFreqAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownHiFreqAlarm1P1, True)
        Me.NumericUpDownHiFreqAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownHiFreqAlarm1P1.TabIndex = 21
        Me.NumericUpDownHiFreqAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownHiFreqAlarm1P1.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'NumericUpDownLoFreqAlarm1P1
        '
        Me.NumericUpDownLoFreqAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownLoFreqAlarm1P1, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownLoFreqAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownLoFreqAlarm1P1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownLoFreqAlarm1P1.Location = New System.Drawing.Point(152, 43)
        Me.NumericUpDownLoFreqAlarm1P1.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownLoFreqAlarm1P1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownLoFreqAlarm1P1.Name = "NumericUpDownLoFreqAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownLoFreqAlarm1P1, True)
        Me.NumericUpDownLoFreqAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownLoFreqAlarm1P1.TabIndex = 20
        Me.NumericUpDownLoFreqAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownLoFreqAlarm1P1.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'NumericUpDownSignalAlarm1P1
        '
        Me.NumericUpDownSignalAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownSignalAlarm1P1, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownSignalAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownSignalAlarm1P1.Location = New System.Drawing.Point(152, 23)
        Me.NumericUpDownSignalAlarm1P1.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDownSignalAlarm1P1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSignalAlarm1P1.Name = "NumericUpDownSignalAlarm1P1"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownSignalAlarm1P1, True)
        Me.NumericUpDownSignalAlarm1P1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownSignalAlarm1P1.TabIndex = 19
        Me.NumericUpDownSignalAlarm1P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSignalAlarm1P1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label16, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label16, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label16.Location = New System.Drawing.Point(5, 163)
        Me.Label16.Name = "Label16"
        Me.hprHelpProvider.SetShowHelp(Me.Label16, True)
        Me.Label16.Size = New System.Drawing.Size(128, 20)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Event Msk (0-10 s)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label16, "Time after an event during which any subsequent events are ignored." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label15
        '
        Me.Label15.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label15, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label15, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label15.Location = New System.Drawing.Point(5, 143)
        Me.Label15.Name = "Label15"
        Me.hprHelpProvider.SetShowHelp(Me.Label15, True)
        Me.Label15.Size = New System.Drawing.Size(128, 20)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Event Win (0.1-100 s)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label15, "Time limit for next event to complete for inclusion in an event count." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label14
        '
        Me.Label14.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label14, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label14, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label14.Location = New System.Drawing.Point(5, 123)
        Me.Label14.Name = "Label14"
        Me.hprHelpProvider.SetShowHelp(Me.Label14, True)
        Me.Label14.Size = New System.Drawing.Size(128, 20)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Event Cnt (1-100)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label14, "Number of events needed to generate an alarm." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label13
        '
        Me.Label13.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label13, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label13, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label13.Location = New System.Drawing.Point(5, 103)
        Me.Label13.Name = "Label13"
        Me.hprHelpProvider.SetShowHelp(Me.Label13, True)
        Me.Label13.Size = New System.Drawing.Size(128, 20)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Tolerance (1-40 dB)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label13, "Permits lower level signals to qualify as an event - See help." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label12
        '
        Me.Label12.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label12, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label12, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label12.Location = New System.Drawing.Point(5, 83)
        Me.Label12.Name = "Label12"
        Me.hprHelpProvider.SetShowHelp(Me.Label12, True)
        Me.Label12.Size = New System.Drawing.Size(128, 20)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Duration (0.1-2.5 s)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label12, "Signal time length to qualify as an event." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label11
        '
        Me.Label11.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label11, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label11, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label11.Location = New System.Drawing.Point(5, 63)
        Me.Label11.Name = "Label11"
        Me.hprHelpProvider.SetShowHelp(Me.Label11, True)
        Me.Label11.Size = New System.Drawing.Size(128, 20)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Hi Freq (10-600 Hz)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label11, "Highest frequency used for intruder detection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label10
        '
        Me.Label10.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label10, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label10, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label10.Location = New System.Drawing.Point(5, 43)
        Me.Label10.Name = "Label10"
        Me.hprHelpProvider.SetShowHelp(Me.Label10, True)
        Me.Label10.Size = New System.Drawing.Size(128, 20)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Lo Freq (10-600 Hz)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label10, "Lowest frequency used for intruder detection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label9
        '
        Me.Label9.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label9, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label9, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label9.Location = New System.Drawing.Point(5, 23)
        Me.Label9.Name = "Label9"
        Me.hprHelpProvider.SetShowHelp(Me.Label9, True)
        Me.Label9.Size = New System.Drawing.Size(128, 20)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Signal (1-40 dB)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label9, "Sets the signal threshold to define an event." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'CheckBoxAlarm1P1
        '
        Me.CheckBoxAlarm1P1.CheckAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBoxAlarm1P1.Checked = True
        Me.CheckBoxAlarm1P1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAlarm1P1.ContextMenuStrip = Me.chsHelpPopup
        Me.CheckBoxAlarm1P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hprHelpProvider.SetHelpKeyword(Me.CheckBoxAlarm1P1, "html\hs1021.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.CheckBoxAlarm1P1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.CheckBoxAlarm1P1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxAlarm1P1.Location = New System.Drawing.Point(72, -2)
        Me.CheckBoxAlarm1P1.Name = "CheckBoxAlarm1P1"
        Me.CheckBoxAlarm1P1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.hprHelpProvider.SetShowHelp(Me.CheckBoxAlarm1P1, True)
        Me.CheckBoxAlarm1P1.Size = New System.Drawing.Size(16, 17)
        Me.CheckBoxAlarm1P1.TabIndex = 18
        Me.CheckBoxAlarm1P1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.CheckBoxAlarm1P1, "Enable/disable Proc 1 or 2 values to take effect in the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblDefPrefilterPerc)
        Me.GroupBox1.Controls.Add(Me.Label91)
        Me.GroupBox1.Controls.Add(Me.nudPreFilterLvl)
        Me.GroupBox1.Location = New System.Drawing.Point(441, 144)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 40)
        Me.GroupBox1.TabIndex = 93
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Prefilter"
        '
        'lblDefPrefilterPerc
        '
        Me.lblDefPrefilterPerc.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefPrefilterPerc, "html\hs1088.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefPrefilterPerc, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefPrefilterPerc.Location = New System.Drawing.Point(130, 13)
        Me.lblDefPrefilterPerc.Name = "lblDefPrefilterPerc"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefPrefilterPerc, True)
        Me.lblDefPrefilterPerc.Size = New System.Drawing.Size(26, 20)
        Me.lblDefPrefilterPerc.TabIndex = 95
        Me.lblDefPrefilterPerc.Text = "50"
        Me.lblDefPrefilterPerc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label91
        '
        Me.Label91.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label91, "html\hs1088.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label91, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label91.Location = New System.Drawing.Point(5, 13)
        Me.Label91.Name = "Label91"
        Me.hprHelpProvider.SetShowHelp(Me.Label91, True)
        Me.Label91.Size = New System.Drawing.Size(137, 20)
        Me.Label91.TabIndex = 94
        Me.Label91.Text = "Level (0-100%, 0=disable)"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label91, "Sensitivity is an inverse of the signal level." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'nudPreFilterLvl
        '
        Me.nudPreFilterLvl.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.nudPreFilterLvl, "html\hs1088.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.nudPreFilterLvl, System.Windows.Forms.HelpNavigator.TopicId)
        Me.nudPreFilterLvl.Location = New System.Drawing.Point(163, 13)
        Me.nudPreFilterLvl.Name = "nudPreFilterLvl"
        Me.hprHelpProvider.SetShowHelp(Me.nudPreFilterLvl, True)
        Me.nudPreFilterLvl.Size = New System.Drawing.Size(46, 20)
        Me.nudPreFilterLvl.TabIndex = 93
        Me.nudPreFilterLvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    End Sub

End Class
