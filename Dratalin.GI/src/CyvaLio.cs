using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Dratalin.GI
{
	/// <summary>
	/// The graph control that Graph inherits. It owns the title, border, legend, grids, axes and
	/// plots, paints them through a PaintBuffer, scales its axes to the data when asked and lets
	/// the user zoom with the mouse. Every sub-component it holds reports its changes back here
	/// through ViComponent.ControlRef and SubComponentChanged.
	/// </summary>
	public class CyvaLio : Control
	{
		#region Member Variables

		protected Title			m_title;
		protected Border		m_border;
		protected Legend		m_legend;
		protected Grid			m_majorGrid;
		protected Grid			m_minorGrid;
		protected XAxis			m_xAxis;
		protected YAxis			m_yLeftAxis;
		protected YAxis			m_yRightAxis;
		protected AxisScrollbar	m_xAxisScrollbar;
		protected AxisScrollbar	m_yLeftAxisScrollbar;
		protected AxisScrollbar	m_yRightAxisScrollbar;
		protected Plot[]		m_plots;

		protected double[,]		m_yValues;
		protected double[,]		m_xSeriesValues;
		protected double[,,]	m_xyValues;
		protected DateTime[]	m_xDateValues;
		protected string[]		m_xLabels;

		protected bool			m_xAutoScale		= false;
		protected bool			m_yLeftAutoScale	= false;
		protected bool			m_yRightAutoScale	= false;
		protected bool			m_allowZoom			= false;
		protected string		m_zoomOutMenu		= "Zoom Out";
		protected string		m_zoomNormalMenu	= "Zoom Normal";
		protected Color			m_plotBackColor		= Color.Black;
		protected Image			m_plotBackImage		= null;

		/// <summary>
		/// The plot area in client coordinates, from the last layout.
		/// </summary>
		protected Rectangle		m_plotRect			= Rectangle.Empty;
		protected bool			m_layoutValid		= false;
		/// <summary>
		/// Set while painting, so that autoscale and BeforePlotPaint handlers that change an axis
		/// do not start another paint.
		/// </summary>
		protected bool			m_painting			= false;

		/// <summary>
		/// Each zoom-in saves the six axis limits (X, left Y, right Y) here.
		/// </summary>
		protected ArrayList		m_zoomStack			= new ArrayList();
		protected double[]		m_xSpread;
		protected bool			m_dragging			= false;
		protected Point			m_dragStart;
		protected Point			m_dragEnd;
		protected ContextMenuStrip m_zoomMenu;

		private static readonly Color[] s_plotColors = {Color.Red, Color.RoyalBlue, Color.Purple,
			Color.Turquoise, Color.Magenta, Color.Aqua, Color.CadetBlue, Color.LightSlateGray};

		#endregion

		#region Events

		[Description("Raised after the mouse has zoomed in on a rectangle")]
		public event EventHandler ZoomedIn;
		[Description("Raised after the zoom menu went back one zoom step")]
		public event EventHandler ZoomedOut;
		[Description("Raised after the zoom menu went back to the range before the first zoom")]
		public event EventHandler ZoomedNormal;
		/// <summary>
		/// Raised on every paint once the axes, grids and plot background are drawn and before the
		/// plots are, with the plot rectangle as the clip rectangle.
		/// </summary>
		[Description("Raised before the plots are painted")]
		public event PaintEventHandler BeforePlotPaint;

		#endregion

		#region Constructors

		public CyvaLio()
		{
			SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
				ControlStyles.ResizeRedraw | ControlStyles.Opaque, true);

			Title = new Title(true, "", new Font("Arial", 8), Color.Black);
			Border = new Border();
			Legend = new Legend();
			MajorGrid = new Grid();
			MinorGrid = new Grid();
			XAxis = new XAxis();
			YLeftAxis = new YAxis(AxisPlacement.Left);
			YRightAxis = new YAxis(AxisPlacement.Right);
			m_yRightAxis.Visible = false;
			XAxisScrollbar = new AxisScrollbar(ScrollMode.Hide, 0, 10);
			YLeftAxisScrollbar = new AxisScrollbar(ScrollMode.Hide, 0, 10);
			YRightAxisScrollbar = new AxisScrollbar(ScrollMode.Hide, 0, 10);

			m_plots = new Plot[s_plotColors.Length];
			for (int i = 0; i < m_plots.Length; i++)
			{
				m_plots[i] = new Plot(s_plotColors[i], true, PlotType.Line, "Label " + (i + 1), 0);
			}

			m_zoomMenu = new ContextMenuStrip();
			m_zoomMenu.Items.Add(m_zoomOutMenu, null, delegate { ZoomOut(); });
			m_zoomMenu.Items.Add(m_zoomNormalMenu, null, delegate { ZoomNormal(); });
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && m_zoomMenu != null)
			{
				m_zoomMenu.Dispose();
				m_zoomMenu = null;
			}
			base.Dispose(disposing);
		}

		#endregion

		#region Sub-component properties

		/// <summary>
		/// Hands this control to a sub-component, so its changes come back to SubComponentChanged.
		/// </summary>
		private T Attach<T>(T component) where T : ViComponent
		{
			if (component != null)
			{
				component.ControlRef = this;
			}
			Axis axis = component as Axis;
			if (axis != null)
			{
				axis.DesignMode = DesignMode;
			}
			Changed();
			return component;
		}

		[Description("The graph title")]
		public Title Title
		{
			get{return m_title;}
			set{m_title = Attach(value);}
		}

		[Description("The frame round the graph")]
		public Border Border
		{
			get{return m_border;}
			set{m_border = Attach(value);}
		}

		[Description("The graph legend")]
		public Legend Legend
		{
			get{return m_legend;}
			set{m_legend = Attach(value);}
		}

		[Description("The grid drawn at the major ticks")]
		public Grid MajorGrid
		{
			get{return m_majorGrid;}
			set{m_majorGrid = Attach(value);}
		}

		[Description("The grid drawn at the minor ticks")]
		public Grid MinorGrid
		{
			get{return m_minorGrid;}
			set{m_minorGrid = Attach(value);}
		}

		[Description("The horizontal axis")]
		public XAxis XAxis
		{
			get{return m_xAxis;}
			set{m_xAxis = Attach(value);}
		}

		[Description("The vertical axis on the left, used by plots with YAxisIndex 0")]
		public YAxis YLeftAxis
		{
			get{return m_yLeftAxis;}
			set{m_yLeftAxis = Attach(value);}
		}

		[Description("The vertical axis on the right, used by plots with YAxisIndex 1")]
		public YAxis YRightAxis
		{
			get{return m_yRightAxis;}
			set{m_yRightAxis = Attach(value);}
		}

		[Description("The scroll range of the horizontal axis")]
		public AxisScrollbar XAxisScrollbar
		{
			get{return m_xAxisScrollbar;}
			set{m_xAxisScrollbar = Attach(value);}
		}

		[Description("The scroll range of the left axis")]
		public AxisScrollbar YLeftAxisScrollbar
		{
			get{return m_yLeftAxisScrollbar;}
			set{m_yLeftAxisScrollbar = Attach(value);}
		}

		[Description("The scroll range of the right axis")]
		public AxisScrollbar YRightAxisScrollbar
		{
			get{return m_yRightAxisScrollbar;}
			set{m_yRightAxisScrollbar = Attach(value);}
		}

		#endregion

		#region Data properties

		[Description("The data series; plot p draws row p of YValues")]
		public Plot[] Plots
		{
			get{return m_plots;}
			set{m_plots = value;Changed();}
		}

		/// <summary>
		/// Values indexed [plot, sample]. The array is kept, not copied, so a caller may fill it in
		/// place and then Refresh.
		/// </summary>
		[Browsable(false)]
		public double[,] YValues
		{
			get{return m_yValues;}
			set
			{
				// A new array is spread over the normal X range it is given in; the same array
				// given again keeps that spread, so later axis changes only move the view over it.
				if (value != m_yValues)
				{
					double min, max;
					NormalXRange(out min, out max);
					m_xSpread = new double[] { min, max };
				}
				m_yValues = value;
				Changed();
			}
		}

		/// <summary>
		/// X values indexed [plot, sample]; a plot past the last row uses the last row. Without
		/// them the samples are spread evenly across the X axis.
		/// </summary>
		[Browsable(false)]
		public double[,] XSeriesValues
		{
			get{return m_xSeriesValues;}
			set{m_xSeriesValues = value;Changed();}
		}

		/// <summary>
		/// X and Y values together, indexed [plot, sample, 0 for X or 1 for Y]. Setting them
		/// fills XSeriesValues and YValues.
		/// </summary>
		[Browsable(false)]
		public double[,,] XYValues
		{
			get{return m_xyValues;}
			set
			{
				m_xyValues = value;
				if (value != null)
				{
					int plots = value.GetLength(0), samples = value.GetLength(1);
					double[,] x = new double[plots, samples], y = new double[plots, samples];
					for (int p = 0; p < plots; p++)
					{
						for (int i = 0; i < samples; i++)
						{
							x[p, i] = value[p, i, 0];
							y[p, i] = value[p, i, 1];
						}
					}
					m_xSeriesValues = x;
					m_yValues = y;
				}
				Changed();
			}
		}

		/// <summary>
		/// Dates of the samples, shared by all plots. Setting them fills row 0 of XSeriesValues
		/// with their ticks, the unit of a DateTime axis.
		/// </summary>
		[Browsable(false)]
		public DateTime[] XDateValues
		{
			get{return m_xDateValues;}
			set
			{
				m_xDateValues = value;
				if (value != null)
				{
					double[,] x = new double[1, value.Length];
					for (int i = 0; i < value.Length; i++)
					{
						x[0, i] = value[i].Ticks;
					}
					m_xSeriesValues = x;
				}
				Changed();
			}
		}

		/// <summary>
		/// Texts shown in place of the X axis tick labels, first to last.
		/// </summary>
		[Description("Texts for the X axis tick labels; null shows the values")]
		public string[] XLabels
		{
			get{return m_xLabels;}
			set
			{
				m_xLabels = value;
				if (value == null)
				{
					m_xAxis.UpdateLabels();
				}
				Changed();
			}
		}

		#endregion

		#region Appearance and behaviour properties

		[Description("Scale the X axis to the X values at each paint")]
		public bool XAxisAutoScale
		{
			get{return m_xAutoScale;}
			set{m_xAutoScale = value;Changed();}
		}

		[Description("Scale the left axis to its plots' values at each paint")]
		public bool YLeftAxisAutoScale
		{
			get{return m_yLeftAutoScale;}
			set{m_yLeftAutoScale = value;Changed();}
		}

		[Description("Scale the right axis to its plots' values at each paint")]
		public bool YRightAxisAutoScale
		{
			get{return m_yRightAutoScale;}
			set{m_yRightAutoScale = value;Changed();}
		}

		[Description("The color behind the plots")]
		public Color PlotBackgroundColor
		{
			get{return m_plotBackColor;}
			set{m_plotBackColor = value;Changed();}
		}

		[Description("An image stretched over the plot area")]
		public Image PlotBackgroundImage
		{
			get{return m_plotBackImage;}
			set{m_plotBackImage = value;Changed();}
		}

		[Description("Lets the user drag a rectangle to zoom in, and zoom back with the right-click menu while zoomed in")]
		public bool AllowZoom
		{
			get{return m_allowZoom;}
			set{m_allowZoom = value;}
		}

		[Description("The text of the menu item that goes back one zoom step")]
		public string ZoomOutMenu
		{
			get{return m_zoomOutMenu;}
			set{m_zoomOutMenu = value;m_zoomMenu.Items[0].Text = value;}
		}

		[Description("The text of the menu item that goes back to the range before zooming")]
		public string ZoomNormalMenu
		{
			get{return m_zoomNormalMenu;}
			set{m_zoomNormalMenu = value;m_zoomMenu.Items[1].Text = value;}
		}

		/// <summary>
		/// The plot area in client coordinates, so callers can place markers over it.
		/// </summary>
		[Browsable(false)]
		public Rectangle PlotRectangle
		{
			get
			{
				if (!m_layoutValid && !m_painting)
				{
					using (Bitmap bmp = new Bitmap(1, 1))
					using (Graphics g = Graphics.FromImage(bmp))
					{
						Rectangle rc = ClientRectangle;
						DoLayout(g, ref rc);
					}
				}
				return m_plotRect;
			}
		}

		#endregion

		#region Public methods

		/// <summary>
		/// Called by a sub-component (through ViComponent.NotifyControl) when one of its settings
		/// changed; the graph lays itself out again and repaints.
		/// </summary>
		public void SubComponentChanged(Type type)
		{
			Changed();
		}

		/// <summary>
		/// Redraws the graph now with the current data and axis settings.
		/// </summary>
		public void Operate()
		{
			Changed();
			Refresh();
		}

		/// <summary>
		/// Removes all data, so only the empty axes are drawn.
		/// </summary>
		public void Clear()
		{
			m_yValues = null;
			m_xSeriesValues = null;
			m_xyValues = null;
			m_xDateValues = null;
			Changed();
		}

		#endregion

		#region Layout and painting

		protected void Changed()
		{
			if (m_painting)
				return;
			m_layoutValid = false;
			Invalidate();
		}

		protected override void OnResize(EventArgs e)
		{
			m_layoutValid = false;
			base.OnResize(e);
		}

		/// <summary>
		/// Zero for a hidden axis or one without labels, which is then not drawn.
		/// </summary>
		private static int AxisSize(Axis axis, Graphics g)
		{
			if (axis == null || !axis.Visible || axis.Labels.Count == 0)
				return 0;
			// YAxis reads one label per major tick and one for each end.
			if (axis is YAxis && axis.Labels.Count < axis.MajorTickCount + 2)
				return 0;
			return axis.GetAxisSize(g);
		}

		/// <summary>
		/// Draws the border, title and an outside legend into g and places the plot area between
		/// the axes. The PlotRectangle getter runs it on a scratch bitmap.
		/// </summary>
		protected virtual void DoLayout(Graphics g, ref Rectangle rc)
		{
			if (m_border != null) m_border.Draw(g, ref rc);
			rc.Inflate(-3, -3);
			if (m_title != null) m_title.Draw(g, ref rc);
			if (m_legend != null && !m_legend.IsInside)
			{
				FillLegend();
				m_legend.Draw(g, ref rc);
			}

			int xSize = AxisSize(m_xAxis, g);
			int leftSize = AxisSize(m_yLeftAxis, g);
			int rightSize = AxisSize(m_yRightAxis, g);
			// Half a label height above and below, so the end labels of a Y axis fit.
			int half = (int)(g.MeasureString("0", m_yLeftAxis.TickLabelFont).Height / 2) + 1;
			int left = rc.Left + Math.Max(leftSize, 4);
			int right = rc.Right - Math.Max(rightSize, 12);
			int top = rc.Top + half;
			int bottom = rc.Bottom - Math.Max(xSize, half);
			m_plotRect = new Rectangle(left, top, Math.Max(right - left, 1), Math.Max(bottom - top, 1));
			m_layoutValid = true;
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			PaintBuffer buffer = new PaintBuffer(e, ClientRectangle);
			if (m_dragging && m_dragImage != null)
			{
				buffer.Graphics.DrawImage(m_dragImage, 0, 0);
				DrawZoomBand(buffer.Graphics);
			}
			else
			{
				DrawGraph(buffer.Graphics);
			}
			buffer.Flush();
			base.OnPaint(e);
		}

		/// <summary>
		/// Paints the whole graph into g in client coordinates.
		/// </summary>
		protected void DrawGraph(Graphics g)
		{
			m_painting = true;
			try
			{
				Rectangle rc = ClientRectangle;
				using (SolidBrush back = new SolidBrush(BackColor))
				{
					g.FillRectangle(back, rc);
				}
				if (BackgroundImage != null)
				{
					g.DrawImage(BackgroundImage, rc);
				}
				AutoScale();
				if (m_xLabels != null)
				{
					ArrayList labels = new ArrayList();
					for (int i = 0; i < m_xLabels.Length; i++)
					{
						labels.Add(new TickLabel(i, m_xLabels[i]));
					}
					m_xAxis.Labels = labels;
				}

				DoLayout(g, ref rc);
				Rectangle plot = m_plotRect;
				using (SolidBrush back = new SolidBrush(m_plotBackColor))
				{
					g.FillRectangle(back, plot);
				}
				if (m_plotBackImage != null)
				{
					g.DrawImage(m_plotBackImage, plot);
				}

				if (AxisSize(m_xAxis, g) > 0)
					m_xAxis.Draw(g, new Rectangle(plot.Left, plot.Bottom, plot.Width, AxisSize(m_xAxis, g)));
				int size = AxisSize(m_yLeftAxis, g);
				if (size > 0)
					m_yLeftAxis.Draw(g, new Rectangle(plot.Left - size, plot.Top, size, plot.Height));
				size = AxisSize(m_yRightAxis, g);
				if (size > 0)
					m_yRightAxis.Draw(g, new Rectangle(plot.Right, plot.Top, size, plot.Height));

				g.SetClip(plot);
				DrawGrid(g, m_minorGrid, false);
				DrawGrid(g, m_majorGrid, true);

				if (BeforePlotPaint != null)
				{
					BeforePlotPaint(this, new PaintEventArgs(g, plot));
				}
				DrawPlots(g);
				g.ResetClip();

				if (m_legend != null && m_legend.IsInside)
				{
					FillLegend();
					Rectangle inside = Rectangle.Inflate(plot, -4, -4);
					m_legend.Draw(g, ref inside);
				}
			}
			finally
			{
				m_painting = false;
			}
		}

		/// <summary>
		/// Hands the legend one entry per plot: its name, colour and visibility.
		/// </summary>
		private void FillLegend()
		{
			int n = m_plots == null ? 0 : m_plots.Length;
			string[] labels = new string[n];
			Color[] colors = new Color[n];
			bool[] visible = new bool[n];
			for (int i = 0; i < n; i++)
			{
				Plot plot = m_plots[i];
				if (plot == null) continue;
				labels[i] = plot.Name;
				colors[i] = plot.Color;
				visible[i] = plot.Visible;
			}
			m_legend.Labels = labels;
			m_legend.SeriesColors = colors;
			m_legend.LabelsVisible = visible;
		}

		/// <summary>
		/// Draws grid lines at the tick positions the visible axes recorded while drawing:
		/// vertical lines from the X axis, horizontal ones from the left axis, or from the right
		/// axis when the left one is hidden.
		/// </summary>
		private void DrawGrid(Graphics g, Grid grid, bool major)
		{
			if (grid == null || !grid.Visible)
				return;
			Rectangle plot = m_plotRect;
			using (Pen pen = new Pen(grid.Color))
			{
				if (!major) pen.DashStyle = DashStyle.Dot;
				if (grid.VerticalVisible && m_xAxis.Visible)
				{
					float[] xs = major ? m_xAxis.MajorTickXValues : m_xAxis.MinorTickXValues;
					for (int i = 0; xs != null && i < xs.Length; i++)
					{
						if (major || i % (m_xAxis.MinorTickCount + 1) != 0)
							g.DrawLine(pen, xs[i], plot.Top, xs[i], plot.Bottom);
					}
				}
				YAxis y = m_yLeftAxis.Visible ? m_yLeftAxis : m_yRightAxis;
				if (grid.HorizontalVisible && y.Visible)
				{
					float[] ys = major ? y.MajorTickYValues : y.MinorTickYValues;
					for (int i = 0; ys != null && i < ys.Length; i++)
					{
						if (major || i % (y.MinorTickCount + 1) != 0)
							g.DrawLine(pen, plot.Left, ys[i], plot.Right, ys[i]);
					}
				}
			}
		}

		#endregion

		#region Scaling

		/// <summary>
		/// The X range the samples are spread over when there are no X values: the range before
		/// the first zoom-in, or the current one.
		/// </summary>
		private void NormalXRange(out double min, out double max)
		{
			if (m_zoomStack.Count > 0)
			{
				double[] first = (double[])m_zoomStack[0];
				min = first[0]; max = first[1];
			}
			else
			{
				min = m_xAxis.MinValue; max = m_xAxis.MaxValue;
			}
		}

		/// <summary>
		/// Where v falls on the axis, 0 at its minimum and 1 at its maximum (reversed when
		/// inverted); NaN where it cannot be placed.
		/// </summary>
		private static double Fraction(Axis axis, double v)
		{
			double min = axis.MinValue, max = axis.MaxValue;
			if (axis.AxisType == AxisType.Log)
			{
				if (v <= 0 || min <= 0 || max <= 0)
					return double.NaN;
				v = Math.Log10(v); min = Math.Log10(min); max = Math.Log10(max);
			}
			if (max == min || double.IsNaN(v))
				return double.NaN;
			double f = (v - min) / (max - min);
			if (axis.AxisType == AxisType.Inverted)
				f = 1 - f;
			// Keeps far outside points at coordinates GDI+ can draw.
			return Math.Max(-10, Math.Min(11, f));
		}

		private float XPixel(double v)
		{
			return (float)(m_plotRect.Left + Fraction(m_xAxis, v) * m_plotRect.Width);
		}

		private float YPixel(Axis axis, double v)
		{
			return (float)(m_plotRect.Bottom - Fraction(axis, v) * m_plotRect.Height);
		}

		/// <summary>
		/// The X value of a sample: from XSeriesValues when given, else spread evenly over the
		/// X range its YValues array was given in, or centred in equal slots for column plots: one
		/// per major tick interval when the X axis centres its labels in them, as bar charts do.
		/// </summary>
		private double XValue(int plot, int sample, int count, bool slots)
		{
			double[,] xs = m_xSeriesValues;
			if (xs != null && xs.GetLength(0) > 0)
			{
				if (sample >= xs.GetLength(1))
					return double.NaN;
				return xs[Math.Min(plot, xs.GetLength(0) - 1), sample];
			}
			double min = m_xSpread[0], max = m_xSpread[1];
			if (slots)
				return min + (sample + 0.5) * (max - min) / (m_xAxis.CenterLabels ? m_xAxis.MajorTickCount + 1 : count);
			if (count < 2)
				return (min + max) / 2;
			return min + sample * (max - min) / (count - 1);
		}

		/// <summary>
		/// Sets each axis that has AutoScale on to the range of its data. Nothing is scaled while
		/// zoomed in, so the zoom stays.
		/// </summary>
		protected void AutoScale()
		{
			if (m_zoomStack.Count > 0)
				return;
			double[,] xs = m_xSeriesValues;
			if (m_xAutoScale && xs != null)
			{
				ScaleTo(m_xAxis, xs, -1);
			}
			if (m_yValues != null)
			{
				if (m_yLeftAutoScale) ScaleTo(m_yLeftAxis, m_yValues, 0);
				if (m_yRightAutoScale) ScaleTo(m_yRightAxis, m_yValues, 1);
			}
		}

		/// <summary>
		/// Sets the axis to the smallest and largest value in data: all rows when axisIndex is -1,
		/// else only the rows of visible plots on that Y axis.
		/// </summary>
		private void ScaleTo(Axis axis, double[,] data, int axisIndex)
		{
			double min = double.MaxValue, max = double.MinValue;
			for (int p = 0; p < data.GetLength(0); p++)
			{
				if (axisIndex >= 0)
				{
					if (m_plots == null || p >= m_plots.Length || m_plots[p] == null)
						continue;
					if (!m_plots[p].Visible || (m_plots[p].YAxisIndex == 1 ? 1 : 0) != axisIndex)
						continue;
				}
				for (int i = 0; i < data.GetLength(1); i++)
				{
					double v = data[p, i];
					if (double.IsNaN(v) || double.IsInfinity(v) || (axis.AxisType == AxisType.Log && v <= 0))
						continue;
					min = Math.Min(min, v);
					max = Math.Max(max, v);
				}
			}
			if (min > max)
				return;
			if (min == max)
			{
				min -= 1;
				max += 1;
			}
			axis.SetMin(min);
			axis.SetMax(max);
		}

		#endregion

		#region Plots

		private static Color ColorAt(Plot plot, double v)
		{
			if (plot.HighAlarmEnable && v > plot.HighAlarmValue)
				return plot.HighAlarmColor;
			if (plot.LowAlarmEnable && v < plot.LowAlarmValue)
				return plot.LowAlarmColor;
			return plot.Color;
		}

		private static bool IsColumn(PlotType type)
		{
			return type == PlotType.Bar || type == PlotType.MultiColumnCluster;
		}

		/// <summary>
		/// Draws every visible plot that has a row in YValues, as its PlotType and Symbol say.
		/// </summary>
		protected void DrawPlots(Graphics g)
		{
			double[,] y = m_yValues;
			if (y == null || m_plots == null)
				return;
			int rows = y.GetLength(0), n = y.GetLength(1);
			if (n == 0)
				return;

			// Column clusters share each sample's slot.
			int clusterCount = 0;
			for (int p = 0; p < m_plots.Length && p < rows; p++)
			{
				if (m_plots[p] != null && m_plots[p].Visible && m_plots[p].PlotType == PlotType.MultiColumnCluster)
					clusterCount++;
			}
			int cluster = 0;

			for (int p = 0; p < m_plots.Length && p < rows; p++)
			{
				Plot plot = m_plots[p];
				if (plot == null || !plot.Visible)
					continue;
				Axis axis = plot.YAxisIndex == 1 ? (Axis)m_yRightAxis : m_yLeftAxis;
				bool column = IsColumn(plot.PlotType);

				PointF[] pts = new PointF[n];
				for (int i = 0; i < n; i++)
				{
					pts[i] = new PointF(XPixel(XValue(p, i, n, column)), YPixel(axis, y[p, i]));
				}
				// Columns, poles and areas stand on 0, or on the nearest end of the axis.
				double baseValue = Math.Max(Math.Min(0, Math.Max(axis.MinValue, axis.MaxValue)), Math.Min(axis.MinValue, axis.MaxValue));
				float baseY = YPixel(axis, axis.AxisType == AxisType.Log ? Math.Min(axis.MinValue, axis.MaxValue) : baseValue);

				switch (plot.PlotType)
				{
					case PlotType.Bar:
					case PlotType.MultiColumnCluster:
						DrawColumns(g, plot, y, p, pts, baseY, plot.PlotType == PlotType.Bar ? 1 : clusterCount, plot.PlotType == PlotType.Bar ? 0 : cluster);
						if (plot.PlotType == PlotType.MultiColumnCluster) cluster++;
						break;
					case PlotType.plPole:
						for (int i = 0; i < n; i++)
						{
							if (float.IsNaN(pts[i].X) || float.IsNaN(pts[i].Y)) continue;
							using (Pen pen = new Pen(ColorAt(plot, y[p, i])))
								g.DrawLine(pen, pts[i].X, baseY, pts[i].X, pts[i].Y);
						}
						break;
					case PlotType.Area:
						DrawArea(g, plot, pts, baseY);
						break;
					case PlotType.Symbols:
						break;
					default:
						DrawLine(g, plot, y, p, pts, plot.PlotType == PlotType.Step);
						break;
				}
				if (plot.PlotType == PlotType.Symbols || plot.PlotType == PlotType.LineAndSymbols)
				{
					DrawSymbols(g, plot, pts);
				}
			}
		}

		/// <summary>
		/// Joins the points of one plot, skipping missing ones. Step holds each value level up to
		/// the next sample.
		/// </summary>
		private void DrawLine(Graphics g, Plot plot, double[,] y, int p, PointF[] pts, bool step)
		{
			bool alarms = plot.HighAlarmEnable || plot.LowAlarmEnable;
			ArrayList run = new ArrayList();
			using (Pen pen = new Pen(plot.Color))
			{
				for (int i = 0; i <= pts.Length; i++)
				{
					bool ok = i < pts.Length && !float.IsNaN(pts[i].X) && !float.IsNaN(pts[i].Y);
					if (ok && run.Count > 0)
					{
						PointF a = (PointF)run[run.Count - 1];
						if (step)
							run.Add(new PointF(pts[i].X, a.Y));
						if (alarms)
						{
							// Each segment takes the colour of the value it ends on.
							pen.Color = ColorAt(plot, y[p, i]);
							g.DrawLine(pen, step ? (PointF)run[run.Count - 1] : a, pts[i]);
							if (step) g.DrawLine(pen, a, (PointF)run[run.Count - 1]);
						}
					}
					if (ok)
					{
						run.Add(pts[i]);
						continue;
					}
					if (!alarms && run.Count > 1)
						g.DrawLines(pen, (PointF[])run.ToArray(typeof(PointF)));
					run.Clear();
				}
			}
		}

		private void DrawArea(Graphics g, Plot plot, PointF[] pts, float baseY)
		{
			ArrayList run = new ArrayList();
			using (SolidBrush brush = new SolidBrush(plot.Color))
			{
				for (int i = 0; i <= pts.Length; i++)
				{
					bool ok = i < pts.Length && !float.IsNaN(pts[i].X) && !float.IsNaN(pts[i].Y);
					if (ok)
					{
						run.Add(pts[i]);
						continue;
					}
					if (run.Count > 1)
					{
						PointF first = (PointF)run[0], last = (PointF)run[run.Count - 1];
						run.Add(new PointF(last.X, baseY));
						run.Add(new PointF(first.X, baseY));
						g.FillPolygon(brush, (PointF[])run.ToArray(typeof(PointF)));
					}
					run.Clear();
				}
			}
		}

		/// <summary>
		/// Draws a column per sample, 80% of its slot wide and at least one pixel; a cluster
		/// column takes its share of the slot, in plot order.
		/// </summary>
		private void DrawColumns(Graphics g, Plot plot, double[,] y, int p, PointF[] pts, float baseY, int count, int index)
		{
			float slot = (float)m_plotRect.Width / pts.Length;
			if (m_xSeriesValues == null)
			{
				slot = Math.Abs(XPixel(m_xSpread[1]) - XPixel(m_xSpread[0])) / pts.Length;
			}
			float step = slot * 0.8f / count, width = Math.Max(1f, step);
			for (int i = 0; i < pts.Length; i++)
			{
				if (float.IsNaN(pts[i].X) || float.IsNaN(pts[i].Y))
					continue;
				float x = pts[i].X - slot * 0.4f + index * step;
				if (count == 1) x = pts[i].X - width / 2;
				float top = Math.Min(pts[i].Y, baseY), height = Math.Abs(pts[i].Y - baseY);
				if (height < 0.5f || x > m_plotRect.Right || x + width < m_plotRect.Left)
					continue;
				using (SolidBrush brush = new SolidBrush(ColorAt(plot, y[p, i])))
					g.FillRectangle(brush, x, top, width, height);
			}
		}

		private void DrawSymbols(Graphics g, Plot plot, PointF[] pts)
		{
			if (plot.Symbol == Symbol.None)
				return;
			plot.SetSymbol(m_plotBackColor);
			Image img = plot.SymbolBitmap;
			if (img == null)
				return;
			foreach (PointF pt in pts)
			{
				if (float.IsNaN(pt.X) || float.IsNaN(pt.Y) || !m_plotRect.Contains(Point.Round(pt)))
					continue;
				g.DrawImage(img, (int)pt.X - img.Width / 2, (int)pt.Y - img.Height / 2, img.Width, img.Height);
			}
		}

		#endregion

		#region Zoom

		protected Bitmap m_dragImage;

		/// <summary>
		/// The right-click menu; it is offered only while zoomed in.
		/// </summary>
		internal ContextMenuStrip ZoomMenu
		{
			get{return m_zoomMenu;}
		}

		protected override void OnMouseDown(MouseEventArgs e)
		{
			if (m_allowZoom && e.Button == MouseButtons.Left && PlotRectangle.Contains(e.Location))
			{
				m_dragging = true;
				m_dragStart = m_dragEnd = e.Location;
				// A snapshot, so the band moves without repainting the data.
				m_dragImage = new Bitmap(Math.Max(1, Width), Math.Max(1, Height));
				using (Graphics g = Graphics.FromImage(m_dragImage))
				{
					DrawGraph(g);
				}
			}
			base.OnMouseDown(e);
		}

		protected override void OnMouseMove(MouseEventArgs e)
		{
			if (m_dragging)
			{
				m_dragEnd = e.Location;
				Invalidate();
			}
			base.OnMouseMove(e);
		}

		protected override void OnMouseUp(MouseEventArgs e)
		{
			if (m_dragging && e.Button == MouseButtons.Left)
			{
				m_dragging = false;
				m_dragImage.Dispose();
				m_dragImage = null;
				m_dragEnd = e.Location;
				Rectangle band = ZoomBand();
				if (band.Width >= 4 && band.Height >= 4)
				{
					ZoomIn(band);
				}
				Invalidate();
			}
			base.OnMouseUp(e);
		}

		private Rectangle ZoomBand()
		{
			Rectangle band = Rectangle.FromLTRB(Math.Min(m_dragStart.X, m_dragEnd.X), Math.Min(m_dragStart.Y, m_dragEnd.Y),
				Math.Max(m_dragStart.X, m_dragEnd.X), Math.Max(m_dragStart.Y, m_dragEnd.Y));
			return Rectangle.Intersect(band, m_plotRect);
		}

		private void DrawZoomBand(Graphics g)
		{
			Color c = Color.FromArgb(255 - m_plotBackColor.R, 255 - m_plotBackColor.G, 255 - m_plotBackColor.B);
			using (Pen pen = new Pen(c))
			{
				pen.DashStyle = DashStyle.Dash;
				g.DrawRectangle(pen, ZoomBand());
			}
		}

		/// <summary>
		/// The axis value at a pixel, the inverse of XPixel and YPixel.
		/// </summary>
		private static double ValueAt(Axis axis, double fraction)
		{
			if (axis.AxisType == AxisType.Inverted)
				fraction = 1 - fraction;
			double min = axis.MinValue, max = axis.MaxValue;
			if (axis.AxisType == AxisType.Log && min > 0 && max > 0)
				return Math.Pow(10, Math.Log10(min) + fraction * (Math.Log10(max) - Math.Log10(min)));
			return min + fraction * (max - min);
		}

		private double[] AxisRanges()
		{
			return new double[] {m_xAxis.MinValue, m_xAxis.MaxValue, m_yLeftAxis.MinValue,
				m_yLeftAxis.MaxValue, m_yRightAxis.MinValue, m_yRightAxis.MaxValue};
		}

		private void SetRange(Axis axis, double a, double b)
		{
			axis.SetMin(Math.Min(a, b));
			axis.SetMax(Math.Max(a, b));
		}

		private void SetRanges(double[] r)
		{
			SetRange(m_xAxis, r[0], r[1]);
			SetRange(m_yLeftAxis, r[2], r[3]);
			SetRange(m_yRightAxis, r[4], r[5]);
		}

		/// <summary>
		/// Sets the axes to the values under the band (in client pixels), saves the old range and
		/// raises ZoomedIn.
		/// </summary>
		internal void ZoomIn(Rectangle band)
		{
			Rectangle plot = m_plotRect;
			double left = (double)(band.Left - plot.Left) / plot.Width, right = (double)(band.Right - plot.Left) / plot.Width;
			double bottom = (double)(plot.Bottom - band.Bottom) / plot.Height, top = (double)(plot.Bottom - band.Top) / plot.Height;
			double[] old = AxisRanges();
			double[] r = {ValueAt(m_xAxis, left), ValueAt(m_xAxis, right), ValueAt(m_yLeftAxis, bottom),
							 ValueAt(m_yLeftAxis, top), ValueAt(m_yRightAxis, bottom), ValueAt(m_yRightAxis, top)};
			m_zoomStack.Add(old);
			SetRanges(r);
			if (ZoomedIn != null) ZoomedIn(this, EventArgs.Empty);
			Changed();
		}

		/// <summary>
		/// Goes back to the axis range before the last zoom-in.
		/// </summary>
		internal void ZoomOut()
		{
			if (m_zoomStack.Count == 0)
				return;
			double[] r = (double[])m_zoomStack[m_zoomStack.Count - 1];
			m_zoomStack.RemoveAt(m_zoomStack.Count - 1);
			SetRanges(r);
			if (ZoomedOut != null) ZoomedOut(this, EventArgs.Empty);
			Changed();
		}

		/// <summary>
		/// Goes back to the axis range before the first zoom-in.
		/// </summary>
		internal void ZoomNormal()
		{
			if (m_zoomStack.Count == 0)
				return;
			double[] r = (double[])m_zoomStack[0];
			m_zoomStack.Clear();
			SetRanges(r);
			if (ZoomedNormal != null) ZoomedNormal(this, EventArgs.Empty);
			Changed();
		}

		private const int WM_CONTEXTMENU = 0x007B;

		/// <summary>
		/// While zoomed in, a right click opens the zoom menu in place of the ContextMenuStrip.
		/// </summary>
		protected override void WndProc(ref Message m)
		{
			if (m.Msg == WM_CONTEXTMENU && m_allowZoom && m_zoomStack.Count > 0)
			{
				m_zoomMenu.Show(this, PointToClient(Cursor.Position));
				return;
			}
			base.WndProc(ref m);
		}

		#endregion
	}
}
