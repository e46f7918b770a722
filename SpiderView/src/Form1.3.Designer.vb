Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        nudPreFilterLvl.Value = 50
        Me.GroupBoxProc2.ContextMenuStrip = Me.chsHelpPopup
        Me.GroupBoxProc2.Controls.Add(Me.PanelAlarm1P2)
        Me.GroupBoxProc2.Controls.Add(Me.CheckBoxAlarm1P2)
        Me.hprHelpProvider.SetHelpKeyword(Me.GroupBoxProc2, "html\hs1020.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GroupBoxProc2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBoxProc2.Location = New System.Drawing.Point(223, 32)
        Me.GroupBoxProc2.Name = "GroupBoxProc2"
        Me.hprHelpProvider.SetShowHelp(Me.GroupBoxProc2, True)
        Me.GroupBoxProc2.Size = New System.Drawing.Size(213, 212)
        Me.GroupBoxProc2.TabIndex = 0
        Me.GroupBoxProc2.TabStop = False
        Me.GroupBoxProc2.Text = "Processor 2  "
        Me.ToolTip.SetToolTip(Me.GroupBoxProc2, "Define parameters for the two individual alarm processors." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for " & _
                "help.")
        '
        'PanelAlarm1P2
        '
        Me.PanelAlarm1P2.Controls.Add(Me.Label74)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_EvtMsk)
        Me.PanelAlarm1P2.Controls.Add(Me.Label73)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_EvtWin)
        Me.PanelAlarm1P2.Controls.Add(Me.Label75)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_EvtCnt)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_Tol)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_D)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_HF)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_LF)
        Me.PanelAlarm1P2.Controls.Add(Me.lblDefP2_Sig)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownEventMskAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownEventWinAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownEventCntAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownToleranceAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownDurationAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownHiFreqAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownLoFreqAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.NumericUpDownSignalAlarm1P2)
        Me.PanelAlarm1P2.Controls.Add(Me.Label17)
        Me.PanelAlarm1P2.Controls.Add(Me.Label18)
        Me.PanelAlarm1P2.Controls.Add(Me.Label19)
        Me.PanelAlarm1P2.Controls.Add(Me.Label20)
        Me.PanelAlarm1P2.Controls.Add(Me.Label21)
        Me.PanelAlarm1P2.Controls.Add(Me.Label22)
        Me.PanelAlarm1P2.Controls.Add(Me.Label23)
        Me.PanelAlarm1P2.Controls.Add(Me.Label24)
        Me.PanelAlarm1P2.Location = New System.Drawing.Point(6, 19)
        Me.PanelAlarm1P2.Name = "PanelAlarm1P2"
        Me.PanelAlarm1P2.Size = New System.Drawing.Size(200, 188)
        Me.PanelAlarm1P2.TabIndex = 79
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(159, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(40, 23)
        Me.Label74.TabIndex = 83
        Me.Label74.Text = "Value"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDefP2_EvtMsk
        '
        Me.lblDefP2_EvtMsk.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_EvtMsk, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_EvtMsk, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_EvtMsk.Location = New System.Drawing.Point(120, 164)
        Me.lblDefP2_EvtMsk.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_EvtMsk.Name = "lblDefP2_EvtMsk"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_EvtMsk, True)
        Me.lblDefP2_EvtMsk.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_EvtMsk.TabIndex = 33
        Me.lblDefP2_EvtMsk.Text = "7"
        Me.lblDefP2_EvtMsk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(107, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(44, 23)
        Me.Label73.TabIndex = 82
        Me.Label73.Text = "Default"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDefP2_EvtWin
        '
        Me.lblDefP2_EvtWin.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_EvtWin, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_EvtWin, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_EvtWin.Location = New System.Drawing.Point(120, 144)
        Me.lblDefP2_EvtWin.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_EvtWin.Name = "lblDefP2_EvtWin"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_EvtWin, True)
        Me.lblDefP2_EvtWin.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_EvtWin.TabIndex = 32
        Me.lblDefP2_EvtWin.Text = "80"
        Me.lblDefP2_EvtWin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(3, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(64, 23)
        Me.Label75.TabIndex = 81
        Me.Label75.Text = "Parameter"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDefP2_EvtCnt
        '
        Me.lblDefP2_EvtCnt.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_EvtCnt, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_EvtCnt, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_EvtCnt.Location = New System.Drawing.Point(120, 124)
        Me.lblDefP2_EvtCnt.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_EvtCnt.Name = "lblDefP2_EvtCnt"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_EvtCnt, True)
        Me.lblDefP2_EvtCnt.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_EvtCnt.TabIndex = 31
        Me.lblDefP2_EvtCnt.Text = "5"
        Me.lblDefP2_EvtCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP2_Tol
        '
        Me.lblDefP2_Tol.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_Tol, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_Tol, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_Tol.Location = New System.Drawing.Point(120, 104)
        Me.lblDefP2_Tol.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_Tol.Name = "lblDefP2_Tol"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_Tol, True)
        Me.lblDefP2_Tol.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_Tol.TabIndex = 30
        Me.lblDefP2_Tol.Text = "3"
        Me.lblDefP2_Tol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP2_D
        '
        Me.lblDefP2_D.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_D, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_D, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_D.Location = New System.Drawing.Point(120, 84)
        Me.lblDefP2_D.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_D.Name = "lblDefP2_D"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_D, True)
        Me.lblDefP2_D.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_D.TabIndex = 29
        Me.lblDefP2_D.Text = "1"
        Me.lblDefP2_D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP2_HF
        '
        Me.lblDefP2_HF.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_HF, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_HF, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_HF.Location = New System.Drawing.Point(120, 65)
        Me.lblDefP2_HF.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_HF.Name = "lblDefP2_HF"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_HF, True)
        Me.lblDefP2_HF.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_HF.TabIndex = 28
        Me.lblDefP2_HF.Text = "600"
        Me.lblDefP2_HF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP2_LF
        '
        Me.lblDefP2_LF.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_LF, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_LF, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_LF.Location = New System.Drawing.Point(120, 45)
        Me.lblDefP2_LF.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_LF.Name = "lblDefP2_LF"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_LF, True)
        Me.lblDefP2_LF.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_LF.TabIndex = 27
        Me.lblDefP2_LF.Text = "300"
        Me.lblDefP2_LF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefP2_Sig
        '
        Me.lblDefP2_Sig.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDefP2_Sig, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDefP2_Sig, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDefP2_Sig.Location = New System.Drawing.Point(120, 24)
        Me.lblDefP2_Sig.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDefP2_Sig.Name = "lblDefP2_Sig"
        Me.hprHelpProvider.SetShowHelp(Me.lblDefP2_Sig, True)
        Me.lblDefP2_Sig.Size = New System.Drawing.Size(26, 20)
        Me.lblDefP2_Sig.TabIndex = 26
        Me.lblDefP2_Sig.Text = "10"
        Me.lblDefP2_Sig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDownEventMskAlarm1P2
        '
        Me.NumericUpDownEventMskAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownEventMskAlarm1P2.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownEventMskAlarm1P2, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownEventMskAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownEventMskAlarm1P2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownEventMskAlarm1P2.Location = New System.Drawing.Point(152, 164)
        Me.NumericUpDownEventMskAlarm1P2.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.NumericUpDownEventMskAlarm1P2.Name = "NumericUpDownEventMskAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownEventMskAlarm1P2, True)
        Me.NumericUpDownEventMskAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownEventMskAlarm1P2.TabIndex = 35
        Me.NumericUpDownEventMskAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownEventMskAlarm1P2.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'NumericUpDownEventWinAlarm1P2
        '
        Me.NumericUpDownEventWinAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownEventWinAlarm1P2.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownEventWinAlarm1P2, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownEventWinAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownEventWinAlarm1P2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownEventWinAlarm1P2.Location = New System.Drawing.Point(152, 144)
        Me.NumericUpDownEventWinAlarm1P2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownEventWinAlarm1P2.Name = "NumericUpDownEventWinAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownEventWinAlarm1P2, True)
        Me.NumericUpDownEventWinAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownEventWinAlarm1P2.TabIndex = 34
        Me.NumericUpDownEventWinAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownEventWinAlarm1P2.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        '
        'NumericUpDownEventCntAlarm1P2
        '
        Me.NumericUpDownEventCntAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownEventCntAlarm1P2, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownEventCntAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownEventCntAlarm1P2.Location = New System.Drawing.Point(152, 124)
        Me.NumericUpDownEventCntAlarm1P2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownEventCntAlarm1P2.Name = "NumericUpDownEventCntAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownEventCntAlarm1P2, True)
        Me.NumericUpDownEventCntAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownEventCntAlarm1P2.TabIndex = 33
        Me.NumericUpDownEventCntAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownEventCntAlarm1P2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDownToleranceAlarm1P2
        '
        Me.NumericUpDownToleranceAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownToleranceAlarm1P2, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownToleranceAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownToleranceAlarm1P2.Location = New System.Drawing.Point(152, 104)
        Me.NumericUpDownToleranceAlarm1P2.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDownToleranceAlarm1P2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownToleranceAlarm1P2.Name = "NumericUpDownToleranceAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownToleranceAlarm1P2, True)
        Me.NumericUpDownToleranceAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownToleranceAlarm1P2.TabIndex = 32
        Me.NumericUpDownToleranceAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownToleranceAlarm1P2.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NumericUpDownDurationAlarm1P2
        '
        Me.NumericUpDownDurationAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.NumericUpDownDurationAlarm1P2.DecimalPlaces = 1
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownDurationAlarm1P2, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownDurationAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownDurationAlarm1P2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownDurationAlarm1P2.Location = New System.Drawing.Point(152, 84)
        Me.NumericUpDownDurationAlarm1P2.Maximum = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.NumericUpDownDurationAlarm1P2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownDurationAlarm1P2.Name = "NumericUpDownDurationAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownDurationAlarm1P2, True)
        Me.NumericUpDownDurationAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownDurationAlarm1P2.TabIndex = 31
        Me.NumericUpDownDurationAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownDurationAlarm1P2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownHiFreqAlarm1P2
        '
        Me.NumericUpDownHiFreqAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownHiFreqAlarm1P2, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownHiFreqAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownHiFreqAlarm1P2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownHiFreqAlarm1P2.Location = New System.Drawing.Point(152, 65)
        Me.NumericUpDownHiFreqAlarm1P2.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownHiFreqAlarm1P2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownHiFreqAlarm1P2.Name = "NumericUpDownHiFreqAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownHiFreqAlarm1P2, True)
        Me.NumericUpDownHiFreqAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownHiFreqAlarm1P2.TabIndex = 30
        Me.NumericUpDownHiFreqAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownHiFreqAlarm1P2.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'NumericUpDownLoFreqAlarm1P2
        '
        Me.NumericUpDownLoFreqAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownLoFreqAlarm1P2, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownLoFreqAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownLoFreqAlarm1P2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownLoFreqAlarm1P2.Location = New System.Drawing.Point(152, 45)
        Me.NumericUpDownLoFreqAlarm1P2.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownLoFreqAlarm1P2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownLoFreqAlarm1P2.Name = "NumericUpDownLoFreqAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownLoFreqAlarm1P2, True)
        Me.NumericUpDownLoFreqAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownLoFreqAlarm1P2.TabIndex = 29
        Me.NumericUpDownLoFreqAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownLoFreqAlarm1P2.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'NumericUpDownSignalAlarm1P2
        '
        Me.NumericUpDownSignalAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownSignalAlarm1P2, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownSignalAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownSignalAlarm1P2.Location = New System.Drawing.Point(152, 24)
        Me.NumericUpDownSignalAlarm1P2.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDownSignalAlarm1P2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSignalAlarm1P2.Name = "NumericUpDownSignalAlarm1P2"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownSignalAlarm1P2, True)
        Me.NumericUpDownSignalAlarm1P2.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownSignalAlarm1P2.TabIndex = 28
        Me.NumericUpDownSignalAlarm1P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSignalAlarm1P2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label17, "html\hs1029.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label17, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label17.Location = New System.Drawing.Point(5, 164)
        Me.Label17.Name = "Label17"
        Me.hprHelpProvider.SetShowHelp(Me.Label17, True)
        Me.Label17.Size = New System.Drawing.Size(129, 20)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Event Msk (0-10 s)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label17, "Time after an event during which any subsequent events are ignored." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for " & _
                "help." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label18
        '
        Me.Label18.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label18, "html\hs1028.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label18, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label18.Location = New System.Drawing.Point(5, 144)
        Me.Label18.Name = "Label18"
        Me.hprHelpProvider.SetShowHelp(Me.Label18, True)
        Me.Label18.Size = New System.Drawing.Size(129, 20)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Event Win (0.1-100 s)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label18, "Time limit for next event to complete for inclusion in an event count." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for" & _
                " help.")
        '
        'Label19
        '
        Me.Label19.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label19, "html\hs1027.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label19, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label19.Location = New System.Drawing.Point(5, 124)
        Me.Label19.Name = "Label19"
        Me.hprHelpProvider.SetShowHelp(Me.Label19, True)
        Me.Label19.Size = New System.Drawing.Size(129, 20)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Event Cnt (1-100)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label19, "Number of events needed to generate an alarm." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label20
        '
        Me.Label20.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label20, "html\hs1026.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label20, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label20.Location = New System.Drawing.Point(5, 104)
        Me.Label20.Name = "Label20"
        Me.hprHelpProvider.SetShowHelp(Me.Label20, True)
        Me.Label20.Size = New System.Drawing.Size(129, 20)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Tolerance (1-40 dB)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label20, "Permits lower level signals to qualify as an event - See help." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for hel" & _
                "p.")
        '
        'Label21
        '
        Me.Label21.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label21, "html\hs1025.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label21, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label21.Location = New System.Drawing.Point(5, 84)
        Me.Label21.Name = "Label21"
        Me.hprHelpProvider.SetShowHelp(Me.Label21, True)
        Me.Label21.Size = New System.Drawing.Size(129, 20)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Duration (0.1-2.5 s)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label21, "Signal time length to qualify as an event." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label22
        '
        Me.Label22.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label22, "html\hs1024.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label22, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label22.Location = New System.Drawing.Point(5, 65)
        Me.Label22.Name = "Label22"
        Me.hprHelpProvider.SetShowHelp(Me.Label22, True)
        Me.Label22.Size = New System.Drawing.Size(129, 20)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Hi Freq (10-600 Hz)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label22, "Highest frequency used for intruder detection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label23
        '
        Me.Label23.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label23, "html\hs1023.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label23, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label23.Location = New System.Drawing.Point(5, 45)
        Me.Label23.Name = "Label23"
        Me.hprHelpProvider.SetShowHelp(Me.Label23, True)
        Me.Label23.Size = New System.Drawing.Size(129, 20)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Lo Freq (10-600 Hz)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label23, "Lowest frequency used for intruder detection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label24
        '
        Me.Label24.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label24, "html\hs1022.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label24, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label24.Location = New System.Drawing.Point(5, 24)
        Me.Label24.Name = "Label24"
        Me.hprHelpProvider.SetShowHelp(Me.Label24, True)
        Me.Label24.Size = New System.Drawing.Size(129, 20)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Signal (1-40 dB)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label24, "Sets the signal threshold to define an event." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'CheckBoxAlarm1P2
        '
        Me.CheckBoxAlarm1P2.CheckAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBoxAlarm1P2.Checked = True
        Me.CheckBoxAlarm1P2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAlarm1P2.ContextMenuStrip = Me.chsHelpPopup
        Me.CheckBoxAlarm1P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hprHelpProvider.SetHelpKeyword(Me.CheckBoxAlarm1P2, "html\hs1021.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.CheckBoxAlarm1P2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.CheckBoxAlarm1P2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxAlarm1P2.Location = New System.Drawing.Point(72, -2)
        Me.CheckBoxAlarm1P2.Name = "CheckBoxAlarm1P2"
        Me.CheckBoxAlarm1P2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.hprHelpProvider.SetShowHelp(Me.CheckBoxAlarm1P2, True)
        Me.CheckBoxAlarm1P2.Size = New System.Drawing.Size(16, 17)
        Me.CheckBoxAlarm1P2.TabIndex = 27
        Me.CheckBoxAlarm1P2.Text = "Enable"
        Me.CheckBoxAlarm1P2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.CheckBoxAlarm1P2, "Enable/disable Proc 1 or 2 values to take effect in the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label7
        '
        Me.Label7.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label7, "html\hs1072.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label7, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label7.Location = New System.Drawing.Point(446, 78)
        Me.Label7.Name = "Label7"
        Me.hprHelpProvider.SetShowHelp(Me.Label7, True)
        Me.Label7.Size = New System.Drawing.Size(93, 20)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Gain (1-50 dB)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label7, "Change the amplitude of the signal." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'NumericUpDownGain
        '
        Me.NumericUpDownGain.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownGain, "html\hs1072.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownGain, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownGain.Location = New System.Drawing.Point(604, 78)
        Me.NumericUpDownGain.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDownGain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownGain.Name = "NumericUpDownGain"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownGain, True)
        Me.NumericUpDownGain.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownGain.TabIndex = 36
        Me.NumericUpDownGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownGain.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NumericUpDownSens
        '
        Me.NumericUpDownSens.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.NumericUpDownSens, "html\hs1088.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.NumericUpDownSens, System.Windows.Forms.HelpNavigator.TopicId)
        Me.NumericUpDownSens.Location = New System.Drawing.Point(604, 99)
        Me.NumericUpDownSens.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownSens.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSens.Name = "NumericUpDownSens"
        Me.hprHelpProvider.SetShowHelp(Me.NumericUpDownSens, True)
        Me.NumericUpDownSens.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownSens.TabIndex = 40
        Me.NumericUpDownSens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownSens.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(555, 51)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(48, 23)
        Me.Label76.TabIndex = 81
        Me.Label76.Text = "Default"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.Label27, "html\hs1088.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.Label27, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Label27.Location = New System.Drawing.Point(446, 99)
        Me.Label27.Name = "Label27"
        Me.hprHelpProvider.SetShowHelp(Me.Label27, True)
        Me.Label27.Size = New System.Drawing.Size(114, 20)
        Me.Label27.TabIndex = 66
        Me.Label27.Text = "Sensitivity (1-500)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Label27, "Sensitivity is an inverse of the signal level." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(601, 51)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(40, 23)
        Me.Label77.TabIndex = 80
        Me.Label77.Text = "Value"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDef_Gain
        '
        Me.lblDef_Gain.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDef_Gain, "html\hs1072.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDef_Gain, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDef_Gain.Location = New System.Drawing.Point(571, 78)
        Me.lblDef_Gain.Name = "lblDef_Gain"
        Me.hprHelpProvider.SetShowHelp(Me.lblDef_Gain, True)
        Me.lblDef_Gain.Size = New System.Drawing.Size(26, 20)
        Me.lblDef_Gain.TabIndex = 69
        Me.lblDef_Gain.Text = "20"
        Me.lblDef_Gain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(449, 51)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(64, 23)
        Me.Label78.TabIndex = 79
        Me.Label78.Text = "Parameter"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDef_Sens
        '
        Me.lblDef_Sens.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.lblDef_Sens, "html\hs1088.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.lblDef_Sens, System.Windows.Forms.HelpNavigator.TopicId)
        Me.lblDef_Sens.Location = New System.Drawing.Point(571, 99)
        Me.lblDef_Sens.Name = "lblDef_Sens"
        Me.hprHelpProvider.SetShowHelp(Me.lblDef_Sens, True)
        Me.lblDef_Sens.Size = New System.Drawing.Size(26, 20)
        Me.lblDef_Sens.TabIndex = 72
        Me.lblDef_Sens.Text = "20"
        Me.lblDef_Sens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(225, 211)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 104
        Me.TextBox1.Text = "1"
        Me.TextBox1.Visible = False
        '
        'lblConnectionStatus
        '
        Me.lblConnectionStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionStatus.Location = New System.Drawing.Point(23, 212)
        Me.lblConnectionStatus.Name = "lblConnectionStatus"
        Me.lblConnectionStatus.Size = New System.Drawing.Size(196, 19)
        Me.lblConnectionStatus.TabIndex = 103
        Me.lblConnectionStatus.Text = "Parameters for Hyperzone:"
        Me.lblConnectionStatus.Visible = False
        '
        'TabPageRealtime
        '
        Me.TabPageRealtime.Controls.Add(Me.m_WindGroupBox)
        Me.TabPageRealtime.Controls.Add(Me.m_RealtimeTableLayoutPanel)
        Me.TabPageRealtime.Controls.Add(Me.GroupBox6)
        Me.TabPageRealtime.Controls.Add(Me.GroupBoxFile)
        Me.TabPageRealtime.Controls.Add(Me.GroupBoxManualRecord)
        Me.TabPageRealtime.Controls.Add(Me.PanelRealtime)
        Me.TabPageRealtime.Controls.Add(Me.GroupBoxAlert)
        Me.TabPageRealtime.Controls.Add(Me.GroupBoxEventRecord)
        Me.TabPageRealtime.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRealtime.Name = "TabPageRealtime"
        Me.TabPageRealtime.Size = New System.Drawing.Size(823, 617)
        Me.TabPageRealtime.TabIndex = 3
        Me.TabPageRealtime.Text = "Realtime"
        '
        'm_WindGroupBox
        '
        Me.m_WindGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_WindGroupBox.Controls.Add(Me.m_P2WindAmount)
        Me.m_WindGroupBox.Controls.Add(Me.m_P1WindAmount)
        Me.m_WindGroupBox.Controls.Add(Me.Label29)
        Me.m_WindGroupBox.Controls.Add(Me.Label26)
        Me.m_WindGroupBox.Location = New System.Drawing.Point(679, 321)
        Me.m_WindGroupBox.Name = "m_WindGroupBox"
        Me.m_WindGroupBox.Size = New System.Drawing.Size(135, 102)
        Me.m_WindGroupBox.TabIndex = 23
        Me.m_WindGroupBox.TabStop = False
        Me.m_WindGroupBox.Text = "Wind"
        '
        'm_P2WindAmount
        '
        Me.m_P2WindAmount.Location = New System.Drawing.Point(9, 73)
        Me.m_P2WindAmount.Maximum = 10
        Me.m_P2WindAmount.Name = "m_P2WindAmount"
        Me.m_P2WindAmount.Size = New System.Drawing.Size(117, 12)
        Me.m_P2WindAmount.TabIndex = 5
        '
        'm_P1WindAmount
        '
        Me.m_P1WindAmount.Location = New System.Drawing.Point(9, 32)
        Me.m_P1WindAmount.Maximum = 10
        Me.m_P1WindAmount.Name = "m_P1WindAmount"
        Me.m_P1WindAmount.Size = New System.Drawing.Size(117, 12)
        Me.m_P1WindAmount.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 57)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "P2:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "P1:"
        '
        'm_RealtimeTableLayoutPanel
        '
        Me.m_RealtimeTableLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_RealtimeTableLayoutPanel.ColumnCount = 1
        Me.m_RealtimeTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.m_RealtimeTableLayoutPanel.Controls.Add(Me.GraphRealtime, 0, 0)
        Me.m_RealtimeTableLayoutPanel.Controls.Add(Me.m_RealtimeAcousticPowerGraph, 0, 1)
        Me.m_RealtimeTableLayoutPanel.Location = New System.Drawing.Point(7, 106)
        Me.m_RealtimeTableLayoutPanel.Name = "m_RealtimeTableLayoutPanel"
        Me.m_RealtimeTableLayoutPanel.RowCount = 2
        Me.m_RealtimeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.m_RealtimeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.m_RealtimeTableLayoutPanel.Size = New System.Drawing.Size(669, 508)
        Me.m_RealtimeTableLayoutPanel.TabIndex = 22
        '
        'GraphRealtime
        '
        Me.GraphRealtime.AllowZoom = False
        Me.GraphRealtime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphRealtime.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphRealtime.ContextMenuStrip = Me.chsHelpPopup
        Me.hprHelpProvider.SetHelpKeyword(Me.GraphRealtime, "html\hs2050.htm")
        Me.hprHelpProvider.SetHelpNavigator(Me.GraphRealtime, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GraphRealtime.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.Inside_Top_Right, Dratalin.GI.LegendSymbol.Line)
        Me.GraphRealtime.Location = New System.Drawing.Point(3, 3)
        Me.GraphRealtime.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphRealtime.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphRealtime.Name = "GraphRealtime"
        Me.GraphRealtime.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphRealtime.PlotBackgroundImage = Nothing
        Me.GraphRealtime.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.Line, "Label 1", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.Line, "Label 2", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.Line, "Label 3", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.Line, "Label 4", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.Line, "Label 5", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.Line, "Label 6", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.Line, "Label 7", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.Line, "Label 8", 0, Dratalin.GI.Symbol.plus, CType(Nothing, System.Drawing.Image), 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.hprHelpProvider.SetShowHelp(Me.GraphRealtime, True)
        Me.GraphRealtime.Size = New System.Drawing.Size(663, 248)
        Me.GraphRealtime.TabIndex = 9
        Me.GraphRealtime.TabStop = False
        Me.GraphRealtime.Text = "Graph1"
        Me.GraphRealtime.Title = New Dratalin.GI.Title(True, "", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.ToolTip.SetToolTip(Me.GraphRealtime, "Display of signal data received by the APU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right click for help.")
        Me.GraphRealtime.XAxis = New Dratalin.GI.XAxis(0.0R, 600.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 5, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), New System.Drawing.Font("Arial", 8.0!), Dratalin.GI.AxisOrientationContinuous.horizontal, "Frequency (Hz)", "h:mm:ss", Dratalin.GI.LabelFormat.Numeric, Dratalin.GI.AxisType.X_axis, True, False)
        Me.GraphRealtime.XAxisAutoScale = False
        Me.GraphRealtime.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Off, 0.0R, 10.0R)
        Me.GraphRealtime.XLabels = Nothing
        Me.GraphRealtime.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 260.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 3, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), Dratalin.GI.AxisOrientationContinuous.horizontal, "", "h:mm:ss", Dratalin.GI.LabelFormat.Numeric, Dratalin.GI.AxisType.X_axis, False, Dratalin.GI.AxisPlacement.None)
        Me.GraphRealtime.YLeftAxisAutoScale = False
        Me.GraphRealtime.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Off, 0.0R, 10.0R)
        Me.GraphRealtime.YRightAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2005, 4, 27, 10, 55, 4, 806), New Date(2005, 4, 27, 11, 5, 4, 806), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), Dratalin.GI.AxisOrientationContinuous.vertical, "", "h:mm:ss", Dratalin.GI.LabelFormat.Numeric, Dratalin.GI.AxisType.X_axis, False, Dratalin.GI.AxisPlacement.Right)
    End Sub

End Class
