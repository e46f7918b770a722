Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.GraphRealtime.YRightAxisAutoScale = True
        Me.GraphRealtime.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphRealtime.ZoomNormalMenu = "Zoom Normal"
        Me.GraphRealtime.ZoomOutMenu = "Zoom Out"
        '
        'm_RealtimeAcousticPowerGraph
        '
        Me.m_RealtimeAcousticPowerGraph.AllowZoom = False
        Me.m_RealtimeAcousticPowerGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.m_RealtimeAcousticPowerGraph.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.[Fixed3D], System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.m_RealtimeAcousticPowerGraph.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.m_RealtimeAcousticPowerGraph, "html\hs2050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.m_RealtimeAcousticPowerGraph, System.Windows.Forms.HelpNavigator.TopicId)
        Me.m_RealtimeAcousticPowerGraph.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.TopLeftInside, Dratalin.GI.LegendSymbol.Line)
        Me.m_RealtimeAcousticPowerGraph.Location = New System.Drawing.Point(3, 257)
        Me.m_RealtimeAcousticPowerGraph.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.m_RealtimeAcousticPowerGraph.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.m_RealtimeAcousticPowerGraph.Name = "m_RealtimeAcousticPowerGraph"
        Me.m_RealtimeAcousticPowerGraph.PlotBackgroundColor = System.Drawing.Color.Black
        Me.m_RealtimeAcousticPowerGraph.PlotBackgroundImage = Nothing
        Me.m_RealtimeAcousticPowerGraph.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Line, "Acoustic Power", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Step, "Alarm 1", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Step, "Alarm 2", 0, Dratalin.GI.Symbol.OpenTriangle, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Step, "Event 1", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Step, "Event 2", 0, Dratalin.GI.Symbol.OpenTriangle, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.hprHelpProvider.SetShowHelp(Me.m_RealtimeAcousticPowerGraph, True)
        Me.m_RealtimeAcousticPowerGraph.Size = New System.Drawing.Size(663, 248)
        Me.m_RealtimeAcousticPowerGraph.TabIndex = 21
        Me.m_RealtimeAcousticPowerGraph.TabStop = False
        Me.m_RealtimeAcousticPowerGraph.Text = "Graph1"
        Me.m_RealtimeAcousticPowerGraph.Title = New Dratalin.GI.Title(True, "", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.m_RealtimeAcousticPowerGraph.XAxis = New Dratalin.GI.XAxis(-10.0R, 0.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 9, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), New System.Drawing.Font("Arial", 8.0!), 0, "Time (s)", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, True, False)
        Me.m_RealtimeAcousticPowerGraph.XAxisAutoScale = False
        Me.m_RealtimeAcousticPowerGraph.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.m_RealtimeAcousticPowerGraph.XLabels = Nothing
        Me.m_RealtimeAcousticPowerGraph.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 15240.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 3, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, False, Dratalin.GI.AxisPlacement.Left)
        Me.m_RealtimeAcousticPowerGraph.YLeftAxisAutoScale = False
        Me.m_RealtimeAcousticPowerGraph.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.m_RealtimeAcousticPowerGraph.YRightAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, False, Dratalin.GI.AxisPlacement.Right)
        Me.m_RealtimeAcousticPowerGraph.YRightAxisAutoScale = True
        Me.m_RealtimeAcousticPowerGraph.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.m_RealtimeAcousticPowerGraph.ZoomNormalMenu = "Zoom Normal"
        Me.m_RealtimeAcousticPowerGraph.ZoomOutMenu = "Zoom Out"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.LabelTamper)
        Me.GroupBox6.Controls.Add(Me.LabelRelay)
        Me.GroupBox6.Controls.Add(Me.LabelFault)
        Me.GroupBox6.Location = New System.Drawing.Point(679, 225)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(135, 90)
        Me.GroupBox6.TabIndex = 20
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "System Status"
        '
        'LabelTamper
        '
        Me.LabelTamper.Location = New System.Drawing.Point(21, 62)
        Me.LabelTamper.Name = "LabelTamper"
        Me.LabelTamper.Size = New System.Drawing.Size(92, 23)
        Me.LabelTamper.TabIndex = 9
        Me.LabelTamper.Text = "Tamper"
        Me.LabelTamper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRelay
        '
        Me.LabelRelay.Location = New System.Drawing.Point(21, 39)
        Me.LabelRelay.Name = "LabelRelay"
        Me.LabelRelay.Size = New System.Drawing.Size(92, 23)
        Me.LabelRelay.TabIndex = 8
        Me.LabelRelay.Text = "Relay"
        Me.LabelRelay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFault
        '
        Me.LabelFault.Location = New System.Drawing.Point(21, 16)
        Me.LabelFault.Name = "LabelFault"
        Me.LabelFault.Size = New System.Drawing.Size(92, 23)
        Me.LabelFault.TabIndex = 7
        Me.LabelFault.Text = "Fault"
        Me.LabelFault.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxFile
        '
        Me.GroupBoxFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFile.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxFile.Controls.Add(Me.m_RealtimeRecordBrowseButton)
        Me.GroupBoxFile.Controls.Add(Me.m_FileSeqTextBox)
        Me.GroupBoxFile.Controls.Add(Me.Label47)
        Me.GroupBoxFile.Controls.Add(Me.Label8)
        Me.GroupBoxFile.Controls.Add(Me.TextBoxRealtimeDir)
        Me.GroupBoxFile.Controls.Add(Me.Label53)
        Me.GroupBoxFile.Controls.Add(Me.TextBoxFileHead)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxFile, "html\hs2040.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxFile, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxFile.Location = New System.Drawing.Point(392, 8)
        Me.GroupBoxFile.Name = "GroupBoxFile"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxFile, True)
        Me.GroupBoxFile.Size = New System.Drawing.Size(423, 92)
        Me.GroupBoxFile.TabIndex = 18
        Me.GroupBoxFile.TabStop = False
        Me.GroupBoxFile.Text = "Record File"
        Me.ToolTip.SetToolTip(Me.GroupBoxFile, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'm_RealtimeRecordBrowseButton
        '
        Me.m_RealtimeRecordBrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_RealtimeRecordBrowseButton.Location = New System.Drawing.Point(387, 23)
        Me.m_RealtimeRecordBrowseButton.Name = "m_RealtimeRecordBrowseButton"
        Me.m_RealtimeRecordBrowseButton.Size = New System.Drawing.Size(30, 23)
        Me.m_RealtimeRecordBrowseButton.TabIndex = 32
        Me.m_RealtimeRecordBrowseButton.Text = "..."
        Me.ToolTip.SetToolTip(Me.m_RealtimeRecordBrowseButton, "Browse...")
        Me.m_RealtimeRecordBrowseButton.UseVisualStyleBackColor = True
        '
        'm_FileSeqTextBox
        '
        Me.m_FileSeqTextBox.Location = New System.Drawing.Point(64, 64)
        Me.m_FileSeqTextBox.Name = "m_FileSeqTextBox"
        Me.m_FileSeqTextBox.ReadOnly = True
        Me.m_FileSeqTextBox.Size = New System.Drawing.Size(83, 20)
        Me.m_FileSeqTextBox.TabIndex = 31
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(8, 45)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 23)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "Prefix"
        Me.ToolTip.SetToolTip(Me.Label47, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 23)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Path"
        Me.ToolTip.SetToolTip(Me.Label8, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'TextBoxRealtimeDir
        '
        Me.TextBoxRealtimeDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRealtimeDir.Location = New System.Drawing.Point(64, 24)
        Me.TextBoxRealtimeDir.Name = "TextBoxRealtimeDir"
        Me.TextBoxRealtimeDir.ReadOnly = True
        Me.TextBoxRealtimeDir.Size = New System.Drawing.Size(317, 20)
        Me.TextBoxRealtimeDir.TabIndex = 18
        Me.ToolTip.SetToolTip(Me.TextBoxRealtimeDir, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(8, 67)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(56, 20)
        Me.Label53.TabIndex = 26
        Me.Label53.Text = "Sequence"
        Me.ToolTip.SetToolTip(Me.Label53, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'TextBoxFileHead
        '
        Me.TextBoxFileHead.Location = New System.Drawing.Point(64, 45)
        Me.TextBoxFileHead.Name = "TextBoxFileHead"
        Me.TextBoxFileHead.Size = New System.Drawing.Size(83, 20)
        Me.TextBoxFileHead.TabIndex = 19
        Me.TextBoxFileHead.Text = "Spider"
        Me.ToolTip.SetToolTip(Me.TextBoxFileHead, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxManualRecord
        '
        Me.GroupBoxManualRecord.Controls.Add(Me.ButtonManualRecord)
        Me.GroupBoxManualRecord.Location = New System.Drawing.Point(280, 8)
        Me.GroupBoxManualRecord.Name = "GroupBoxManualRecord"
        Me.GroupBoxManualRecord.Size = New System.Drawing.Size(104, 92)
        Me.GroupBoxManualRecord.TabIndex = 17
        Me.GroupBoxManualRecord.TabStop = False
        Me.GroupBoxManualRecord.Text = "Manual Record"
        Me.ToolTip.SetToolTip(Me.GroupBoxManualRecord, "Write a total of 10 seconds of data to disk." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonManualRecord
        '
        Me.ButtonManualRecord.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonManualRecord, "html\hs2030.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonManualRecord, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonManualRecord.Location = New System.Drawing.Point(21, 27)
        Me.ButtonManualRecord.Name = "ButtonManualRecord"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonManualRecord, True)
        Me.ButtonManualRecord.Size = New System.Drawing.Size(62, 23)
        Me.ButtonManualRecord.TabIndex = 16
        Me.ButtonManualRecord.Text = "Record"
        Me.ToolTip.SetToolTip(Me.ButtonManualRecord, "Write 10 seconds of signal data to disk." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'PanelRealtime
        '
        Me.PanelRealtime.Controls.Add(Me.RadioButtonTime)
        Me.PanelRealtime.Controls.Add(Me.RadioButtonSpectral)
        Me.PanelRealtime.Location = New System.Drawing.Point(7, 14)
        Me.PanelRealtime.Name = "PanelRealtime"
        Me.PanelRealtime.Size = New System.Drawing.Size(97, 86)
        Me.PanelRealtime.TabIndex = 16
        Me.ToolTip.SetToolTip(Me.PanelRealtime, "Signal data can be displayed in the frequency or time domain." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'RadioButtonTime
        '
        Me.RadioButtonTime.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.RadioButtonTime, "html\hs2010.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.RadioButtonTime, System.Windows.Forms.HelpNavigator.TopicId)
        Me.RadioButtonTime.Location = New System.Drawing.Point(16, 40)
        Me.RadioButtonTime.Name = "RadioButtonTime"
        Me.hprHelpProvider.SetShowHelp(Me.RadioButtonTime, True)
        Me.RadioButtonTime.Size = New System.Drawing.Size(68, 24)
        Me.RadioButtonTime.TabIndex = 11
        Me.RadioButtonTime.Text = "Time"
        Me.ToolTip.SetToolTip(Me.RadioButtonTime, "Signal data can be displayed in the frequency or time domain." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'RadioButtonSpectral
        '
        Me.RadioButtonSpectral.Checked = True
        Me.RadioButtonSpectral.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.RadioButtonSpectral, "html\hs2010.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.RadioButtonSpectral, System.Windows.Forms.HelpNavigator.TopicId)
        Me.RadioButtonSpectral.Location = New System.Drawing.Point(16, 16)
        Me.RadioButtonSpectral.Name = "RadioButtonSpectral"
        Me.hprHelpProvider.SetShowHelp(Me.RadioButtonSpectral, True)
        Me.RadioButtonSpectral.Size = New System.Drawing.Size(68, 24)
        Me.RadioButtonSpectral.TabIndex = 10
        Me.RadioButtonSpectral.TabStop = True
        Me.RadioButtonSpectral.Text = "Spectral"
        Me.ToolTip.SetToolTip(Me.RadioButtonSpectral, "Signal data can be displayed in the frequency or time domain." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxAlert
        '
        Me.GroupBoxAlert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAlert.Controls.Add(Me.lblP2EventKey)
        Me.GroupBoxAlert.Controls.Add(Me.lblP2AlarmKey)
        Me.GroupBoxAlert.Controls.Add(Me.lblP1EventKey)
        Me.GroupBoxAlert.Controls.Add(Me.lblP1AlarmKey)
        Me.GroupBoxAlert.Controls.Add(Me.LabelEventP2)
        Me.GroupBoxAlert.Controls.Add(Me.LabelAlarmP2)
        Me.GroupBoxAlert.Controls.Add(Me.LabelEventP1)
        Me.GroupBoxAlert.Controls.Add(Me.LabelAlarmP1)
        Me.GroupBoxAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlert.Location = New System.Drawing.Point(679, 106)
        Me.GroupBoxAlert.Name = "GroupBoxAlert"
        Me.GroupBoxAlert.Size = New System.Drawing.Size(136, 113)
        Me.GroupBoxAlert.TabIndex = 14
        Me.GroupBoxAlert.TabStop = False
        Me.GroupBoxAlert.Text = "Zone Status"
        '
        'lblP2EventKey
        '
        Me.lblP2EventKey.BackColor = System.Drawing.Color.Transparent
        Me.lblP2EventKey.ImageKey = "dark_yellow_triangle.gif"
        Me.lblP2EventKey.ImageList = Me.m_IconsImageList
        Me.lblP2EventKey.Location = New System.Drawing.Point(9, 93)
        Me.lblP2EventKey.Name = "lblP2EventKey"
        Me.lblP2EventKey.Size = New System.Drawing.Size(13, 13)
        Me.lblP2EventKey.TabIndex = 7
        '
        'lblP2AlarmKey
        '
        Me.lblP2AlarmKey.BackColor = System.Drawing.Color.Transparent
        Me.lblP2AlarmKey.ImageKey = "dark_red_triangle.gif"
        Me.lblP2AlarmKey.ImageList = Me.m_IconsImageList
        Me.lblP2AlarmKey.Location = New System.Drawing.Point(9, 69)
        Me.lblP2AlarmKey.Name = "lblP2AlarmKey"
        Me.lblP2AlarmKey.Size = New System.Drawing.Size(13, 13)
        Me.lblP2AlarmKey.TabIndex = 6
        '
        'lblP1EventKey
        '
        Me.lblP1EventKey.BackColor = System.Drawing.Color.Black
        Me.lblP1EventKey.Location = New System.Drawing.Point(9, 45)
        Me.lblP1EventKey.Name = "lblP1EventKey"
        Me.lblP1EventKey.Size = New System.Drawing.Size(13, 13)
        Me.lblP1EventKey.TabIndex = 5
        '
        'lblP1AlarmKey
        '
        Me.lblP1AlarmKey.BackColor = System.Drawing.Color.Black
        Me.lblP1AlarmKey.Location = New System.Drawing.Point(9, 21)
        Me.lblP1AlarmKey.Name = "lblP1AlarmKey"
        Me.lblP1AlarmKey.Size = New System.Drawing.Size(13, 13)
        Me.lblP1AlarmKey.TabIndex = 4
        '
        'LabelEventP2
        '
        Me.LabelEventP2.Location = New System.Drawing.Point(22, 88)
        Me.LabelEventP2.Name = "LabelEventP2"
        Me.LabelEventP2.Size = New System.Drawing.Size(92, 23)
        Me.LabelEventP2.TabIndex = 3
        Me.LabelEventP2.Text = "P2 Event"
        Me.LabelEventP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAlarmP2
        '
        Me.LabelAlarmP2.Location = New System.Drawing.Point(22, 64)
        Me.LabelAlarmP2.Name = "LabelAlarmP2"
        Me.LabelAlarmP2.Size = New System.Drawing.Size(92, 23)
        Me.LabelAlarmP2.TabIndex = 2
        Me.LabelAlarmP2.Text = "P2 Alarm"
        Me.LabelAlarmP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEventP1
        '
        Me.LabelEventP1.Location = New System.Drawing.Point(22, 40)
        Me.LabelEventP1.Name = "LabelEventP1"
        Me.LabelEventP1.Size = New System.Drawing.Size(92, 23)
        Me.LabelEventP1.TabIndex = 1
        Me.LabelEventP1.Text = "P1 Event"
        Me.LabelEventP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAlarmP1
        '
        Me.LabelAlarmP1.Location = New System.Drawing.Point(22, 16)
        Me.LabelAlarmP1.Name = "LabelAlarmP1"
        Me.LabelAlarmP1.Size = New System.Drawing.Size(92, 23)
        Me.LabelAlarmP1.TabIndex = 0
        Me.LabelAlarmP1.Text = "P1 Alarm"
        Me.LabelAlarmP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxEventRecord
        '
        Me.GroupBoxEventRecord.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxEventRecord.Controls.Add(Me.Label88)
        Me.GroupBoxEventRecord.Controls.Add(Me.Label87)
        Me.GroupBoxEventRecord.Controls.Add(Me.CheckBoxAlarm2)
        Me.GroupBoxEventRecord.Controls.Add(Me.CheckBoxEvent2)
        Me.GroupBoxEventRecord.Controls.Add(Me.CheckBoxAlarm1)
        Me.GroupBoxEventRecord.Controls.Add(Me.CheckBoxEvent1)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxEventRecord, "html\hs2020.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxEventRecord, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxEventRecord.Location = New System.Drawing.Point(112, 7)
        Me.GroupBoxEventRecord.Name = "GroupBoxEventRecord"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxEventRecord, True)
        Me.GroupBoxEventRecord.Size = New System.Drawing.Size(160, 93)
        Me.GroupBoxEventRecord.TabIndex = 1
        Me.GroupBoxEventRecord.TabStop = False
        Me.GroupBoxEventRecord.Text = "Event Record"
        Me.ToolTip.SetToolTip(Me.GroupBoxEventRecord, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(88, 22)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(20, 13)
        Me.Label88.TabIndex = 17
        Me.Label88.Text = "P2"
        Me.ToolTip.SetToolTip(Me.Label88, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(10, 22)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(20, 13)
        Me.Label87.TabIndex = 16
        Me.Label87.Text = "P1"
        Me.ToolTip.SetToolTip(Me.Label87, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'CheckBoxAlarm2
        '
        Me.CheckBoxAlarm2.Location = New System.Drawing.Point(88, 58)
        Me.CheckBoxAlarm2.Name = "CheckBoxAlarm2"
        Me.CheckBoxAlarm2.Size = New System.Drawing.Size(69, 20)
        Me.CheckBoxAlarm2.TabIndex = 14
        Me.CheckBoxAlarm2.Text = "Alarm 2"
        Me.ToolTip.SetToolTip(Me.CheckBoxAlarm2, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'CheckBoxEvent2
        '
        Me.CheckBoxEvent2.Location = New System.Drawing.Point(88, 40)
        Me.CheckBoxEvent2.Name = "CheckBoxEvent2"
        Me.CheckBoxEvent2.Size = New System.Drawing.Size(69, 20)
        Me.CheckBoxEvent2.TabIndex = 15
        Me.CheckBoxEvent2.Text = "Event 2"
        Me.ToolTip.SetToolTip(Me.CheckBoxEvent2, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'CheckBoxAlarm1
        '
        Me.CheckBoxAlarm1.Location = New System.Drawing.Point(10, 58)
        Me.CheckBoxAlarm1.Name = "CheckBoxAlarm1"
        Me.CheckBoxAlarm1.Size = New System.Drawing.Size(64, 20)
        Me.CheckBoxAlarm1.TabIndex = 12
        Me.CheckBoxAlarm1.Text = "Alarm 1"
        Me.ToolTip.SetToolTip(Me.CheckBoxAlarm1, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'CheckBoxEvent1
        '
        Me.CheckBoxEvent1.Location = New System.Drawing.Point(10, 40)
        Me.CheckBoxEvent1.Name = "CheckBoxEvent1"
        Me.CheckBoxEvent1.Size = New System.Drawing.Size(64, 20)
        Me.CheckBoxEvent1.TabIndex = 13
        Me.CheckBoxEvent1.Text = "Event 1"
        Me.ToolTip.SetToolTip(Me.CheckBoxEvent1, "Write checked alarm or event signal data to the disk file noted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'TabPageReplay
        '
        Me.TabPageReplay.Controls.Add(Me.VertMarkerReplayFreqLeft)
        Me.TabPageReplay.Controls.Add(Me.VertMarkerReplayFreqRight)
        Me.TabPageReplay.Controls.Add(Me.VertMarkerReplayTimeLeft)
        Me.TabPageReplay.Controls.Add(Me.VertMarkerReplayTimeRight)
        Me.TabPageReplay.Controls.Add(Me.GraphReplayTime)
        Me.TabPageReplay.Controls.Add(Me.GraphReplayFreq)
        Me.TabPageReplay.Controls.Add(Me.GroupBoxReplayFile)
        Me.TabPageReplay.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReplay.Name = "TabPageReplay"
        Me.TabPageReplay.Size = New System.Drawing.Size(823, 617)
        Me.TabPageReplay.TabIndex = 4
        Me.TabPageReplay.Text = "Replay"
        '
        'GraphReplayTime
        '
        Me.GraphReplayTime.AllowZoom = False
        Me.GraphReplayTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphReplayTime.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.[Fixed3D], System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphReplayTime.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.TopLeftInside, Dratalin.GI.LegendSymbol.Line)
        Me.GraphReplayTime.Location = New System.Drawing.Point(8, 392)
        Me.GraphReplayTime.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphReplayTime.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphReplayTime.Name = "GraphReplayTime"
        Me.GraphReplayTime.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphReplayTime.PlotBackgroundImage = Nothing
        Me.GraphReplayTime.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Line, "Label 1", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Line, "Label 2", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Line, "Label 3", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Line, "Label 4", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Line, "Label 5", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.Line, "Label 6", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.Line, "Label 7", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.Line, "Label 8", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.GraphReplayTime.Size = New System.Drawing.Size(812, 219)
        Me.GraphReplayTime.TabIndex = 17
        Me.GraphReplayTime.TabStop = False
        Me.GraphReplayTime.Text = "Graph1"
        Me.GraphReplayTime.Title = New Dratalin.GI.Title(True, "Acoustic Power", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.GraphReplayTime.XAxis = New Dratalin.GI.XAxis(-5.0R, 5.0R, New Date(2005, 4, 27, 10, 55, 4, 824), New Date(2005, 4, 27, 11, 5, 4, 824), 9, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "Time (s)", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, True, False)
        Me.GraphReplayTime.XAxisAutoScale = False
        Me.GraphReplayTime.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphReplayTime.XLabels = Nothing
        Me.GraphReplayTime.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 16384.0R, New Date(2005, 4, 27, 10, 55, 4, 824), New Date(2005, 4, 27, 11, 5, 4, 824), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, False, Dratalin.GI.AxisPlacement.Left)
        Me.GraphReplayTime.YLeftAxisAutoScale = False
        Me.GraphReplayTime.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphReplayTime.YRightAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2005, 4, 27, 10, 55, 4, 824), New Date(2005, 4, 27, 11, 5, 4, 824), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, False, Dratalin.GI.AxisPlacement.Right)
        Me.GraphReplayTime.YRightAxisAutoScale = True
        Me.GraphReplayTime.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphReplayTime.ZoomNormalMenu = "Zoom Normal"
        Me.GraphReplayTime.ZoomOutMenu = "Zoom Out"
        '
        'GraphReplayFreq
        '
        Me.GraphReplayFreq.AllowZoom = False
        Me.GraphReplayFreq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphReplayFreq.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.[Fixed3D], System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphReplayFreq.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.TopLeftInside, Dratalin.GI.LegendSymbol.Line)
        Me.GraphReplayFreq.Location = New System.Drawing.Point(8, 80)
        Me.GraphReplayFreq.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphReplayFreq.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphReplayFreq.Name = "GraphReplayFreq"
        Me.GraphReplayFreq.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphReplayFreq.PlotBackgroundImage = Nothing
        Me.GraphReplayFreq.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Line, "Label 1", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Line, "Label 2", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Line, "Label 3", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Line, "Label 4", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Line, "Label 5", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.Line, "Label 6", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.Line, "Label 7", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.Line, "Label 8", 0, Dratalin.GI.Symbol.OpenSquare, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.GraphReplayFreq.Size = New System.Drawing.Size(812, 237)
        Me.GraphReplayFreq.TabIndex = 16
        Me.GraphReplayFreq.TabStop = False
        Me.GraphReplayFreq.Text = "Graph1"
        Me.GraphReplayFreq.Title = New Dratalin.GI.Title(True, "Spectrum", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.GraphReplayFreq.XAxis = New Dratalin.GI.XAxis(0.0R, 600.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 5, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "Frequency (Hz)", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, True, False)
        Me.GraphReplayFreq.XAxisAutoScale = False
        Me.GraphReplayFreq.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphReplayFreq.XLabels = Nothing
        Me.GraphReplayFreq.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 255.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, False, Dratalin.GI.AxisPlacement.Left)
        Me.GraphReplayFreq.YLeftAxisAutoScale = False
        Me.GraphReplayFreq.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphReplayFreq.YRightAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Linear, False, Dratalin.GI.AxisPlacement.Right)
        Me.GraphReplayFreq.YRightAxisAutoScale = True
        Me.GraphReplayFreq.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphReplayFreq.ZoomNormalMenu = "Zoom Normal"
        Me.GraphReplayFreq.ZoomOutMenu = "Zoom Out"
        '
        'GroupBoxReplayFile
        '
        Me.GroupBoxReplayFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxReplayFile.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxReplayFile.Controls.Add(Me.TextBoxReplayDate)
        Me.GroupBoxReplayFile.Controls.Add(Me.ButtonReplayNext)
        Me.GroupBoxReplayFile.Controls.Add(Me.ButtonReplayPrev)
        Me.GroupBoxReplayFile.Controls.Add(Me.TextBoxReplayFilename)
        Me.GroupBoxReplayFile.Controls.Add(Me.ButtonReplayOpen)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxReplayFile, "html\hs3010.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxReplayFile, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxReplayFile.Location = New System.Drawing.Point(7, 7)
        Me.GroupBoxReplayFile.Name = "GroupBoxReplayFile"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxReplayFile, True)
        Me.GroupBoxReplayFile.Size = New System.Drawing.Size(738, 65)
        Me.GroupBoxReplayFile.TabIndex = 15
        Me.GroupBoxReplayFile.TabStop = False
        Me.GroupBoxReplayFile.Text = "File"
        Me.ToolTip.SetToolTip(Me.GroupBoxReplayFile, "This group of functions are used to display previously recorded signals." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click" & _
                " for help.")
        '
        'TextBoxReplayDate
        '
        Me.TextBoxReplayDate.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.TextBoxReplayDate, "html\hs3060.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.TextBoxReplayDate, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TextBoxReplayDate.Location = New System.Drawing.Point(87, 40)
        Me.TextBoxReplayDate.Name = "TextBoxReplayDate"
        Me.TextBoxReplayDate.ReadOnly = True
        Me.hprHelpProvider.SetShowHelp(Me.TextBoxReplayDate, True)
        Me.TextBoxReplayDate.Size = New System.Drawing.Size(161, 20)
        Me.TextBoxReplayDate.TabIndex = 14
        Me.ToolTip.SetToolTip(Me.TextBoxReplayDate, "Contains the time and date of the recorded data on display." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for " & _
                "help.")
        '
        'ButtonReplayNext
        '
        Me.ButtonReplayNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReplayNext.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonReplayNext, "html\hs3040.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonReplayNext, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonReplayNext.Location = New System.Drawing.Point(649, 16)
        Me.ButtonReplayNext.Name = "ButtonReplayNext"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonReplayNext, True)
        Me.ButtonReplayNext.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReplayNext.TabIndex = 13
        Me.ButtonReplayNext.Text = "Next"
        Me.ToolTip.SetToolTip(Me.ButtonReplayNext, "Display data from the next file sequence." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonReplayPrev
        '
        Me.ButtonReplayPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReplayPrev.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonReplayPrev, "html\hs3030.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonReplayPrev, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonReplayPrev.Location = New System.Drawing.Point(561, 16)
        Me.ButtonReplayPrev.Name = "ButtonReplayPrev"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonReplayPrev, True)
        Me.ButtonReplayPrev.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReplayPrev.TabIndex = 12
        Me.ButtonReplayPrev.Text = "Previous"
        Me.ToolTip.SetToolTip(Me.ButtonReplayPrev, "Display data from the previous file sequence." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'TextBoxReplayFilename
        '
        Me.TextBoxReplayFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxReplayFilename.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.TextBoxReplayFilename, "html\hs3050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.TextBoxReplayFilename, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TextBoxReplayFilename.Location = New System.Drawing.Point(87, 16)
        Me.TextBoxReplayFilename.Name = "TextBoxReplayFilename"
        Me.TextBoxReplayFilename.ReadOnly = True
        Me.hprHelpProvider.SetShowHelp(Me.TextBoxReplayFilename, True)
        Me.TextBoxReplayFilename.Size = New System.Drawing.Size(458, 20)
        Me.TextBoxReplayFilename.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.TextBoxReplayFilename, "Contains the file name whose data is currently on display." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for hel" & _
                "p.")
        '
        'ButtonReplayOpen
        '
        Me.ButtonReplayOpen.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonReplayOpen, "html\hs3020.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonReplayOpen, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonReplayOpen.Location = New System.Drawing.Point(13, 16)
        Me.ButtonReplayOpen.Name = "ButtonReplayOpen"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonReplayOpen, True)
        Me.ButtonReplayOpen.Size = New System.Drawing.Size(63, 20)
        Me.ButtonReplayOpen.TabIndex = 10
        Me.ButtonReplayOpen.Text = "Open"
        Me.ToolTip.SetToolTip(Me.ButtonReplayOpen, "Display previously recorded signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'TabPageModel
        '
        Me.TabPageModel.Controls.Add(Me.GroupBoxModel)
        Me.TabPageModel.Controls.Add(Me.GroupBoxModelFile)
        Me.TabPageModel.Controls.Add(Me.GraphModel)
        Me.TabPageModel.Location = New System.Drawing.Point(4, 22)
        Me.TabPageModel.Name = "TabPageModel"
        Me.TabPageModel.Size = New System.Drawing.Size(823, 617)
        Me.TabPageModel.TabIndex = 5
        Me.TabPageModel.Text = "Model"
        '
        'GroupBoxModel
        '
        Me.GroupBoxModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxModel.Controls.Add(Me.NumericUpDownModelGain)
        Me.GroupBoxModel.Controls.Add(Me.Label28)
        Me.GroupBoxModel.Controls.Add(Me.CheckBoxModelModel)
        Me.GroupBoxModel.Controls.Add(Me.CheckBoxModelAPU)
        Me.GroupBoxModel.Controls.Add(Me.LabelModelModel)
        Me.GroupBoxModel.Controls.Add(Me.LabelModelAPU)
        Me.GroupBoxModel.Controls.Add(Me.TabControlModelProc)
        Me.GroupBoxModel.Location = New System.Drawing.Point(613, 86)
        Me.GroupBoxModel.Name = "GroupBoxModel"
        Me.GroupBoxModel.Size = New System.Drawing.Size(207, 335)
        Me.GroupBoxModel.TabIndex = 58
        Me.GroupBoxModel.TabStop = False
        '
        'NumericUpDownModelGain
        '
        Me.NumericUpDownModelGain.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelGain.Cursor = System.Windows.Forms.Cursors.Default
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelGain, "html\hs1072.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelGain, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelGain.Location = New System.Drawing.Point(143, 64)
        Me.NumericUpDownModelGain.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDownModelGain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelGain.Name = "NumericUpDownModelGain"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelGain, True)
        Me.NumericUpDownModelGain.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelGain.TabIndex = 16
        Me.NumericUpDownModelGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelGain.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.ContextMenuStrip = Me.chsHelpPopup
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.hprHelpProvider.SetHelpKeyword(Me.Label28, "html\hs1072.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label28, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label28.Location = New System.Drawing.Point(17, 64)
        Me.Label28.Name = "Label28"
        Me.hprHelpProvider.SetShowHelp(Me.Label28, True)
        Me.Label28.Size = New System.Drawing.Size(113, 20)
        Me.Label28.TabIndex = 78
        Me.Label28.Text = "Gain (1-50 dB)"
        '
        'CheckBoxModelModel
        '
        Me.CheckBoxModelModel.Checked = True
        Me.CheckBoxModelModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxModelModel.Location = New System.Drawing.Point(147, 35)
        Me.CheckBoxModelModel.Name = "CheckBoxModelModel"
        Me.CheckBoxModelModel.Size = New System.Drawing.Size(13, 20)
        Me.CheckBoxModelModel.TabIndex = 15
        Me.CheckBoxModelModel.Visible = False
        '
        'CheckBoxModelAPU
        '
        Me.CheckBoxModelAPU.Checked = True
        Me.CheckBoxModelAPU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxModelAPU.Location = New System.Drawing.Point(53, 35)
        Me.CheckBoxModelAPU.Name = "CheckBoxModelAPU"
        Me.CheckBoxModelAPU.Size = New System.Drawing.Size(14, 20)
        Me.CheckBoxModelAPU.TabIndex = 14
        Me.CheckBoxModelAPU.Visible = False
        '
        'LabelModelModel
        '
        Me.LabelModelModel.Location = New System.Drawing.Point(108, 14)
        Me.LabelModelModel.Name = "LabelModelModel"
        Me.LabelModelModel.Size = New System.Drawing.Size(84, 20)
        Me.LabelModelModel.TabIndex = 73
        Me.LabelModelModel.Text = "Model"
        Me.LabelModelModel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelModelAPU
        '
        Me.LabelModelAPU.Location = New System.Drawing.Point(15, 14)
        Me.LabelModelAPU.Name = "LabelModelAPU"
        Me.LabelModelAPU.Size = New System.Drawing.Size(83, 20)
        Me.LabelModelAPU.TabIndex = 72
        Me.LabelModelAPU.Text = "APU"
        Me.LabelModelAPU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControlModelProc
        '
        Me.TabControlModelProc.ContextMenuStrip = Me.chsHelpPopup
        Me.TabControlModelProc.Controls.Add(Me.TabPageModelProc1)
        Me.TabControlModelProc.Controls.Add(Me.TabPageModelProc2)
        Me.TabControlModelProc.Cursor = System.Windows.Forms.Cursors.Default
        Me.hprHelpProvider.SetHelpKeyword(Me.TabControlModelProc, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.TabControlModelProc, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TabControlModelProc.Location = New System.Drawing.Point(7, 120)
        Me.TabControlModelProc.Name = "TabControlModelProc"
        Me.TabControlModelProc.SelectedIndex = 0
        Me.hprHelpProvider.SetShowHelp(Me.TabControlModelProc, True)
        Me.TabControlModelProc.Size = New System.Drawing.Size(193, 200)
        Me.TabControlModelProc.TabIndex = 18
        '
        'TabPageModelProc1
        '
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1EventWin)
    End Sub

End Class
