Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'TextBoxDemoLogFile
        '
        Me.TextBoxDemoLogFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDemoLogFile.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.TextBoxDemoLogFile, "html\hs5020.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.TextBoxDemoLogFile, System.Windows.Forms.HelpNavigator.TopicId)
        Me.hprHelpProvider.SetHelpString(Me.TextBoxDemoLogFile, "")
        Me.TextBoxDemoLogFile.Location = New System.Drawing.Point(64, 24)
        Me.TextBoxDemoLogFile.Name = "TextBoxDemoLogFile"
        Me.TextBoxDemoLogFile.ReadOnly = True
        Me.hprHelpProvider.SetShowHelp(Me.TextBoxDemoLogFile, True)
        Me.TextBoxDemoLogFile.Size = New System.Drawing.Size(449, 20)
        Me.TextBoxDemoLogFile.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.TextBoxDemoLogFile, "File name where event data is stored when active." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'CheckBoxDemoLog
        '
        Me.CheckBoxDemoLog.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxDemoLog.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.CheckBoxDemoLog, "html\hs5010.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.CheckBoxDemoLog, System.Windows.Forms.HelpNavigator.TopicId)
        Me.CheckBoxDemoLog.Location = New System.Drawing.Point(16, 24)
        Me.CheckBoxDemoLog.Name = "CheckBoxDemoLog"
        Me.hprHelpProvider.SetShowHelp(Me.CheckBoxDemoLog, True)
        Me.CheckBoxDemoLog.Size = New System.Drawing.Size(16, 21)
        Me.CheckBoxDemoLog.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.CheckBoxDemoLog, "Causes a record of an event to be stored on disk." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxLegend
        '
        Me.GroupBoxLegend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxLegend.Controls.Add(Me.m_AlarmStatusLegendP2AlarmLabel)
        Me.GroupBoxLegend.Controls.Add(Me.m_AlarmStatusLegendP2EventLabel)
        Me.GroupBoxLegend.Controls.Add(Me.m_AlarmStatusLegendFaultLabel)
        Me.GroupBoxLegend.Controls.Add(Me.m_AlarmStatusLegendP1AlarmLabel)
        Me.GroupBoxLegend.Controls.Add(Me.m_AlarmStatusLegendP1EventLabel)
        Me.GroupBoxLegend.Location = New System.Drawing.Point(553, 8)
        Me.GroupBoxLegend.Name = "GroupBoxLegend"
        Me.GroupBoxLegend.Size = New System.Drawing.Size(207, 77)
        Me.GroupBoxLegend.TabIndex = 130
        Me.GroupBoxLegend.TabStop = False
        Me.GroupBoxLegend.Text = "Legend"
        '
        'm_AlarmStatusLegendP2AlarmLabel
        '
        Me.m_AlarmStatusLegendP2AlarmLabel.Location = New System.Drawing.Point(72, 41)
        Me.m_AlarmStatusLegendP2AlarmLabel.Name = "m_AlarmStatusLegendP2AlarmLabel"
        Me.m_AlarmStatusLegendP2AlarmLabel.Size = New System.Drawing.Size(60, 23)
        Me.m_AlarmStatusLegendP2AlarmLabel.TabIndex = 134
        Me.m_AlarmStatusLegendP2AlarmLabel.Text = "P2 Alarm"
        Me.m_AlarmStatusLegendP2AlarmLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'm_AlarmStatusLegendP2EventLabel
        '
        Me.m_AlarmStatusLegendP2EventLabel.Location = New System.Drawing.Point(6, 41)
        Me.m_AlarmStatusLegendP2EventLabel.Name = "m_AlarmStatusLegendP2EventLabel"
        Me.m_AlarmStatusLegendP2EventLabel.Size = New System.Drawing.Size(60, 23)
        Me.m_AlarmStatusLegendP2EventLabel.TabIndex = 133
        Me.m_AlarmStatusLegendP2EventLabel.Text = "P2 Event"
        Me.m_AlarmStatusLegendP2EventLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'm_AlarmStatusLegendFaultLabel
        '
        Me.m_AlarmStatusLegendFaultLabel.Location = New System.Drawing.Point(138, 16)
        Me.m_AlarmStatusLegendFaultLabel.Name = "m_AlarmStatusLegendFaultLabel"
        Me.m_AlarmStatusLegendFaultLabel.Size = New System.Drawing.Size(60, 23)
        Me.m_AlarmStatusLegendFaultLabel.TabIndex = 132
        Me.m_AlarmStatusLegendFaultLabel.Text = "Fault"
        Me.m_AlarmStatusLegendFaultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'm_AlarmStatusLegendP1AlarmLabel
        '
        Me.m_AlarmStatusLegendP1AlarmLabel.Location = New System.Drawing.Point(72, 16)
        Me.m_AlarmStatusLegendP1AlarmLabel.Name = "m_AlarmStatusLegendP1AlarmLabel"
        Me.m_AlarmStatusLegendP1AlarmLabel.Size = New System.Drawing.Size(60, 23)
        Me.m_AlarmStatusLegendP1AlarmLabel.TabIndex = 131
        Me.m_AlarmStatusLegendP1AlarmLabel.Text = "P1 Alarm"
        Me.m_AlarmStatusLegendP1AlarmLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'm_AlarmStatusLegendP1EventLabel
        '
        Me.m_AlarmStatusLegendP1EventLabel.Location = New System.Drawing.Point(6, 16)
        Me.m_AlarmStatusLegendP1EventLabel.Name = "m_AlarmStatusLegendP1EventLabel"
        Me.m_AlarmStatusLegendP1EventLabel.Size = New System.Drawing.Size(60, 23)
        Me.m_AlarmStatusLegendP1EventLabel.TabIndex = 130
        Me.m_AlarmStatusLegendP1EventLabel.Text = "P1 Event"
        Me.m_AlarmStatusLegendP1EventLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo10
        '
        Me.LabelDemo10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo10.Location = New System.Drawing.Point(40, 333)
        Me.LabelDemo10.Name = "LabelDemo10"
        Me.LabelDemo10.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo10.TabIndex = 122
        Me.LabelDemo10.Text = "Zone 10"
        Me.LabelDemo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo20
        '
        Me.LabelDemo20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo20.Location = New System.Drawing.Point(140, 333)
        Me.LabelDemo20.Name = "LabelDemo20"
        Me.LabelDemo20.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo20.TabIndex = 121
        Me.LabelDemo20.Text = "Zone 20"
        Me.LabelDemo20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo25
        '
        Me.LabelDemo25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo25.Location = New System.Drawing.Point(240, 229)
        Me.LabelDemo25.Name = "LabelDemo25"
        Me.LabelDemo25.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo25.TabIndex = 94
        Me.LabelDemo25.Text = "Zone 25"
        Me.LabelDemo25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo24
        '
        Me.LabelDemo24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo24.Location = New System.Drawing.Point(240, 208)
        Me.LabelDemo24.Name = "LabelDemo24"
        Me.LabelDemo24.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo24.TabIndex = 93
        Me.LabelDemo24.Text = "Zone 24"
        Me.LabelDemo24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo23
        '
        Me.LabelDemo23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo23.Location = New System.Drawing.Point(240, 187)
        Me.LabelDemo23.Name = "LabelDemo23"
        Me.LabelDemo23.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo23.TabIndex = 92
        Me.LabelDemo23.Text = "Zone 23"
        Me.LabelDemo23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo22
        '
        Me.LabelDemo22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo22.Location = New System.Drawing.Point(240, 166)
        Me.LabelDemo22.Name = "LabelDemo22"
        Me.LabelDemo22.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo22.TabIndex = 91
        Me.LabelDemo22.Text = "Zone 22"
        Me.LabelDemo22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo21
        '
        Me.LabelDemo21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo21.Location = New System.Drawing.Point(240, 146)
        Me.LabelDemo21.Name = "LabelDemo21"
        Me.LabelDemo21.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo21.TabIndex = 90
        Me.LabelDemo21.Text = "Zone 21"
        Me.LabelDemo21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo9
        '
        Me.LabelDemo9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo9.Location = New System.Drawing.Point(40, 312)
        Me.LabelDemo9.Name = "LabelDemo9"
        Me.LabelDemo9.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo9.TabIndex = 88
        Me.LabelDemo9.Text = "Zone 9"
        Me.LabelDemo9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo8
        '
        Me.LabelDemo8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo8.Location = New System.Drawing.Point(40, 291)
        Me.LabelDemo8.Name = "LabelDemo8"
        Me.LabelDemo8.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo8.TabIndex = 87
        Me.LabelDemo8.Text = "Zone 8"
        Me.LabelDemo8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo7
        '
        Me.LabelDemo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo7.Location = New System.Drawing.Point(40, 270)
        Me.LabelDemo7.Name = "LabelDemo7"
        Me.LabelDemo7.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo7.TabIndex = 86
        Me.LabelDemo7.Text = "Zone 7"
        Me.LabelDemo7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo6
        '
        Me.LabelDemo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo6.Location = New System.Drawing.Point(40, 250)
        Me.LabelDemo6.Name = "LabelDemo6"
        Me.LabelDemo6.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo6.TabIndex = 85
        Me.LabelDemo6.Text = "Zone 6"
        Me.LabelDemo6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo5
        '
        Me.LabelDemo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo5.Location = New System.Drawing.Point(40, 229)
        Me.LabelDemo5.Name = "LabelDemo5"
        Me.LabelDemo5.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo5.TabIndex = 84
        Me.LabelDemo5.Text = "Zone 5"
        Me.LabelDemo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo4
        '
        Me.LabelDemo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo4.Location = New System.Drawing.Point(40, 208)
        Me.LabelDemo4.Name = "LabelDemo4"
        Me.LabelDemo4.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo4.TabIndex = 83
        Me.LabelDemo4.Text = "Zone 4"
        Me.LabelDemo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo3
        '
        Me.LabelDemo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo3.Location = New System.Drawing.Point(40, 187)
        Me.LabelDemo3.Name = "LabelDemo3"
        Me.LabelDemo3.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo3.TabIndex = 82
        Me.LabelDemo3.Text = "Zone 3"
        Me.LabelDemo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo2
        '
        Me.LabelDemo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo2.Location = New System.Drawing.Point(40, 166)
        Me.LabelDemo2.Name = "LabelDemo2"
        Me.LabelDemo2.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo2.TabIndex = 81
        Me.LabelDemo2.Text = "Zone 2"
        Me.LabelDemo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo1
        '
        Me.LabelDemo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo1.Location = New System.Drawing.Point(40, 146)
        Me.LabelDemo1.Name = "LabelDemo1"
        Me.LabelDemo1.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo1.TabIndex = 80
        Me.LabelDemo1.Text = "Zone 1"
        Me.LabelDemo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo19
        '
        Me.LabelDemo19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo19.Location = New System.Drawing.Point(140, 312)
        Me.LabelDemo19.Name = "LabelDemo19"
        Me.LabelDemo19.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo19.TabIndex = 78
        Me.LabelDemo19.Text = "Zone 19"
        Me.LabelDemo19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo18
        '
        Me.LabelDemo18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo18.Location = New System.Drawing.Point(140, 291)
        Me.LabelDemo18.Name = "LabelDemo18"
        Me.LabelDemo18.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo18.TabIndex = 77
        Me.LabelDemo18.Text = "Zone 18"
        Me.LabelDemo18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo17
        '
        Me.LabelDemo17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo17.Location = New System.Drawing.Point(140, 270)
        Me.LabelDemo17.Name = "LabelDemo17"
        Me.LabelDemo17.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo17.TabIndex = 76
        Me.LabelDemo17.Text = "Zone 17"
        Me.LabelDemo17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo16
        '
        Me.LabelDemo16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo16.Location = New System.Drawing.Point(140, 250)
        Me.LabelDemo16.Name = "LabelDemo16"
        Me.LabelDemo16.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo16.TabIndex = 75
        Me.LabelDemo16.Text = "Zone 16"
        Me.LabelDemo16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo15
        '
        Me.LabelDemo15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo15.Location = New System.Drawing.Point(140, 229)
        Me.LabelDemo15.Name = "LabelDemo15"
        Me.LabelDemo15.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo15.TabIndex = 74
        Me.LabelDemo15.Text = "Zone 15"
        Me.LabelDemo15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo14
        '
        Me.LabelDemo14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo14.Location = New System.Drawing.Point(140, 208)
        Me.LabelDemo14.Name = "LabelDemo14"
        Me.LabelDemo14.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo14.TabIndex = 73
        Me.LabelDemo14.Text = "Zone 14"
        Me.LabelDemo14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo13
        '
        Me.LabelDemo13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo13.Location = New System.Drawing.Point(140, 187)
        Me.LabelDemo13.Name = "LabelDemo13"
        Me.LabelDemo13.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo13.TabIndex = 72
        Me.LabelDemo13.Text = "Zone 13"
        Me.LabelDemo13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo12
        '
        Me.LabelDemo12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo12.Location = New System.Drawing.Point(140, 166)
        Me.LabelDemo12.Name = "LabelDemo12"
        Me.LabelDemo12.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo12.TabIndex = 71
        Me.LabelDemo12.Text = "Zone 12"
        Me.LabelDemo12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDemo11
        '
        Me.LabelDemo11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo11.Location = New System.Drawing.Point(140, 146)
        Me.LabelDemo11.Name = "LabelDemo11"
        Me.LabelDemo11.Size = New System.Drawing.Size(83, 20)
        Me.LabelDemo11.TabIndex = 70
        Me.LabelDemo11.Text = "Zone 11"
        Me.LabelDemo11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPageCable
        '
        Me.TabPageCable.Controls.Add(Me.GroupBoxSetRefLvl)
        Me.TabPageCable.Controls.Add(Me.CheckBoxShowPeaks)
        Me.TabPageCable.Controls.Add(Me.DataGridCable)
        Me.TabPageCable.Controls.Add(Me.lblZoneRdg)
        Me.TabPageCable.Controls.Add(Me.LabelCableCurrent)
        Me.TabPageCable.Controls.Add(Me.Label52)
        Me.TabPageCable.Controls.Add(Me.GroupBoxCableGraph)
        Me.TabPageCable.Controls.Add(Me.GroupBoxCable)
        Me.TabPageCable.Controls.Add(Me.GroupBoxDetector)
        Me.TabPageCable.Controls.Add(Me.GraphCable)
        Me.TabPageCable.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCable.Name = "TabPageCable"
        Me.TabPageCable.Size = New System.Drawing.Size(823, 617)
        Me.TabPageCable.TabIndex = 9
        Me.TabPageCable.Text = "Cable Status"
        '
        'GroupBoxSetRefLvl
        '
        Me.GroupBoxSetRefLvl.Controls.Add(Me.Label35)
        Me.GroupBoxSetRefLvl.Controls.Add(Me.ButtonWriteRefLvl)
        Me.GroupBoxSetRefLvl.Controls.Add(Me.NumericUpDownRefLvl)
        Me.GroupBoxSetRefLvl.Location = New System.Drawing.Point(368, 8)
        Me.GroupBoxSetRefLvl.Name = "GroupBoxSetRefLvl"
        Me.GroupBoxSetRefLvl.Size = New System.Drawing.Size(149, 64)
        Me.GroupBoxSetRefLvl.TabIndex = 83
        Me.GroupBoxSetRefLvl.TabStop = False
        Me.GroupBoxSetRefLvl.Text = "Reference Level"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(72, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(21, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "[%]"
        '
        'ButtonWriteRefLvl
        '
        Me.ButtonWriteRefLvl.Location = New System.Drawing.Point(6, 28)
        Me.ButtonWriteRefLvl.Name = "ButtonWriteRefLvl"
        Me.ButtonWriteRefLvl.Size = New System.Drawing.Size(63, 20)
        Me.ButtonWriteRefLvl.TabIndex = 1
        Me.ButtonWriteRefLvl.Text = "Write"
        Me.ButtonWriteRefLvl.UseVisualStyleBackColor = True
        '
        'NumericUpDownRefLvl
        '
        Me.NumericUpDownRefLvl.Location = New System.Drawing.Point(99, 28)
        Me.NumericUpDownRefLvl.Name = "NumericUpDownRefLvl"
        Me.NumericUpDownRefLvl.Size = New System.Drawing.Size(44, 20)
        Me.NumericUpDownRefLvl.TabIndex = 0
        '
        'CheckBoxShowPeaks
        '
        Me.CheckBoxShowPeaks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxShowPeaks.AutoSize = True
        Me.CheckBoxShowPeaks.Location = New System.Drawing.Point(716, 46)
        Me.CheckBoxShowPeaks.Name = "CheckBoxShowPeaks"
        Me.CheckBoxShowPeaks.Size = New System.Drawing.Size(86, 17)
        Me.CheckBoxShowPeaks.TabIndex = 82
        Me.CheckBoxShowPeaks.Text = "Show Peaks"
        Me.CheckBoxShowPeaks.UseVisualStyleBackColor = True
        '
        'DataGridCable
        '
        Me.DataGridCable.AllowNavigation = False
        Me.DataGridCable.AllowSorting = False
        Me.DataGridCable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridCable.CaptionVisible = False
        Me.DataGridCable.ColumnHeadersVisible = False
        Me.DataGridCable.ContextMenuStrip = Me.chsHelpPopup
        Me.DataGridCable.DataMember = ""
        Me.DataGridCable.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.hprHelpProvider.SetHelpKeyword(Me.DataGridCable, "html\hs6050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.DataGridCable, System.Windows.Forms.HelpNavigator.TopicId)
        Me.DataGridCable.Location = New System.Drawing.Point(710, 102)
        Me.DataGridCable.Name = "DataGridCable"
        Me.DataGridCable.PreferredColumnWidth = 40
        Me.DataGridCable.ReadOnly = True
        Me.DataGridCable.RowHeadersVisible = False
        Me.hprHelpProvider.SetShowHelp(Me.DataGridCable, True)
        Me.DataGridCable.Size = New System.Drawing.Size(105, 491)
        Me.DataGridCable.TabIndex = 73
        Me.ToolTip.SetToolTip(Me.DataGridCable, "List the values of reference and signal data values per zone." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'lblZoneRdg
        '
        Me.lblZoneRdg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZoneRdg.Location = New System.Drawing.Point(754, 66)
        Me.lblZoneRdg.Name = "lblZoneRdg"
        Me.lblZoneRdg.Size = New System.Drawing.Size(48, 16)
        Me.lblZoneRdg.TabIndex = 80
        Me.lblZoneRdg.Text = "Current"
        Me.lblZoneRdg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCableCurrent
        '
        Me.LabelCableCurrent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCableCurrent.Location = New System.Drawing.Point(768, 82)
        Me.LabelCableCurrent.Name = "LabelCableCurrent"
        Me.LabelCableCurrent.Size = New System.Drawing.Size(28, 16)
        Me.LabelCableCurrent.TabIndex = 77
        Me.LabelCableCurrent.Text = "[%]"
        Me.LabelCableCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.Location = New System.Drawing.Point(714, 82)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 16)
        Me.Label52.TabIndex = 76
        Me.Label52.Text = "ZONE"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxCableGraph
        '
        Me.GroupBoxCableGraph.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxCableGraph.Controls.Add(Me.ButtonCableUpdate)
        Me.GroupBoxCableGraph.Controls.Add(Me.ButtonCableClear)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxCableGraph, "html\hs6020.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxCableGraph, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxCableGraph.Location = New System.Drawing.Point(184, 8)
        Me.GroupBoxCableGraph.Name = "GroupBoxCableGraph"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxCableGraph, True)
        Me.GroupBoxCableGraph.Size = New System.Drawing.Size(168, 64)
        Me.GroupBoxCableGraph.TabIndex = 71
        Me.GroupBoxCableGraph.TabStop = False
        Me.GroupBoxCableGraph.Text = "Graph"
        Me.ToolTip.SetToolTip(Me.GroupBoxCableGraph, "Freeze or clear images of the signal magnitudes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonCableUpdate
        '
        Me.ButtonCableUpdate.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonCableUpdate, "html\hs6060.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonCableUpdate, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonCableUpdate.Location = New System.Drawing.Point(13, 28)
        Me.ButtonCableUpdate.Name = "ButtonCableUpdate"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonCableUpdate, True)
        Me.ButtonCableUpdate.Size = New System.Drawing.Size(62, 20)
        Me.ButtonCableUpdate.TabIndex = 13
        Me.ButtonCableUpdate.Text = "Capture"
        Me.ToolTip.SetToolTip(Me.ButtonCableUpdate, "Mark the positions in the current display image." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonCableClear
        '
        Me.ButtonCableClear.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonCableClear, "html\hs6070.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonCableClear, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonCableClear.Location = New System.Drawing.Point(96, 28)
        Me.ButtonCableClear.Name = "ButtonCableClear"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonCableClear, True)
        Me.ButtonCableClear.Size = New System.Drawing.Size(63, 20)
        Me.ButtonCableClear.TabIndex = 12
        Me.ButtonCableClear.Text = "Clear"
        Me.ToolTip.SetToolTip(Me.ButtonCableClear, "Clear any marked positions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxCable
        '
        Me.GroupBoxCable.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxCable.Controls.Add(Me.ButtonCableSave)
        Me.GroupBoxCable.Controls.Add(Me.ButtonCableOpen)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxCable, "html\hs6010.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxCable, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxCable.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxCable.Name = "GroupBoxCable"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxCable, True)
        Me.GroupBoxCable.Size = New System.Drawing.Size(168, 64)
        Me.GroupBoxCable.TabIndex = 55
        Me.GroupBoxCable.TabStop = False
        Me.GroupBoxCable.Text = "File"
        Me.ToolTip.SetToolTip(Me.GroupBoxCable, "Record and redisplay signal data magnitudes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonCableSave
        '
        Me.ButtonCableSave.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonCableSave, "html\hs6013.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonCableSave, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonCableSave.Location = New System.Drawing.Point(13, 28)
        Me.ButtonCableSave.Name = "ButtonCableSave"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonCableSave, True)
        Me.ButtonCableSave.Size = New System.Drawing.Size(62, 20)
        Me.ButtonCableSave.TabIndex = 11
        Me.ButtonCableSave.Text = "Save"
        Me.ToolTip.SetToolTip(Me.ButtonCableSave, "Saves magnitude data per zone for later display." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'ButtonCableOpen
        '
        Me.ButtonCableOpen.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.ButtonCableOpen, "html\hs6017.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.ButtonCableOpen, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ButtonCableOpen.Location = New System.Drawing.Point(96, 28)
        Me.ButtonCableOpen.Name = "ButtonCableOpen"
        Me.hprHelpProvider.SetShowHelp(Me.ButtonCableOpen, True)
        Me.ButtonCableOpen.Size = New System.Drawing.Size(63, 20)
        Me.ButtonCableOpen.TabIndex = 10
        Me.ButtonCableOpen.Text = "Open"
        Me.ToolTip.SetToolTip(Me.ButtonCableOpen, "Display magnitude data per zone captured with a previous Save." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxDetector
        '
        Me.GroupBoxDetector.Controls.Add(Me.TextBoxCableAPD)
        Me.GroupBoxDetector.Location = New System.Drawing.Point(368, 8)
        Me.GroupBoxDetector.Name = "GroupBoxDetector"
        Me.GroupBoxDetector.Size = New System.Drawing.Size(104, 64)
        Me.GroupBoxDetector.TabIndex = 20
        Me.GroupBoxDetector.TabStop = False
        Me.GroupBoxDetector.Text = "Detector"
        Me.GroupBoxDetector.Visible = False
        '
        'TextBoxCableAPD
        '
        Me.TextBoxCableAPD.Location = New System.Drawing.Point(24, 24)
        Me.TextBoxCableAPD.Name = "TextBoxCableAPD"
        Me.TextBoxCableAPD.ReadOnly = True
        Me.TextBoxCableAPD.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxCableAPD.TabIndex = 14
        Me.TextBoxCableAPD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GraphCable
        '
        Me.GraphCable.AllowZoom = True
        Me.GraphCable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphCable.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphCable.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.GraphCable, "html\hs6000.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GraphCable, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GraphCable.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.TopLeft, Dratalin.GI.LegendSymbol.Normal)
        Me.GraphCable.Location = New System.Drawing.Point(8, 80)
        Me.GraphCable.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphCable.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphCable.Name = "GraphCable"
        Me.GraphCable.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphCable.PlotBackgroundImage = CType(Nothing, System.Drawing.Image)
        Me.GraphCable.Plots = New Dratalin.GI.Plot() {CType(New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Bar, "Label 1", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Bar, "Label 2", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Bar, "Label 3", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Bar, "Label 4", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Bar, "Label 5", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.Bar, "Label 6", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.Bar, "Label 7", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.Bar, "Label 8", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot)}
        Me.hprHelpProvider.SetShowHelp(Me.GraphCable, True)
        Me.GraphCable.Size = New System.Drawing.Size(696, 531)
        Me.GraphCable.TabIndex = 10
        Me.GraphCable.TabStop = False
        Me.GraphCable.Text = "Graph1"
        Me.GraphCable.Title = New Dratalin.GI.Title(True, "", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.ToolTip.SetToolTip(Me.GraphCable, "Display of bar graphs of zone magnitude data in real time." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        Me.GraphCable.XAxis = New Dratalin.GI.XAxis(1.0!, 25.0!, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 5, 2, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), New System.Drawing.Font("Arial", 8.0!), 0, "Zone", "h:mm:ss", Dratalin.GI.LabelFormat.Column, Dratalin.GI.AxisType.Numerical, True, False)
        Me.GraphCable.XAxisAutoScale = False
        Me.GraphCable.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Manual, 0.0!, 10.0!)
        Me.GraphCable.XLabels = Nothing
        Me.GraphCable.YLeftAxis = New Dratalin.GI.YAxis(30.0!, 45.0!, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 6, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, " %", "h:mm:ss", Dratalin.GI.LabelFormat.Column, Dratalin.GI.AxisType.Numerical, True, Dratalin.GI.AxisPlacement.Interior)
        Me.GraphCable.YLeftAxisAutoScale = False
        Me.GraphCable.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Manual, 0.0!, 10.0!)
        Me.GraphCable.YRightAxis = New Dratalin.GI.YAxis(0.0!, 10.0!, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Column, Dratalin.GI.AxisType.Numerical, False, Dratalin.GI.AxisPlacement.Exterior)
        Me.GraphCable.YRightAxisAutoScale = True
        Me.GraphCable.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Manual, 0.0!, 10.0!)
        Me.GraphCable.ZoomNormalMenu = "Zoom Normal"
        Me.GraphCable.ZoomOutMenu = "Zoom Out"
        '
        'tapEqualizer
        '
        Me.tapEqualizer.BackColor = System.Drawing.SystemColors.Control
        Me.tapEqualizer.Controls.Add(Me.btnSaveEqual)
        Me.tapEqualizer.Controls.Add(Me.btnPathEqual)
        Me.tapEqualizer.Controls.Add(Me.CheckBox1)
        Me.tapEqualizer.Controls.Add(Me.Label79)
        Me.tapEqualizer.Controls.Add(Me.tbxPathEqual)
        Me.tapEqualizer.Controls.Add(Me.gphEqual)
        Me.tapEqualizer.Controls.Add(Me.gbxSliders)
        Me.tapEqualizer.Location = New System.Drawing.Point(4, 22)
        Me.tapEqualizer.Name = "tapEqualizer"
        Me.tapEqualizer.Padding = New System.Windows.Forms.Padding(3)
        Me.tapEqualizer.Size = New System.Drawing.Size(823, 617)
        Me.tapEqualizer.TabIndex = 11
        Me.tapEqualizer.Text = "Filter"
        '
        'btnSaveEqual
        '
        Me.btnSaveEqual.Location = New System.Drawing.Point(424, 173)
        Me.btnSaveEqual.Name = "btnSaveEqual"
        Me.btnSaveEqual.Size = New System.Drawing.Size(92, 21)
        Me.btnSaveEqual.TabIndex = 42
        Me.btnSaveEqual.Text = "Save settings"
        Me.btnSaveEqual.UseVisualStyleBackColor = True
        Me.btnSaveEqual.Visible = False
        '
        'btnPathEqual
        '
        Me.btnPathEqual.Location = New System.Drawing.Point(372, 173)
        Me.btnPathEqual.Name = "btnPathEqual"
        Me.btnPathEqual.Size = New System.Drawing.Size(24, 20)
        Me.btnPathEqual.TabIndex = 41
        Me.btnPathEqual.Text = "..."
        Me.btnPathEqual.UseVisualStyleBackColor = True
        Me.btnPathEqual.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(570, 280)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(53, 17)
        Me.CheckBox1.TabIndex = 144
        Me.CheckBox1.Text = "Invert"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(29, 174)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(40, 23)
        Me.Label79.TabIndex = 40
        Me.Label79.Text = "Path"
        Me.ToolTip.SetToolTip(Me.Label79, "Designate disk location to record signal data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        Me.Label79.Visible = False
        '
        'tbxPathEqual
        '
        Me.tbxPathEqual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxPathEqual.Location = New System.Drawing.Point(68, 174)
        Me.tbxPathEqual.Name = "tbxPathEqual"
        Me.tbxPathEqual.ReadOnly = True
        Me.tbxPathEqual.Size = New System.Drawing.Size(461, 20)
        Me.tbxPathEqual.TabIndex = 39
        Me.tbxPathEqual.Visible = False
        '
        'gphEqual
        '
        Me.gphEqual.AllowZoom = False
        Me.gphEqual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gphEqual.BackColor = System.Drawing.SystemColors.Control
        Me.gphEqual.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, CType(1, Short))
        Me.gphEqual.ContextMenuStrip = Me.chsHelpPopup
        Me.gphEqual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.hprHelpProvider.SetHelpKeyword(Me.gphEqual, "html\hs2050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.gphEqual, System.Windows.Forms.HelpNavigator.TopicId)
        Me.gphEqual.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.TopLeft, Dratalin.GI.LegendSymbol.Normal)
        Me.gphEqual.Location = New System.Drawing.Point(10, 6)
        Me.gphEqual.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.gphEqual.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.gphEqual.Name = "gphEqual"
        Me.gphEqual.PlotBackgroundColor = System.Drawing.Color.Black
        Me.gphEqual.PlotBackgroundImage = CType(Nothing, System.Drawing.Image)
        Me.gphEqual.Plots = New Dratalin.GI.Plot() {CType(New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Bar, "Label 1", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Bar, "Label 2", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Bar, "Label 3", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Bar, "Label 4", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Bar, "Label 5", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.Bar, "Label 6", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.Bar, "Label 7", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot), CType(New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.Bar, "Label 8", 0, Dratalin.GI.Symbol.Square, CType(Nothing, System.Drawing.Image), 0.0!, 10.0!, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), Dratalin.GI.Plot)}
        Me.hprHelpProvider.SetShowHelp(Me.gphEqual, True)
        Me.gphEqual.Size = New System.Drawing.Size(805, 360)
        Me.gphEqual.TabIndex = 37
        Me.gphEqual.TabStop = False
        Me.gphEqual.Text = "Graph1"
        Me.gphEqual.Title = New Dratalin.GI.Title(True, "", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.ToolTip.SetToolTip(Me.gphEqual, "Display of signal data received by the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        Me.gphEqual.XAxis = New Dratalin.GI.XAxis(0.0!, 600.0!, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 5, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), New System.Drawing.Font("Arial", 8.0!), 0, "Frequency (Hz)", "h:mm:ss", Dratalin.GI.LabelFormat.Column, Dratalin.GI.AxisType.Numerical, True, False)
        Me.gphEqual.XAxisAutoScale = False
        Me.gphEqual.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Manual, 0.0!, 10.0!)
        Me.gphEqual.XLabels = Nothing
        Me.gphEqual.YLeftAxis = New Dratalin.GI.YAxis(0.0!, 260.0!, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 3, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "", "h:mm:ss", Dratalin.GI.LabelFormat.Column, Dratalin.GI.AxisType.Numerical, False, Dratalin.GI.AxisPlacement.Interior)
        Me.gphEqual.YLeftAxisAutoScale = False
        Me.gphEqual.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Manual, 0.0!, 10.0!)
        Me.gphEqual.YRightAxis = New Dratalin.GI.YAxis(0.0!, 10.0!, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Column, Dratalin.GI.AxisType.Numerical, False, Dratalin.GI.AxisPlacement.Exterior)
        Me.gphEqual.YRightAxisAutoScale = True
        Me.gphEqual.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Manual, 0.0!, 10.0!)
        Me.gphEqual.ZoomNormalMenu = "Zoom Normal"
        Me.gphEqual.ZoomOutMenu = "Zoom Out"
        '
        'gbxSliders
        '
        Me.gbxSliders.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxSliders.BackColor = System.Drawing.SystemColors.Control
        Me.gbxSliders.ContextMenuStrip = Me.cmsFilter
        Me.gbxSliders.Controls.Add(Me.Label95)
        Me.gbxSliders.Controls.Add(Me.Label93)
        Me.gbxSliders.Controls.Add(Me.btnEqualRead)
        Me.gbxSliders.Controls.Add(Me.AvFader31)
        Me.gbxSliders.Controls.Add(Me.AvFader32)
        Me.gbxSliders.Controls.Add(Me.AvFader33)
        Me.gbxSliders.Controls.Add(Me.AvFader34)
        Me.gbxSliders.Controls.Add(Me.AvFader35)
        Me.gbxSliders.Controls.Add(Me.AvFader36)
        Me.gbxSliders.Controls.Add(Me.AvFader37)
        Me.gbxSliders.Controls.Add(Me.AvFader38)
        Me.gbxSliders.Controls.Add(Me.AvFader39)
        Me.gbxSliders.Controls.Add(Me.AvFader40)
        Me.gbxSliders.Controls.Add(Me.AvFader41)
        Me.gbxSliders.Controls.Add(Me.AvFader42)
        Me.gbxSliders.Controls.Add(Me.AvFader43)
        Me.gbxSliders.Controls.Add(Me.AvFader44)
        Me.gbxSliders.Controls.Add(Me.AvFader45)
        Me.gbxSliders.Controls.Add(Me.AvFader46)
        Me.gbxSliders.Controls.Add(Me.AvFader47)
        Me.gbxSliders.Controls.Add(Me.AvFader48)
        Me.gbxSliders.Controls.Add(Me.AvFader49)
        Me.gbxSliders.Controls.Add(Me.AvFader50)
        Me.gbxSliders.Controls.Add(Me.AvFader51)
        Me.gbxSliders.Controls.Add(Me.AvFader52)
        Me.gbxSliders.Controls.Add(Me.AvFader53)
        Me.gbxSliders.Controls.Add(Me.AvFader54)
        Me.gbxSliders.Controls.Add(Me.AvFader55)
        Me.gbxSliders.Controls.Add(Me.AvFader56)
        Me.gbxSliders.Controls.Add(Me.AvFader57)
        Me.gbxSliders.Controls.Add(Me.AvFader58)
        Me.gbxSliders.Controls.Add(Me.AvFader59)
        Me.gbxSliders.Controls.Add(Me.AvFader60)
        Me.gbxSliders.Controls.Add(Me.btnEqualApply)
        Me.gbxSliders.Controls.Add(Me.lblEqualFreq)
        Me.gbxSliders.Controls.Add(Me.Label94)
        Me.gbxSliders.Controls.Add(Me.lblEqualVal)
        Me.gbxSliders.Controls.Add(Me.Label92)
        Me.gbxSliders.Controls.Add(Me.AvFader12)
        Me.gbxSliders.Controls.Add(Me.AvFader1)
        Me.gbxSliders.Controls.Add(Me.AvFader2)
        Me.gbxSliders.Controls.Add(Me.AvFader27)
        Me.gbxSliders.Controls.Add(Me.AvFader8)
        Me.gbxSliders.Controls.Add(Me.AvFader28)
        Me.gbxSliders.Controls.Add(Me.AvFader7)
        Me.gbxSliders.Controls.Add(Me.AvFader29)
        Me.gbxSliders.Controls.Add(Me.AvFader6)
        Me.gbxSliders.Controls.Add(Me.AvFader30)
        Me.gbxSliders.Controls.Add(Me.AvFader5)
        Me.gbxSliders.Controls.Add(Me.AvFader4)
        Me.gbxSliders.Controls.Add(Me.AvFader3)
        Me.gbxSliders.Controls.Add(Me.AvFader26)
        Me.gbxSliders.Controls.Add(Me.AvFader9)
    End Sub

End Class
