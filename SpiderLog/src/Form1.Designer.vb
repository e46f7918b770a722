<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageView = New System.Windows.Forms.TabPage()
        Me.GraphView = New Dratalin.GI.Graph()
        Me.GroupBoxView = New System.Windows.Forms.GroupBox()
        Me.CkBoxProc2 = New System.Windows.Forms.CheckBox()
        Me.CkBoxProc1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxViewFaults = New System.Windows.Forms.CheckBox()
        Me.CheckBoxViewEvents = New System.Windows.Forms.CheckBox()
        Me.CheckBoxViewAlarms = New System.Windows.Forms.CheckBox()
        Me.TextBoxFile = New System.Windows.Forms.TextBox()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.TabPageStat = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDownStatZone = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxStatZone = New System.Windows.Forms.TextBox()
        Me.TextBoxStatTotal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxStatEnd = New System.Windows.Forms.TextBox()
        Me.TextBoxStatStart = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GraphStat = New Dratalin.GI.Graph()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageView.SuspendLayout()
        Me.GroupBoxView.SuspendLayout()
        Me.TabPageStat.SuspendLayout()
        CType(Me.NumericUpDownStatZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageView)
        Me.TabControl1.Controls.Add(Me.TabPageStat)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 535)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageView
        '
        Me.TabPageView.Controls.Add(Me.GraphView)
        Me.TabPageView.Controls.Add(Me.GroupBoxView)
        Me.TabPageView.Location = New System.Drawing.Point(4, 22)
        Me.TabPageView.Name = "TabPageView"
        Me.TabPageView.Size = New System.Drawing.Size(768, 509)
        Me.TabPageView.TabIndex = 0
        Me.TabPageView.Text = "View"
        '
        'GraphView
        '
        Me.GraphView.AllowZoom = True
        Me.GraphView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphView.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphView.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.Top, Dratalin.GI.LegendSymbol.Line)
        Me.GraphView.Location = New System.Drawing.Point(8, 112)
        Me.GraphView.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphView.MinorGrid = New Dratalin.GI.Grid(True, False, System.Drawing.Color.Gray)
        Me.GraphView.Name = "GraphView"
        Me.GraphView.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphView.PlotBackgroundImage = Nothing
        Me.GraphView.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 1", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.RoyalBlue, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 2", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Purple, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 3", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 4", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 5", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 6", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 7", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 8", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Orange, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 9", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Black, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 10", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.DarkKhaki, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 11", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Green, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 12", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.GraphView.Size = New System.Drawing.Size(752, 391)
        Me.GraphView.TabIndex = 0
        Me.GraphView.Text = "Graph1"
        Me.GraphView.Title = New Dratalin.GI.Title(True, "", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.GraphView.XAxis = New Dratalin.GI.XAxis(632938442321280000.0R, 632938448321280000.0R, New Date(2006, 9, 14, 15, 23, 52, 128), New Date(2006, 9, 14, 15, 33, 52, 128), 2, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "Time", "G", Dratalin.GI.LabelFormat.Date, Dratalin.GI.AxisType.Normal, True, False)
        Me.GraphView.XAxisAutoScale = True
        Me.GraphView.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphView.XLabels = Nothing
        Me.GraphView.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 26.0R, New Date(2006, 9, 14, 15, 23, 52, 128), New Date(2006, 9, 14, 15, 33, 52, 128), 25, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "Zone", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Normal, True, Dratalin.GI.AxisPlacement.Left)
        Me.GraphView.YLeftAxisAutoScale = False
        Me.GraphView.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphView.YRightAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2006, 9, 14, 15, 23, 52, 128), New Date(2006, 9, 14, 15, 33, 52, 128), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Normal, False, Dratalin.GI.AxisPlacement.Right)
        Me.GraphView.YRightAxisAutoScale = True
        Me.GraphView.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphView.ZoomNormalMenu = "Zoom Normal"
        Me.GraphView.ZoomOutMenu = "Zoom Out"
        '
        'GroupBoxView
        '
        Me.GroupBoxView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxView.Controls.Add(Me.CkBoxProc2)
        Me.GroupBoxView.Controls.Add(Me.CkBoxProc1)
        Me.GroupBoxView.Controls.Add(Me.CheckBoxViewFaults)
        Me.GroupBoxView.Controls.Add(Me.CheckBoxViewEvents)
        Me.GroupBoxView.Controls.Add(Me.CheckBoxViewAlarms)
        Me.GroupBoxView.Controls.Add(Me.TextBoxFile)
        Me.GroupBoxView.Controls.Add(Me.ButtonOpen)
        Me.GroupBoxView.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxView.Name = "GroupBoxView"
        Me.GroupBoxView.Size = New System.Drawing.Size(752, 96)
        Me.GroupBoxView.TabIndex = 1
        Me.GroupBoxView.TabStop = False
        Me.GroupBoxView.Text = "File"
        '
        'CkBoxProc2
        '
        Me.CkBoxProc2.AutoSize = True
        Me.CkBoxProc2.Checked = True
        Me.CkBoxProc2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkBoxProc2.Location = New System.Drawing.Point(558, 39)
        Me.CkBoxProc2.Name = "CkBoxProc2"
        Me.CkBoxProc2.Size = New System.Drawing.Size(57, 17)
        Me.CkBoxProc2.TabIndex = 7
        Me.CkBoxProc2.Text = "Proc 2"
        Me.CkBoxProc2.UseVisualStyleBackColor = True
        '
        'CkBoxProc1
        '
        Me.CkBoxProc1.AutoSize = True
        Me.CkBoxProc1.Checked = True
        Me.CkBoxProc1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkBoxProc1.Location = New System.Drawing.Point(558, 16)
        Me.CkBoxProc1.Name = "CkBoxProc1"
        Me.CkBoxProc1.Size = New System.Drawing.Size(57, 17)
        Me.CkBoxProc1.TabIndex = 6
        Me.CkBoxProc1.Text = "Proc 1"
        Me.CkBoxProc1.UseVisualStyleBackColor = True
        '
        'CheckBoxViewFaults
        '
        Me.CheckBoxViewFaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxViewFaults.BackColor = System.Drawing.Color.LightBlue
        Me.CheckBoxViewFaults.Checked = True
        Me.CheckBoxViewFaults.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxViewFaults.Location = New System.Drawing.Point(640, 64)
        Me.CheckBoxViewFaults.Name = "CheckBoxViewFaults"
        Me.CheckBoxViewFaults.Size = New System.Drawing.Size(104, 24)
        Me.CheckBoxViewFaults.TabIndex = 4
        Me.CheckBoxViewFaults.Text = "Faults"
        Me.CheckBoxViewFaults.UseVisualStyleBackColor = False
        '
        'CheckBoxViewEvents
        '
        Me.CheckBoxViewEvents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxViewEvents.BackColor = System.Drawing.Color.Yellow
        Me.CheckBoxViewEvents.Checked = True
        Me.CheckBoxViewEvents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxViewEvents.Location = New System.Drawing.Point(640, 40)
        Me.CheckBoxViewEvents.Name = "CheckBoxViewEvents"
        Me.CheckBoxViewEvents.Size = New System.Drawing.Size(104, 24)
        Me.CheckBoxViewEvents.TabIndex = 3
        Me.CheckBoxViewEvents.Text = "Events"
        Me.CheckBoxViewEvents.UseVisualStyleBackColor = False
        '
        'CheckBoxViewAlarms
        '
        Me.CheckBoxViewAlarms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxViewAlarms.BackColor = System.Drawing.Color.Red
        Me.CheckBoxViewAlarms.Checked = True
        Me.CheckBoxViewAlarms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxViewAlarms.Location = New System.Drawing.Point(640, 16)
        Me.CheckBoxViewAlarms.Name = "CheckBoxViewAlarms"
        Me.CheckBoxViewAlarms.Size = New System.Drawing.Size(104, 24)
        Me.CheckBoxViewAlarms.TabIndex = 2
        Me.CheckBoxViewAlarms.Text = "Alarms"
        Me.CheckBoxViewAlarms.UseVisualStyleBackColor = False
        '
        'TextBoxFile
        '
        Me.TextBoxFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFile.Location = New System.Drawing.Point(106, 62)
        Me.TextBoxFile.Name = "TextBoxFile"
        Me.TextBoxFile.ReadOnly = True
        Me.TextBoxFile.Size = New System.Drawing.Size(520, 20)
        Me.TextBoxFile.TabIndex = 1
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(16, 62)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpen.TabIndex = 0
        Me.ButtonOpen.Text = "Open"
        '
        'TabPageStat
        '
        Me.TabPageStat.Controls.Add(Me.Label1)
        Me.TabPageStat.Controls.Add(Me.NumericUpDownStatZone)
        Me.TabPageStat.Controls.Add(Me.TextBoxStatZone)
        Me.TabPageStat.Controls.Add(Me.TextBoxStatTotal)
        Me.TabPageStat.Controls.Add(Me.Label4)
        Me.TabPageStat.Controls.Add(Me.TextBoxStatEnd)
        Me.TabPageStat.Controls.Add(Me.TextBoxStatStart)
        Me.TabPageStat.Controls.Add(Me.Label3)
        Me.TabPageStat.Controls.Add(Me.Label2)
        Me.TabPageStat.Controls.Add(Me.GraphStat)
        Me.TabPageStat.Location = New System.Drawing.Point(4, 22)
        Me.TabPageStat.Name = "TabPageStat"
        Me.TabPageStat.Size = New System.Drawing.Size(768, 509)
        Me.TabPageStat.TabIndex = 1
        Me.TabPageStat.Text = "Stat"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(256, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Zone Count:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDownStatZone
        '
        Me.NumericUpDownStatZone.Location = New System.Drawing.Point(336, 40)
        Me.NumericUpDownStatZone.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumericUpDownStatZone.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownStatZone.Name = "NumericUpDownStatZone"
        Me.NumericUpDownStatZone.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownStatZone.TabIndex = 13
        Me.NumericUpDownStatZone.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownStatZone.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBoxStatZone
        '
        Me.TextBoxStatZone.Location = New System.Drawing.Point(392, 40)
        Me.TextBoxStatZone.Name = "TextBoxStatZone"
        Me.TextBoxStatZone.ReadOnly = True
        Me.TextBoxStatZone.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxStatZone.TabIndex = 12
        '
        'TextBoxStatTotal
        '
        Me.TextBoxStatTotal.Location = New System.Drawing.Point(392, 16)
        Me.TextBoxStatTotal.Name = "TextBoxStatTotal"
        Me.TextBoxStatTotal.ReadOnly = True
        Me.TextBoxStatTotal.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxStatTotal.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(256, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Total Count:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxStatEnd
        '
        Me.TextBoxStatEnd.Location = New System.Drawing.Point(104, 40)
        Me.TextBoxStatEnd.Name = "TextBoxStatEnd"
        Me.TextBoxStatEnd.ReadOnly = True
        Me.TextBoxStatEnd.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxStatEnd.TabIndex = 8
        '
        'TextBoxStatStart
        '
        Me.TextBoxStatStart.Location = New System.Drawing.Point(104, 16)
        Me.TextBoxStatStart.Name = "TextBoxStatStart"
        Me.TextBoxStatStart.ReadOnly = True
        Me.TextBoxStatStart.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxStatStart.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "End Time:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Start Time:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GraphStat
        '
        Me.GraphStat.AllowZoom = False
        Me.GraphStat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphStat.Border = New Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.Color.LightGray, CType(1, Short))
        Me.GraphStat.Legend = New Dratalin.GI.Legend(False, New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.Top, Dratalin.GI.LegendSymbol.Line)
        Me.GraphStat.Location = New System.Drawing.Point(8, 76)
        Me.GraphStat.MajorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphStat.MinorGrid = New Dratalin.GI.Grid(False, False, System.Drawing.Color.Gray)
        Me.GraphStat.Name = "GraphStat"
        Me.GraphStat.PlotBackgroundColor = System.Drawing.Color.Black
        Me.GraphStat.PlotBackgroundImage = Nothing
        Me.GraphStat.Plots = New Dratalin.GI.Plot() {New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.MultiColumnSingle, "Label 1", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Red, True, Dratalin.GI.PlotType.MultiColumnCluster, "Label 2", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightBlue, True, Dratalin.GI.PlotType.MultiColumnCluster, "Label 3", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Turquoise, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 4", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Magenta, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 5", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Aqua, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 6", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.CadetBlue, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 7", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.LightSlateGray, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 8", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Orange, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 9", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Black, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 10", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.DarkKhaki, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 11", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False), New Dratalin.GI.Plot(System.Drawing.Color.Green, True, Dratalin.GI.PlotType.CategorySinglePartial, "Label 12", 0, Dratalin.GI.Symbol.None, Nothing, 0.0R, 10.0R, System.Drawing.Color.Red, System.Drawing.Color.Red, False, False)}
        Me.GraphStat.Size = New System.Drawing.Size(752, 427)
        Me.GraphStat.TabIndex = 0
        Me.GraphStat.Text = "Graph1"
        Me.GraphStat.Title = New Dratalin.GI.Title(True, "", New System.Drawing.Font("Arial", 8.0!), System.Drawing.Color.Black)
        Me.GraphStat.XAxis = New Dratalin.GI.XAxis(1.0R, 25.5R, New Date(2006, 9, 15, 11, 23, 2, 48), New Date(2006, 9, 15, 11, 33, 2, 48), 24, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Normal, True, True)
        Me.GraphStat.XAxisAutoScale = True
        Me.GraphStat.XAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphStat.XLabels = Nothing
        Me.GraphStat.YLeftAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2006, 9, 15, 11, 23, 2, 48), New Date(2006, 9, 15, 11, 33, 2, 48), 4, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 0, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Normal, True, Dratalin.GI.AxisPlacement.Left)
        Me.GraphStat.YLeftAxisAutoScale = True
        Me.GraphStat.YLeftAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphStat.YRightAxis = New Dratalin.GI.YAxis(0.0R, 10.0R, New Date(2006, 9, 15, 11, 23, 2, 48), New Date(2006, 9, 15, 11, 33, 2, 48), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, New System.Drawing.Font("Arial", 8.0!), New System.Drawing.Font("Arial", 8.0!), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.Standard, Dratalin.GI.AxisType.Normal, False, Dratalin.GI.AxisPlacement.Right)
        Me.GraphStat.YRightAxisAutoScale = False
        Me.GraphStat.YRightAxisScrollbar = New Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0.0R, 10.0R)
        Me.GraphStat.ZoomNormalMenu = "Zoom Normal"
        Me.GraphStat.ZoomOutMenu = "Zoom Out"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(680, 547)
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 23)
        Me.ProgressBar1.TabIndex = 1
        '
        'LabelMessage
        '
        Me.LabelMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMessage.Location = New System.Drawing.Point(80, 546)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(592, 23)
        Me.LabelMessage.TabIndex = 2
        Me.LabelMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.LabelMessage)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.Text = "500 Series Log"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageView.ResumeLayout(False)
        Me.GroupBoxView.ResumeLayout(False)
        Me.GroupBoxView.PerformLayout()
        Me.TabPageStat.ResumeLayout(False)
        Me.TabPageStat.PerformLayout()
        CType(Me.NumericUpDownStatZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents TabPageView As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxView As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxViewAlarms As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxViewEvents As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxViewFaults As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageStat As System.Windows.Forms.TabPage
    Friend WithEvents GraphStat As Dratalin.GI.Graph
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStatStart As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxStatEnd As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxStatTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownStatZone As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CkBoxProc2 As System.Windows.Forms.CheckBox
    Friend WithEvents CkBoxProc1 As System.Windows.Forms.CheckBox
    Friend WithEvents GraphView As Dratalin.GI.Graph
    Friend WithEvents TextBoxStatZone As System.Windows.Forms.TextBox

End Class
