Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'TabPageModelProc1 Controls
        '
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1EventCnt)
        Me.TabPageModelProc1.Controls.Add(Me.Label63)
        Me.TabPageModelProc1.Controls.Add(Me.Label64)
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1EventMask)
        Me.TabPageModelProc1.Controls.Add(Me.Label54)
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1Tolerance)
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1Duration)
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1HiFreq)
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1LoFreq)
        Me.TabPageModelProc1.Controls.Add(Me.NumericUpDownModelP1Signal)
        Me.TabPageModelProc1.Controls.Add(Me.Label30)
        Me.TabPageModelProc1.Controls.Add(Me.Label48)
        Me.TabPageModelProc1.Controls.Add(Me.Label49)
        Me.TabPageModelProc1.Controls.Add(Me.Label50)
        Me.TabPageModelProc1.Controls.Add(Me.Label51)
        '
        'TabPageModelProc1
        '
        Me.TabPageModelProc1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageModelProc1.Name = "TabPageModelProc1"
        Me.TabPageModelProc1.Size = New System.Drawing.Size(185, 174)
        Me.TabPageModelProc1.TabIndex = 0
        Me.TabPageModelProc1.Text = "Proc 1"
        '
        'NumericUpDownModelP1EventWin
        '
        Me.NumericUpDownModelP1EventWin.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelP1EventWin.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1EventWin, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1EventWin, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1EventWin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP1EventWin.Location = New System.Drawing.Point(133, 128)
        Me.NumericUpDownModelP1EventWin.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP1EventWin.Name = "NumericUpDownModelP1EventWin"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1EventWin, True)
        Me.NumericUpDownModelP1EventWin.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1EventWin.TabIndex = 25
        Me.NumericUpDownModelP1EventWin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1EventWin.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        '
        'NumericUpDownModelP1EventCnt
        '
        Me.NumericUpDownModelP1EventCnt.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1EventCnt, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1EventCnt, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1EventCnt.Location = New System.Drawing.Point(133, 108)
        Me.NumericUpDownModelP1EventCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelP1EventCnt.Name = "NumericUpDownModelP1EventCnt"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1EventCnt, True)
        Me.NumericUpDownModelP1EventCnt.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1EventCnt.TabIndex = 24
        Me.NumericUpDownModelP1EventCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1EventCnt.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label63
        '
        Me.Label63.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label63, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label63, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label63.Location = New System.Drawing.Point(7, 128)
        Me.Label63.Name = "Label63"
        Me.hprHelpProvider.SetShowHelp(Me.Label63, True)
        Me.Label63.Size = New System.Drawing.Size(129, 20)
        Me.Label63.TabIndex = 65
        Me.Label63.Text = "Event Win (1-100 s)"
        '
        'Label64
        '
        Me.Label64.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label64, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label64, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label64.Location = New System.Drawing.Point(7, 108)
        Me.Label64.Name = "Label64"
        Me.hprHelpProvider.SetShowHelp(Me.Label64, True)
        Me.Label64.Size = New System.Drawing.Size(129, 20)
        Me.Label64.TabIndex = 64
        Me.Label64.Text = "Event Cnt (1-100)"
        '
        'NumericUpDownModelP1EventMask
        '
        Me.NumericUpDownModelP1EventMask.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelP1EventMask.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1EventMask, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1EventMask, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1EventMask.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP1EventMask.Location = New System.Drawing.Point(133, 148)
        Me.NumericUpDownModelP1EventMask.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.NumericUpDownModelP1EventMask.Name = "NumericUpDownModelP1EventMask"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1EventMask, True)
        Me.NumericUpDownModelP1EventMask.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1EventMask.TabIndex = 26
        Me.NumericUpDownModelP1EventMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1EventMask.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label54, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label54, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label54.Location = New System.Drawing.Point(7, 148)
        Me.Label54.Name = "Label54"
        Me.hprHelpProvider.SetShowHelp(Me.Label54, True)
        Me.Label54.Size = New System.Drawing.Size(129, 20)
        Me.Label54.TabIndex = 62
        Me.Label54.Text = "Event Msk (0-10 s)"
        '
        'NumericUpDownModelP1Tolerance
        '
        Me.NumericUpDownModelP1Tolerance.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1Tolerance, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1Tolerance, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1Tolerance.Location = New System.Drawing.Point(133, 88)
        Me.NumericUpDownModelP1Tolerance.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP1Tolerance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelP1Tolerance.Name = "NumericUpDownModelP1Tolerance"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1Tolerance, True)
        Me.NumericUpDownModelP1Tolerance.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1Tolerance.TabIndex = 23
        Me.NumericUpDownModelP1Tolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1Tolerance.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDownModelP1Duration
        '
        Me.NumericUpDownModelP1Duration.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelP1Duration.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1Duration, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1Duration, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1Duration.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP1Duration.Location = New System.Drawing.Point(133, 68)
        Me.NumericUpDownModelP1Duration.Maximum = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.NumericUpDownModelP1Duration.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP1Duration.Name = "NumericUpDownModelP1Duration"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1Duration, True)
        Me.NumericUpDownModelP1Duration.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1Duration.TabIndex = 22
        Me.NumericUpDownModelP1Duration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1Duration.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownModelP1HiFreq
        '
        Me.NumericUpDownModelP1HiFreq.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1HiFreq, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1HiFreq, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1HiFreq.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP1HiFreq.Location = New System.Drawing.Point(133, 48)
        Me.NumericUpDownModelP1HiFreq.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownModelP1HiFreq.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP1HiFreq.Name = "NumericUpDownModelP1HiFreq"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1HiFreq, True)
        Me.NumericUpDownModelP1HiFreq.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1HiFreq.TabIndex = 21
        Me.NumericUpDownModelP1HiFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1HiFreq.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'NumericUpDownModelP1LoFreq
        '
        Me.NumericUpDownModelP1LoFreq.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1LoFreq, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1LoFreq, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1LoFreq.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP1LoFreq.Location = New System.Drawing.Point(133, 28)
        Me.NumericUpDownModelP1LoFreq.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownModelP1LoFreq.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP1LoFreq.Name = "NumericUpDownModelP1LoFreq"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1LoFreq, True)
        Me.NumericUpDownModelP1LoFreq.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1LoFreq.TabIndex = 20
        Me.NumericUpDownModelP1LoFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1LoFreq.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'NumericUpDownModelP1Signal
        '
        Me.NumericUpDownModelP1Signal.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP1Signal, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP1Signal, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP1Signal.Location = New System.Drawing.Point(133, 8)
        Me.NumericUpDownModelP1Signal.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDownModelP1Signal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelP1Signal.Name = "NumericUpDownModelP1Signal"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP1Signal, True)
        Me.NumericUpDownModelP1Signal.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP1Signal.TabIndex = 19
        Me.NumericUpDownModelP1Signal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP1Signal.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label30, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label30, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label30.Location = New System.Drawing.Point(7, 88)
        Me.Label30.Name = "Label30"
        Me.hprHelpProvider.SetShowHelp(Me.Label30, True)
        Me.Label30.Size = New System.Drawing.Size(129, 20)
        Me.Label30.TabIndex = 59
        Me.Label30.Text = "Tolerance (1-10 dB)"
        '
        'Label48
        '
        Me.Label48.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label48, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label48, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label48.Location = New System.Drawing.Point(7, 68)
        Me.Label48.Name = "Label48"
        Me.hprHelpProvider.SetShowHelp(Me.Label48, True)
        Me.Label48.Size = New System.Drawing.Size(129, 20)
        Me.Label48.TabIndex = 56
        Me.Label48.Text = "Duration (1-2.5 s)"
        '
        'Label49
        '
        Me.Label49.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label49, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label49, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label49.Location = New System.Drawing.Point(7, 48)
        Me.Label49.Name = "Label49"
        Me.hprHelpProvider.SetShowHelp(Me.Label49, True)
        Me.Label49.Size = New System.Drawing.Size(129, 19)
        Me.Label49.TabIndex = 55
        Me.Label49.Text = "Hi Freq (10-600 Hz)"
        '
        'Label50
        '
        Me.Label50.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label50, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label50, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label50.Location = New System.Drawing.Point(7, 28)
        Me.Label50.Name = "Label50"
        Me.hprHelpProvider.SetShowHelp(Me.Label50, True)
        Me.Label50.Size = New System.Drawing.Size(129, 20)
        Me.Label50.TabIndex = 53
        Me.Label50.Text = "Lo Freq (10-600 Hz)"
        '
        'Label51
        '
        Me.Label51.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label51, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label51, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label51.Location = New System.Drawing.Point(7, 8)
        Me.Label51.Name = "Label51"
        Me.hprHelpProvider.SetShowHelp(Me.Label51, True)
        Me.Label51.Size = New System.Drawing.Size(129, 20)
        Me.Label51.TabIndex = 52
        Me.Label51.Text = "Signal (1-40 dB)"
        '
        'TabPageModelProc2 Controls
        '
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2EventWin)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2EventCnt)
        Me.TabPageModelProc2.Controls.Add(Me.Label71)
        Me.TabPageModelProc2.Controls.Add(Me.Label72)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2EventMask)
        Me.TabPageModelProc2.Controls.Add(Me.Label57)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2Tolerance)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2Duration)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2HiFreq)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2LoFreq)
        Me.TabPageModelProc2.Controls.Add(Me.NumericUpDownModelP2Signal)
        Me.TabPageModelProc2.Controls.Add(Me.Label58)
        Me.TabPageModelProc2.Controls.Add(Me.Label59)
        Me.TabPageModelProc2.Controls.Add(Me.Label60)
        Me.TabPageModelProc2.Controls.Add(Me.Label61)
        Me.TabPageModelProc2.Controls.Add(Me.Label62)
        '
        'TabPageModelProc2
        '
        Me.TabPageModelProc2.Location = New System.Drawing.Point(4, 22)
        Me.TabPageModelProc2.Name = "TabPageModelProc2"
        Me.TabPageModelProc2.Size = New System.Drawing.Size(185, 174)
        Me.TabPageModelProc2.TabIndex = 1
        Me.TabPageModelProc2.Text = "Proc 2"
        Me.TabPageModelProc2.Visible = False
        '
        'NumericUpDownModelP2EventWin
        '
        Me.NumericUpDownModelP2EventWin.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelP2EventWin.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2EventWin, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2EventWin, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2EventWin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP2EventWin.Location = New System.Drawing.Point(133, 128)
        Me.NumericUpDownModelP2EventWin.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP2EventWin.Name = "NumericUpDownModelP2EventWin"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2EventWin, True)
        Me.NumericUpDownModelP2EventWin.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2EventWin.TabIndex = 25
        Me.NumericUpDownModelP2EventWin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2EventWin.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        '
        'NumericUpDownModelP2EventCnt
        '
        Me.NumericUpDownModelP2EventCnt.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2EventCnt, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2EventCnt, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2EventCnt.Location = New System.Drawing.Point(133, 108)
        Me.NumericUpDownModelP2EventCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelP2EventCnt.Name = "NumericUpDownModelP2EventCnt"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2EventCnt, True)
        Me.NumericUpDownModelP2EventCnt.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2EventCnt.TabIndex = 24
        Me.NumericUpDownModelP2EventCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2EventCnt.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label71, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label71, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label71.Location = New System.Drawing.Point(7, 128)
        Me.Label71.Name = "Label71"
        Me.hprHelpProvider.SetShowHelp(Me.Label71, True)
        Me.Label71.Size = New System.Drawing.Size(129, 20)
        Me.Label71.TabIndex = 89
        Me.Label71.Text = "Event Win (1-100 s)"
        '
        'Label72
        '
        Me.Label72.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label72, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label72, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label72.Location = New System.Drawing.Point(7, 108)
        Me.Label72.Name = "Label72"
        Me.hprHelpProvider.SetShowHelp(Me.Label72, True)
        Me.Label72.Size = New System.Drawing.Size(129, 20)
        Me.Label72.TabIndex = 88
        Me.Label72.Text = "Event Cnt (1-100)"
        '
        'NumericUpDownModelP2EventMask
        '
        Me.NumericUpDownModelP2EventMask.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelP2EventMask.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2EventMask, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2EventMask, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2EventMask.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP2EventMask.Location = New System.Drawing.Point(133, 148)
        Me.NumericUpDownModelP2EventMask.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.NumericUpDownModelP2EventMask.Name = "NumericUpDownModelP2EventMask"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2EventMask, True)
        Me.NumericUpDownModelP2EventMask.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2EventMask.TabIndex = 26
        Me.NumericUpDownModelP2EventMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2EventMask.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label57
        '
        Me.Label57.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label57, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label57, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label57.Location = New System.Drawing.Point(7, 148)
        Me.Label57.Name = "Label57"
        Me.hprHelpProvider.SetShowHelp(Me.Label57, True)
        Me.Label57.Size = New System.Drawing.Size(129, 20)
        Me.Label57.TabIndex = 86
        Me.Label57.Text = "Event Msk (0-10 s)"
        '
        'NumericUpDownModelP2Tolerance
        '
        Me.NumericUpDownModelP2Tolerance.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2Tolerance, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2Tolerance, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2Tolerance.Location = New System.Drawing.Point(133, 88)
        Me.NumericUpDownModelP2Tolerance.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP2Tolerance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelP2Tolerance.Name = "NumericUpDownModelP2Tolerance"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2Tolerance, True)
        Me.NumericUpDownModelP2Tolerance.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2Tolerance.TabIndex = 23
        Me.NumericUpDownModelP2Tolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2Tolerance.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NumericUpDownModelP2Duration
        '
        Me.NumericUpDownModelP2Duration.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownModelP2Duration.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2Duration, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2Duration, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2Duration.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP2Duration.Location = New System.Drawing.Point(133, 68)
        Me.NumericUpDownModelP2Duration.Maximum = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.NumericUpDownModelP2Duration.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownModelP2Duration.Name = "NumericUpDownModelP2Duration"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2Duration, True)
        Me.NumericUpDownModelP2Duration.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2Duration.TabIndex = 22
        Me.NumericUpDownModelP2Duration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2Duration.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDownModelP2HiFreq
        '
        Me.NumericUpDownModelP2HiFreq.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2HiFreq, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2HiFreq, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2HiFreq.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP2HiFreq.Location = New System.Drawing.Point(133, 48)
        Me.NumericUpDownModelP2HiFreq.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownModelP2HiFreq.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP2HiFreq.Name = "NumericUpDownModelP2HiFreq"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2HiFreq, True)
        Me.NumericUpDownModelP2HiFreq.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2HiFreq.TabIndex = 21
        Me.NumericUpDownModelP2HiFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2HiFreq.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'NumericUpDownModelP2LoFreq
        '
        Me.NumericUpDownModelP2LoFreq.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2LoFreq, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2LoFreq, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2LoFreq.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP2LoFreq.Location = New System.Drawing.Point(133, 28)
        Me.NumericUpDownModelP2LoFreq.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownModelP2LoFreq.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownModelP2LoFreq.Name = "NumericUpDownModelP2LoFreq"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2LoFreq, True)
        Me.NumericUpDownModelP2LoFreq.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2LoFreq.TabIndex = 20
        Me.NumericUpDownModelP2LoFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2LoFreq.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'NumericUpDownModelP2Signal
        '
        Me.NumericUpDownModelP2Signal.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownModelP2Signal, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownModelP2Signal, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownModelP2Signal.Location = New System.Drawing.Point(133, 8)
        Me.NumericUpDownModelP2Signal.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDownModelP2Signal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownModelP2Signal.Name = "NumericUpDownModelP2Signal"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownModelP2Signal, True)
        Me.NumericUpDownModelP2Signal.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownModelP2Signal.TabIndex = 19
        Me.NumericUpDownModelP2Signal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownModelP2Signal.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label58, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label58, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label58.Location = New System.Drawing.Point(7, 88)
        Me.Label58.Name = "Label58"
        Me.hprHelpProvider.SetShowHelp(Me.Label58, True)
        Me.Label58.Size = New System.Drawing.Size(129, 20)
        Me.Label58.TabIndex = 83
        Me.Label58.Text = "Tolerance (1-10 dB)"
        '
        'Label59
        '
        Me.Label59.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label59, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label59, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label59.Location = New System.Drawing.Point(7, 68)
        Me.Label59.Name = "Label59"
        Me.hprHelpProvider.SetShowHelp(Me.Label59, True)
        Me.Label59.Size = New System.Drawing.Size(129, 20)
        Me.Label59.TabIndex = 80
        Me.Label59.Text = "Duration (1-2.5 s)"
        '
        'Label60
        '
        Me.Label60.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label60, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label60, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label60.Location = New System.Drawing.Point(7, 48)
        Me.Label60.Name = "Label60"
        Me.hprHelpProvider.SetShowHelp(Me.Label60, True)
        Me.Label60.Size = New System.Drawing.Size(129, 19)
        Me.Label60.TabIndex = 79
        Me.Label60.Text = "Hi Freq (10-600 Hz)"
        '
        'Label61
        '
        Me.Label61.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label61, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label61, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label61.Location = New System.Drawing.Point(7, 28)
        Me.Label61.Name = "Label61"
        Me.hprHelpProvider.SetShowHelp(Me.Label61, True)
        Me.Label61.Size = New System.Drawing.Size(129, 20)
        Me.Label61.TabIndex = 77
        Me.Label61.Text = "Lo Freq (10-600 Hz)"
        '
        'Label62
        '
        Me.Label62.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label62, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label62, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label62.Location = New System.Drawing.Point(7, 8)
        Me.Label62.Name = "Label62"
        Me.hprHelpProvider.SetShowHelp(Me.Label62, True)
        Me.Label62.Size = New System.Drawing.Size(129, 20)
        Me.Label62.TabIndex = 76
        Me.Label62.Text = "Signal (1-40 dB)"
        '
        'GroupBoxModelFile Controls
        '
        Me.GroupBoxModelFile.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxModelFile.Controls.Add(Me.CheckBoxModelParams)
        Me.GroupBoxModelFile.Controls.Add(Me.TextBoxModelDate)
        Me.GroupBoxModelFile.Controls.Add(Me.ButtonModelNext)
        Me.GroupBoxModelFile.Controls.Add(Me.ButtonModelPrevious)
        Me.GroupBoxModelFile.Controls.Add(Me.TextBoxModelFilename)
        Me.GroupBoxModelFile.Controls.Add(Me.ButtonModelOpen)
        '
        'GroupBoxModelFile
        '
        Me.GroupBoxModelFile.Location = New System.Drawing.Point(7, 7)
        Me.GroupBoxModelFile.Name = "GroupBoxModelFile"
        Me.GroupBoxModelFile.Size = New System.Drawing.Size(813, 73)
        Me.GroupBoxModelFile.TabIndex = 57
        Me.GroupBoxModelFile.TabStop = False
        Me.GroupBoxModelFile.Text = "File"
        '
        'CheckBoxModelParams
        '
        Me.CheckBoxModelParams.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.CheckBoxModelParams.Checked = True
        Me.CheckBoxModelParams.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxModelParams.Location = New System.Drawing.Point(636, 48)
        Me.CheckBoxModelParams.Name = "CheckBoxModelParams"
        Me.CheckBoxModelParams.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxModelParams.TabIndex = 16
        Me.CheckBoxModelParams.Text = "Load File Parameters"
        '
        'TextBoxModelDate
        '
        Me.TextBoxModelDate.Location = New System.Drawing.Point(88, 40)
        Me.TextBoxModelDate.Name = "TextBoxModelDate"
        Me.TextBoxModelDate.ReadOnly = True
        Me.TextBoxModelDate.Size = New System.Drawing.Size(161, 20)
        Me.TextBoxModelDate.TabIndex = 15
        '
        'ButtonModelNext
        '
        Me.ButtonModelNext.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.ButtonModelNext.Location = New System.Drawing.Point(724, 16)
        Me.ButtonModelNext.Name = "ButtonModelNext"
        Me.ButtonModelNext.Size = New System.Drawing.Size(75, 23)
        Me.ButtonModelNext.TabIndex = 13
        Me.ButtonModelNext.Text = "Next"
        '
        'ButtonModelPrevious
        '
        Me.ButtonModelPrevious.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.ButtonModelPrevious.Location = New System.Drawing.Point(636, 16)
        Me.ButtonModelPrevious.Name = "ButtonModelPrevious"
        Me.ButtonModelPrevious.Size = New System.Drawing.Size(75, 23)
        Me.ButtonModelPrevious.TabIndex = 12
        Me.ButtonModelPrevious.Text = "Previous"
        '
        'TextBoxModelFilename
        '
        Me.TextBoxModelFilename.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxModelFilename.Location = New System.Drawing.Point(88, 16)
        Me.TextBoxModelFilename.Name = "TextBoxModelFilename"
        Me.TextBoxModelFilename.ReadOnly = True
        Me.TextBoxModelFilename.Size = New System.Drawing.Size(532, 20)
        Me.TextBoxModelFilename.TabIndex = 11
        '
        'ButtonModelOpen
        '
        Me.ButtonModelOpen.Location = New System.Drawing.Point(13, 16)
        Me.ButtonModelOpen.Name = "ButtonModelOpen"
        Me.ButtonModelOpen.Size = New System.Drawing.Size(63, 20)
        Me.ButtonModelOpen.TabIndex = 10
        Me.ButtonModelOpen.Text = "Open"
        '
        'GraphModel
        '
        Me.GraphModel.AllowZoom = False
        Me.GraphModel.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right
        Me.GraphModel.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphModel.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.LeftTop, Dratalin.GI.LegendSymbol.SmallLine)
        Me.GraphModel.Location = New System.Drawing.Point(7, 88)
        Me.GraphModel.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphModel.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphModel.Name = "GraphModel"
        Me.GraphModel.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphModel.PlotBackgroundImage = Nothing
        Me.GraphModel.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Scatter, "Label 1", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Scatter, "Label 2", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Scatter, "Label 3", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Scatter, "Label 4", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Scatter, "Label 5", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.Scatter, "Label 6", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.Scatter, "Label 7", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.Scatter, "Label 8", 0, Dratalin.GI.Symbol.Square, Nothing, 0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.GraphModel.Size = New System.Drawing.Size(600, 523)
        Me.GraphModel.TabIndex = 53
        Me.GraphModel.TabStop = False
        Me.GraphModel.Text = "Graph1"
        Me.GraphModel.Title = New Dratalin.GI.Title(True, "Acoustic Power", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.GraphModel.XAxis = New Dratalin.GI.XAxis(-5.0R, 5.0R, New Date(2005, 4, 27, 10, 55, 4, 824), New Date(2005, 4, 27, 11, 5, 4, 824), 9, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "Time (s)", "h:mm:ss", Dratalin.GI.LabelFormat.Decimal, Dratalin.GI.AxisType.None, True, False)
        Me.GraphModel.XAxisAutoScale = False
        Me.GraphModel.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphModel.XLabels = Nothing
        Me.GraphModel.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 1024.0R, New Date(2005, 4, 27, 10, 55, 4, 824), New Date(2005, 4, 27, 11, 5, 4, 824), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Decimal, Dratalin.GI.AxisType.None, False, Dratalin.GI.AxisPlacement.Left)
        Me.GraphModel.YLeftAxisAutoScale = False
        Me.GraphModel.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphModel.YRightAxis = New Dratalin.GI.YAxis(0.0R, 32768.0R, New Date(2005, 4, 27, 10, 55, 4, 824), New Date(2005, 4, 27, 11, 5, 4, 824), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Decimal, Dratalin.GI.AxisType.None, False, Dratalin.GI.AxisPlacement.Right)
        Me.GraphModel.YRightAxisAutoScale = True
        Me.GraphModel.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphModel.ZoomNormalMenu = "Zoom Normal"
        Me.GraphModel.ZoomOutMenu = "Zoom Out"
        '
        'TabPageDemo Controls
        '
        Me.TabPageDemo.ContextMenuStrip = Me.chsHelpPopup
        Me.TabPageDemo.Controls.Add(Me.GroupBoxLog)
        Me.TabPageDemo.Controls.Add(Me.GroupBoxLegend)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo10)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo20)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo25)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo24)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo23)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo22)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo21)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo9)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo8)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo7)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo6)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo5)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo4)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo3)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo2)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo1)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo19)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo18)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo17)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo16)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo15)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo14)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo13)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo12)
        Me.TabPageDemo.Controls.Add(Me.LabelDemo11)
        Me.hprHelpProvider.SetHelpKeyword(Me.TabPageDemo, "html\hs5030.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.TabPageDemo, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TabPageDemo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDemo.Name = "TabPageDemo"
        Me.hprHelpProvider.SetShowHelp(Me.TabPageDemo, True)
        Me.TabPageDemo.Size = New System.Drawing.Size(823, 617)
        Me.TabPageDemo.TabIndex = 8
        Me.TabPageDemo.Text = "Alarm Status"
        Me.ToolTip.SetToolTip(Me.TabPageDemo, "List of zones that will momentarily illumine when activity occurs." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'GroupBoxLog
        '
        Me.GroupBoxLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxLog.Controls.Add(Me.TextBoxDemoLogFile)
        Me.GroupBoxLog.Controls.Add(Me.CheckBoxDemoLog)
        Me.GroupBoxLog.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxLog.Name = "GroupBoxLog"
        Me.GroupBoxLog.Size = New System.Drawing.Size(537, 64)
        Me.GroupBoxLog.TabIndex = 10
        Me.GroupBoxLog.TabStop = False
        Me.GroupBoxLog.Text = "Log File"
    End Sub
End Class
