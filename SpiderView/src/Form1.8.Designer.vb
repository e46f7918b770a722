Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'AvFader10
        '
        Me.AvFader10.StepLarge = CType(10, UInteger)
        Me.AvFader10.StepSmall = CType(2, UInteger)
        Me.AvFader10.TabIndex = 9
        Me.AvFader10.TickColor = System.Drawing.Color.Black
        Me.AvFader10.TickFrequency = 32
        Me.AvFader10.Value = 254
        '
        'AvFader19
        '
        Me.AvFader19.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader19.Inverted = False
        Me.AvFader19.Location = New System.Drawing.Point(193, 30)
        Me.AvFader19.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader19.Maximum = 254
        Me.AvFader19.Name = "AvFader19"
        Me.AvFader19.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader19.Size = New System.Drawing.Size(8, 160)
        Me.AvFader19.StepLarge = CType(10, UInteger)
        Me.AvFader19.StepSmall = CType(2, UInteger)
        Me.AvFader19.TabIndex = 18
        Me.AvFader19.TickColor = System.Drawing.Color.Black
        Me.AvFader19.TickFrequency = 32
        Me.AvFader19.Value = 254
        '
        'AvFader16
        '
        Me.AvFader16.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader16.Inverted = False
        Me.AvFader16.Location = New System.Drawing.Point(163, 30)
        Me.AvFader16.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader16.Maximum = 254
        Me.AvFader16.Name = "AvFader16"
        Me.AvFader16.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader16.Size = New System.Drawing.Size(8, 160)
        Me.AvFader16.StepLarge = CType(10, UInteger)
        Me.AvFader16.StepSmall = CType(2, UInteger)
        Me.AvFader16.TabIndex = 15
        Me.AvFader16.TickColor = System.Drawing.Color.Black
        Me.AvFader16.TickFrequency = 32
        Me.AvFader16.Value = 254
        '
        'AvFader20
        '
        Me.AvFader20.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader20.Inverted = False
        Me.AvFader20.Location = New System.Drawing.Point(203, 30)
        Me.AvFader20.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader20.Maximum = 254
        Me.AvFader20.Name = "AvFader20"
        Me.AvFader20.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader20.Size = New System.Drawing.Size(8, 160)
        Me.AvFader20.StepLarge = CType(10, UInteger)
        Me.AvFader20.StepSmall = CType(2, UInteger)
        Me.AvFader20.TabIndex = 19
        Me.AvFader20.TickColor = System.Drawing.Color.Black
        Me.AvFader20.TickFrequency = 32
        Me.AvFader20.Value = 254
        '
        'AvFader15
        '
        Me.AvFader15.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader15.Inverted = False
        Me.AvFader15.Location = New System.Drawing.Point(153, 30)
        Me.AvFader15.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader15.Maximum = 254
        Me.AvFader15.Name = "AvFader15"
        Me.AvFader15.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader15.Size = New System.Drawing.Size(8, 160)
        Me.AvFader15.StepLarge = CType(10, UInteger)
        Me.AvFader15.StepSmall = CType(2, UInteger)
        Me.AvFader15.TabIndex = 14
        Me.AvFader15.TickColor = System.Drawing.Color.Black
        Me.AvFader15.TickFrequency = 32
        Me.AvFader15.Value = 254
        '
        'AvFader21
        '
        Me.AvFader21.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader21.Inverted = False
        Me.AvFader21.Location = New System.Drawing.Point(220, 30)
        Me.AvFader21.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader21.Maximum = 254
        Me.AvFader21.Name = "AvFader21"
        Me.AvFader21.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader21.Size = New System.Drawing.Size(8, 160)
        Me.AvFader21.StepLarge = CType(10, UInteger)
        Me.AvFader21.StepSmall = CType(2, UInteger)
        Me.AvFader21.TabIndex = 20
        Me.AvFader21.TickColor = System.Drawing.Color.Black
        Me.AvFader21.TickFrequency = 32
        Me.AvFader21.Value = 254
        '
        'AvFader14
        '
        Me.AvFader14.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader14.Inverted = False
        Me.AvFader14.Location = New System.Drawing.Point(143, 30)
        Me.AvFader14.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader14.Maximum = 254
        Me.AvFader14.Name = "AvFader14"
        Me.AvFader14.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader14.Size = New System.Drawing.Size(8, 160)
        Me.AvFader14.StepLarge = CType(10, UInteger)
        Me.AvFader14.StepSmall = CType(2, UInteger)
        Me.AvFader14.TabIndex = 13
        Me.AvFader14.TickColor = System.Drawing.Color.Black
        Me.AvFader14.TickFrequency = 32
        Me.AvFader14.Value = 254
        '
        'AvFader22
        '
        Me.AvFader22.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader22.Inverted = False
        Me.AvFader22.Location = New System.Drawing.Point(230, 30)
        Me.AvFader22.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader22.Maximum = 254
        Me.AvFader22.Name = "AvFader22"
        Me.AvFader22.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader22.Size = New System.Drawing.Size(8, 160)
        Me.AvFader22.StepLarge = CType(10, UInteger)
        Me.AvFader22.StepSmall = CType(2, UInteger)
        Me.AvFader22.TabIndex = 21
        Me.AvFader22.TickColor = System.Drawing.Color.Black
        Me.AvFader22.TickFrequency = 32
        Me.AvFader22.Value = 254
        '
        'AvFader13
        '
        Me.AvFader13.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader13.Inverted = False
        Me.AvFader13.Location = New System.Drawing.Point(133, 30)
        Me.AvFader13.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader13.Maximum = 254
        Me.AvFader13.Name = "AvFader13"
        Me.AvFader13.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader13.Size = New System.Drawing.Size(8, 160)
        Me.AvFader13.StepLarge = CType(10, UInteger)
        Me.AvFader13.StepSmall = CType(2, UInteger)
        Me.AvFader13.TabIndex = 12
        Me.AvFader13.TickColor = System.Drawing.Color.Black
        Me.AvFader13.TickFrequency = 32
        Me.AvFader13.Value = 254
        '
        'AvFader23
        '
        Me.AvFader23.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader23.Inverted = False
        Me.AvFader23.Location = New System.Drawing.Point(240, 30)
        Me.AvFader23.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader23.Maximum = 254
        Me.AvFader23.Name = "AvFader23"
        Me.AvFader23.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader23.Size = New System.Drawing.Size(8, 160)
        Me.AvFader23.StepLarge = CType(10, UInteger)
        Me.AvFader23.StepSmall = CType(2, UInteger)
        Me.AvFader23.TabIndex = 22
        Me.AvFader23.TickColor = System.Drawing.Color.Black
        Me.AvFader23.TickFrequency = 32
        Me.AvFader23.Value = 254
        '
        'AvFader11
        '
        Me.AvFader11.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader11.Inverted = False
        Me.AvFader11.Location = New System.Drawing.Point(113, 30)
        Me.AvFader11.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader11.Maximum = 254
        Me.AvFader11.Name = "AvFader11"
        Me.AvFader11.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader11.Size = New System.Drawing.Size(8, 160)
        Me.AvFader11.StepLarge = CType(10, UInteger)
        Me.AvFader11.StepSmall = CType(2, UInteger)
        Me.AvFader11.TabIndex = 10
        Me.AvFader11.TickColor = System.Drawing.Color.Black
        Me.AvFader11.TickFrequency = 32
        Me.AvFader11.Value = 254
        '
        'AvFader24
        '
        Me.AvFader24.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader24.Inverted = False
        Me.AvFader24.Location = New System.Drawing.Point(250, 30)
        Me.AvFader24.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader24.Maximum = 254
        Me.AvFader24.Name = "AvFader24"
        Me.AvFader24.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader24.Size = New System.Drawing.Size(8, 160)
        Me.AvFader24.StepLarge = CType(10, UInteger)
        Me.AvFader24.StepSmall = CType(2, UInteger)
        Me.AvFader24.TabIndex = 23
        Me.AvFader24.TickColor = System.Drawing.Color.Black
        Me.AvFader24.TickFrequency = 32
        Me.AvFader24.Value = 254
        '
        'AvFader17
        '
        Me.AvFader17.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader17.Inverted = False
        Me.AvFader17.Location = New System.Drawing.Point(173, 30)
        Me.AvFader17.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader17.Maximum = 254
        Me.AvFader17.Name = "AvFader17"
        Me.AvFader17.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader17.Size = New System.Drawing.Size(8, 160)
        Me.AvFader17.StepLarge = CType(10, UInteger)
        Me.AvFader17.StepSmall = CType(2, UInteger)
        Me.AvFader17.TabIndex = 16
        Me.AvFader17.TickColor = System.Drawing.Color.Black
        Me.AvFader17.TickFrequency = 32
        Me.AvFader17.Value = 254
        '
        'AvFader18
        '
        Me.AvFader18.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader18.Inverted = False
        Me.AvFader18.Location = New System.Drawing.Point(183, 30)
        Me.AvFader18.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader18.Maximum = 254
        Me.AvFader18.Name = "AvFader18"
        Me.AvFader18.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader18.Size = New System.Drawing.Size(8, 160)
        Me.AvFader18.StepLarge = CType(10, UInteger)
        Me.AvFader18.StepSmall = CType(2, UInteger)
        Me.AvFader18.TabIndex = 17
        Me.AvFader18.TickColor = System.Drawing.Color.Black
        Me.AvFader18.TickFrequency = 32
        Me.AvFader18.Value = 254
        '
        'LabelMessage
        '
        Me.LabelMessage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LabelMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMessage.Location = New System.Drawing.Point(267, 674)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(545, 18)
        Me.LabelMessage.TabIndex = 6
        Me.LabelMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBarActivity
        '
        Me.ProgressBarActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarActivity.Location = New System.Drawing.Point(890, 672)
        Me.ProgressBarActivity.Maximum = 10
        Me.ProgressBarActivity.Name = "ProgressBarActivity"
        Me.ProgressBarActivity.Size = New System.Drawing.Size(99, 20)
        Me.ProgressBarActivity.Step = 1
        Me.ProgressBarActivity.TabIndex = 7
        '
        'hprHelpProvider
        '
        Me.hprHelpProvider.HelpNamespace = ""
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ConnectionToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadSettingsToolStripMenuItem, Me.RestoreSettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'LoadSettingsToolStripMenuItem
        '
        Me.LoadSettingsToolStripMenuItem.Name = "LoadSettingsToolStripMenuItem"
        Me.LoadSettingsToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.LoadSettingsToolStripMenuItem.Text = "&Save settings"
        '
        'RestoreSettingsToolStripMenuItem
        '
        Me.RestoreSettingsToolStripMenuItem.Name = "RestoreSettingsToolStripMenuItem"
        Me.RestoreSettingsToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.RestoreSettingsToolStripMenuItem.Text = "&Load settings"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(141, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ConnectionToolStripMenuItem
        '
        Me.ConnectionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectionToolStripMenuItem1})
        Me.ConnectionToolStripMenuItem.Name = "ConnectionToolStripMenuItem"
        Me.ConnectionToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.ConnectionToolStripMenuItem.Text = "AP&U"
        '
        'ConnectionToolStripMenuItem1
        '
        Me.ConnectionToolStripMenuItem1.Name = "ConnectionToolStripMenuItem1"
        Me.ConnectionToolStripMenuItem1.Size = New System.Drawing.Size(136, 22)
        Me.ConnectionToolStripMenuItem1.Text = "&Connection"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.VersionToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ManualToolStripMenuItem.Text = "&Manual"
        '
        'VersionToolStripMenuItem
        '
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.VersionToolStripMenuItem.Text = "Version"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.HelpToolStripMenuItem1.Text = "Help - Hidden"
        Me.HelpToolStripMenuItem1.Visible = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 8000
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'ttpBalloon
        '
        Me.ttpBalloon.IsBalloon = True
        Me.ttpBalloon.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttpBalloon.ToolTipTitle = "Set sliders by mouse"
        Me.ttpBalloon.UseAnimation = False
        Me.ttpBalloon.UseFading = False
        '
        'imlLogo
        '
        Me.imlLogo.ImageStream = CType(resources.GetObject("imlLogo.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlLogo.TransparentColor = System.Drawing.Color.White
        Me.imlLogo.Images.SetKeyName(0, "")
        Me.imlLogo.Images.SetKeyName(1, "")
        '
        'tmrStartup
        '
        Me.tmrStartup.Interval = 500
        '
        'TMR_WriteNotify
        '
        Me.TMR_WriteNotify.Interval = 500
        '
        'VertMarkerReplayFreqLeft
        '
        Me.VertMarkerReplayFreqLeft.BackColor = System.Drawing.Color.Blue
        Me.VertMarkerReplayFreqLeft.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.VertMarkerReplayFreqLeft.ForeColor = System.Drawing.Color.Gray
        Me.VertMarkerReplayFreqLeft.Index = 1
        Me.VertMarkerReplayFreqLeft.Location = New System.Drawing.Point(8, 96)
        Me.VertMarkerReplayFreqLeft.MaxX = 10
        Me.VertMarkerReplayFreqLeft.MinX = 0
        Me.VertMarkerReplayFreqLeft.Name = "VertMarkerReplayFreqLeft"
        Me.VertMarkerReplayFreqLeft.NumPoints = 1
        Me.VertMarkerReplayFreqLeft.Position = 9
        Me.VertMarkerReplayFreqLeft.Reference = 0
        Me.VertMarkerReplayFreqLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VertMarkerReplayFreqLeft.Size = New System.Drawing.Size(2, 150)
        Me.VertMarkerReplayFreqLeft.TabIndex = 103
        Me.VertMarkerReplayFreqLeft.TabStop = False
        '
        'VertMarkerReplayFreqRight
        '
        Me.VertMarkerReplayFreqRight.BackColor = System.Drawing.Color.Blue
        Me.VertMarkerReplayFreqRight.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.VertMarkerReplayFreqRight.ForeColor = System.Drawing.Color.Gray
        Me.VertMarkerReplayFreqRight.Index = 1
        Me.VertMarkerReplayFreqRight.Location = New System.Drawing.Point(8, 0)
        Me.VertMarkerReplayFreqRight.MaxX = 10
        Me.VertMarkerReplayFreqRight.MinX = 0
        Me.VertMarkerReplayFreqRight.Name = "VertMarkerReplayFreqRight"
        Me.VertMarkerReplayFreqRight.NumPoints = 1
        Me.VertMarkerReplayFreqRight.Position = 9
        Me.VertMarkerReplayFreqRight.Reference = 0
        Me.VertMarkerReplayFreqRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VertMarkerReplayFreqRight.Size = New System.Drawing.Size(2, 150)
        Me.VertMarkerReplayFreqRight.TabIndex = 104
        Me.VertMarkerReplayFreqRight.TabStop = False
        '
        'VertMarkerReplayTimeLeft
        '
        Me.VertMarkerReplayTimeLeft.BackColor = System.Drawing.Color.Blue
        Me.VertMarkerReplayTimeLeft.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.VertMarkerReplayTimeLeft.ForeColor = System.Drawing.Color.Gray
        Me.VertMarkerReplayTimeLeft.Index = 1
        Me.VertMarkerReplayTimeLeft.Location = New System.Drawing.Point(8, 96)
        Me.VertMarkerReplayTimeLeft.MaxX = 10
        Me.VertMarkerReplayTimeLeft.MinX = 0
        Me.VertMarkerReplayTimeLeft.Name = "VertMarkerReplayTimeLeft"
        Me.VertMarkerReplayTimeLeft.NumPoints = 1
        Me.VertMarkerReplayTimeLeft.Position = 9
        Me.VertMarkerReplayTimeLeft.Reference = 0
        Me.VertMarkerReplayTimeLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VertMarkerReplayTimeLeft.Size = New System.Drawing.Size(2, 150)
        Me.VertMarkerReplayTimeLeft.TabIndex = 102
        Me.VertMarkerReplayTimeLeft.TabStop = False
        '
        'VertMarkerReplayTimeRight
        '
        Me.VertMarkerReplayTimeRight.BackColor = System.Drawing.Color.Blue
        Me.VertMarkerReplayTimeRight.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.VertMarkerReplayTimeRight.ForeColor = System.Drawing.Color.Gray
        Me.VertMarkerReplayTimeRight.Index = 1
        Me.VertMarkerReplayTimeRight.Location = New System.Drawing.Point(8, 0)
        Me.VertMarkerReplayTimeRight.MaxX = 10
        Me.VertMarkerReplayTimeRight.MinX = 0
        Me.VertMarkerReplayTimeRight.Name = "VertMarkerReplayTimeRight"
        Me.VertMarkerReplayTimeRight.NumPoints = 1
        Me.VertMarkerReplayTimeRight.Position = 9
        Me.VertMarkerReplayTimeRight.Reference = 0
        Me.VertMarkerReplayTimeRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VertMarkerReplayTimeRight.Size = New System.Drawing.Size(2, 150)
        Me.VertMarkerReplayTimeRight.TabIndex = 105
        Me.VertMarkerReplayTimeRight.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 699)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ProgressBarActivity)
        Me.Controls.Add(Me.TabControlParameters)
        Me.Controls.Add(Me.TreeViewZone)
        Me.Controls.Add(Me.LabelMessage)
        Me.hprHelpProvider.SetHelpKeyword(Me, """html\hs10.htm""")
        Me.hprHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.hprHelpProvider.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(860, 640)
        Me.Name = "Form1"
        Me.hprHelpProvider.SetShowHelp(Me, True)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "500 Series View"
        Me.TabControlParameters.ResumeLayout(False)
        Me.TabPageAlarm.ResumeLayout(False)
        Me.TabPageAlarm.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.chsHelpPopup.ResumeLayout(False)
        CType(Me.ptxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.m_RelaySettingsPanel.ResumeLayout(False)
        Me.m_RelaySettingsPanel.PerformLayout()
        CType(Me.m_RelayMaskTimeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRelayHoldTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRelayLatchTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownXMLRptInt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConfig.ResumeLayout(False)
        Me.GroupBoxComm.ResumeLayout(False)
        Me.GroupBoxParameterFile.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelSWAlarm1.ResumeLayout(False)
        CType(Me.NumericUpDownRejectAlarm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxProc1.ResumeLayout(False)
        Me.PanelAlarm1P1.ResumeLayout(False)
        CType(Me.NumericUpDownEventMskAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownEventWinAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownEventCntAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownToleranceAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownDurationAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHiFreqAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownLoFreqAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSignalAlarm1P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudPreFilterLvl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxProc2.ResumeLayout(False)
        Me.PanelAlarm1P2.ResumeLayout(False)
        CType(Me.NumericUpDownEventMskAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownEventWinAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownEventCntAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownToleranceAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownDurationAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHiFreqAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownLoFreqAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSignalAlarm1P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRealtime.ResumeLayout(False)
        Me.m_WindGroupBox.ResumeLayout(False)
        Me.m_WindGroupBox.PerformLayout()
        Me.m_RealtimeTableLayoutPanel.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBoxFile.ResumeLayout(False)
        Me.GroupBoxFile.PerformLayout()
        Me.GroupBoxManualRecord.ResumeLayout(False)
        Me.PanelRealtime.ResumeLayout(False)
        Me.GroupBoxAlert.ResumeLayout(False)
        Me.GroupBoxEventRecord.ResumeLayout(False)
        Me.GroupBoxEventRecord.PerformLayout()
        Me.TabPageReplay.ResumeLayout(False)
        Me.GroupBoxReplayFile.ResumeLayout(False)
        Me.GroupBoxReplayFile.PerformLayout()
        Me.TabPageModel.ResumeLayout(False)
        Me.GroupBoxModel.ResumeLayout(False)
        CType(Me.NumericUpDownModelGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlModelProc.ResumeLayout(False)
        Me.TabPageModelProc1.ResumeLayout(False)
        CType(Me.NumericUpDownModelP1EventWin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1EventCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1EventMask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1Tolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1Duration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1HiFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1LoFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP1Signal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageModelProc2.ResumeLayout(False)
        CType(Me.NumericUpDownModelP2EventWin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2EventCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2EventMask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2Tolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2Duration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2HiFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2LoFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownModelP2Signal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxModelFile.ResumeLayout(False)
        Me.GroupBoxModelFile.PerformLayout()
        Me.TabPageDemo.ResumeLayout(False)
        Me.GroupBoxLog.ResumeLayout(False)
        Me.GroupBoxLog.PerformLayout()
        Me.GroupBoxLegend.ResumeLayout(False)
        Me.TabPageCable.ResumeLayout(False)
        Me.TabPageCable.PerformLayout()
        Me.GroupBoxSetRefLvl.ResumeLayout(False)
        Me.GroupBoxSetRefLvl.PerformLayout()
        CType(Me.NumericUpDownRefLvl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridCable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCableGraph.ResumeLayout(False)
        Me.GroupBoxCable.ResumeLayout(False)
        Me.GroupBoxDetector.ResumeLayout(False)
        Me.GroupBoxDetector.PerformLayout()
        Me.tapEqualizer.ResumeLayout(False)
        Me.tapEqualizer.PerformLayout()
        Me.gbxSliders.ResumeLayout(False)
        Me.gbxSliders.PerformLayout()
        Me.cmsFilter.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
