Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'gbxSliders
        '
        Me.gbxSliders.Controls.Add(Me.AvFader25)
        Me.gbxSliders.Controls.Add(Me.AvFader10)
        Me.gbxSliders.Controls.Add(Me.AvFader19)
        Me.gbxSliders.Controls.Add(Me.AvFader16)
        Me.gbxSliders.Controls.Add(Me.AvFader20)
        Me.gbxSliders.Controls.Add(Me.AvFader15)
        Me.gbxSliders.Controls.Add(Me.AvFader21)
        Me.gbxSliders.Controls.Add(Me.AvFader14)
        Me.gbxSliders.Controls.Add(Me.AvFader22)
        Me.gbxSliders.Controls.Add(Me.AvFader13)
        Me.gbxSliders.Controls.Add(Me.AvFader23)
        Me.gbxSliders.Controls.Add(Me.AvFader11)
        Me.gbxSliders.Controls.Add(Me.AvFader24)
        Me.gbxSliders.Controls.Add(Me.AvFader17)
        Me.gbxSliders.Controls.Add(Me.AvFader18)
        Me.gbxSliders.Location = New System.Drawing.Point(9, 366)
        Me.gbxSliders.Name = "gbxSliders"
        Me.gbxSliders.Size = New System.Drawing.Size(648, 194)
        Me.gbxSliders.TabIndex = 34
        Me.gbxSliders.TabStop = False
        Me.gbxSliders.Text = " Control "
        '
        'cmsFilter
        '
        Me.cmsFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniTo0, Me.LoadSettingsFromFileToolStripMenuItem, Me.SaveSettingToFileToolStripMenuItem, Me.ApplyToAllHyperzonesToolStripMenuItem})
        Me.cmsFilter.Name = "cmsFilter"
        Me.cmsFilter.Size = New System.Drawing.Size(200, 92)
        '
        'mniTo0
        '
        Me.mniTo0.Name = "mniTo0"
        Me.mniTo0.Size = New System.Drawing.Size(199, 22)
        Me.mniTo0.Text = "Reset all sliders to ..."
        '
        'LoadSettingsFromFileToolStripMenuItem
        '
        Me.LoadSettingsFromFileToolStripMenuItem.Name = "LoadSettingsFromFileToolStripMenuItem"
        Me.LoadSettingsFromFileToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.LoadSettingsFromFileToolStripMenuItem.Text = "Load Settings from file"
        '
        'SaveSettingToFileToolStripMenuItem
        '
        Me.SaveSettingToFileToolStripMenuItem.Name = "SaveSettingToFileToolStripMenuItem"
        Me.SaveSettingToFileToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.SaveSettingToFileToolStripMenuItem.Text = "Save Setting to file"
        '
        'ApplyToAllHyperzonesToolStripMenuItem
        '
        Me.ApplyToAllHyperzonesToolStripMenuItem.Name = "ApplyToAllHyperzonesToolStripMenuItem"
        Me.ApplyToAllHyperzonesToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ApplyToAllHyperzonesToolStripMenuItem.Text = "Apply to all Hyperzones"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(400, 10)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(70, 13)
        Me.Label95.TabIndex = 146
        Me.Label95.Text = "[range 0-254]"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(297, 11)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(26, 13)
        Me.Label93.TabIndex = 145
        Me.Label93.Text = "[Hz]"
        '
        'btnEqualRead
        '
        Me.btnEqualRead.Location = New System.Drawing.Point(532, 6)
        Me.btnEqualRead.Name = "btnEqualRead"
        Me.btnEqualRead.Size = New System.Drawing.Size(57, 21)
        Me.btnEqualRead.TabIndex = 143
        Me.btnEqualRead.Text = "Read"
        Me.btnEqualRead.UseVisualStyleBackColor = True
        '
        'AvFader31
        '
        Me.AvFader31.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader31.Inverted = False
        Me.AvFader31.Location = New System.Drawing.Point(327, 30)
        Me.AvFader31.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader31.Maximum = 254
        Me.AvFader31.Name = "AvFader31"
        Me.AvFader31.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader31.Size = New System.Drawing.Size(8, 160)
        Me.AvFader31.StepLarge = CType(10, UInteger)
        Me.AvFader31.StepSmall = CType(2, UInteger)
        Me.AvFader31.TabIndex = 30
        Me.AvFader31.TickColor = System.Drawing.Color.Black
        Me.AvFader31.TickFrequency = 32
        Me.AvFader31.Value = 254
        '
        'AvFader32
        '
        Me.AvFader32.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader32.Inverted = False
        Me.AvFader32.Location = New System.Drawing.Point(337, 30)
        Me.AvFader32.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader32.Maximum = 254
        Me.AvFader32.Name = "AvFader32"
        Me.AvFader32.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader32.Size = New System.Drawing.Size(8, 160)
        Me.AvFader32.StepLarge = CType(10, UInteger)
        Me.AvFader32.StepSmall = CType(2, UInteger)
        Me.AvFader32.TabIndex = 31
        Me.AvFader32.TickColor = System.Drawing.Color.Black
        Me.AvFader32.TickFrequency = 32
        Me.AvFader32.Value = 254
        '
        'AvFader33
        '
        Me.AvFader33.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader33.Inverted = False
        Me.AvFader33.Location = New System.Drawing.Point(347, 30)
        Me.AvFader33.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader33.Maximum = 254
        Me.AvFader33.Name = "AvFader33"
        Me.AvFader33.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader33.Size = New System.Drawing.Size(8, 160)
        Me.AvFader33.StepLarge = CType(10, UInteger)
        Me.AvFader33.StepSmall = CType(2, UInteger)
        Me.AvFader33.TabIndex = 32
        Me.AvFader33.TickColor = System.Drawing.Color.Black
        Me.AvFader33.TickFrequency = 32
        Me.AvFader33.Value = 254
        '
        'AvFader34
        '
        Me.AvFader34.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader34.Inverted = False
        Me.AvFader34.Location = New System.Drawing.Point(357, 30)
        Me.AvFader34.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader34.Maximum = 254
        Me.AvFader34.Name = "AvFader34"
        Me.AvFader34.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader34.Size = New System.Drawing.Size(8, 160)
        Me.AvFader34.StepLarge = CType(10, UInteger)
        Me.AvFader34.StepSmall = CType(2, UInteger)
        Me.AvFader34.TabIndex = 33
        Me.AvFader34.TickColor = System.Drawing.Color.Black
        Me.AvFader34.TickFrequency = 32
        Me.AvFader34.Value = 254
        '
        'AvFader35
        '
        Me.AvFader35.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader35.Inverted = False
        Me.AvFader35.Location = New System.Drawing.Point(367, 30)
        Me.AvFader35.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader35.Maximum = 254
        Me.AvFader35.Name = "AvFader35"
        Me.AvFader35.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader35.Size = New System.Drawing.Size(8, 160)
        Me.AvFader35.StepLarge = CType(10, UInteger)
        Me.AvFader35.StepSmall = CType(2, UInteger)
        Me.AvFader35.TabIndex = 34
        Me.AvFader35.TickColor = System.Drawing.Color.Black
        Me.AvFader35.TickFrequency = 32
        Me.AvFader35.Value = 254
        '
        'AvFader36
        '
        Me.AvFader36.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader36.Inverted = False
        Me.AvFader36.Location = New System.Drawing.Point(377, 30)
        Me.AvFader36.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader36.Maximum = 254
        Me.AvFader36.Name = "AvFader36"
        Me.AvFader36.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader36.Size = New System.Drawing.Size(8, 160)
        Me.AvFader36.StepLarge = CType(10, UInteger)
        Me.AvFader36.StepSmall = CType(2, UInteger)
        Me.AvFader36.TabIndex = 35
        Me.AvFader36.TickColor = System.Drawing.Color.Black
        Me.AvFader36.TickFrequency = 32
        Me.AvFader36.Value = 254
        '
        'AvFader37
        '
        Me.AvFader37.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader37.Inverted = False
        Me.AvFader37.Location = New System.Drawing.Point(387, 30)
        Me.AvFader37.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader37.Maximum = 254
        Me.AvFader37.Name = "AvFader37"
        Me.AvFader37.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader37.Size = New System.Drawing.Size(8, 160)
        Me.AvFader37.StepLarge = CType(10, UInteger)
        Me.AvFader37.StepSmall = CType(2, UInteger)
        Me.AvFader37.TabIndex = 36
        Me.AvFader37.TickColor = System.Drawing.Color.Black
        Me.AvFader37.TickFrequency = 32
        Me.AvFader37.Value = 254
        '
        'AvFader38
        '
        Me.AvFader38.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader38.Inverted = False
        Me.AvFader38.Location = New System.Drawing.Point(397, 30)
        Me.AvFader38.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader38.Maximum = 254
        Me.AvFader38.Name = "AvFader38"
        Me.AvFader38.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader38.Size = New System.Drawing.Size(8, 160)
        Me.AvFader38.StepLarge = CType(10, UInteger)
        Me.AvFader38.StepSmall = CType(2, UInteger)
        Me.AvFader38.TabIndex = 37
        Me.AvFader38.TickColor = System.Drawing.Color.Black
        Me.AvFader38.TickFrequency = 32
        Me.AvFader38.Value = 254
        '
        'AvFader39
        '
        Me.AvFader39.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader39.Inverted = False
        Me.AvFader39.Location = New System.Drawing.Point(407, 30)
        Me.AvFader39.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader39.Maximum = 254
        Me.AvFader39.Name = "AvFader39"
        Me.AvFader39.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader39.Size = New System.Drawing.Size(8, 160)
        Me.AvFader39.StepLarge = CType(10, UInteger)
        Me.AvFader39.StepSmall = CType(2, UInteger)
        Me.AvFader39.TabIndex = 38
        Me.AvFader39.TickColor = System.Drawing.Color.Black
        Me.AvFader39.TickFrequency = 32
        Me.AvFader39.Value = 254
        '
        'AvFader40
        '
        Me.AvFader40.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader40.Inverted = False
        Me.AvFader40.Location = New System.Drawing.Point(417, 30)
        Me.AvFader40.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader40.Maximum = 254
        Me.AvFader40.Name = "AvFader40"
        Me.AvFader40.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader40.Size = New System.Drawing.Size(8, 160)
        Me.AvFader40.StepLarge = CType(10, UInteger)
        Me.AvFader40.StepSmall = CType(2, UInteger)
        Me.AvFader40.TabIndex = 39
        Me.AvFader40.TickColor = System.Drawing.Color.Black
        Me.AvFader40.TickFrequency = 32
        Me.AvFader40.Value = 254
        '
        'AvFader41
        '
        Me.AvFader41.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader41.Inverted = False
        Me.AvFader41.Location = New System.Drawing.Point(434, 30)
        Me.AvFader41.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader41.Maximum = 254
        Me.AvFader41.Name = "AvFader41"
        Me.AvFader41.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader41.Size = New System.Drawing.Size(8, 160)
        Me.AvFader41.StepLarge = CType(10, UInteger)
        Me.AvFader41.StepSmall = CType(2, UInteger)
        Me.AvFader41.TabIndex = 40
        Me.AvFader41.TickColor = System.Drawing.Color.Black
        Me.AvFader41.TickFrequency = 32
        Me.AvFader41.Value = 254
        '
        'AvFader42
        '
        Me.AvFader42.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader42.Inverted = False
        Me.AvFader42.Location = New System.Drawing.Point(444, 30)
        Me.AvFader42.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader42.Maximum = 254
        Me.AvFader42.Name = "AvFader42"
        Me.AvFader42.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader42.Size = New System.Drawing.Size(8, 160)
        Me.AvFader42.StepLarge = CType(10, UInteger)
        Me.AvFader42.StepSmall = CType(2, UInteger)
        Me.AvFader42.TabIndex = 41
        Me.AvFader42.TickColor = System.Drawing.Color.Black
        Me.AvFader42.TickFrequency = 32
        Me.AvFader42.Value = 254
        '
        'AvFader43
        '
        Me.AvFader43.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader43.Inverted = False
        Me.AvFader43.Location = New System.Drawing.Point(454, 30)
        Me.AvFader43.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader43.Maximum = 254
        Me.AvFader43.Name = "AvFader43"
        Me.AvFader43.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader43.Size = New System.Drawing.Size(8, 160)
        Me.AvFader43.StepLarge = CType(10, UInteger)
        Me.AvFader43.StepSmall = CType(2, UInteger)
        Me.AvFader43.TabIndex = 42
        Me.AvFader43.TickColor = System.Drawing.Color.Black
        Me.AvFader43.TickFrequency = 32
        Me.AvFader43.Value = 254
        '
        'AvFader44
        '
        Me.AvFader44.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader44.Inverted = False
        Me.AvFader44.Location = New System.Drawing.Point(464, 30)
        Me.AvFader44.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader44.Maximum = 254
        Me.AvFader44.Name = "AvFader44"
        Me.AvFader44.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader44.Size = New System.Drawing.Size(8, 160)
        Me.AvFader44.StepLarge = CType(10, UInteger)
        Me.AvFader44.StepSmall = CType(2, UInteger)
        Me.AvFader44.TabIndex = 43
        Me.AvFader44.TickColor = System.Drawing.Color.Black
        Me.AvFader44.TickFrequency = 32
        Me.AvFader44.Value = 254
        '
        'AvFader45
        '
        Me.AvFader45.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader45.Inverted = False
        Me.AvFader45.Location = New System.Drawing.Point(474, 30)
        Me.AvFader45.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader45.Maximum = 254
        Me.AvFader45.Name = "AvFader45"
        Me.AvFader45.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader45.Size = New System.Drawing.Size(8, 160)
        Me.AvFader45.StepLarge = CType(10, UInteger)
        Me.AvFader45.StepSmall = CType(2, UInteger)
        Me.AvFader45.TabIndex = 44
        Me.AvFader45.TickColor = System.Drawing.Color.Black
        Me.AvFader45.TickFrequency = 32
        Me.AvFader45.Value = 254
        '
        'AvFader46
        '
        Me.AvFader46.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader46.Inverted = False
        Me.AvFader46.Location = New System.Drawing.Point(484, 30)
        Me.AvFader46.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader46.Maximum = 254
        Me.AvFader46.Name = "AvFader46"
        Me.AvFader46.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader46.Size = New System.Drawing.Size(8, 160)
        Me.AvFader46.StepLarge = CType(10, UInteger)
        Me.AvFader46.StepSmall = CType(2, UInteger)
        Me.AvFader46.TabIndex = 45
        Me.AvFader46.TickColor = System.Drawing.Color.Black
        Me.AvFader46.TickFrequency = 32
        Me.AvFader46.Value = 254
        '
        'AvFader47
        '
        Me.AvFader47.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader47.Inverted = False
        Me.AvFader47.Location = New System.Drawing.Point(494, 30)
        Me.AvFader47.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader47.Maximum = 254
        Me.AvFader47.Name = "AvFader47"
        Me.AvFader47.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader47.Size = New System.Drawing.Size(8, 160)
        Me.AvFader47.StepLarge = CType(10, UInteger)
        Me.AvFader47.StepSmall = CType(2, UInteger)
        Me.AvFader47.TabIndex = 46
        Me.AvFader47.TickColor = System.Drawing.Color.Black
        Me.AvFader47.TickFrequency = 32
        Me.AvFader47.Value = 254
        '
        'AvFader48
        '
        Me.AvFader48.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader48.Inverted = False
        Me.AvFader48.Location = New System.Drawing.Point(504, 30)
        Me.AvFader48.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader48.Maximum = 254
        Me.AvFader48.Name = "AvFader48"
        Me.AvFader48.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader48.Size = New System.Drawing.Size(8, 160)
        Me.AvFader48.StepLarge = CType(10, UInteger)
        Me.AvFader48.StepSmall = CType(2, UInteger)
        Me.AvFader48.TabIndex = 47
        Me.AvFader48.TickColor = System.Drawing.Color.Black
        Me.AvFader48.TickFrequency = 32
        Me.AvFader48.Value = 254
        '
        'AvFader49
        '
        Me.AvFader49.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader49.Inverted = False
        Me.AvFader49.Location = New System.Drawing.Point(514, 30)
        Me.AvFader49.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader49.Maximum = 254
        Me.AvFader49.Name = "AvFader49"
        Me.AvFader49.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader49.Size = New System.Drawing.Size(8, 160)
        Me.AvFader49.StepLarge = CType(10, UInteger)
        Me.AvFader49.StepSmall = CType(2, UInteger)
        Me.AvFader49.TabIndex = 48
        Me.AvFader49.TickColor = System.Drawing.Color.Black
        Me.AvFader49.TickFrequency = 32
        Me.AvFader49.Value = 254
        '
        'AvFader50
        '
        Me.AvFader50.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AvFader50.Inverted = False
        Me.AvFader50.Location = New System.Drawing.Point(524, 30)
        Me.AvFader50.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader50.Maximum = 254
        Me.AvFader50.Name = "AvFader50"
        Me.AvFader50.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader50.Size = New System.Drawing.Size(8, 160)
        Me.AvFader50.StepLarge = CType(10, UInteger)
        Me.AvFader50.StepSmall = CType(2, UInteger)
        Me.AvFader50.TabIndex = 49
        Me.AvFader50.TickColor = System.Drawing.Color.Black
        Me.AvFader50.TickFrequency = 32
        Me.AvFader50.Value = 254
        '
        'AvFader51
        '
        Me.AvFader51.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader51.Inverted = False
        Me.AvFader51.Location = New System.Drawing.Point(541, 30)
        Me.AvFader51.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader51.Maximum = 254
        Me.AvFader51.Name = "AvFader51"
        Me.AvFader51.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader51.Size = New System.Drawing.Size(8, 160)
        Me.AvFader51.StepLarge = CType(10, UInteger)
        Me.AvFader51.StepSmall = CType(2, UInteger)
        Me.AvFader51.TabIndex = 50
        Me.AvFader51.TickColor = System.Drawing.Color.Black
        Me.AvFader51.TickFrequency = 32
        Me.AvFader51.Value = 254
        '
        'AvFader52
        '
        Me.AvFader52.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader52.Inverted = False
        Me.AvFader52.Location = New System.Drawing.Point(551, 30)
        Me.AvFader52.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader52.Maximum = 254
        Me.AvFader52.Name = "AvFader52"
        Me.AvFader52.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader52.Size = New System.Drawing.Size(8, 160)
        Me.AvFader52.StepLarge = CType(10, UInteger)
        Me.AvFader52.StepSmall = CType(2, UInteger)
        Me.AvFader52.TabIndex = 51
        Me.AvFader52.TickColor = System.Drawing.Color.Black
        Me.AvFader52.TickFrequency = 32
        Me.AvFader52.Value = 254
        '
        'AvFader53
        '
        Me.AvFader53.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader53.Inverted = False
        Me.AvFader53.Location = New System.Drawing.Point(561, 30)
        Me.AvFader53.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader53.Maximum = 254
        Me.AvFader53.Name = "AvFader53"
        Me.AvFader53.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader53.Size = New System.Drawing.Size(8, 160)
        Me.AvFader53.StepLarge = CType(10, UInteger)
        Me.AvFader53.StepSmall = CType(2, UInteger)
        Me.AvFader53.TabIndex = 52
        Me.AvFader53.TickColor = System.Drawing.Color.Black
        Me.AvFader53.TickFrequency = 32
        Me.AvFader53.Value = 254
        '
        'AvFader54
        '
        Me.AvFader54.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader54.Inverted = False
        Me.AvFader54.Location = New System.Drawing.Point(571, 30)
        Me.AvFader54.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader54.Maximum = 254
        Me.AvFader54.Name = "AvFader54"
        Me.AvFader54.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader54.Size = New System.Drawing.Size(8, 160)
        Me.AvFader54.StepLarge = CType(10, UInteger)
        Me.AvFader54.StepSmall = CType(2, UInteger)
        Me.AvFader54.TabIndex = 53
        Me.AvFader54.TickColor = System.Drawing.Color.Black
        Me.AvFader54.TickFrequency = 32
        Me.AvFader54.Value = 254
        '
        'AvFader55
        '
        Me.AvFader55.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader55.Inverted = False
        Me.AvFader55.Location = New System.Drawing.Point(581, 30)
        Me.AvFader55.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader55.Maximum = 254
        Me.AvFader55.Name = "AvFader55"
        Me.AvFader55.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader55.Size = New System.Drawing.Size(8, 160)
        Me.AvFader55.StepLarge = CType(10, UInteger)
        Me.AvFader55.StepSmall = CType(2, UInteger)
        Me.AvFader55.TabIndex = 54
        Me.AvFader55.TickColor = System.Drawing.Color.Black
        Me.AvFader55.TickFrequency = 32
        Me.AvFader55.Value = 254
        '
        'AvFader56
        '
        Me.AvFader56.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader56.Inverted = False
        Me.AvFader56.Location = New System.Drawing.Point(591, 30)
        Me.AvFader56.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader56.Maximum = 254
        Me.AvFader56.Name = "AvFader56"
        Me.AvFader56.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader56.Size = New System.Drawing.Size(8, 160)
        Me.AvFader56.StepLarge = CType(10, UInteger)
        Me.AvFader56.StepSmall = CType(2, UInteger)
        Me.AvFader56.TabIndex = 55
        Me.AvFader56.TickColor = System.Drawing.Color.Black
        Me.AvFader56.TickFrequency = 32
        Me.AvFader56.Value = 254
        '
        'AvFader57
        '
        Me.AvFader57.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader57.Inverted = False
        Me.AvFader57.Location = New System.Drawing.Point(601, 30)
        Me.AvFader57.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader57.Maximum = 254
        Me.AvFader57.Name = "AvFader57"
        Me.AvFader57.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader57.Size = New System.Drawing.Size(8, 160)
        Me.AvFader57.StepLarge = CType(10, UInteger)
        Me.AvFader57.StepSmall = CType(2, UInteger)
        Me.AvFader57.TabIndex = 56
        Me.AvFader57.TickColor = System.Drawing.Color.Black
        Me.AvFader57.TickFrequency = 32
        Me.AvFader57.Value = 254
        '
        'AvFader58
        '
        Me.AvFader58.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader58.Inverted = False
        Me.AvFader58.Location = New System.Drawing.Point(611, 30)
        Me.AvFader58.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader58.Maximum = 254
        Me.AvFader58.Name = "AvFader58"
        Me.AvFader58.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader58.Size = New System.Drawing.Size(8, 160)
        Me.AvFader58.StepLarge = CType(10, UInteger)
        Me.AvFader58.StepSmall = CType(2, UInteger)
        Me.AvFader58.TabIndex = 57
        Me.AvFader58.TickColor = System.Drawing.Color.Black
        Me.AvFader58.TickFrequency = 32
        Me.AvFader58.Value = 254
        '
        'AvFader59
        '
        Me.AvFader59.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader59.Inverted = False
        Me.AvFader59.Location = New System.Drawing.Point(621, 30)
        Me.AvFader59.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader59.Maximum = 254
        Me.AvFader59.Name = "AvFader59"
        Me.AvFader59.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader59.Size = New System.Drawing.Size(8, 160)
        Me.AvFader59.StepLarge = CType(10, UInteger)
        Me.AvFader59.StepSmall = CType(2, UInteger)
        Me.AvFader59.TabIndex = 58
        Me.AvFader59.TickColor = System.Drawing.Color.Black
        Me.AvFader59.TickFrequency = 32
        Me.AvFader59.Value = 254
        '
        'AvFader60
        '
        Me.AvFader60.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader60.Inverted = False
        Me.AvFader60.Location = New System.Drawing.Point(631, 30)
        Me.AvFader60.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader60.Maximum = 254
        Me.AvFader60.Name = "AvFader60"
        Me.AvFader60.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader60.Size = New System.Drawing.Size(8, 160)
        Me.AvFader60.StepLarge = CType(10, UInteger)
        Me.AvFader60.StepSmall = CType(2, UInteger)
        Me.AvFader60.TabIndex = 59
        Me.AvFader60.TickColor = System.Drawing.Color.Black
        Me.AvFader60.TickFrequency = 32
        Me.AvFader60.Value = 254
        '
        'btnEqualApply
        '
        Me.btnEqualApply.Location = New System.Drawing.Point(591, 6)
        Me.btnEqualApply.Name = "btnEqualApply"
        Me.btnEqualApply.Size = New System.Drawing.Size(57, 21)
        Me.btnEqualApply.TabIndex = 144
        Me.btnEqualApply.Text = "Write"
        Me.btnEqualApply.UseVisualStyleBackColor = True
        '
        'lblEqualFreq
        '
        Me.lblEqualFreq.AutoSize = True
        Me.lblEqualFreq.Location = New System.Drawing.Point(273, 10)
        Me.lblEqualFreq.Name = "lblEqualFreq"
        Me.lblEqualFreq.Size = New System.Drawing.Size(13, 13)
        Me.lblEqualFreq.TabIndex = 47
        Me.lblEqualFreq.Text = "0"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(339, 10)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(36, 13)
        Me.Label94.TabIndex = 46
        Me.Label94.Text = "value:"
        '
        'lblEqualVal
        '
        Me.lblEqualVal.AutoSize = True
        Me.lblEqualVal.Location = New System.Drawing.Point(376, 10)
        Me.lblEqualVal.Name = "lblEqualVal"
        Me.lblEqualVal.Size = New System.Drawing.Size(13, 13)
        Me.lblEqualVal.TabIndex = 45
        Me.lblEqualVal.Text = "0"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(227, 10)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(50, 13)
        Me.Label92.TabIndex = 44
        Me.Label92.Text = "selected:"
        '
        'AvFader12
        '
        Me.AvFader12.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader12.Inverted = False
        Me.AvFader12.Location = New System.Drawing.Point(123, 30)
        Me.AvFader12.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader12.Maximum = 254
        Me.AvFader12.Name = "AvFader12"
        Me.AvFader12.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader12.Size = New System.Drawing.Size(8, 160)
        Me.AvFader12.StepLarge = CType(10, UInteger)
        Me.AvFader12.StepSmall = CType(2, UInteger)
        Me.AvFader12.TabIndex = 11
        Me.AvFader12.TickColor = System.Drawing.Color.Black
        Me.AvFader12.TickFrequency = 32
        Me.AvFader12.Value = 254
        '
        'AvFader1
        '
        Me.AvFader1.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader1.Inverted = False
        Me.AvFader1.Location = New System.Drawing.Point(6, 30)
        Me.AvFader1.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader1.Maximum = 254
        Me.AvFader1.Name = "AvFader1"
        Me.AvFader1.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader1.Size = New System.Drawing.Size(8, 160)
        Me.AvFader1.StepLarge = CType(10, UInteger)
        Me.AvFader1.StepSmall = CType(2, UInteger)
        Me.AvFader1.TabIndex = 0
        Me.AvFader1.TickColor = System.Drawing.Color.Black
        Me.AvFader1.TickFrequency = 32
        Me.AvFader1.Value = 254
        '
        'AvFader2
        '
        Me.AvFader2.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader2.Inverted = False
        Me.AvFader2.Location = New System.Drawing.Point(16, 30)
        Me.AvFader2.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader2.Maximum = 254
        Me.AvFader2.Name = "AvFader2"
        Me.AvFader2.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader2.Size = New System.Drawing.Size(8, 160)
        Me.AvFader2.StepLarge = CType(10, UInteger)
        Me.AvFader2.StepSmall = CType(2, UInteger)
        Me.AvFader2.TabIndex = 1
        Me.AvFader2.TickColor = System.Drawing.Color.Black
        Me.AvFader2.TickFrequency = 32
        Me.AvFader2.Value = 254
        '
        'AvFader27
        '
        Me.AvFader27.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader27.Inverted = False
        Me.AvFader27.Location = New System.Drawing.Point(280, 30)
        Me.AvFader27.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader27.Maximum = 254
        Me.AvFader27.Name = "AvFader27"
        Me.AvFader27.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader27.Size = New System.Drawing.Size(8, 160)
        Me.AvFader27.StepLarge = CType(10, UInteger)
        Me.AvFader27.StepSmall = CType(2, UInteger)
        Me.AvFader27.TabIndex = 26
        Me.AvFader27.TickColor = System.Drawing.Color.Black
        Me.AvFader27.TickFrequency = 32
        Me.AvFader27.Value = 254
        '
        'AvFader8
        '
        Me.AvFader8.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader8.Inverted = False
        Me.AvFader8.Location = New System.Drawing.Point(76, 30)
        Me.AvFader8.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader8.Maximum = 254
        Me.AvFader8.Name = "AvFader8"
        Me.AvFader8.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader8.Size = New System.Drawing.Size(8, 160)
        Me.AvFader8.StepLarge = CType(10, UInteger)
        Me.AvFader8.StepSmall = CType(2, UInteger)
        Me.AvFader8.TabIndex = 7
        Me.AvFader8.TickColor = System.Drawing.Color.Black
        Me.AvFader8.TickFrequency = 32
        Me.AvFader8.Value = 254
        '
        'AvFader28
        '
        Me.AvFader28.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader28.Inverted = False
        Me.AvFader28.Location = New System.Drawing.Point(290, 30)
        Me.AvFader28.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader28.Maximum = 254
        Me.AvFader28.Name = "AvFader28"
        Me.AvFader28.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader28.Size = New System.Drawing.Size(8, 160)
        Me.AvFader28.StepLarge = CType(10, UInteger)
        Me.AvFader28.StepSmall = CType(2, UInteger)
        Me.AvFader28.TabIndex = 27
        Me.AvFader28.TickColor = System.Drawing.Color.Black
        Me.AvFader28.TickFrequency = 32
        Me.AvFader28.Value = 254
        '
        'AvFader7
        '
        Me.AvFader7.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader7.Inverted = False
        Me.AvFader7.Location = New System.Drawing.Point(66, 30)
        Me.AvFader7.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader7.Maximum = 254
        Me.AvFader7.Name = "AvFader7"
        Me.AvFader7.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader7.Size = New System.Drawing.Size(8, 160)
        Me.AvFader7.StepLarge = CType(10, UInteger)
        Me.AvFader7.StepSmall = CType(2, UInteger)
        Me.AvFader7.TabIndex = 6
        Me.AvFader7.TickColor = System.Drawing.Color.Black
        Me.AvFader7.TickFrequency = 32
        Me.AvFader7.Value = 254
        '
        'AvFader29
        '
        Me.AvFader29.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader29.Inverted = False
        Me.AvFader29.Location = New System.Drawing.Point(300, 30)
        Me.AvFader29.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader29.Maximum = 254
        Me.AvFader29.Name = "AvFader29"
        Me.AvFader29.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader29.Size = New System.Drawing.Size(8, 160)
        Me.AvFader29.StepLarge = CType(10, UInteger)
        Me.AvFader29.StepSmall = CType(2, UInteger)
        Me.AvFader29.TabIndex = 28
        Me.AvFader29.TickColor = System.Drawing.Color.Black
        Me.AvFader29.TickFrequency = 32
        Me.AvFader29.Value = 254
        '
        'AvFader6
        '
        Me.AvFader6.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader6.Inverted = False
        Me.AvFader6.Location = New System.Drawing.Point(56, 30)
        Me.AvFader6.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader6.Maximum = 254
        Me.AvFader6.Name = "AvFader6"
        Me.AvFader6.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader6.Size = New System.Drawing.Size(8, 160)
        Me.AvFader6.StepLarge = CType(10, UInteger)
        Me.AvFader6.StepSmall = CType(2, UInteger)
        Me.AvFader6.TabIndex = 5
        Me.AvFader6.TickColor = System.Drawing.Color.Black
        Me.AvFader6.TickFrequency = 32
        Me.AvFader6.Value = 254
        '
        'AvFader30
        '
        Me.AvFader30.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader30.Inverted = False
        Me.AvFader30.Location = New System.Drawing.Point(310, 30)
        Me.AvFader30.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader30.Maximum = 254
        Me.AvFader30.Name = "AvFader30"
        Me.AvFader30.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader30.Size = New System.Drawing.Size(8, 160)
        Me.AvFader30.StepLarge = CType(10, UInteger)
        Me.AvFader30.StepSmall = CType(2, UInteger)
        Me.AvFader30.TabIndex = 29
        Me.AvFader30.TickColor = System.Drawing.Color.Black
        Me.AvFader30.TickFrequency = 32
        Me.AvFader30.Value = 254
        '
        'AvFader5
        '
        Me.AvFader5.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader5.Inverted = False
        Me.AvFader5.Location = New System.Drawing.Point(46, 30)
        Me.AvFader5.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader5.Maximum = 254
        Me.AvFader5.Name = "AvFader5"
        Me.AvFader5.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader5.Size = New System.Drawing.Size(8, 160)
        Me.AvFader5.StepLarge = CType(10, UInteger)
        Me.AvFader5.StepSmall = CType(2, UInteger)
        Me.AvFader5.TabIndex = 4
        Me.AvFader5.TickColor = System.Drawing.Color.Black
        Me.AvFader5.TickFrequency = 32
        Me.AvFader5.Value = 254
        '
        'AvFader4
        '
        Me.AvFader4.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader4.Inverted = False
        Me.AvFader4.Location = New System.Drawing.Point(36, 30)
        Me.AvFader4.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader4.Maximum = 254
        Me.AvFader4.Name = "AvFader4"
        Me.AvFader4.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader4.Size = New System.Drawing.Size(8, 160)
        Me.AvFader4.StepLarge = CType(10, UInteger)
        Me.AvFader4.StepSmall = CType(2, UInteger)
        Me.AvFader4.TabIndex = 3
        Me.AvFader4.TickColor = System.Drawing.Color.Black
        Me.AvFader4.TickFrequency = 32
        Me.AvFader4.Value = 254
        '
        'AvFader3
        '
        Me.AvFader3.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader3.Inverted = False
        Me.AvFader3.Location = New System.Drawing.Point(26, 30)
        Me.AvFader3.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader3.Maximum = 254
        Me.AvFader3.Name = "AvFader3"
        Me.AvFader3.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader3.Size = New System.Drawing.Size(8, 160)
        Me.AvFader3.StepLarge = CType(10, UInteger)
        Me.AvFader3.StepSmall = CType(2, UInteger)
        Me.AvFader3.TabIndex = 2
        Me.AvFader3.TickColor = System.Drawing.Color.Black
        Me.AvFader3.TickFrequency = 32
        Me.AvFader3.Value = 254
        '
        'AvFader26
        '
        Me.AvFader26.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader26.Inverted = False
        Me.AvFader26.Location = New System.Drawing.Point(270, 30)
        Me.AvFader26.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader26.Maximum = 254
        Me.AvFader26.Name = "AvFader26"
        Me.AvFader26.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader26.Size = New System.Drawing.Size(8, 160)
        Me.AvFader26.StepLarge = CType(10, UInteger)
        Me.AvFader26.StepSmall = CType(2, UInteger)
        Me.AvFader26.TabIndex = 25
        Me.AvFader26.TickColor = System.Drawing.Color.Black
        Me.AvFader26.TickFrequency = 32
        Me.AvFader26.Value = 254
        '
        'AvFader9
        '
        Me.AvFader9.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader9.Inverted = False
        Me.AvFader9.Location = New System.Drawing.Point(86, 30)
        Me.AvFader9.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader9.Maximum = 254
        Me.AvFader9.Name = "AvFader9"
        Me.AvFader9.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader9.Size = New System.Drawing.Size(8, 160)
        Me.AvFader9.StepLarge = CType(10, UInteger)
        Me.AvFader9.StepSmall = CType(2, UInteger)
        Me.AvFader9.TabIndex = 8
        Me.AvFader9.TickColor = System.Drawing.Color.Black
        Me.AvFader9.TickFrequency = 32
        Me.AvFader9.Value = 254
        '
        'AvFader25
        '
        Me.AvFader25.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader25.Inverted = False
        Me.AvFader25.Location = New System.Drawing.Point(260, 30)
        Me.AvFader25.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader25.Maximum = 254
        Me.AvFader25.Name = "AvFader25"
        Me.AvFader25.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader25.Size = New System.Drawing.Size(8, 160)
        Me.AvFader25.StepLarge = CType(10, UInteger)
        Me.AvFader25.StepSmall = CType(2, UInteger)
        Me.AvFader25.TabIndex = 24
        Me.AvFader25.TickColor = System.Drawing.Color.Black
        Me.AvFader25.TickFrequency = 32
        Me.AvFader25.Value = 254
        '
        'AvFader10
        '
        Me.AvFader10.BackColor = System.Drawing.SystemColors.Control
        Me.AvFader10.Inverted = False
        Me.AvFader10.Location = New System.Drawing.Point(96, 30)
        Me.AvFader10.Margin = New System.Windows.Forms.Padding(1)
        Me.AvFader10.Maximum = 254
        Me.AvFader10.Name = "AvFader10"
        Me.AvFader10.Padding = New System.Windows.Forms.Padding(1)
        Me.AvFader10.Size = New System.Drawing.Size(8, 160)
    End Sub
End Class
