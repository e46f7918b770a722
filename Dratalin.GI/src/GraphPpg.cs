/*
 * Builds the tabbed property dialog that edits a Graph chart: title, border and background,
 * per-series plots, grids, legend, and the X, left Y and right Y axes with their scrollbars. The
 * constructor creates the controls and then fills the combo boxes, whose selected indexes map
 * either to enum values or to fixed switch cases. Assigning the Graph property loads every control
 * from the chart, and ReadControls, run by OK or Apply, writes them back. Between those two steps
 * the fields below hold the chart's settings objects, and m_PlotNumber tracks which series the
 * Plots tab is showing. Dispose releases the designer container and then the form itself.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
namespace Dratalin.GI{
	public partial class GraphPpg : System.Windows.Forms.Form{
		private System.ComponentModel.Container components = null;
		private System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.TabPage tabPage1;
		private System.Windows.Forms.TextBox txtPlotBackgroundImage;
		private System.Windows.Forms.Button btnPlotBackgroundImageBrowse;
		private System.Windows.Forms.Label label40;
		private System.Windows.Forms.TextBox txtBackgroundImage;
		private System.Windows.Forms.Button btnBackgroundImageBrowse;
		private System.Windows.Forms.Label label39;
		private System.Windows.Forms.Panel pnlPlotBackgroundColor;
		private System.Windows.Forms.CheckBox chkAllowZoom;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.Panel pnlShadowColor;
		private System.Windows.Forms.Panel pnlBorderColor;
		private System.Windows.Forms.Button btnShadowColor;
		private System.Windows.Forms.Button btnBorderColor;
		private System.Windows.Forms.NumericUpDown numBorderSize;
		private System.Windows.Forms.ComboBox cmbBorderStyle;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.CheckBox chkTitleVisible;
		private System.Windows.Forms.Button btnTitleColor;
		private System.Windows.Forms.Button btnTitleFont;
		private System.Windows.Forms.TextBox txtTitle;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Panel pnlTitleColor;
		private System.Windows.Forms.Button btnPlotBackgroundColor;
		private System.Windows.Forms.TabPage tabPage2;
		private System.Windows.Forms.GroupBox groupBox16;
		private System.Windows.Forms.TextBox txtHighAlarmValue;
		private System.Windows.Forms.Panel pnlHighAlarmColor;
		private System.Windows.Forms.Button btnHighAlarmColor;
		private System.Windows.Forms.Label label42;
		private System.Windows.Forms.CheckBox chkHighAlarmEnable;
		private System.Windows.Forms.TextBox txtLowAlarmValue;
		private System.Windows.Forms.Panel pnlLowAlarmColor;
		private System.Windows.Forms.Button btnLowAlarmColor;
		private System.Windows.Forms.Label label41;
		private System.Windows.Forms.CheckBox chkLowAlarmEnable;
		private System.Windows.Forms.GroupBox groupBox15;
		private System.Windows.Forms.TextBox txtCustomSymbolFile;
		private System.Windows.Forms.Button btnBrowseSymbol;
		private System.Windows.Forms.Label label37;
		private System.Windows.Forms.ComboBox cmbSymbol;
		private System.Windows.Forms.Label label36;
		private System.Windows.Forms.Panel pnlPlotColor;
		private System.Windows.Forms.ComboBox cmbPlotAxis;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Button btnPlotColor;
		private System.Windows.Forms.ComboBox cmbPlotType;
		private System.Windows.Forms.TextBox txtSeriesName;
		private System.Windows.Forms.Label label17;
		private System.Windows.Forms.Label label15;
		private System.Windows.Forms.CheckBox chkPlotVisible;
		/// <summary>
		/// The designer gives this a Maximum of 11, but LoadControls replaces it with the last
		/// index of the chart's plot array whenever a graph is assigned.
		/// </summary>
		private System.Windows.Forms.NumericUpDown numPlot;
		private System.Windows.Forms.Label label14;
		private System.Windows.Forms.TabPage tabPage3;
		private System.Windows.Forms.Panel pnlMinorGridColor;
		private System.Windows.Forms.Panel pnlMajorGridColor;
		private System.Windows.Forms.CheckBox chkMinorVerticalGridVisible;
		private System.Windows.Forms.CheckBox chkMajorVerticalGridVisible;
		private System.Windows.Forms.CheckBox chkMajorHorizontalGridVisible;
		private System.Windows.Forms.CheckBox chkMinorHorizontalGridVisible;
		private System.Windows.Forms.Button btnMajorGridColor;
		private System.Windows.Forms.Button btnMinorGridColor;
		private System.Windows.Forms.TabPage tabPage4;
		private System.Windows.Forms.ComboBox cmbLegendSymbol;
		private System.Windows.Forms.Label label38;
		private System.Windows.Forms.Panel pnlLegendColor;
		private System.Windows.Forms.Panel pnlLegendFontColor;
		private System.Windows.Forms.Button btnLegendFontColor;
		private System.Windows.Forms.ComboBox cmbLegendLocation;
		private System.Windows.Forms.Label label16;
		private System.Windows.Forms.Button btnLegendColor;
		private System.Windows.Forms.Button btnLegendFont;
		private System.Windows.Forms.CheckBox chkLegendVisible;
		private System.Windows.Forms.TabPage tabPage5;
		private System.Windows.Forms.Panel pnlXAxisLabelColor;
		private System.Windows.Forms.Button btnXAxisLabelColor;
		private System.Windows.Forms.GroupBox GroupBox7;
		private System.Windows.Forms.CheckBox chkCenterLabels;
		private System.Windows.Forms.ComboBox cmbXAxisType;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.DateTimePicker dtXMax;
		private System.Windows.Forms.DateTimePicker dtXMin;
		private System.Windows.Forms.CheckBox chkXDateMode;
		private System.Windows.Forms.NumericUpDown numXMaximum;
		private System.Windows.Forms.NumericUpDown numXMinimum;
		private System.Windows.Forms.Label Label19;
		private System.Windows.Forms.Label Label20;
		private System.Windows.Forms.CheckBox chkXAutoScale;
		private System.Windows.Forms.GroupBox groupBox4;
		private System.Windows.Forms.Panel pnlXAxisMinorTickColor;
		private System.Windows.Forms.Button btnXAxisMinorTickColor;
		private System.Windows.Forms.NumericUpDown numXAxisMinorTickCount;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.Button btnXAxisLabelFont;
		private System.Windows.Forms.TextBox txtXAxisLabel;
		private System.Windows.Forms.Label label11;
		private System.Windows.Forms.GroupBox groupBox5;
		private System.Windows.Forms.Panel pnlXAxisMajorTickLabelColor;
		private System.Windows.Forms.Panel pnlXAxisMajorTickColor;
		private System.Windows.Forms.Button btnXAxisTickLabelFont;
		private System.Windows.Forms.Button btnXAxisMajorTickLabelColor;
		private System.Windows.Forms.NumericUpDown numXAxisMajorTickPrecision;
		private System.Windows.Forms.Label label9;
		private System.Windows.Forms.Button btnXAxisMajorTickColor;
		private System.Windows.Forms.NumericUpDown numXAxisMajorTickCount;
		private System.Windows.Forms.Label label10;
		private System.Windows.Forms.GroupBox groupBox12;
		private System.Windows.Forms.DateTimePicker dtXAxisScrollbarMax;
		private System.Windows.Forms.DateTimePicker dtXAxisScrollbarMin;
		private System.Windows.Forms.CheckBox chkXAxisScrollbarVisible;
		private System.Windows.Forms.NumericUpDown numXAxisScrollbarMax;
		private System.Windows.Forms.NumericUpDown numXAxisScrollbarMin;
		private System.Windows.Forms.Label label31;
		private System.Windows.Forms.Label label32;
		private System.Windows.Forms.TabPage tabPage6;
		private System.Windows.Forms.Panel pnlYLeftAxisLabelColor;
		private System.Windows.Forms.GroupBox groupBox13;
		private System.Windows.Forms.CheckBox chkYLeftAxisScrollbarVisible;
		private System.Windows.Forms.NumericUpDown numYLeftAxisScrollbarMax;
		private System.Windows.Forms.NumericUpDown numYLeftAxisScrollbarMin;
		private System.Windows.Forms.Label label30;
		private System.Windows.Forms.Label label33;
		private System.Windows.Forms.CheckBox chkYLeftAxisVisible;
		private System.Windows.Forms.Button btnYLeftAxisLabelColor;
		private System.Windows.Forms.GroupBox groupBox3;
		private System.Windows.Forms.ComboBox cmbYLeftAxisType;
		private System.Windows.Forms.Label label7;
		private System.Windows.Forms.NumericUpDown numYLeftAxisMax;
		private System.Windows.Forms.NumericUpDown numYLeftAxisMin;
		private System.Windows.Forms.Label label8;
		private System.Windows.Forms.Label label12;
		private System.Windows.Forms.CheckBox chkYLeftAxisAutoscale;
		private System.Windows.Forms.GroupBox groupBox6;
		private System.Windows.Forms.Panel pnlYLeftAxisMinorTickColor;
		private System.Windows.Forms.Button btnYLeftAxisMinorTickColor;
		private System.Windows.Forms.NumericUpDown numYLeftAxisMinorTickCount;
		private System.Windows.Forms.Label label13;
		private System.Windows.Forms.Button btnYLeftAxisLabelFont;
		private System.Windows.Forms.TextBox txtYLeftAxisLabel;
		private System.Windows.Forms.Label label18;
		private System.Windows.Forms.GroupBox groupBox8;
		private System.Windows.Forms.Panel pnlYLeftAxisTickLabelColor;
		private System.Windows.Forms.Panel pnlYLeftAxisMajorTickColor;
		private System.Windows.Forms.Button btnYLeftAxisTickLabelFont;
		private System.Windows.Forms.Button btnYLeftAxisTickLabelColor;
		private System.Windows.Forms.NumericUpDown numYLeftAxisTickPrecision;
		private System.Windows.Forms.Label label21;
		private System.Windows.Forms.Button btnYLeftAxisMajorTickColor;
		private System.Windows.Forms.NumericUpDown numYLeftAxisMajorTickCount;
		private System.Windows.Forms.Label label22;
		private System.Windows.Forms.TabPage tabPage7;
		private System.Windows.Forms.Panel pnlYRightAxisLabelColor;
		private System.Windows.Forms.GroupBox groupBox14;
		private System.Windows.Forms.CheckBox chkYRightAxisScrollbarVisible;
		private System.Windows.Forms.NumericUpDown numYRightAxisScrollbarMax;
		private System.Windows.Forms.NumericUpDown numYRightAxisScrollbarMin;
		private System.Windows.Forms.Label label34;
		private System.Windows.Forms.Label label35;
		private System.Windows.Forms.CheckBox chkYRightAxisVisible;
		private System.Windows.Forms.Button btnYRightAxisLabelColor;
		private System.Windows.Forms.Button btnYRightAxisLabelFont;
		private System.Windows.Forms.TextBox txtYRightAxisLabel;
		private System.Windows.Forms.GroupBox groupBox9;
		private System.Windows.Forms.ComboBox cmbYRightAxisType;
		private System.Windows.Forms.NumericUpDown numYRightAxisMax;
		private System.Windows.Forms.NumericUpDown numYRightAxisMin;
		private System.Windows.Forms.CheckBox chkYRightAxisAutoscale;
		private System.Windows.Forms.Label label23;
		private System.Windows.Forms.Label label24;
		private System.Windows.Forms.Label label25;
		private System.Windows.Forms.GroupBox groupBox10;
		private System.Windows.Forms.Panel pnlYRightAxisMinorTickColor;
		private System.Windows.Forms.Button btnYRightAxisMinorTickColor;
		private System.Windows.Forms.NumericUpDown numYRightAxisMinorTickCount;
		private System.Windows.Forms.Label label26;
		private System.Windows.Forms.Label label27;
		private System.Windows.Forms.GroupBox groupBox11;
		private System.Windows.Forms.Panel pnlYRightAxisTickLabelColor;
		private System.Windows.Forms.Panel pnlYRightAxisMajorTickColor;
		private System.Windows.Forms.Button btnYRightAxisTickLabelFont;
		private System.Windows.Forms.Button btnYRightAxisTickLabelColor;
		private System.Windows.Forms.NumericUpDown numYRightAxisTickPrecision;
		private System.Windows.Forms.Button btnYRightAxisMajorTickColor;
		private System.Windows.Forms.NumericUpDown numYRightAxisMajorTickCount;
		private System.Windows.Forms.Label label28;
		private System.Windows.Forms.Label label29;
		private System.Windows.Forms.Button btnOK;
		private System.Windows.Forms.Button btnApply;
		private System.Windows.Forms.Button btnCancel;
		/// <summary>
		/// The title, border, grid, legend, plot and axis colour buttons all share this one dialog.
		/// Each handler sets Color before ShowDialog, so the dialog opens on the value being edited
		/// rather than on the last colour picked.
		/// </summary>
		private System.Windows.Forms.ColorDialog colorDialog1;
		private System.Windows.Forms.FontDialog fontDialog1;
		/// <summary>
		/// The three Browse buttons share this dialog and copy only the chosen path into a text
		/// box. Bitmaps are built from those paths later, and a failed load is swallowed there.
		/// </summary>
		private System.Windows.Forms.OpenFileDialog openFileDialog1;

		/// <summary>
		/// The chart being edited, set only through the Graph property. ReadControls and the
		/// date-mode handler read it, so they throw NullReferenceException if they run before a
		/// graph is assigned.
		/// </summary>
		private Graph m_Graph;
		/// <summary>
		/// ReadControls sets the border style and size through m_Graph.Border, but the colours
		/// through this cached object, and it assigns this object to the chart afterwards.
		/// </summary>
		private Border m_Border;
		private Title m_Title;
		private Grid m_MajorGrid;
		private Grid m_MinorGrid;
		private Legend m_Legend;
		/// <summary>
		/// The series array taken from the chart. When it is null or empty, LoadControls and
		/// ReadControls skip every plot field and the editors keep whatever they last held.
		/// </summary>
		private Plot[] m_Plots;
		/// <summary>
		/// The index in m_Plots of the series shown in the editors. It lags numPlot.Value on
		/// purpose. For example, with plot 2 shown and 3 picked, the handler first saves the
		/// controls into m_Plots[2], then sets this to 3 and loads plot 3.
		/// </summary>
		private int m_PlotNumber;
		/// <summary>
		/// The colour button updates this field and the panel together. ReadControls reads the
		/// panel's BackColor, so the two must stay equal.
		/// </summary>
		private Color m_PlotBackgroundColor;
		/// <summary>
		/// When the X axis is in date mode, ReadControls writes the date range to this axis and its
		/// scrollbar. Otherwise it writes the numeric range, and the other pair keeps its old
		/// values.
		/// </summary>
		private XAxis m_XAxis;
		private YAxis m_YLeftAxis;
		private YAxis m_YRightAxis;
		private AxisScrollbar m_XAxisScrollbar;
		private AxisScrollbar m_YLeftAxisScrollbar;
		private AxisScrollbar m_YRightAxisScrollbar;

		public GraphPpg()
		{
			// This must run first, because the combo boxes filled below are created inside
			// InitializeComponent.
			InitializeComponent();
			// The border items follow the switches in LoadControls and ReadControls, the axis
			// items YAxisIndex; the others are listed by enum value, as SelectedIndex is cast.
			cmbBorderStyle.Items.AddRange(new object[] {"None", "FixedSingle", "Fixed3D"});
			// YAxisIndex is used directly as this combo's index, so 0 means Left and 1 Right. Any
			// other stored value makes SelectedIndex throw ArgumentOutOfRangeException in
			// LoadControls.
			cmbPlotAxis.Items.AddRange(new object[] {"Left", "Right"});
			// PlotType defines 0 to 7, so this combo gets eight items, and index 5 casts back to
			// plPole.
			AddItems(cmbPlotType, typeof(PlotType));
			AddItems(cmbSymbol, typeof(Symbol));
			AddItems(cmbLegendLocation, typeof(LegendPlacement));
			AddItems(cmbLegendSymbol, typeof(LegendSymbol));
			AddItems(cmbXAxisType, typeof(AxisType));
			AddItems(cmbYLeftAxisType, typeof(AxisType));
			AddItems(cmbYRightAxisType, typeof(AxisType));
		}

		/// <summary>
		/// One item a value from 0 up, named by the first name declared for it rather than an alias.
		/// </summary>
		private static void AddItems(ComboBox cmb, Type enumType)
		{
			// Public static fields of an enum type are exactly its named members, so the instance
			// field that holds an enum's value is left out.
			System.Reflection.FieldInfo[] fields = enumType.GetFields(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Static);
			// The loop stops at the first integer with no member, so an enum whose values skip a
			// number loses every item after the gap. AxisType defines 0, 1 and 2 and not 3, so it
			// yields three items. Enum.IsDefined with an int argument throws ArgumentException for
			// an enum whose underlying type is not int.
			for (int i = 0; Enum.IsDefined(enumType, i); i++)
			{
				// Several names can share one value, and Array.Find keeps only the first match in
				// the array. For example, LegendPlacement value 3 appears once, as "Top", never as
				// "TopLeft". The cast unboxes the field's boxed enum value to its int value.
				cmb.Items.Add(Array.Find(fields, f => (int)f.GetValue(null) == i).Name);
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// The null check lets Dispose run safely when the form holds no designer component
			// container.
			if( disposing && components != null )
			{
				components.Dispose();
			}
			// The base Form disposal also disposes the child controls and dialogs added to this
			// form.
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Builds every tab and control; layout stays suspended until the final ResumeLayout calls.
		/// </summary>
		private void InitializeComponent(){
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.txtPlotBackgroundImage = new System.Windows.Forms.TextBox();
            this.btnPlotBackgroundImageBrowse = new System.Windows.Forms.Button();
            this.label40 = new System.Windows.Forms.Label();
            this.txtBackgroundImage = new System.Windows.Forms.TextBox();
            this.btnBackgroundImageBrowse = new System.Windows.Forms.Button();
            this.label39 = new System.Windows.Forms.Label();
            this.pnlPlotBackgroundColor = new System.Windows.Forms.Panel();
            this.chkAllowZoom = new System.Windows.Forms.CheckBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.pnlShadowColor = new System.Windows.Forms.Panel();
            this.pnlBorderColor = new System.Windows.Forms.Panel();
            this.btnShadowColor = new System.Windows.Forms.Button();
            this.btnBorderColor = new System.Windows.Forms.Button();
            this.numBorderSize = new System.Windows.Forms.NumericUpDown();
            this.cmbBorderStyle = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.chkTitleVisible = new System.Windows.Forms.CheckBox();
            this.btnTitleColor = new System.Windows.Forms.Button();
            this.btnTitleFont = new System.Windows.Forms.Button();
            this.txtTitle = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.pnlTitleColor = new System.Windows.Forms.Panel();
            this.btnPlotBackgroundColor = new System.Windows.Forms.Button();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.groupBox16 = new System.Windows.Forms.GroupBox();
            this.txtHighAlarmValue = new System.Windows.Forms.TextBox();
            this.pnlHighAlarmColor = new System.Windows.Forms.Panel();
            this.btnHighAlarmColor = new System.Windows.Forms.Button();
            this.label42 = new System.Windows.Forms.Label();
            this.chkHighAlarmEnable = new System.Windows.Forms.CheckBox();
            this.txtLowAlarmValue = new System.Windows.Forms.TextBox();
            this.pnlLowAlarmColor = new System.Windows.Forms.Panel();
            this.btnLowAlarmColor = new System.Windows.Forms.Button();
            this.label41 = new System.Windows.Forms.Label();
            this.chkLowAlarmEnable = new System.Windows.Forms.CheckBox();
            this.groupBox15 = new System.Windows.Forms.GroupBox();
            this.txtCustomSymbolFile = new System.Windows.Forms.TextBox();
            this.btnBrowseSymbol = new System.Windows.Forms.Button();
            this.label37 = new System.Windows.Forms.Label();
            this.cmbSymbol = new System.Windows.Forms.ComboBox();
            this.label36 = new System.Windows.Forms.Label();
            this.pnlPlotColor = new System.Windows.Forms.Panel();
            this.cmbPlotAxis = new System.Windows.Forms.ComboBox();
            this.label4 = new System.Windows.Forms.Label();
            this.btnPlotColor = new System.Windows.Forms.Button();
            this.cmbPlotType = new System.Windows.Forms.ComboBox();
            this.txtSeriesName = new System.Windows.Forms.TextBox();
            this.label17 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.chkPlotVisible = new System.Windows.Forms.CheckBox();
            this.numPlot = new System.Windows.Forms.NumericUpDown();
            this.label14 = new System.Windows.Forms.Label();
            this.tabPage3 = new System.Windows.Forms.TabPage();
            this.pnlMinorGridColor = new System.Windows.Forms.Panel();
            this.pnlMajorGridColor = new System.Windows.Forms.Panel();
            this.chkMinorVerticalGridVisible = new System.Windows.Forms.CheckBox();
            this.chkMajorVerticalGridVisible = new System.Windows.Forms.CheckBox();
            this.chkMajorHorizontalGridVisible = new System.Windows.Forms.CheckBox();
            this.chkMinorHorizontalGridVisible = new System.Windows.Forms.CheckBox();
            this.btnMajorGridColor = new System.Windows.Forms.Button();
            this.btnMinorGridColor = new System.Windows.Forms.Button();
            this.tabPage4 = new System.Windows.Forms.TabPage();
            this.cmbLegendSymbol = new System.Windows.Forms.ComboBox();
            this.label38 = new System.Windows.Forms.Label();
            this.pnlLegendColor = new System.Windows.Forms.Panel();
            this.pnlLegendFontColor = new System.Windows.Forms.Panel();
            this.btnLegendFontColor = new System.Windows.Forms.Button();
            this.cmbLegendLocation = new System.Windows.Forms.ComboBox();
            this.label16 = new System.Windows.Forms.Label();
            this.btnLegendColor = new System.Windows.Forms.Button();
            this.btnLegendFont = new System.Windows.Forms.Button();
            this.chkLegendVisible = new System.Windows.Forms.CheckBox();
            this.tabPage5 = new System.Windows.Forms.TabPage();
            this.pnlXAxisLabelColor = new System.Windows.Forms.Panel();
            this.btnXAxisLabelColor = new System.Windows.Forms.Button();
            this.GroupBox7 = new System.Windows.Forms.GroupBox();
            this.chkCenterLabels = new System.Windows.Forms.CheckBox();
            this.cmbXAxisType = new System.Windows.Forms.ComboBox();
            this.label6 = new System.Windows.Forms.Label();
            this.dtXMax = new System.Windows.Forms.DateTimePicker();
            this.dtXMin = new System.Windows.Forms.DateTimePicker();
            this.chkXDateMode = new System.Windows.Forms.CheckBox();
            this.numXMaximum = new System.Windows.Forms.NumericUpDown();
            this.numXMinimum = new System.Windows.Forms.NumericUpDown();
            this.Label19 = new System.Windows.Forms.Label();
            this.Label20 = new System.Windows.Forms.Label();
            this.chkXAutoScale = new System.Windows.Forms.CheckBox();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.pnlXAxisMinorTickColor = new System.Windows.Forms.Panel();
            this.btnXAxisMinorTickColor = new System.Windows.Forms.Button();
            this.numXAxisMinorTickCount = new System.Windows.Forms.NumericUpDown();
            this.label5 = new System.Windows.Forms.Label();
            this.btnXAxisLabelFont = new System.Windows.Forms.Button();
            this.txtXAxisLabel = new System.Windows.Forms.TextBox();
            this.label11 = new System.Windows.Forms.Label();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.pnlXAxisMajorTickLabelColor = new System.Windows.Forms.Panel();
            this.pnlXAxisMajorTickColor = new System.Windows.Forms.Panel();
            this.btnXAxisTickLabelFont = new System.Windows.Forms.Button();
            this.btnXAxisMajorTickLabelColor = new System.Windows.Forms.Button();
            this.numXAxisMajorTickPrecision = new System.Windows.Forms.NumericUpDown();
            this.label9 = new System.Windows.Forms.Label();
            this.btnXAxisMajorTickColor = new System.Windows.Forms.Button();
            this.numXAxisMajorTickCount = new System.Windows.Forms.NumericUpDown();
            this.label10 = new System.Windows.Forms.Label();
            this.groupBox12 = new System.Windows.Forms.GroupBox();
            this.dtXAxisScrollbarMax = new System.Windows.Forms.DateTimePicker();
            this.dtXAxisScrollbarMin = new System.Windows.Forms.DateTimePicker();
            this.chkXAxisScrollbarVisible = new System.Windows.Forms.CheckBox();
            this.numXAxisScrollbarMax = new System.Windows.Forms.NumericUpDown();
            this.numXAxisScrollbarMin = new System.Windows.Forms.NumericUpDown();
            this.label31 = new System.Windows.Forms.Label();
            this.label32 = new System.Windows.Forms.Label();
            this.tabPage6 = new System.Windows.Forms.TabPage();
            this.pnlYLeftAxisLabelColor = new System.Windows.Forms.Panel();
            this.groupBox13 = new System.Windows.Forms.GroupBox();
            this.chkYLeftAxisScrollbarVisible = new System.Windows.Forms.CheckBox();
            this.numYLeftAxisScrollbarMax = new System.Windows.Forms.NumericUpDown();
            this.numYLeftAxisScrollbarMin = new System.Windows.Forms.NumericUpDown();
            this.label30 = new System.Windows.Forms.Label();
            this.label33 = new System.Windows.Forms.Label();
            this.chkYLeftAxisVisible = new System.Windows.Forms.CheckBox();
            this.btnYLeftAxisLabelColor = new System.Windows.Forms.Button();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.cmbYLeftAxisType = new System.Windows.Forms.ComboBox();
            this.label7 = new System.Windows.Forms.Label();
            this.numYLeftAxisMax = new System.Windows.Forms.NumericUpDown();
            this.numYLeftAxisMin = new System.Windows.Forms.NumericUpDown();
            this.label8 = new System.Windows.Forms.Label();
            this.label12 = new System.Windows.Forms.Label();
            this.chkYLeftAxisAutoscale = new System.Windows.Forms.CheckBox();
            this.groupBox6 = new System.Windows.Forms.GroupBox();
            this.pnlYLeftAxisMinorTickColor = new System.Windows.Forms.Panel();
            this.btnYLeftAxisMinorTickColor = new System.Windows.Forms.Button();
            this.numYLeftAxisMinorTickCount = new System.Windows.Forms.NumericUpDown();
            this.label13 = new System.Windows.Forms.Label();
            this.btnYLeftAxisLabelFont = new System.Windows.Forms.Button();
            this.txtYLeftAxisLabel = new System.Windows.Forms.TextBox();
            this.label18 = new System.Windows.Forms.Label();
            this.groupBox8 = new System.Windows.Forms.GroupBox();
            this.pnlYLeftAxisTickLabelColor = new System.Windows.Forms.Panel();
            this.pnlYLeftAxisMajorTickColor = new System.Windows.Forms.Panel();
            this.btnYLeftAxisTickLabelFont = new System.Windows.Forms.Button();
            this.btnYLeftAxisTickLabelColor = new System.Windows.Forms.Button();
            this.numYLeftAxisTickPrecision = new System.Windows.Forms.NumericUpDown();
            this.label21 = new System.Windows.Forms.Label();
            this.btnYLeftAxisMajorTickColor = new System.Windows.Forms.Button();
            this.numYLeftAxisMajorTickCount = new System.Windows.Forms.NumericUpDown();
            this.label22 = new System.Windows.Forms.Label();
            this.tabPage7 = new System.Windows.Forms.TabPage();
            this.pnlYRightAxisLabelColor = new System.Windows.Forms.Panel();
            this.groupBox14 = new System.Windows.Forms.GroupBox();
            this.chkYRightAxisScrollbarVisible = new System.Windows.Forms.CheckBox();
            this.numYRightAxisScrollbarMax = new System.Windows.Forms.NumericUpDown();
            this.numYRightAxisScrollbarMin = new System.Windows.Forms.NumericUpDown();
            this.label34 = new System.Windows.Forms.Label();
            this.label35 = new System.Windows.Forms.Label();
            this.chkYRightAxisVisible = new System.Windows.Forms.CheckBox();
            this.btnYRightAxisLabelColor = new System.Windows.Forms.Button();
            this.btnYRightAxisLabelFont = new System.Windows.Forms.Button();
            this.txtYRightAxisLabel = new System.Windows.Forms.TextBox();
            this.groupBox9 = new System.Windows.Forms.GroupBox();
            this.cmbYRightAxisType = new System.Windows.Forms.ComboBox();
            this.numYRightAxisMax = new System.Windows.Forms.NumericUpDown();
            this.numYRightAxisMin = new System.Windows.Forms.NumericUpDown();
            this.chkYRightAxisAutoscale = new System.Windows.Forms.CheckBox();
            this.label23 = new System.Windows.Forms.Label();
            this.label24 = new System.Windows.Forms.Label();
            this.label25 = new System.Windows.Forms.Label();
            this.groupBox10 = new System.Windows.Forms.GroupBox();
            this.pnlYRightAxisMinorTickColor = new System.Windows.Forms.Panel();
            this.btnYRightAxisMinorTickColor = new System.Windows.Forms.Button();
            this.numYRightAxisMinorTickCount = new System.Windows.Forms.NumericUpDown();
            this.label26 = new System.Windows.Forms.Label();
            this.label27 = new System.Windows.Forms.Label();
            this.groupBox11 = new System.Windows.Forms.GroupBox();
            this.pnlYRightAxisTickLabelColor = new System.Windows.Forms.Panel();
            this.pnlYRightAxisMajorTickColor = new System.Windows.Forms.Panel();
            this.btnYRightAxisTickLabelFont = new System.Windows.Forms.Button();
            this.btnYRightAxisTickLabelColor = new System.Windows.Forms.Button();
            this.numYRightAxisTickPrecision = new System.Windows.Forms.NumericUpDown();
            this.btnYRightAxisMajorTickColor = new System.Windows.Forms.Button();
            this.numYRightAxisMajorTickCount = new System.Windows.Forms.NumericUpDown();
            this.label28 = new System.Windows.Forms.Label();
            this.label29 = new System.Windows.Forms.Label();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnApply = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.colorDialog1 = new System.Windows.Forms.ColorDialog();
            this.fontDialog1 = new System.Windows.Forms.FontDialog();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.tabControl1.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numBorderSize)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.groupBox16.SuspendLayout();
            this.groupBox15.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numPlot)).BeginInit();
            this.tabPage3.SuspendLayout();
            this.tabPage4.SuspendLayout();
            this.tabPage5.SuspendLayout();
            this.GroupBox7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numXMaximum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numXMinimum)).BeginInit();
            this.groupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisMinorTickCount)).BeginInit();
            this.groupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisMajorTickPrecision)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisMajorTickCount)).BeginInit();
            this.groupBox12.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisScrollbarMax)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisScrollbarMin)).BeginInit();
            this.tabPage6.SuspendLayout();
            this.groupBox13.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisScrollbarMax)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisScrollbarMin)).BeginInit();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMax)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMin)).BeginInit();
            this.groupBox6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMinorTickCount)).BeginInit();
            this.groupBox8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisTickPrecision)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMajorTickCount)).BeginInit();
            this.tabPage7.SuspendLayout();
            this.groupBox14.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisScrollbarMax)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisScrollbarMin)).BeginInit();
            this.groupBox9.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMax)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMin)).BeginInit();
            this.groupBox10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMinorTickCount)).BeginInit();
            this.groupBox11.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisTickPrecision)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMajorTickCount)).BeginInit();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tabPage1);
            this.tabControl1.Controls.Add(this.tabPage2);
            this.tabControl1.Controls.Add(this.tabPage3);
            this.tabControl1.Controls.Add(this.tabPage4);
            this.tabControl1.Controls.Add(this.tabPage5);
            this.tabControl1.Controls.Add(this.tabPage6);
            this.tabControl1.Controls.Add(this.tabPage7);
            this.tabControl1.Dock = System.Windows.Forms.DockStyle.Top;
            this.tabControl1.Location = new System.Drawing.Point(0, 0);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(560, 480);
            this.tabControl1.TabIndex = 0;
            // 
            // tabPage1
            // 
            this.tabPage1.Controls.Add(this.txtPlotBackgroundImage);
            this.tabPage1.Controls.Add(this.btnPlotBackgroundImageBrowse);
            this.tabPage1.Controls.Add(this.label40);
            this.tabPage1.Controls.Add(this.txtBackgroundImage);
            this.tabPage1.Controls.Add(this.btnBackgroundImageBrowse);
            this.tabPage1.Controls.Add(this.label39);
            this.tabPage1.Controls.Add(this.pnlPlotBackgroundColor);
            this.tabPage1.Controls.Add(this.chkAllowZoom);
            this.tabPage1.Controls.Add(this.groupBox2);
            this.tabPage1.Controls.Add(this.groupBox1);
            this.tabPage1.Controls.Add(this.btnPlotBackgroundColor);
            this.tabPage1.Location = new System.Drawing.Point(4, 22);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Size = new System.Drawing.Size(552, 454);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "Appearance";
            // 
            // txtPlotBackgroundImage
            // 
            this.txtPlotBackgroundImage.Location = new System.Drawing.Point(160, 297);
            this.txtPlotBackgroundImage.Name = "txtPlotBackgroundImage";
            this.txtPlotBackgroundImage.Size = new System.Drawing.Size(288, 20);
            this.txtPlotBackgroundImage.TabIndex = 11;
            this.txtPlotBackgroundImage.Text = "";
            // 
            // btnPlotBackgroundImageBrowse
            // 
            this.btnPlotBackgroundImageBrowse.Location = new System.Drawing.Point(456, 296);
            this.btnPlotBackgroundImageBrowse.Name = "btnPlotBackgroundImageBrowse";
            this.btnPlotBackgroundImageBrowse.Size = new System.Drawing.Size(72, 23);
            this.btnPlotBackgroundImageBrowse.TabIndex = 12;
            this.btnPlotBackgroundImageBrowse.Text = "Browse...";
            this.btnPlotBackgroundImageBrowse.Click += new System.EventHandler(this.btnPlotBackgroundImageBrowse_Click);
            // 
            // label40
            // 
            this.label40.AutoSize = true;
            this.label40.Location = new System.Drawing.Point(32, 299);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(122, 16);
            this.label40.TabIndex = 30;
            this.label40.Text = "Plot Background Image";
            // 
            // txtBackgroundImage
            // 
            this.txtBackgroundImage.Location = new System.Drawing.Point(160, 265);
            this.txtBackgroundImage.Name = "txtBackgroundImage";
            this.txtBackgroundImage.Size = new System.Drawing.Size(288, 20);
            this.txtBackgroundImage.TabIndex = 9;
            this.txtBackgroundImage.Text = "";
            // 
            // btnBackgroundImageBrowse
            // 
            this.btnBackgroundImageBrowse.Location = new System.Drawing.Point(456, 264);
            this.btnBackgroundImageBrowse.Name = "btnBackgroundImageBrowse";
            this.btnBackgroundImageBrowse.Size = new System.Drawing.Size(72, 23);
            this.btnBackgroundImageBrowse.TabIndex = 10;
            this.btnBackgroundImageBrowse.Text = "Browse...";
            this.btnBackgroundImageBrowse.Click += new System.EventHandler(this.btnBackgroundImageBrowse_Click);
            // 
            // label39
            // 
            this.label39.AutoSize = true;
            this.label39.Location = new System.Drawing.Point(32, 267);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(99, 16);
            this.label39.TabIndex = 27;
            this.label39.Text = "Background Image";
            // 
            // pnlPlotBackgroundColor
            // 
            this.pnlPlotBackgroundColor.BackColor = System.Drawing.Color.White;
            this.pnlPlotBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlPlotBackgroundColor.Location = new System.Drawing.Point(192, 224);
            this.pnlPlotBackgroundColor.Name = "pnlPlotBackgroundColor";
            this.pnlPlotBackgroundColor.Size = new System.Drawing.Size(23, 23);
            this.pnlPlotBackgroundColor.TabIndex = 10;
            // 
            // chkAllowZoom
            // 
            this.chkAllowZoom.Location = new System.Drawing.Point(32, 336);
            this.chkAllowZoom.Name = "chkAllowZoom";
            this.chkAllowZoom.Size = new System.Drawing.Size(200, 24);
            this.chkAllowZoom.TabIndex = 13;
            this.chkAllowZoom.Text = "Allow user to Zoom on graph";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.pnlShadowColor);
            this.groupBox2.Controls.Add(this.pnlBorderColor);
            this.groupBox2.Controls.Add(this.btnShadowColor);
            this.groupBox2.Controls.Add(this.btnBorderColor);
            this.groupBox2.Controls.Add(this.numBorderSize);
            this.groupBox2.Controls.Add(this.cmbBorderStyle);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Location = new System.Drawing.Point(24, 120);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(504, 89);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Border";
            // 
            // pnlShadowColor
            // 
            this.pnlShadowColor.BackColor = System.Drawing.Color.White;
            this.pnlShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlShadowColor.Location = new System.Drawing.Point(368, 56);
            this.pnlShadowColor.Name = "pnlShadowColor";
            this.pnlShadowColor.Size = new System.Drawing.Size(23, 23);
            this.pnlShadowColor.TabIndex = 9;
            // 
            // pnlBorderColor
            // 
            this.pnlBorderColor.BackColor = System.Drawing.Color.White;
            this.pnlBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlBorderColor.Location = new System.Drawing.Point(368, 24);
            this.pnlBorderColor.Name = "pnlBorderColor";
            this.pnlBorderColor.Size = new System.Drawing.Size(23, 23);
            this.pnlBorderColor.TabIndex = 8;
            // 
            // btnShadowColor
            // 
            this.btnShadowColor.Location = new System.Drawing.Point(256, 56);
            this.btnShadowColor.Name = "btnShadowColor";
            this.btnShadowColor.Size = new System.Drawing.Size(104, 23);
            this.btnShadowColor.TabIndex = 7;
            this.btnShadowColor.Text = "Shadow Color...";
            this.btnShadowColor.Click += new System.EventHandler(this.btnShadowColor_Click);
            // 
            // btnBorderColor
            // 
            this.btnBorderColor.Location = new System.Drawing.Point(256, 24);
            this.btnBorderColor.Name = "btnBorderColor";
            this.btnBorderColor.Size = new System.Drawing.Size(104, 23);
            this.btnBorderColor.TabIndex = 5;
            this.btnBorderColor.Text = "Color...";
            this.btnBorderColor.Click += new System.EventHandler(this.btnBorderColor_Click);
            // 
            // numBorderSize
            // 
            this.numBorderSize.Location = new System.Drawing.Point(96, 57);
            this.numBorderSize.Maximum = new decimal(new int[] {
                                                                   10,
                                                                   0,
                                                                   0,
                                                                   0});
            this.numBorderSize.Name = "numBorderSize";
            this.numBorderSize.TabIndex = 6;
            // 
            // cmbBorderStyle
            // 
            this.cmbBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbBorderStyle.Location = new System.Drawing.Point(96, 25);
            this.cmbBorderStyle.Name = "cmbBorderStyle";
            this.cmbBorderStyle.Size = new System.Drawing.Size(121, 21);
            this.cmbBorderStyle.TabIndex = 4;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(24, 59);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(63, 16);
            this.label3.TabIndex = 2;
            this.label3.Text = "Border Size";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(24, 27);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(66, 16);
            this.label2.TabIndex = 1;
            this.label2.Text = "Border Style";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.chkTitleVisible);
            this.groupBox1.Controls.Add(this.btnTitleColor);
            this.groupBox1.Controls.Add(this.btnTitleFont);
            this.groupBox1.Controls.Add(this.txtTitle);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.pnlTitleColor);
            this.groupBox1.Location = new System.Drawing.Point(24, 16);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(504, 88);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Graph Title";
            // 
            // chkTitleVisible
            // 
            this.chkTitleVisible.Location = new System.Drawing.Point(24, 56);
            this.chkTitleVisible.Name = "chkTitleVisible";
            this.chkTitleVisible.TabIndex = 3;
            this.chkTitleVisible.Text = "Visible";
            // 
            // btnTitleColor
            // 
            this.btnTitleColor.Location = new System.Drawing.Point(376, 24);
            this.btnTitleColor.Name = "btnTitleColor";
            this.btnTitleColor.Size = new System.Drawing.Size(80, 23);
            this.btnTitleColor.TabIndex = 2;
            this.btnTitleColor.Text = "Color...";
            this.btnTitleColor.Click += new System.EventHandler(this.btnTitleColor_Click);
            // 
            // btnTitleFont
            // 
            this.btnTitleFont.Location = new System.Drawing.Point(288, 24);
            this.btnTitleFont.Name = "btnTitleFont";
            this.btnTitleFont.TabIndex = 1;
            this.btnTitleFont.Text = "Font...";
            this.btnTitleFont.Click += new System.EventHandler(this.btnTitleFont_Click);
            // 
            // txtTitle
            // 
            this.txtTitle.Location = new System.Drawing.Point(80, 25);
            this.txtTitle.Name = "txtTitle";
            this.txtTitle.Size = new System.Drawing.Size(200, 20);
            this.txtTitle.TabIndex = 0;
            this.txtTitle.Text = "";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(16, 27);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(51, 16);
            this.label1.TabIndex = 0;
            this.label1.Text = "Title Text";
            // 
            // pnlTitleColor
            // 
            this.pnlTitleColor.BackColor = System.Drawing.Color.White;
            this.pnlTitleColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlTitleColor.Location = new System.Drawing.Point(464, 24);
            this.pnlTitleColor.Name = "pnlTitleColor";
            this.pnlTitleColor.Size = new System.Drawing.Size(23, 23);
            this.pnlTitleColor.TabIndex = 4;
            // 
            // btnPlotBackgroundColor
            // 
            this.btnPlotBackgroundColor.Location = new System.Drawing.Point(24, 224);
            this.btnPlotBackgroundColor.Name = "btnPlotBackgroundColor";
            this.btnPlotBackgroundColor.Size = new System.Drawing.Size(160, 23);
            this.btnPlotBackgroundColor.TabIndex = 8;
            this.btnPlotBackgroundColor.Text = "Plot Background Color...";
            this.btnPlotBackgroundColor.Click += new System.EventHandler(this.btnPlotBackgroundColor_Click);
            // 
            // tabPage2
            // 
            this.tabPage2.Controls.Add(this.groupBox16);
            this.tabPage2.Controls.Add(this.groupBox15);
            this.tabPage2.Controls.Add(this.pnlPlotColor);
            this.tabPage2.Controls.Add(this.cmbPlotAxis);
            this.tabPage2.Controls.Add(this.label4);
            this.tabPage2.Controls.Add(this.btnPlotColor);
            this.tabPage2.Controls.Add(this.cmbPlotType);
            this.tabPage2.Controls.Add(this.txtSeriesName);
            this.tabPage2.Controls.Add(this.label17);
            this.tabPage2.Controls.Add(this.label15);
            this.tabPage2.Controls.Add(this.chkPlotVisible);
            this.tabPage2.Controls.Add(this.numPlot);
            this.tabPage2.Controls.Add(this.label14);
            this.tabPage2.Location = new System.Drawing.Point(4, 22);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Size = new System.Drawing.Size(552, 454);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = "Plots";
            // 
            // groupBox16
            // 
            this.groupBox16.Controls.Add(this.txtHighAlarmValue);
            this.groupBox16.Controls.Add(this.pnlHighAlarmColor);
            this.groupBox16.Controls.Add(this.btnHighAlarmColor);
            this.groupBox16.Controls.Add(this.label42);
            this.groupBox16.Controls.Add(this.chkHighAlarmEnable);
            this.groupBox16.Controls.Add(this.txtLowAlarmValue);
            this.groupBox16.Controls.Add(this.pnlLowAlarmColor);
            this.groupBox16.Controls.Add(this.btnLowAlarmColor);
            this.groupBox16.Controls.Add(this.label41);
            this.groupBox16.Controls.Add(this.chkLowAlarmEnable);
            this.groupBox16.Location = new System.Drawing.Point(24, 328);
            this.groupBox16.Name = "groupBox16";
            this.groupBox16.Size = new System.Drawing.Size(504, 104);
            this.groupBox16.TabIndex = 7;
            this.groupBox16.TabStop = false;
            this.groupBox16.Text = "Alarms";
            // 
            // txtHighAlarmValue
            // 
            this.txtHighAlarmValue.Location = new System.Drawing.Point(240, 65);
            this.txtHighAlarmValue.Name = "txtHighAlarmValue";
            this.txtHighAlarmValue.Size = new System.Drawing.Size(72, 20);
            this.txtHighAlarmValue.TabIndex = 4;
            this.txtHighAlarmValue.Text = "";
            // 
            // pnlHighAlarmColor
            // 
            this.pnlHighAlarmColor.BackColor = System.Drawing.Color.White;
            this.pnlHighAlarmColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlHighAlarmColor.Location = new System.Drawing.Point(464, 64);
            this.pnlHighAlarmColor.Name = "pnlHighAlarmColor";
            this.pnlHighAlarmColor.Size = new System.Drawing.Size(23, 23);
            this.pnlHighAlarmColor.TabIndex = 27;
            // 
            // btnHighAlarmColor
            // 
            this.btnHighAlarmColor.Location = new System.Drawing.Point(328, 64);
            this.btnHighAlarmColor.Name = "btnHighAlarmColor";
            this.btnHighAlarmColor.Size = new System.Drawing.Size(128, 23);
            this.btnHighAlarmColor.TabIndex = 5;
            this.btnHighAlarmColor.Text = "Set High Alarm Color...";
            this.btnHighAlarmColor.Click += new System.EventHandler(this.btnHighAlarmColor_Click);
            // 
            // label42
            // 
            this.label42.AutoSize = true;
            this.label42.Location = new System.Drawing.Point(144, 67);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(92, 16);
            this.label42.TabIndex = 25;
            this.label42.Text = "High Alarm Value";
            // 
            // chkHighAlarmEnable
            // 
            this.chkHighAlarmEnable.Location = new System.Drawing.Point(13, 63);
            this.chkHighAlarmEnable.Name = "chkHighAlarmEnable";
            this.chkHighAlarmEnable.Size = new System.Drawing.Size(120, 24);
            this.chkHighAlarmEnable.TabIndex = 3;
            this.chkHighAlarmEnable.Text = "Enable High Alarm";
            // 
            // txtLowAlarmValue
            // 
            this.txtLowAlarmValue.Location = new System.Drawing.Point(240, 26);
            this.txtLowAlarmValue.Name = "txtLowAlarmValue";
            this.txtLowAlarmValue.Size = new System.Drawing.Size(72, 20);
            this.txtLowAlarmValue.TabIndex = 1;
            this.txtLowAlarmValue.Text = "";
            // 
            // pnlLowAlarmColor
            // 
            this.pnlLowAlarmColor.BackColor = System.Drawing.Color.White;
            this.pnlLowAlarmColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlLowAlarmColor.Location = new System.Drawing.Point(464, 25);
            this.pnlLowAlarmColor.Name = "pnlLowAlarmColor";
            this.pnlLowAlarmColor.Size = new System.Drawing.Size(23, 23);
            this.pnlLowAlarmColor.TabIndex = 22;
            // 
            // btnLowAlarmColor
            // 
            this.btnLowAlarmColor.Location = new System.Drawing.Point(328, 25);
            this.btnLowAlarmColor.Name = "btnLowAlarmColor";
            this.btnLowAlarmColor.Size = new System.Drawing.Size(128, 23);
            this.btnLowAlarmColor.TabIndex = 2;
            this.btnLowAlarmColor.Text = "Set Low Alarm Color...";
            this.btnLowAlarmColor.Click += new System.EventHandler(this.btnLowAlarmColor_Click);
            // 
            // label41
            // 
            this.label41.AutoSize = true;
            this.label41.Location = new System.Drawing.Point(144, 28);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(90, 16);
            this.label41.TabIndex = 1;
            this.label41.Text = "Low Alarm Value";
            // 
            // chkLowAlarmEnable
            // 
            this.chkLowAlarmEnable.Location = new System.Drawing.Point(16, 24);
            this.chkLowAlarmEnable.Name = "chkLowAlarmEnable";
            this.chkLowAlarmEnable.Size = new System.Drawing.Size(120, 24);
            this.chkLowAlarmEnable.TabIndex = 0;
            this.chkLowAlarmEnable.Text = "Enable Low Alarm";
            // 
            // groupBox15
            // 
            this.groupBox15.Controls.Add(this.txtCustomSymbolFile);
            this.groupBox15.Controls.Add(this.btnBrowseSymbol);
            this.groupBox15.Controls.Add(this.label37);
            this.groupBox15.Controls.Add(this.cmbSymbol);
            this.groupBox15.Controls.Add(this.label36);
            this.groupBox15.Location = new System.Drawing.Point(24, 88);
            this.groupBox15.Name = "groupBox15";
            this.groupBox15.Size = new System.Drawing.Size(504, 104);
            this.groupBox15.TabIndex = 2;
            this.groupBox15.TabStop = false;
            this.groupBox15.Text = "Symbols";
            // 
            // txtCustomSymbolFile
            // 
            this.txtCustomSymbolFile.Location = new System.Drawing.Point(120, 65);
            this.txtCustomSymbolFile.Name = "txtCustomSymbolFile";
            this.txtCustomSymbolFile.Size = new System.Drawing.Size(240, 20);
            this.txtCustomSymbolFile.TabIndex = 1;
            this.txtCustomSymbolFile.Text = "";
            // 
            // btnBrowseSymbol
            // 
            this.btnBrowseSymbol.Location = new System.Drawing.Point(376, 64);
            this.btnBrowseSymbol.Name = "btnBrowseSymbol";
            this.btnBrowseSymbol.Size = new System.Drawing.Size(72, 23);
            this.btnBrowseSymbol.TabIndex = 2;
            this.btnBrowseSymbol.Text = "Browse...";
            this.btnBrowseSymbol.Click += new System.EventHandler(this.btnBrowseSymbol_Click);
            // 
            // label37
            // 
            this.label37.AutoSize = true;
            this.label37.Location = new System.Drawing.Point(16, 67);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(105, 16);
            this.label37.TabIndex = 24;
            this.label37.Text = "Custom Symbol File";
            // 
            // cmbSymbol
            // 
            this.cmbSymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSymbol.Location = new System.Drawing.Point(96, 24);
            this.cmbSymbol.Name = "cmbSymbol";
            this.cmbSymbol.Size = new System.Drawing.Size(176, 21);
            this.cmbSymbol.TabIndex = 0;
            // 
            // label36
            // 
            this.label36.AutoSize = true;
            this.label36.Location = new System.Drawing.Point(16, 26);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(70, 16);
            this.label36.TabIndex = 22;
            this.label36.Text = "Symbol Type";
            // 
            // pnlPlotColor
            // 
            this.pnlPlotColor.BackColor = System.Drawing.Color.White;
            this.pnlPlotColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlPlotColor.Location = new System.Drawing.Point(264, 208);
            this.pnlPlotColor.Name = "pnlPlotColor";
            this.pnlPlotColor.Size = new System.Drawing.Size(23, 23);
            this.pnlPlotColor.TabIndex = 20;
            // 
            // cmbPlotAxis
            // 
            this.cmbPlotAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbPlotAxis.Location = new System.Drawing.Point(104, 248);
            this.cmbPlotAxis.Name = "cmbPlotAxis";
            this.cmbPlotAxis.Size = new System.Drawing.Size(152, 21);
            this.cmbPlotAxis.TabIndex = 5;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(32, 250);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(48, 16);
            this.label4.TabIndex = 19;
            this.label4.Text = "Plot Axis";
            // 
            // btnPlotColor
            // 
            this.btnPlotColor.Location = new System.Drawing.Point(152, 208);
            this.btnPlotColor.Name = "btnPlotColor";
            this.btnPlotColor.Size = new System.Drawing.Size(104, 23);
            this.btnPlotColor.TabIndex = 4;
            this.btnPlotColor.Text = "Set Plot Color...";
            this.btnPlotColor.Click += new System.EventHandler(this.btnPlotColor_Click);
            // 
            // cmbPlotType
            // 
            this.cmbPlotType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbPlotType.Location = new System.Drawing.Point(104, 56);
            this.cmbPlotType.Name = "cmbPlotType";
            this.cmbPlotType.Size = new System.Drawing.Size(152, 21);
            this.cmbPlotType.TabIndex = 1;
            // 
            // txtSeriesName
            // 
            this.txtSeriesName.Location = new System.Drawing.Point(152, 288);
            this.txtSeriesName.Name = "txtSeriesName";
            this.txtSeriesName.Size = new System.Drawing.Size(152, 20);
            this.txtSeriesName.TabIndex = 6;
            this.txtSeriesName.Text = "";
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.Location = new System.Drawing.Point(32, 58);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(52, 16);
            this.label17.TabIndex = 15;
            this.label17.Text = "Plot Type";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new System.Drawing.Point(32, 290);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(97, 16);
            this.label15.TabIndex = 14;
            this.label15.Text = "Data Series Name";
            // 
            // chkPlotVisible
            // 
            this.chkPlotVisible.Location = new System.Drawing.Point(32, 207);
            this.chkPlotVisible.Name = "chkPlotVisible";
            this.chkPlotVisible.TabIndex = 3;
            this.chkPlotVisible.Text = "Plot Visible";
            // 
            // numPlot
            // 
            this.numPlot.Location = new System.Drawing.Point(104, 24);
            this.numPlot.Maximum = new decimal(new int[] {
                                                             11,
                                                             0,
                                                             0,
                                                             0});
            this.numPlot.Name = "numPlot";
            this.numPlot.Size = new System.Drawing.Size(80, 20);
            this.numPlot.TabIndex = 0;
            this.numPlot.ValueChanged += new EventHandler(this.numPlot_ValueChanged);
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.Location = new System.Drawing.Point(32, 26);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(67, 16);
            this.label14.TabIndex = 11;
            this.label14.Text = "Plot Number";
            // 
            // tabPage3
            // 
            this.tabPage3.Controls.Add(this.pnlMinorGridColor);
            this.tabPage3.Controls.Add(this.pnlMajorGridColor);
            this.tabPage3.Controls.Add(this.chkMinorVerticalGridVisible);
            this.tabPage3.Controls.Add(this.chkMajorVerticalGridVisible);
            this.tabPage3.Controls.Add(this.chkMajorHorizontalGridVisible);
            this.tabPage3.Controls.Add(this.chkMinorHorizontalGridVisible);
            this.tabPage3.Controls.Add(this.btnMajorGridColor);
            this.tabPage3.Controls.Add(this.btnMinorGridColor);
            this.tabPage3.Location = new System.Drawing.Point(4, 22);
            this.tabPage3.Name = "tabPage3";
            this.tabPage3.Size = new System.Drawing.Size(552, 454);
            this.tabPage3.TabIndex = 2;
            this.tabPage3.Text = "Grids";
            // 
            // pnlMinorGridColor
            // 
            this.pnlMinorGridColor.BackColor = System.Drawing.Color.White;
            this.pnlMinorGridColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlMinorGridColor.Location = new System.Drawing.Point(160, 192);
            this.pnlMinorGridColor.Name = "pnlMinorGridColor";
            this.pnlMinorGridColor.Size = new System.Drawing.Size(23, 23);
            this.pnlMinorGridColor.TabIndex = 10;
            // 
            // pnlMajorGridColor
            // 
            this.pnlMajorGridColor.BackColor = System.Drawing.Color.White;
            this.pnlMajorGridColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlMajorGridColor.Location = new System.Drawing.Point(160, 96);
            this.pnlMajorGridColor.Name = "pnlMajorGridColor";
            this.pnlMajorGridColor.Size = new System.Drawing.Size(23, 23);
            this.pnlMajorGridColor.TabIndex = 9;
            // 
            // chkMinorVerticalGridVisible
            // 
            this.chkMinorVerticalGridVisible.Location = new System.Drawing.Point(216, 152);
            this.chkMinorVerticalGridVisible.Name = "chkMinorVerticalGridVisible";
            this.chkMinorVerticalGridVisible.Size = new System.Drawing.Size(192, 24);
            this.chkMinorVerticalGridVisible.TabIndex = 4;
            this.chkMinorVerticalGridVisible.Text = "Minor Vertical Grid Visible";
            // 
            // chkMajorVerticalGridVisible
            // 
            this.chkMajorVerticalGridVisible.Location = new System.Drawing.Point(216, 56);
            this.chkMajorVerticalGridVisible.Name = "chkMajorVerticalGridVisible";
            this.chkMajorVerticalGridVisible.Size = new System.Drawing.Size(176, 24);
            this.chkMajorVerticalGridVisible.TabIndex = 1;
            this.chkMajorVerticalGridVisible.Text = "Major Vertical Grid Visible";
            // 
            // chkMajorHorizontalGridVisible
            // 
            this.chkMajorHorizontalGridVisible.Location = new System.Drawing.Point(40, 56);
            this.chkMajorHorizontalGridVisible.Name = "chkMajorHorizontalGridVisible";
            this.chkMajorHorizontalGridVisible.Size = new System.Drawing.Size(168, 24);
            this.chkMajorHorizontalGridVisible.TabIndex = 0;
            this.chkMajorHorizontalGridVisible.Text = "Major Horizontal Grid Visible";
            // 
            // chkMinorHorizontalGridVisible
            // 
            this.chkMinorHorizontalGridVisible.Location = new System.Drawing.Point(40, 152);
            this.chkMinorHorizontalGridVisible.Name = "chkMinorHorizontalGridVisible";
            this.chkMinorHorizontalGridVisible.Size = new System.Drawing.Size(168, 24);
            this.chkMinorHorizontalGridVisible.TabIndex = 3;
            this.chkMinorHorizontalGridVisible.Text = "Minor Horizontal Grid Visible";
            // 
            // btnMajorGridColor
            // 
            this.btnMajorGridColor.Location = new System.Drawing.Point(40, 96);
            this.btnMajorGridColor.Name = "btnMajorGridColor";
            this.btnMajorGridColor.Size = new System.Drawing.Size(112, 23);
            this.btnMajorGridColor.TabIndex = 2;
            this.btnMajorGridColor.Text = "Major Grid Color...";
            this.btnMajorGridColor.Click += new System.EventHandler(this.btnMajorGridColor_Click);
            // 
            // btnMinorGridColor
            // 
            this.btnMinorGridColor.Location = new System.Drawing.Point(40, 192);
            this.btnMinorGridColor.Name = "btnMinorGridColor";
            this.btnMinorGridColor.Size = new System.Drawing.Size(112, 23);
            this.btnMinorGridColor.TabIndex = 5;
            this.btnMinorGridColor.Text = "Minor Grid Color...";
            this.btnMinorGridColor.Click += new System.EventHandler(this.btnMinorGridColor_Click);
            // 
            // tabPage4
            // 
            this.tabPage4.Controls.Add(this.cmbLegendSymbol);
            this.tabPage4.Controls.Add(this.label38);
            this.tabPage4.Controls.Add(this.pnlLegendColor);
            this.tabPage4.Controls.Add(this.pnlLegendFontColor);
            this.tabPage4.Controls.Add(this.btnLegendFontColor);
            this.tabPage4.Controls.Add(this.cmbLegendLocation);
            this.tabPage4.Controls.Add(this.label16);
            this.tabPage4.Controls.Add(this.btnLegendColor);
            this.tabPage4.Controls.Add(this.btnLegendFont);
            this.tabPage4.Controls.Add(this.chkLegendVisible);
            this.tabPage4.Location = new System.Drawing.Point(4, 22);
            this.tabPage4.Name = "tabPage4";
            this.tabPage4.Size = new System.Drawing.Size(552, 454);
            this.tabPage4.TabIndex = 3;
            this.tabPage4.Text = "Legend";
            // 
            // cmbLegendSymbol
            // 
            this.cmbLegendSymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbLegendSymbol.Location = new System.Drawing.Point(168, 264);
            this.cmbLegendSymbol.Name = "cmbLegendSymbol";
            this.cmbLegendSymbol.Size = new System.Drawing.Size(121, 21);
            this.cmbLegendSymbol.TabIndex = 5;
            // 
            // label38
            // 
            this.label38.AutoSize = true;
            this.label38.Location = new System.Drawing.Point(72, 266);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(83, 16);
            this.label38.TabIndex = 20;
            this.label38.Text = "Legend Symbol";
            // 
            // pnlLegendColor
            // 
            this.pnlLegendColor.BackColor = System.Drawing.Color.White;
            this.pnlLegendColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlLegendColor.Location = new System.Drawing.Point(200, 208);
            this.pnlLegendColor.Name = "pnlLegendColor";
            this.pnlLegendColor.Size = new System.Drawing.Size(23, 23);
            this.pnlLegendColor.TabIndex = 18;
            // 
            // pnlLegendFontColor
            // 
            this.pnlLegendFontColor.BackColor = System.Drawing.Color.White;
            this.pnlLegendFontColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlLegendFontColor.Location = new System.Drawing.Point(376, 152);
            this.pnlLegendFontColor.Name = "pnlLegendFontColor";
            this.pnlLegendFontColor.Size = new System.Drawing.Size(23, 23);
            this.pnlLegendFontColor.TabIndex = 17;
            // 
            // btnLegendFontColor
            // 
            this.btnLegendFontColor.Location = new System.Drawing.Point(224, 152);
            this.btnLegendFontColor.Name = "btnLegendFontColor";
            this.btnLegendFontColor.Size = new System.Drawing.Size(144, 23);
            this.btnLegendFontColor.TabIndex = 3;
            this.btnLegendFontColor.Text = "Set Legend Font Color...";
            this.btnLegendFontColor.Click += new System.EventHandler(this.btnLegendFontColor_Click);
            // 
            // cmbLegendLocation
            // 
            this.cmbLegendLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbLegendLocation.Location = new System.Drawing.Point(168, 96);
            this.cmbLegendLocation.Name = "cmbLegendLocation";
            this.cmbLegendLocation.Size = new System.Drawing.Size(121, 21);
            this.cmbLegendLocation.TabIndex = 1;
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.Location = new System.Drawing.Point(72, 98);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(88, 16);
            this.label16.TabIndex = 16;
            this.label16.Text = "Legend Location";
            // 
            // btnLegendColor
            // 
            this.btnLegendColor.Location = new System.Drawing.Point(72, 208);
            this.btnLegendColor.Name = "btnLegendColor";
            this.btnLegendColor.Size = new System.Drawing.Size(120, 23);
            this.btnLegendColor.TabIndex = 4;
            this.btnLegendColor.Text = "Set Legend Color...";
            this.btnLegendColor.Click += new System.EventHandler(this.btnLegendColor_Click);
            // 
            // btnLegendFont
            // 
            this.btnLegendFont.Location = new System.Drawing.Point(72, 152);
            this.btnLegendFont.Name = "btnLegendFont";
            this.btnLegendFont.Size = new System.Drawing.Size(120, 23);
            this.btnLegendFont.TabIndex = 2;
            this.btnLegendFont.Text = "Set Legend Font...";
            this.btnLegendFont.Click += new System.EventHandler(this.btnLegendFont_Click);
            // 
            // chkLegendVisible
            // 
            this.chkLegendVisible.Location = new System.Drawing.Point(72, 48);
            this.chkLegendVisible.Name = "chkLegendVisible";
            this.chkLegendVisible.TabIndex = 0;
            this.chkLegendVisible.Text = "Visible";
            // 
            // tabPage5
            // 
            this.tabPage5.Controls.Add(this.pnlXAxisLabelColor);
            this.tabPage5.Controls.Add(this.btnXAxisLabelColor);
            this.tabPage5.Controls.Add(this.GroupBox7);
            this.tabPage5.Controls.Add(this.groupBox4);
            this.tabPage5.Controls.Add(this.btnXAxisLabelFont);
            this.tabPage5.Controls.Add(this.txtXAxisLabel);
            this.tabPage5.Controls.Add(this.label11);
            this.tabPage5.Controls.Add(this.groupBox5);
            this.tabPage5.Controls.Add(this.groupBox12);
            this.tabPage5.Location = new System.Drawing.Point(4, 22);
            this.tabPage5.Name = "tabPage5";
            this.tabPage5.Size = new System.Drawing.Size(552, 454);
            this.tabPage5.TabIndex = 4;
            this.tabPage5.Text = "X-Axis";
            // 
            // pnlXAxisLabelColor
            // 
            this.pnlXAxisLabelColor.BackColor = System.Drawing.Color.White;
            this.pnlXAxisLabelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlXAxisLabelColor.Location = new System.Drawing.Point(448, 15);
            this.pnlXAxisLabelColor.Name = "pnlXAxisLabelColor";
            this.pnlXAxisLabelColor.Size = new System.Drawing.Size(23, 23);
            this.pnlXAxisLabelColor.TabIndex = 13;
            // 
            // btnXAxisLabelColor
            // 
            this.btnXAxisLabelColor.Location = new System.Drawing.Point(368, 15);
            this.btnXAxisLabelColor.Name = "btnXAxisLabelColor";
            this.btnXAxisLabelColor.Size = new System.Drawing.Size(72, 23);
            this.btnXAxisLabelColor.TabIndex = 2;
            this.btnXAxisLabelColor.Text = "Color...";
            this.btnXAxisLabelColor.Click += new System.EventHandler(this.btnXAxisLabelColor_Click);
            // 
            // GroupBox7
            // 
            this.GroupBox7.Controls.Add(this.chkCenterLabels);
            this.GroupBox7.Controls.Add(this.cmbXAxisType);
            this.GroupBox7.Controls.Add(this.label6);
            this.GroupBox7.Controls.Add(this.dtXMax);
            this.GroupBox7.Controls.Add(this.dtXMin);
            this.GroupBox7.Controls.Add(this.chkXDateMode);
            this.GroupBox7.Controls.Add(this.numXMaximum);
            this.GroupBox7.Controls.Add(this.numXMinimum);
            this.GroupBox7.Controls.Add(this.Label19);
            this.GroupBox7.Controls.Add(this.Label20);
            this.GroupBox7.Controls.Add(this.chkXAutoScale);
            this.GroupBox7.Location = new System.Drawing.Point(16, 48);
            this.GroupBox7.Name = "GroupBox7";
            this.GroupBox7.Size = new System.Drawing.Size(520, 120);
            this.GroupBox7.TabIndex = 3;
            this.GroupBox7.TabStop = false;
            this.GroupBox7.Text = "Scaling";
            // 
            // chkCenterLabels
            // 
            this.chkCenterLabels.Checked = true;
            this.chkCenterLabels.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkCenterLabels.Location = new System.Drawing.Point(328, 88);
            this.chkCenterLabels.Name = "chkCenterLabels";
            this.chkCenterLabels.TabIndex = 8;
            this.chkCenterLabels.Text = "Center Labels";
            // 
            // cmbXAxisType
            // 
            this.cmbXAxisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbXAxisType.Location = new System.Drawing.Point(160, 88);
            this.cmbXAxisType.Name = "cmbXAxisType";
            this.cmbXAxisType.Size = new System.Drawing.Size(144, 21);
            this.cmbXAxisType.TabIndex = 7;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(16, 90);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(94, 16);
            this.label6.TabIndex = 9;
            this.label6.Text = "Axis Scaling Type";
            // 
            // dtXMax
            // 
            this.dtXMax.CustomFormat = "MM/dd/yyyy hh:mm:ss";
            this.dtXMax.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtXMax.Location = new System.Drawing.Point(368, 24);
            this.dtXMax.Name = "dtXMax";
            this.dtXMax.ShowUpDown = true;
            this.dtXMax.Size = new System.Drawing.Size(144, 20);
            this.dtXMax.TabIndex = 5;
            // 
            // dtXMin
            // 
            this.dtXMin.CustomFormat = "MM/dd/yyyy hh:mm:ss";
            this.dtXMin.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtXMin.Location = new System.Drawing.Point(160, 24);
            this.dtXMin.Name = "dtXMin";
            this.dtXMin.ShowUpDown = true;
            this.dtXMin.Size = new System.Drawing.Size(144, 20);
            this.dtXMin.TabIndex = 4;
            // 
            // chkXDateMode
            // 
            this.chkXDateMode.Location = new System.Drawing.Point(16, 56);
            this.chkXDateMode.Name = "chkXDateMode";
            this.chkXDateMode.Size = new System.Drawing.Size(128, 24);
            this.chkXDateMode.TabIndex = 6;
            this.chkXDateMode.Text = "Date Time Format";
            this.chkXDateMode.CheckedChanged += new System.EventHandler(this.chkDateMode_CheckedChanged);
            // 
            // numXMaximum
            // 
            this.numXMaximum.Location = new System.Drawing.Point(368, 24);
            this.numXMaximum.Maximum = new decimal(new int[] {
                                                                 1000000,
                                                                 0,
                                                                 0,
                                                                 0});
            this.numXMaximum.Minimum = new decimal(new int[] {
                                                                 1000000,
                                                                 0,
                                                                 0,
                                                                 -2147483648});
            this.numXMaximum.Name = "numXMaximum";
            this.numXMaximum.Size = new System.Drawing.Size(144, 20);
            this.numXMaximum.TabIndex = 5;
            // 
            // numXMinimum
            // 
            this.numXMinimum.Location = new System.Drawing.Point(160, 24);
            this.numXMinimum.Maximum = new decimal(new int[] {
                                                                 1000000,
                                                                 0,
                                                                 0,
                                                                 0});
            this.numXMinimum.Minimum = new decimal(new int[] {
                                                                 1000000,
                                                                 0,
                                                                 0,
                                                                 -2147483648});
            this.numXMinimum.Name = "numXMinimum";
            this.numXMinimum.Size = new System.Drawing.Size(144, 20);
            this.numXMinimum.TabIndex = 4;
            // 
            // Label19
            // 
            this.Label19.AutoSize = true;
            this.Label19.Location = new System.Drawing.Point(328, 24);
            this.Label19.Name = "Label19";
            this.Label19.Size = new System.Drawing.Size(26, 16);
            this.Label19.TabIndex = 3;
            this.Label19.Text = "Max";
            // 
            // Label20
            // 
            this.Label20.AutoSize = true;
            this.Label20.Location = new System.Drawing.Point(128, 24);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(22, 16);
            this.Label20.TabIndex = 2;
            this.Label20.Text = "Min";
            // 
            // chkXAutoScale
            // 
            this.chkXAutoScale.Checked = true;
            this.chkXAutoScale.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkXAutoScale.Location = new System.Drawing.Point(16, 24);
            this.chkXAutoScale.Name = "chkXAutoScale";
            this.chkXAutoScale.TabIndex = 3;
            this.chkXAutoScale.Text = "Autoscale";
            this.chkXAutoScale.Click += new System.EventHandler(this.chkXAutoScale_Click);
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.pnlXAxisMinorTickColor);
            this.groupBox4.Controls.Add(this.btnXAxisMinorTickColor);
            this.groupBox4.Controls.Add(this.numXAxisMinorTickCount);
            this.groupBox4.Controls.Add(this.label5);
            this.groupBox4.Location = new System.Drawing.Point(16, 304);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(520, 72);
            this.groupBox4.TabIndex = 5;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Minor Tick Marks";
            // 
            // pnlXAxisMinorTickColor
            // 
            this.pnlXAxisMinorTickColor.BackColor = System.Drawing.Color.White;
            this.pnlXAxisMinorTickColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlXAxisMinorTickColor.Location = new System.Drawing.Point(344, 32);
            this.pnlXAxisMinorTickColor.Name = "pnlXAxisMinorTickColor";
            this.pnlXAxisMinorTickColor.Size = new System.Drawing.Size(23, 23);
            this.pnlXAxisMinorTickColor.TabIndex = 16;
            // 
            // btnXAxisMinorTickColor
            // 
            this.btnXAxisMinorTickColor.Location = new System.Drawing.Point(264, 32);
            this.btnXAxisMinorTickColor.Name = "btnXAxisMinorTickColor";
            this.btnXAxisMinorTickColor.Size = new System.Drawing.Size(72, 23);
            this.btnXAxisMinorTickColor.TabIndex = 15;
            this.btnXAxisMinorTickColor.Text = "Color...";
            this.btnXAxisMinorTickColor.Click += new System.EventHandler(this.btnXAxisMinorTickColor_Click);
            // 
            // numXAxisMinorTickCount
            // 
            this.numXAxisMinorTickCount.Location = new System.Drawing.Point(208, 33);
            this.numXAxisMinorTickCount.Minimum = new decimal(new int[] {
                                                                            2,
                                                                            0,
                                                                            0,
                                                                            0});
            this.numXAxisMinorTickCount.Name = "numXAxisMinorTickCount";
            this.numXAxisMinorTickCount.Size = new System.Drawing.Size(48, 20);
            this.numXAxisMinorTickCount.TabIndex = 14;
            this.numXAxisMinorTickCount.Value = new decimal(new int[] {
                                                                          4,
                                                                          0,
                                                                          0,
                                                                          0});
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(16, 37);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(186, 16);
            this.label5.TabIndex = 0;
            this.label5.Text = "Number of ticks between major ticks";
            // 
            // btnXAxisLabelFont
            // 
            this.btnXAxisLabelFont.Location = new System.Drawing.Point(280, 15);
            this.btnXAxisLabelFont.Name = "btnXAxisLabelFont";
            this.btnXAxisLabelFont.Size = new System.Drawing.Size(72, 23);
            this.btnXAxisLabelFont.TabIndex = 1;
            this.btnXAxisLabelFont.Text = "Font...";
            this.btnXAxisLabelFont.Click += new System.EventHandler(this.btnXAxisLabelFont_Click);
            // 
            // txtXAxisLabel
            // 
            this.txtXAxisLabel.Location = new System.Drawing.Point(80, 16);
            this.txtXAxisLabel.Name = "txtXAxisLabel";
            this.txtXAxisLabel.Size = new System.Drawing.Size(184, 20);
            this.txtXAxisLabel.TabIndex = 0;
            this.txtXAxisLabel.Text = "";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(16, 18);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(56, 16);
            this.label11.TabIndex = 12;
            this.label11.Text = "Axis Label";
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.pnlXAxisMajorTickLabelColor);
            this.groupBox5.Controls.Add(this.pnlXAxisMajorTickColor);
            this.groupBox5.Controls.Add(this.btnXAxisTickLabelFont);
            this.groupBox5.Controls.Add(this.btnXAxisMajorTickLabelColor);
            this.groupBox5.Controls.Add(this.numXAxisMajorTickPrecision);
            this.groupBox5.Controls.Add(this.label9);
            this.groupBox5.Controls.Add(this.btnXAxisMajorTickColor);
            this.groupBox5.Controls.Add(this.numXAxisMajorTickCount);
            this.groupBox5.Controls.Add(this.label10);
            this.groupBox5.Location = new System.Drawing.Point(16, 184);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(520, 104);
            this.groupBox5.TabIndex = 4;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Major Tick Marks";
            // 
            // pnlXAxisMajorTickLabelColor
            // 
            this.pnlXAxisMajorTickLabelColor.BackColor = System.Drawing.Color.White;
            this.pnlXAxisMajorTickLabelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlXAxisMajorTickLabelColor.Location = new System.Drawing.Point(344, 63);
            this.pnlXAxisMajorTickLabelColor.Name = "pnlXAxisMajorTickLabelColor";
            this.pnlXAxisMajorTickLabelColor.Size = new System.Drawing.Size(23, 23);
            this.pnlXAxisMajorTickLabelColor.TabIndex = 15;
            // 
            // pnlXAxisMajorTickColor
            // 
            this.pnlXAxisMajorTickColor.BackColor = System.Drawing.Color.White;
            this.pnlXAxisMajorTickColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlXAxisMajorTickColor.Location = new System.Drawing.Point(344, 27);
            this.pnlXAxisMajorTickColor.Name = "pnlXAxisMajorTickColor";
            this.pnlXAxisMajorTickColor.Size = new System.Drawing.Size(23, 23);
            this.pnlXAxisMajorTickColor.TabIndex = 14;
            // 
            // btnXAxisTickLabelFont
            // 
            this.btnXAxisTickLabelFont.Location = new System.Drawing.Point(392, 63);
            this.btnXAxisTickLabelFont.Name = "btnXAxisTickLabelFont";
            this.btnXAxisTickLabelFont.Size = new System.Drawing.Size(72, 23);
            this.btnXAxisTickLabelFont.TabIndex = 13;
            this.btnXAxisTickLabelFont.Text = "Font...";
            this.btnXAxisTickLabelFont.Click += new System.EventHandler(this.btnXAxisTickLabelFont_Click);
            // 
            // btnXAxisMajorTickLabelColor
            // 
            this.btnXAxisMajorTickLabelColor.Location = new System.Drawing.Point(264, 63);
            this.btnXAxisMajorTickLabelColor.Name = "btnXAxisMajorTickLabelColor";
            this.btnXAxisMajorTickLabelColor.Size = new System.Drawing.Size(72, 23);
            this.btnXAxisMajorTickLabelColor.TabIndex = 12;
            this.btnXAxisMajorTickLabelColor.Text = "Color...";
            this.btnXAxisMajorTickLabelColor.Click += new System.EventHandler(this.btnXAxisMajorTickLabelColor_Click);
            // 
            // numXAxisMajorTickPrecision
            // 
            this.numXAxisMajorTickPrecision.Location = new System.Drawing.Point(144, 64);
            this.numXAxisMajorTickPrecision.Maximum = new decimal(new int[] {
                                                                                10,
                                                                                0,
                                                                                0,
                                                                                0});
            this.numXAxisMajorTickPrecision.Name = "numXAxisMajorTickPrecision";
            this.numXAxisMajorTickPrecision.Size = new System.Drawing.Size(104, 20);
            this.numXAxisMajorTickPrecision.TabIndex = 11;
            this.numXAxisMajorTickPrecision.Value = new decimal(new int[] {
                                                                              1,
                                                                              0,
                                                                              0,
                                                                              0});
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(16, 68);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(106, 16);
            this.label9.TabIndex = 3;
            this.label9.Text = "Tick Label Precision";
            // 
            // btnXAxisMajorTickColor
            // 
            this.btnXAxisMajorTickColor.Location = new System.Drawing.Point(264, 27);
            this.btnXAxisMajorTickColor.Name = "btnXAxisMajorTickColor";
            this.btnXAxisMajorTickColor.Size = new System.Drawing.Size(72, 23);
            this.btnXAxisMajorTickColor.TabIndex = 10;
            this.btnXAxisMajorTickColor.Text = "Color...";
            this.btnXAxisMajorTickColor.Click += new System.EventHandler(this.btnXAxisMajorTickColor_Click);
            // 
            // numXAxisMajorTickCount
            // 
            this.numXAxisMajorTickCount.Location = new System.Drawing.Point(144, 28);
            this.numXAxisMajorTickCount.Minimum = new decimal(new int[] {
                                                                            1,
                                                                            0,
                                                                            0,
                                                                            0});
            this.numXAxisMajorTickCount.Name = "numXAxisMajorTickCount";
            this.numXAxisMajorTickCount.Size = new System.Drawing.Size(104, 20);
            this.numXAxisMajorTickCount.TabIndex = 9;
            this.numXAxisMajorTickCount.Value = new decimal(new int[] {
                                                                          4,
                                                                          0,
                                                                          0,
                                                                          0});
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(16, 32);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(127, 16);
            this.label10.TabIndex = 0;
            this.label10.Text = "Ticks between axis ends";
            // 
            // groupBox12
            // 
            this.groupBox12.Controls.Add(this.dtXAxisScrollbarMax);
            this.groupBox12.Controls.Add(this.dtXAxisScrollbarMin);
            this.groupBox12.Controls.Add(this.chkXAxisScrollbarVisible);
            this.groupBox12.Controls.Add(this.numXAxisScrollbarMax);
            this.groupBox12.Controls.Add(this.numXAxisScrollbarMin);
            this.groupBox12.Controls.Add(this.label31);
            this.groupBox12.Controls.Add(this.label32);
            this.groupBox12.Location = new System.Drawing.Point(16, 384);
            this.groupBox12.Name = "groupBox12";
            this.groupBox12.Size = new System.Drawing.Size(520, 60);
            this.groupBox12.TabIndex = 6;
            this.groupBox12.TabStop = false;
            this.groupBox12.Text = "Scrolling";
            // 
            // dtXAxisScrollbarMax
            // 
            this.dtXAxisScrollbarMax.CustomFormat = "MM/dd/yyyy hh:mm:ss";
            this.dtXAxisScrollbarMax.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtXAxisScrollbarMax.Location = new System.Drawing.Point(368, 26);
            this.dtXAxisScrollbarMax.Name = "dtXAxisScrollbarMax";
            this.dtXAxisScrollbarMax.ShowUpDown = true;
            this.dtXAxisScrollbarMax.Size = new System.Drawing.Size(144, 20);
            this.dtXAxisScrollbarMax.TabIndex = 2;
            // 
            // dtXAxisScrollbarMin
            // 
            this.dtXAxisScrollbarMin.CustomFormat = "MM/dd/yyyy hh:mm:ss";
            this.dtXAxisScrollbarMin.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtXAxisScrollbarMin.Location = new System.Drawing.Point(160, 26);
            this.dtXAxisScrollbarMin.Name = "dtXAxisScrollbarMin";
            this.dtXAxisScrollbarMin.ShowUpDown = true;
            this.dtXAxisScrollbarMin.Size = new System.Drawing.Size(144, 20);
            this.dtXAxisScrollbarMin.TabIndex = 1;
            // 
            // chkXAxisScrollbarVisible
            // 
            this.chkXAxisScrollbarVisible.Location = new System.Drawing.Point(16, 24);
            this.chkXAxisScrollbarVisible.Name = "chkXAxisScrollbarVisible";
            this.chkXAxisScrollbarVisible.Size = new System.Drawing.Size(72, 24);
            this.chkXAxisScrollbarVisible.TabIndex = 0;
            this.chkXAxisScrollbarVisible.Text = "Visible";
            // 
            // numXAxisScrollbarMax
            // 
            this.numXAxisScrollbarMax.Location = new System.Drawing.Point(368, 26);
            this.numXAxisScrollbarMax.Maximum = new decimal(new int[] {
                                                                          1000000,
                                                                          0,
                                                                          0,
                                                                          0});
            this.numXAxisScrollbarMax.Minimum = new decimal(new int[] {
                                                                          1000000,
                                                                          0,
                                                                          0,
                                                                          -2147483648});
            this.numXAxisScrollbarMax.Name = "numXAxisScrollbarMax";
            this.numXAxisScrollbarMax.Size = new System.Drawing.Size(144, 20);
            this.numXAxisScrollbarMax.TabIndex = 2;
            // 
            // numXAxisScrollbarMin
            // 
            this.numXAxisScrollbarMin.Location = new System.Drawing.Point(160, 26);
            this.numXAxisScrollbarMin.Maximum = new decimal(new int[] {
                                                                          1000000,
                                                                          0,
                                                                          0,
                                                                          0});
            this.numXAxisScrollbarMin.Minimum = new decimal(new int[] {
                                                                          1000000,
                                                                          0,
                                                                          0,
                                                                          -2147483648});
            this.numXAxisScrollbarMin.Name = "numXAxisScrollbarMin";
            this.numXAxisScrollbarMin.Size = new System.Drawing.Size(144, 20);
            this.numXAxisScrollbarMin.TabIndex = 1;
            // 
            // label31
            // 
            this.label31.AutoSize = true;
            this.label31.Location = new System.Drawing.Point(328, 28);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(26, 16);
            this.label31.TabIndex = 3;
            this.label31.Text = "Max";
            // 
            // label32
            // 
            this.label32.AutoSize = true;
            this.label32.Location = new System.Drawing.Point(128, 28);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(22, 16);
            this.label32.TabIndex = 2;
            this.label32.Text = "Min";
            // 
            // tabPage6
            // 
            this.tabPage6.Controls.Add(this.pnlYLeftAxisLabelColor);
            this.tabPage6.Controls.Add(this.groupBox13);
            this.tabPage6.Controls.Add(this.chkYLeftAxisVisible);
            this.tabPage6.Controls.Add(this.btnYLeftAxisLabelColor);
            this.tabPage6.Controls.Add(this.groupBox3);
            this.tabPage6.Controls.Add(this.groupBox6);
            this.tabPage6.Controls.Add(this.btnYLeftAxisLabelFont);
            this.tabPage6.Controls.Add(this.txtYLeftAxisLabel);
            this.tabPage6.Controls.Add(this.label18);
            this.tabPage6.Controls.Add(this.groupBox8);
            this.tabPage6.Location = new System.Drawing.Point(4, 22);
            this.tabPage6.Name = "tabPage6";
            this.tabPage6.Size = new System.Drawing.Size(552, 454);
            this.tabPage6.TabIndex = 5;
            this.tabPage6.Text = "Left Y-Axis";
            // 
            // pnlYLeftAxisLabelColor
            // 
            this.pnlYLeftAxisLabelColor.BackColor = System.Drawing.Color.White;
            this.pnlYLeftAxisLabelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYLeftAxisLabelColor.Location = new System.Drawing.Point(512, 15);
            this.pnlYLeftAxisLabelColor.Name = "pnlYLeftAxisLabelColor";
            this.pnlYLeftAxisLabelColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYLeftAxisLabelColor.TabIndex = 20;
            // 
            // groupBox13
            // 
            this.groupBox13.Controls.Add(this.chkYLeftAxisScrollbarVisible);
            this.groupBox13.Controls.Add(this.numYLeftAxisScrollbarMax);
            this.groupBox13.Controls.Add(this.numYLeftAxisScrollbarMin);
            this.groupBox13.Controls.Add(this.label30);
            this.groupBox13.Controls.Add(this.label33);
            this.groupBox13.Location = new System.Drawing.Point(16, 376);
            this.groupBox13.Name = "groupBox13";
            this.groupBox13.Size = new System.Drawing.Size(520, 60);
            this.groupBox13.TabIndex = 7;
            this.groupBox13.TabStop = false;
            this.groupBox13.Text = "Scrolling";
            // 
            // chkYLeftAxisScrollbarVisible
            // 
            this.chkYLeftAxisScrollbarVisible.Location = new System.Drawing.Point(16, 24);
            this.chkYLeftAxisScrollbarVisible.Name = "chkYLeftAxisScrollbarVisible";
            this.chkYLeftAxisScrollbarVisible.Size = new System.Drawing.Size(72, 24);
            this.chkYLeftAxisScrollbarVisible.TabIndex = 0;
            this.chkYLeftAxisScrollbarVisible.Text = "Visible";
            // 
            // numYLeftAxisScrollbarMax
            // 
            this.numYLeftAxisScrollbarMax.Location = new System.Drawing.Point(368, 26);
            this.numYLeftAxisScrollbarMax.Maximum = new decimal(new int[] {
                                                                              1000000,
                                                                              0,
                                                                              0,
                                                                              0});
            this.numYLeftAxisScrollbarMax.Minimum = new decimal(new int[] {
                                                                              1000000,
                                                                              0,
                                                                              0,
                                                                              -2147483648});
            this.numYLeftAxisScrollbarMax.Name = "numYLeftAxisScrollbarMax";
            this.numYLeftAxisScrollbarMax.Size = new System.Drawing.Size(144, 20);
            this.numYLeftAxisScrollbarMax.TabIndex = 2;
            // 
            // numYLeftAxisScrollbarMin
            // 
            this.numYLeftAxisScrollbarMin.Location = new System.Drawing.Point(160, 26);
            this.numYLeftAxisScrollbarMin.Maximum = new decimal(new int[] {
                                                                              1000000,
                                                                              0,
                                                                              0,
                                                                              0});
            this.numYLeftAxisScrollbarMin.Minimum = new decimal(new int[] {
                                                                              1000000,
                                                                              0,
                                                                              0,
                                                                              -2147483648});
            this.numYLeftAxisScrollbarMin.Name = "numYLeftAxisScrollbarMin";
            this.numYLeftAxisScrollbarMin.Size = new System.Drawing.Size(144, 20);
            this.numYLeftAxisScrollbarMin.TabIndex = 1;
            // 
            // label30
            // 
            this.label30.AutoSize = true;
            this.label30.Location = new System.Drawing.Point(328, 28);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(26, 16);
            this.label30.TabIndex = 3;
            this.label30.Text = "Max";
            // 
            // label33
            // 
            this.label33.AutoSize = true;
            this.label33.Location = new System.Drawing.Point(128, 28);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(22, 16);
            this.label33.TabIndex = 2;
            this.label33.Text = "Min";
            // 
            // chkYLeftAxisVisible
            // 
            this.chkYLeftAxisVisible.Location = new System.Drawing.Point(16, 14);
            this.chkYLeftAxisVisible.Name = "chkYLeftAxisVisible";
            this.chkYLeftAxisVisible.Size = new System.Drawing.Size(72, 24);
            this.chkYLeftAxisVisible.TabIndex = 0;
            this.chkYLeftAxisVisible.Text = "Visible";
            // 
            // btnYLeftAxisLabelColor
            // 
            this.btnYLeftAxisLabelColor.Location = new System.Drawing.Point(432, 15);
            this.btnYLeftAxisLabelColor.Name = "btnYLeftAxisLabelColor";
            this.btnYLeftAxisLabelColor.Size = new System.Drawing.Size(72, 23);
            this.btnYLeftAxisLabelColor.TabIndex = 3;
            this.btnYLeftAxisLabelColor.Text = "Color...";
            this.btnYLeftAxisLabelColor.Click += new System.EventHandler(this.btnYLeftAxisLabelColor_Click);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.cmbYLeftAxisType);
            this.groupBox3.Controls.Add(this.label7);
            this.groupBox3.Controls.Add(this.numYLeftAxisMax);
            this.groupBox3.Controls.Add(this.numYLeftAxisMin);
            this.groupBox3.Controls.Add(this.label8);
            this.groupBox3.Controls.Add(this.label12);
            this.groupBox3.Controls.Add(this.chkYLeftAxisAutoscale);
            this.groupBox3.Location = new System.Drawing.Point(16, 48);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(520, 104);
            this.groupBox3.TabIndex = 4;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Scaling";
            // 
            // cmbYLeftAxisType
            // 
            this.cmbYLeftAxisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbYLeftAxisType.Location = new System.Drawing.Point(160, 64);
            this.cmbYLeftAxisType.Name = "cmbYLeftAxisType";
            this.cmbYLeftAxisType.Size = new System.Drawing.Size(144, 21);
            this.cmbYLeftAxisType.TabIndex = 3;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(16, 66);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(94, 16);
            this.label7.TabIndex = 9;
            this.label7.Text = "Axis Scaling Type";
            // 
            // numYLeftAxisMax
            // 
            this.numYLeftAxisMax.Location = new System.Drawing.Point(368, 24);
            this.numYLeftAxisMax.Maximum = new decimal(new int[] {
                                                                     1000000,
                                                                     0,
                                                                     0,
                                                                     0});
            this.numYLeftAxisMax.Minimum = new decimal(new int[] {
                                                                     1000000,
                                                                     0,
                                                                     0,
                                                                     -2147483648});
            this.numYLeftAxisMax.Name = "numYLeftAxisMax";
            this.numYLeftAxisMax.Size = new System.Drawing.Size(144, 20);
            this.numYLeftAxisMax.TabIndex = 2;
            // 
            // numYLeftAxisMin
            // 
            this.numYLeftAxisMin.Location = new System.Drawing.Point(160, 24);
            this.numYLeftAxisMin.Maximum = new decimal(new int[] {
                                                                     1000000,
                                                                     0,
                                                                     0,
                                                                     0});
            this.numYLeftAxisMin.Minimum = new decimal(new int[] {
                                                                     1000000,
                                                                     0,
                                                                     0,
                                                                     -2147483648});
            this.numYLeftAxisMin.Name = "numYLeftAxisMin";
            this.numYLeftAxisMin.Size = new System.Drawing.Size(144, 20);
            this.numYLeftAxisMin.TabIndex = 1;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(328, 24);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(26, 16);
            this.label8.TabIndex = 3;
            this.label8.Text = "Max";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(128, 24);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(22, 16);
            this.label12.TabIndex = 2;
            this.label12.Text = "Min";
            // 
            // chkYLeftAxisAutoscale
            // 
            this.chkYLeftAxisAutoscale.Checked = true;
            this.chkYLeftAxisAutoscale.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkYLeftAxisAutoscale.Location = new System.Drawing.Point(16, 24);
            this.chkYLeftAxisAutoscale.Name = "chkYLeftAxisAutoscale";
            this.chkYLeftAxisAutoscale.TabIndex = 0;
            this.chkYLeftAxisAutoscale.Text = "Autoscale";
            this.chkYLeftAxisAutoscale.Click += new System.EventHandler(this.chkYLeftAxisAutoscale_Click);
            // 
            // groupBox6
            // 
            this.groupBox6.Controls.Add(this.pnlYLeftAxisMinorTickColor);
            this.groupBox6.Controls.Add(this.btnYLeftAxisMinorTickColor);
            this.groupBox6.Controls.Add(this.numYLeftAxisMinorTickCount);
            this.groupBox6.Controls.Add(this.label13);
            this.groupBox6.Location = new System.Drawing.Point(16, 288);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new System.Drawing.Size(520, 72);
            this.groupBox6.TabIndex = 6;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "Minor Tick Marks";
            // 
            // pnlYLeftAxisMinorTickColor
            // 
            this.pnlYLeftAxisMinorTickColor.BackColor = System.Drawing.Color.White;
            this.pnlYLeftAxisMinorTickColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYLeftAxisMinorTickColor.Location = new System.Drawing.Point(344, 32);
            this.pnlYLeftAxisMinorTickColor.Name = "pnlYLeftAxisMinorTickColor";
            this.pnlYLeftAxisMinorTickColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYLeftAxisMinorTickColor.TabIndex = 9;
            // 
            // btnYLeftAxisMinorTickColor
            // 
            this.btnYLeftAxisMinorTickColor.Location = new System.Drawing.Point(264, 32);
            this.btnYLeftAxisMinorTickColor.Name = "btnYLeftAxisMinorTickColor";
            this.btnYLeftAxisMinorTickColor.Size = new System.Drawing.Size(72, 23);
            this.btnYLeftAxisMinorTickColor.TabIndex = 1;
            this.btnYLeftAxisMinorTickColor.Text = "Color...";
            this.btnYLeftAxisMinorTickColor.Click += new System.EventHandler(this.btnYLeftAxisMinorTickColor_Click);
            // 
            // numYLeftAxisMinorTickCount
            // 
            this.numYLeftAxisMinorTickCount.Location = new System.Drawing.Point(208, 33);
            this.numYLeftAxisMinorTickCount.Minimum = new decimal(new int[] {
                                                                                1,
                                                                                0,
                                                                                0,
                                                                                0});
            this.numYLeftAxisMinorTickCount.Name = "numYLeftAxisMinorTickCount";
            this.numYLeftAxisMinorTickCount.Size = new System.Drawing.Size(48, 20);
            this.numYLeftAxisMinorTickCount.TabIndex = 0;
            this.numYLeftAxisMinorTickCount.Value = new decimal(new int[] {
                                                                              4,
                                                                              0,
                                                                              0,
                                                                              0});
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(16, 37);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(186, 16);
            this.label13.TabIndex = 0;
            this.label13.Text = "Number of ticks between major ticks";
            // 
            // btnYLeftAxisLabelFont
            // 
            this.btnYLeftAxisLabelFont.Location = new System.Drawing.Point(344, 15);
            this.btnYLeftAxisLabelFont.Name = "btnYLeftAxisLabelFont";
            this.btnYLeftAxisLabelFont.Size = new System.Drawing.Size(72, 23);
            this.btnYLeftAxisLabelFont.TabIndex = 2;
            this.btnYLeftAxisLabelFont.Text = "Font...";
            this.btnYLeftAxisLabelFont.Click += new System.EventHandler(this.btnYLeftAxisLabelFont_Click);
            // 
            // txtYLeftAxisLabel
            // 
            this.txtYLeftAxisLabel.Location = new System.Drawing.Point(176, 16);
            this.txtYLeftAxisLabel.Name = "txtYLeftAxisLabel";
            this.txtYLeftAxisLabel.Size = new System.Drawing.Size(152, 20);
            this.txtYLeftAxisLabel.TabIndex = 1;
            this.txtYLeftAxisLabel.Text = "";
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.Location = new System.Drawing.Point(112, 18);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(56, 16);
            this.label18.TabIndex = 19;
            this.label18.Text = "Axis Label";
            // 
            // groupBox8
            // 
            this.groupBox8.Controls.Add(this.pnlYLeftAxisTickLabelColor);
            this.groupBox8.Controls.Add(this.pnlYLeftAxisMajorTickColor);
            this.groupBox8.Controls.Add(this.btnYLeftAxisTickLabelFont);
            this.groupBox8.Controls.Add(this.btnYLeftAxisTickLabelColor);
            this.groupBox8.Controls.Add(this.numYLeftAxisTickPrecision);
            this.groupBox8.Controls.Add(this.label21);
            this.groupBox8.Controls.Add(this.btnYLeftAxisMajorTickColor);
            this.groupBox8.Controls.Add(this.numYLeftAxisMajorTickCount);
            this.groupBox8.Controls.Add(this.label22);
            this.groupBox8.Location = new System.Drawing.Point(16, 168);
            this.groupBox8.Name = "groupBox8";
            this.groupBox8.Size = new System.Drawing.Size(520, 104);
            this.groupBox8.TabIndex = 5;
            this.groupBox8.TabStop = false;
            this.groupBox8.Text = "Major Tick Marks";
            // 
            // pnlYLeftAxisTickLabelColor
            // 
            this.pnlYLeftAxisTickLabelColor.BackColor = System.Drawing.Color.White;
            this.pnlYLeftAxisTickLabelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYLeftAxisTickLabelColor.Location = new System.Drawing.Point(344, 63);
            this.pnlYLeftAxisTickLabelColor.Name = "pnlYLeftAxisTickLabelColor";
            this.pnlYLeftAxisTickLabelColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYLeftAxisTickLabelColor.TabIndex = 10;
            // 
            // pnlYLeftAxisMajorTickColor
            // 
            this.pnlYLeftAxisMajorTickColor.BackColor = System.Drawing.Color.White;
            this.pnlYLeftAxisMajorTickColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYLeftAxisMajorTickColor.Location = new System.Drawing.Point(344, 27);
            this.pnlYLeftAxisMajorTickColor.Name = "pnlYLeftAxisMajorTickColor";
            this.pnlYLeftAxisMajorTickColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYLeftAxisMajorTickColor.TabIndex = 9;
            // 
            // btnYLeftAxisTickLabelFont
            // 
            this.btnYLeftAxisTickLabelFont.Location = new System.Drawing.Point(392, 63);
            this.btnYLeftAxisTickLabelFont.Name = "btnYLeftAxisTickLabelFont";
            this.btnYLeftAxisTickLabelFont.Size = new System.Drawing.Size(72, 23);
            this.btnYLeftAxisTickLabelFont.TabIndex = 4;
            this.btnYLeftAxisTickLabelFont.Text = "Font...";
            this.btnYLeftAxisTickLabelFont.Click += new System.EventHandler(this.btnYLeftAxisTickLabelFont_Click);
            // 
            // btnYLeftAxisTickLabelColor
            // 
            this.btnYLeftAxisTickLabelColor.Location = new System.Drawing.Point(264, 63);
            this.btnYLeftAxisTickLabelColor.Name = "btnYLeftAxisTickLabelColor";
            this.btnYLeftAxisTickLabelColor.Size = new System.Drawing.Size(72, 23);
            this.btnYLeftAxisTickLabelColor.TabIndex = 3;
            this.btnYLeftAxisTickLabelColor.Text = "Color...";
            this.btnYLeftAxisTickLabelColor.Click += new System.EventHandler(this.btnYLeftAxisTickLabelColor_Click);
            // 
            // numYLeftAxisTickPrecision
            // 
            this.numYLeftAxisTickPrecision.Location = new System.Drawing.Point(144, 64);
            this.numYLeftAxisTickPrecision.Maximum = new decimal(new int[] {
                                                                               10,
                                                                               0,
                                                                               0,
                                                                               0});
            this.numYLeftAxisTickPrecision.Name = "numYLeftAxisTickPrecision";
            this.numYLeftAxisTickPrecision.Size = new System.Drawing.Size(104, 20);
            this.numYLeftAxisTickPrecision.TabIndex = 2;
            this.numYLeftAxisTickPrecision.Value = new decimal(new int[] {
                                                                             1,
                                                                             0,
                                                                             0,
                                                                             0});
            // 
            // label21
            // 
            this.label21.AutoSize = true;
            this.label21.Location = new System.Drawing.Point(16, 68);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(106, 16);
            this.label21.TabIndex = 3;
            this.label21.Text = "Tick Label Precision";
            // 
            // btnYLeftAxisMajorTickColor
            // 
            this.btnYLeftAxisMajorTickColor.Location = new System.Drawing.Point(264, 27);
            this.btnYLeftAxisMajorTickColor.Name = "btnYLeftAxisMajorTickColor";
            this.btnYLeftAxisMajorTickColor.Size = new System.Drawing.Size(72, 23);
            this.btnYLeftAxisMajorTickColor.TabIndex = 1;
            this.btnYLeftAxisMajorTickColor.Text = "Color...";
            this.btnYLeftAxisMajorTickColor.Click += new System.EventHandler(this.btnYLeftAxisMajorTickColor_Click);
            // 
            // numYLeftAxisMajorTickCount
            // 
            this.numYLeftAxisMajorTickCount.Location = new System.Drawing.Point(144, 28);
            this.numYLeftAxisMajorTickCount.Minimum = new decimal(new int[] {
                                                                                1,
                                                                                0,
                                                                                0,
                                                                                0});
            this.numYLeftAxisMajorTickCount.Name = "numYLeftAxisMajorTickCount";
            this.numYLeftAxisMajorTickCount.Size = new System.Drawing.Size(104, 20);
            this.numYLeftAxisMajorTickCount.TabIndex = 0;
            this.numYLeftAxisMajorTickCount.Value = new decimal(new int[] {
                                                                              4,
                                                                              0,
                                                                              0,
                                                                              0});
            // 
            // label22
            // 
            this.label22.AutoSize = true;
            this.label22.Location = new System.Drawing.Point(16, 32);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(127, 16);
            this.label22.TabIndex = 0;
            this.label22.Text = "Ticks between axis ends";
            // 
            // tabPage7
            // 
            this.tabPage7.Controls.Add(this.pnlYRightAxisLabelColor);
            this.tabPage7.Controls.Add(this.groupBox14);
            this.tabPage7.Controls.Add(this.chkYRightAxisVisible);
            this.tabPage7.Controls.Add(this.btnYRightAxisLabelColor);
            this.tabPage7.Controls.Add(this.btnYRightAxisLabelFont);
            this.tabPage7.Controls.Add(this.txtYRightAxisLabel);
            this.tabPage7.Controls.Add(this.groupBox9);
            this.tabPage7.Controls.Add(this.groupBox10);
            this.tabPage7.Controls.Add(this.label27);
            this.tabPage7.Controls.Add(this.groupBox11);
            this.tabPage7.Location = new System.Drawing.Point(4, 22);
            this.tabPage7.Name = "tabPage7";
            this.tabPage7.Size = new System.Drawing.Size(552, 454);
            this.tabPage7.TabIndex = 6;
            this.tabPage7.Text = "Right Y-Axis";
            // 
            // pnlYRightAxisLabelColor
            // 
            this.pnlYRightAxisLabelColor.BackColor = System.Drawing.Color.White;
            this.pnlYRightAxisLabelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYRightAxisLabelColor.Location = new System.Drawing.Point(512, 15);
            this.pnlYRightAxisLabelColor.Name = "pnlYRightAxisLabelColor";
            this.pnlYRightAxisLabelColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYRightAxisLabelColor.TabIndex = 28;
            // 
            // groupBox14
            // 
            this.groupBox14.Controls.Add(this.chkYRightAxisScrollbarVisible);
            this.groupBox14.Controls.Add(this.numYRightAxisScrollbarMax);
            this.groupBox14.Controls.Add(this.numYRightAxisScrollbarMin);
            this.groupBox14.Controls.Add(this.label34);
            this.groupBox14.Controls.Add(this.label35);
            this.groupBox14.Location = new System.Drawing.Point(16, 376);
            this.groupBox14.Name = "groupBox14";
            this.groupBox14.Size = new System.Drawing.Size(520, 60);
            this.groupBox14.TabIndex = 7;
            this.groupBox14.TabStop = false;
            this.groupBox14.Text = "Scrolling";
            // 
            // chkYRightAxisScrollbarVisible
            // 
            this.chkYRightAxisScrollbarVisible.Location = new System.Drawing.Point(16, 24);
            this.chkYRightAxisScrollbarVisible.Name = "chkYRightAxisScrollbarVisible";
            this.chkYRightAxisScrollbarVisible.Size = new System.Drawing.Size(72, 24);
            this.chkYRightAxisScrollbarVisible.TabIndex = 0;
            this.chkYRightAxisScrollbarVisible.Text = "Visible";
            // 
            // numYRightAxisScrollbarMax
            // 
            this.numYRightAxisScrollbarMax.Location = new System.Drawing.Point(368, 26);
            this.numYRightAxisScrollbarMax.Maximum = new decimal(new int[] {
                                                                               1000000,
                                                                               0,
                                                                               0,
                                                                               0});
            this.numYRightAxisScrollbarMax.Minimum = new decimal(new int[] {
                                                                               1000000,
                                                                               0,
                                                                               0,
                                                                               -2147483648});
            this.numYRightAxisScrollbarMax.Name = "numYRightAxisScrollbarMax";
            this.numYRightAxisScrollbarMax.Size = new System.Drawing.Size(144, 20);
            this.numYRightAxisScrollbarMax.TabIndex = 2;
            // 
            // numYRightAxisScrollbarMin
            // 
            this.numYRightAxisScrollbarMin.Location = new System.Drawing.Point(160, 26);
            this.numYRightAxisScrollbarMin.Maximum = new decimal(new int[] {
                                                                               1000000,
                                                                               0,
                                                                               0,
                                                                               0});
            this.numYRightAxisScrollbarMin.Minimum = new decimal(new int[] {
                                                                               1000000,
                                                                               0,
                                                                               0,
                                                                               -2147483648});
            this.numYRightAxisScrollbarMin.Name = "numYRightAxisScrollbarMin";
            this.numYRightAxisScrollbarMin.Size = new System.Drawing.Size(144, 20);
            this.numYRightAxisScrollbarMin.TabIndex = 1;
            // 
            // label34
            // 
            this.label34.AutoSize = true;
            this.label34.Location = new System.Drawing.Point(328, 28);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(26, 16);
            this.label34.TabIndex = 3;
            this.label34.Text = "Max";
            // 
            // label35
            // 
            this.label35.AutoSize = true;
            this.label35.Location = new System.Drawing.Point(128, 28);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(22, 16);
            this.label35.TabIndex = 2;
            this.label35.Text = "Min";
            // 
            // chkYRightAxisVisible
            // 
            this.chkYRightAxisVisible.Location = new System.Drawing.Point(16, 14);
            this.chkYRightAxisVisible.Name = "chkYRightAxisVisible";
            this.chkYRightAxisVisible.Size = new System.Drawing.Size(72, 24);
            this.chkYRightAxisVisible.TabIndex = 0;
            this.chkYRightAxisVisible.Text = "Visible";
            // 
            // btnYRightAxisLabelColor
            // 
            this.btnYRightAxisLabelColor.Location = new System.Drawing.Point(432, 15);
            this.btnYRightAxisLabelColor.Name = "btnYRightAxisLabelColor";
            this.btnYRightAxisLabelColor.Size = new System.Drawing.Size(72, 23);
            this.btnYRightAxisLabelColor.TabIndex = 3;
            this.btnYRightAxisLabelColor.Text = "Color...";
            this.btnYRightAxisLabelColor.Click += new System.EventHandler(this.btnYRightAxisLabelColor_Click);
            // 
            // btnYRightAxisLabelFont
            // 
            this.btnYRightAxisLabelFont.Location = new System.Drawing.Point(344, 15);
            this.btnYRightAxisLabelFont.Name = "btnYRightAxisLabelFont";
            this.btnYRightAxisLabelFont.Size = new System.Drawing.Size(72, 23);
            this.btnYRightAxisLabelFont.TabIndex = 2;
            this.btnYRightAxisLabelFont.Text = "Font...";
            this.btnYRightAxisLabelFont.Click += new System.EventHandler(this.btnYRightAxisLabelFont_Click);
            // 
            // txtYRightAxisLabel
            // 
            this.txtYRightAxisLabel.Location = new System.Drawing.Point(176, 16);
            this.txtYRightAxisLabel.Name = "txtYRightAxisLabel";
            this.txtYRightAxisLabel.Size = new System.Drawing.Size(152, 20);
            this.txtYRightAxisLabel.TabIndex = 1;
            this.txtYRightAxisLabel.Text = "";
            // 
            // groupBox9
            // 
            this.groupBox9.Controls.Add(this.cmbYRightAxisType);
            this.groupBox9.Controls.Add(this.numYRightAxisMax);
            this.groupBox9.Controls.Add(this.numYRightAxisMin);
            this.groupBox9.Controls.Add(this.chkYRightAxisAutoscale);
            this.groupBox9.Controls.Add(this.label23);
            this.groupBox9.Controls.Add(this.label24);
            this.groupBox9.Controls.Add(this.label25);
            this.groupBox9.Location = new System.Drawing.Point(16, 48);
            this.groupBox9.Name = "groupBox9";
            this.groupBox9.Size = new System.Drawing.Size(520, 104);
            this.groupBox9.TabIndex = 4;
            this.groupBox9.TabStop = false;
            this.groupBox9.Text = "Scaling";
            // 
            // cmbYRightAxisType
            // 
            this.cmbYRightAxisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbYRightAxisType.Location = new System.Drawing.Point(160, 64);
            this.cmbYRightAxisType.Name = "cmbYRightAxisType";
            this.cmbYRightAxisType.Size = new System.Drawing.Size(144, 21);
            this.cmbYRightAxisType.TabIndex = 3;
            // 
            // numYRightAxisMax
            // 
            this.numYRightAxisMax.Location = new System.Drawing.Point(368, 24);
            this.numYRightAxisMax.Maximum = new decimal(new int[] {
                                                                      1000000,
                                                                      0,
                                                                      0,
                                                                      0});
            this.numYRightAxisMax.Minimum = new decimal(new int[] {
                                                                      1000000,
                                                                      0,
                                                                      0,
                                                                      -2147483648});
            this.numYRightAxisMax.Name = "numYRightAxisMax";
            this.numYRightAxisMax.Size = new System.Drawing.Size(144, 20);
            this.numYRightAxisMax.TabIndex = 2;
            // 
            // numYRightAxisMin
            // 
            this.numYRightAxisMin.Location = new System.Drawing.Point(160, 24);
            this.numYRightAxisMin.Maximum = new decimal(new int[] {
                                                                      1000000,
                                                                      0,
                                                                      0,
                                                                      0});
            this.numYRightAxisMin.Minimum = new decimal(new int[] {
                                                                      1000000,
                                                                      0,
                                                                      0,
                                                                      -2147483648});
            this.numYRightAxisMin.Name = "numYRightAxisMin";
            this.numYRightAxisMin.Size = new System.Drawing.Size(144, 20);
            this.numYRightAxisMin.TabIndex = 1;
            // 
            // chkYRightAxisAutoscale
            // 
            this.chkYRightAxisAutoscale.Checked = true;
            this.chkYRightAxisAutoscale.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkYRightAxisAutoscale.Location = new System.Drawing.Point(16, 24);
            this.chkYRightAxisAutoscale.Name = "chkYRightAxisAutoscale";
            this.chkYRightAxisAutoscale.TabIndex = 0;
            this.chkYRightAxisAutoscale.Text = "Autoscale";
            this.chkYRightAxisAutoscale.Click += new System.EventHandler(this.chkYRightAxisAutoscale_Click);
            // 
            // label23
            // 
            this.label23.AutoSize = true;
            this.label23.Location = new System.Drawing.Point(16, 66);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(94, 16);
            this.label23.TabIndex = 9;
            this.label23.Text = "Axis Scaling Type";
            // 
            // label24
            // 
            this.label24.AutoSize = true;
            this.label24.Location = new System.Drawing.Point(328, 24);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(26, 16);
            this.label24.TabIndex = 3;
            this.label24.Text = "Max";
            // 
            // label25
            // 
            this.label25.AutoSize = true;
            this.label25.Location = new System.Drawing.Point(128, 24);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(22, 16);
            this.label25.TabIndex = 2;
            this.label25.Text = "Min";
            // 
            // groupBox10
            // 
            this.groupBox10.Controls.Add(this.pnlYRightAxisMinorTickColor);
            this.groupBox10.Controls.Add(this.btnYRightAxisMinorTickColor);
            this.groupBox10.Controls.Add(this.numYRightAxisMinorTickCount);
            this.groupBox10.Controls.Add(this.label26);
            this.groupBox10.Location = new System.Drawing.Point(16, 288);
            this.groupBox10.Name = "groupBox10";
            this.groupBox10.Size = new System.Drawing.Size(520, 72);
            this.groupBox10.TabIndex = 6;
            this.groupBox10.TabStop = false;
            this.groupBox10.Text = "Minor Tick Marks";
            // 
            // pnlYRightAxisMinorTickColor
            // 
            this.pnlYRightAxisMinorTickColor.BackColor = System.Drawing.Color.White;
            this.pnlYRightAxisMinorTickColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYRightAxisMinorTickColor.Location = new System.Drawing.Point(344, 32);
            this.pnlYRightAxisMinorTickColor.Name = "pnlYRightAxisMinorTickColor";
            this.pnlYRightAxisMinorTickColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYRightAxisMinorTickColor.TabIndex = 9;
            // 
            // btnYRightAxisMinorTickColor
            // 
            this.btnYRightAxisMinorTickColor.Location = new System.Drawing.Point(264, 32);
            this.btnYRightAxisMinorTickColor.Name = "btnYRightAxisMinorTickColor";
            this.btnYRightAxisMinorTickColor.Size = new System.Drawing.Size(72, 23);
            this.btnYRightAxisMinorTickColor.TabIndex = 1;
            this.btnYRightAxisMinorTickColor.Text = "Color...";
            this.btnYRightAxisMinorTickColor.Click += new System.EventHandler(this.btnYRightAxisMinorTickColor_Click);
            // 
            // numYRightAxisMinorTickCount
            // 
            this.numYRightAxisMinorTickCount.Location = new System.Drawing.Point(208, 33);
            this.numYRightAxisMinorTickCount.Minimum = new decimal(new int[] {
                                                                                 1,
                                                                                 0,
                                                                                 0,
                                                                                 0});
            this.numYRightAxisMinorTickCount.Name = "numYRightAxisMinorTickCount";
            this.numYRightAxisMinorTickCount.Size = new System.Drawing.Size(48, 20);
            this.numYRightAxisMinorTickCount.TabIndex = 0;
            this.numYRightAxisMinorTickCount.Value = new decimal(new int[] {
                                                                               4,
                                                                               0,
                                                                               0,
                                                                               0});
            // 
            // label26
            // 
            this.label26.AutoSize = true;
            this.label26.Location = new System.Drawing.Point(16, 37);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(186, 16);
            this.label26.TabIndex = 0;
            this.label26.Text = "Number of ticks between major ticks";
            // 
            // label27
            // 
            this.label27.AutoSize = true;
            this.label27.Location = new System.Drawing.Point(112, 18);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(56, 16);
            this.label27.TabIndex = 27;
            this.label27.Text = "Axis Label";
            // 
            // groupBox11
            // 
            this.groupBox11.Controls.Add(this.pnlYRightAxisTickLabelColor);
            this.groupBox11.Controls.Add(this.pnlYRightAxisMajorTickColor);
            this.groupBox11.Controls.Add(this.btnYRightAxisTickLabelFont);
            this.groupBox11.Controls.Add(this.btnYRightAxisTickLabelColor);
            this.groupBox11.Controls.Add(this.numYRightAxisTickPrecision);
            this.groupBox11.Controls.Add(this.btnYRightAxisMajorTickColor);
            this.groupBox11.Controls.Add(this.numYRightAxisMajorTickCount);
            this.groupBox11.Controls.Add(this.label28);
            this.groupBox11.Controls.Add(this.label29);
            this.groupBox11.Location = new System.Drawing.Point(16, 168);
            this.groupBox11.Name = "groupBox11";
            this.groupBox11.Size = new System.Drawing.Size(520, 104);
            this.groupBox11.TabIndex = 5;
            this.groupBox11.TabStop = false;
            this.groupBox11.Text = "Major Tick Marks";
            // 
            // pnlYRightAxisTickLabelColor
            // 
            this.pnlYRightAxisTickLabelColor.BackColor = System.Drawing.Color.White;
            this.pnlYRightAxisTickLabelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYRightAxisTickLabelColor.Location = new System.Drawing.Point(344, 63);
            this.pnlYRightAxisTickLabelColor.Name = "pnlYRightAxisTickLabelColor";
            this.pnlYRightAxisTickLabelColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYRightAxisTickLabelColor.TabIndex = 10;
            // 
            // pnlYRightAxisMajorTickColor
            // 
            this.pnlYRightAxisMajorTickColor.BackColor = System.Drawing.Color.White;
            this.pnlYRightAxisMajorTickColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlYRightAxisMajorTickColor.Location = new System.Drawing.Point(344, 27);
            this.pnlYRightAxisMajorTickColor.Name = "pnlYRightAxisMajorTickColor";
            this.pnlYRightAxisMajorTickColor.Size = new System.Drawing.Size(23, 23);
            this.pnlYRightAxisMajorTickColor.TabIndex = 9;
            // 
            // btnYRightAxisTickLabelFont
            // 
            this.btnYRightAxisTickLabelFont.Location = new System.Drawing.Point(392, 63);
            this.btnYRightAxisTickLabelFont.Name = "btnYRightAxisTickLabelFont";
            this.btnYRightAxisTickLabelFont.Size = new System.Drawing.Size(72, 23);
            this.btnYRightAxisTickLabelFont.TabIndex = 4;
            this.btnYRightAxisTickLabelFont.Text = "Font...";
            this.btnYRightAxisTickLabelFont.Click += new System.EventHandler(this.btnYRightAxisTickLabelFont_Click);
            // 
            // btnYRightAxisTickLabelColor
            // 
            this.btnYRightAxisTickLabelColor.Location = new System.Drawing.Point(264, 63);
            this.btnYRightAxisTickLabelColor.Name = "btnYRightAxisTickLabelColor";
            this.btnYRightAxisTickLabelColor.Size = new System.Drawing.Size(72, 23);
            this.btnYRightAxisTickLabelColor.TabIndex = 3;
            this.btnYRightAxisTickLabelColor.Text = "Color...";
            this.btnYRightAxisTickLabelColor.Click += new System.EventHandler(this.btnYRightAxisTickLabelColor_Click);
            // 
            // numYRightAxisTickPrecision
            // 
            this.numYRightAxisTickPrecision.Location = new System.Drawing.Point(144, 64);
            this.numYRightAxisTickPrecision.Maximum = new decimal(new int[] {
                                                                                10,
                                                                                0,
                                                                                0,
                                                                                0});
            this.numYRightAxisTickPrecision.Name = "numYRightAxisTickPrecision";
            this.numYRightAxisTickPrecision.Size = new System.Drawing.Size(104, 20);
            this.numYRightAxisTickPrecision.TabIndex = 2;
            this.numYRightAxisTickPrecision.Value = new decimal(new int[] {
                                                                              1,
                                                                              0,
                                                                              0,
                                                                              0});
            // 
            // btnYRightAxisMajorTickColor
            // 
            this.btnYRightAxisMajorTickColor.Location = new System.Drawing.Point(264, 27);
            this.btnYRightAxisMajorTickColor.Name = "btnYRightAxisMajorTickColor";
            this.btnYRightAxisMajorTickColor.Size = new System.Drawing.Size(72, 23);
            this.btnYRightAxisMajorTickColor.TabIndex = 1;
            this.btnYRightAxisMajorTickColor.Text = "Color...";
            this.btnYRightAxisMajorTickColor.Click += new System.EventHandler(this.btnYRightAxisMajorTickColor_Click);
            // 
            // numYRightAxisMajorTickCount
            // 
            this.numYRightAxisMajorTickCount.Location = new System.Drawing.Point(144, 28);
            this.numYRightAxisMajorTickCount.Minimum = new decimal(new int[] {
                                                                                 1,
                                                                                 0,
                                                                                 0,
                                                                                 0});
            this.numYRightAxisMajorTickCount.Name = "numYRightAxisMajorTickCount";
            this.numYRightAxisMajorTickCount.Size = new System.Drawing.Size(104, 20);
            this.numYRightAxisMajorTickCount.TabIndex = 0;
            this.numYRightAxisMajorTickCount.Value = new decimal(new int[] {
                                                                               4,
                                                                               0,
                                                                               0,
                                                                               0});
            // 
            // label28
            // 
            this.label28.AutoSize = true;
            this.label28.Location = new System.Drawing.Point(16, 68);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(106, 16);
            this.label28.TabIndex = 3;
            this.label28.Text = "Tick Label Precision";
            // 
            // label29
            // 
            this.label29.AutoSize = true;
            this.label29.Location = new System.Drawing.Point(16, 32);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(127, 16);
            this.label29.TabIndex = 0;
            this.label29.Text = "Ticks between axis ends";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(79, 488);
            this.btnOK.Name = "btnOK";
            this.btnOK.TabIndex = 1;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnApply
            // 
            this.btnApply.Location = new System.Drawing.Point(243, 488);
            this.btnApply.Name = "btnApply";
            this.btnApply.TabIndex = 2;
            this.btnApply.Text = "Apply";
            this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(407, 488);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.TabIndex = 3;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // colorDialog1
            // 
            this.colorDialog1.SolidColorOnly = true;
            // 
            // fontDialog1
            // 
            this.fontDialog1.ShowEffects = false;
            // 
            // GraphPpg
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(560, 519);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnApply);
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.btnOK);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "GraphPpg";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Properties";
            this.Load += new System.EventHandler(this.GraphPpg_Load);
            this.tabControl1.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numBorderSize)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.tabPage2.ResumeLayout(false);
            this.groupBox16.ResumeLayout(false);
            this.groupBox15.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numPlot)).EndInit();
            this.tabPage3.ResumeLayout(false);
            this.tabPage4.ResumeLayout(false);
            this.tabPage5.ResumeLayout(false);
            this.GroupBox7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numXMaximum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numXMinimum)).EndInit();
            this.groupBox4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisMinorTickCount)).EndInit();
            this.groupBox5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisMajorTickPrecision)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisMajorTickCount)).EndInit();
            this.groupBox12.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisScrollbarMax)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numXAxisScrollbarMin)).EndInit();
            this.tabPage6.ResumeLayout(false);
            this.groupBox13.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisScrollbarMax)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisScrollbarMin)).EndInit();
            this.groupBox3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMax)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMin)).EndInit();
            this.groupBox6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMinorTickCount)).EndInit();
            this.groupBox8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisTickPrecision)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYLeftAxisMajorTickCount)).EndInit();
            this.tabPage7.ResumeLayout(false);
            this.groupBox14.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisScrollbarMax)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisScrollbarMin)).EndInit();
            this.groupBox9.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMax)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMin)).EndInit();
            this.groupBox10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMinorTickCount)).EndInit();
            this.groupBox11.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisTickPrecision)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numYRightAxisMajorTickCount)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
	}
}
