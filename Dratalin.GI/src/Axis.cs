/*
 * Holds the range, tick counts, colors, fonts and formats of one chart axis, and turns them into a
 * list of TickLabel values. Those labels are either numbers (evenly spaced, or powers of ten on a
 * log axis) or date/time text built from tick counts. Most property setters store their value,
 * rebuild the labels through UpdateLabels when the labels depend on it, and then call the
 * inherited NotifyControl so the owning control hears of the change. Date/time bounds are kept as
 * DateTime.Ticks in double fields, and GetMin/GetMax choose between the numeric pair and the date
 * pair by LabelFormat. Layout helpers measure labels with a Graphics to size and place the axis
 * text.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;


namespace Dratalin.GI
{
	#region struct TickLabel

	/// <summary>
	/// One axis label: the axis value it sits at (a plain number, or a DateTime tick count in
	/// date/time format) and the text drawn for it.
	/// </summary>
	public struct TickLabel
	{
		public double		Value;
		public string		Label;

		public TickLabel (double tickValue, string label)
		{
			Value = tickValue;
			Label = label;
		}
	}

	#endregion 
	#region class Axis

	public class Axis : ViComponent
	{
		#region Axis variables

		/// <summary>
		/// all of these are settable
		/// </summary>
		protected double		m_minValue;
		/// <summary>
		/// Numeric bounds. UpdateLabels does nothing unless m_maxValue is above m_minValue, and a
		/// log axis rounds both to powers of ten in SetLogProperties.
		/// </summary>
		protected double		m_maxValue;
		/// <summary>
		/// Date bounds stored as DateTime.Ticks in doubles; they are cast back to long whenever a
		/// DateTime is built from them.
		/// </summary>
		protected double		m_minDateValue;
		protected double		m_maxDateValue;
		protected int			m_majorTickCount;
		protected int			m_minorTickCount;
		protected Color			m_minorTickColor;
		protected Color			m_majorTickColor;
		protected Color			m_tickLabelColor;
		protected Color			m_labelColor;
		/// <summary>
		/// List of TickLabel rebuilt in place by UpdateLabels: the minimum, then m_majorTickCount
		/// interior values, then the maximum, so it holds m_majorTickCount + 2 entries after a
		/// rebuild.
		/// </summary>
		protected ArrayList		m_labels;
		protected Font			m_labelFont;
		protected Font			m_tickLabelFont;
		protected LabelFormat	m_labelFormat;
		protected string		m_strDateTimeFormat;
		/// <summary>
		/// Decimal places for numeric labels, capped at 5 by the constructor and the LabelPrecision
		/// setter, and raised by SetLogProperties when a log minimum is below 1.
		/// </summary>
		protected int			m_labelPrecision;
		protected Rectangle		m_rectangle;
		protected string		m_label;
		protected string[]		m_propNames;

		/// <summary>
		/// Tick positions are only stored here and handed out through the internal properties;
		/// nothing in this class computes them.
		/// </summary>
		protected float[]		m_minorTickYValues;
		protected float[]		m_majorTickYValues;
		protected float[]		m_minorTickXValues;
		protected float[]		m_majorTickXValues;

		/// <summary>
		/// When set, the range setters refuse a value that would invert the range and show a
		/// message box; otherwise they store any value.
		/// </summary>
		protected bool			m_bDesignMode;
		protected AxisType		m_axisType;
		protected bool			m_bVisible;

		/// <summary>
		/// Raised by range and visibility changes; the tick count, color and font setters leave it
		/// as it is.
		/// </summary>
		internal bool           m_bRedraw;

		#endregion

		#region Constructors

		/// <summary>
		/// A visible 0 to 10 axis with 4 major and 4 minor ticks and one decimal.
		/// </summary>
		public Axis() : this(0, 10, new DateTime(2000,1,1,0,0,0), new DateTime(2000,1,1,0,10,0),
			4, 4, Color.Red, Color.Black, Color.Black, Color.Black, new Font("Arial", 8),
			new Font("Arial", 8), 1, "", "h:mm:ss", LabelFormat.Default, AxisType.Normal, true)
		{
		}

		/// <summary>
		/// Negative tick counts become 0 and precision is capped at 5. A null label becomes an
		/// empty string, which matters because GetAxisSize compares m_label with "". Labels are
		/// built at once, so a new axis whose min is below its max already has its tick labels.
		/// </summary>
		public Axis(
			double      minValue, 
			double      maxValue, 
			DateTime    minDateValue, 
			DateTime    maxDateValue,
			int         majTickCount, 
			int         minTickCount,
			Color       majTickColor,
			Color       minTickColor,
			Color       tickLabelColor,
			Color       labelColor,
			Font        labelFont,
			Font        tickLabelFont,
			int         labelPrecision,
			string      label,
			string      dateFormat,
			LabelFormat labelFormat,
			AxisType    axisType,
			bool		visible)
		{
			m_labels			= new ArrayList();
			m_minValue			= minValue;
			m_maxValue			= maxValue;
			m_minDateValue		= minDateValue.Ticks;
			m_maxDateValue		= maxDateValue.Ticks;
			m_majorTickCount	= Math.Max(0, majTickCount);
			m_minorTickCount	= Math.Max(0, minTickCount);
			m_majorTickColor	= majTickColor;
			m_minorTickColor	= minTickColor;
			m_tickLabelColor	= tickLabelColor;
			m_labelColor		= labelColor;
			m_labelFont			= labelFont;
			m_tickLabelFont		= tickLabelFont;
			m_labelPrecision	= Math.Min(labelPrecision, 5);
			m_label				= label == null ? "" : label;
			m_strDateTimeFormat	= dateFormat;
			m_labelFormat		= labelFormat;
			m_axisType			= axisType;
			m_bVisible			= visible;
			m_bRedraw			= true;
			UpdateLabels();
		}

		#endregion

		/// <summary>
		/// Anything that shows the axis through ToString gets an empty string.
		/// </summary>
		public override string ToString()
		{
			return string.Empty;
		}

		#region Public Properties
		[Description("The minimum value for the axis")]
		public virtual double MinValue
		{
			get
			{ 
				// In DateTime format this returns the minimum date as a tick count rather than
				// m_minValue; see GetMin.
				return GetMin();
			}
			set
			{ 
				// A design-time edit that would make min not less than max is refused with a
				// message, while at run time any value is stored unchecked. Even a refused edit
				// still rebuilds the labels and notifies the control.
				if (m_bDesignMode)
				{
					if (value < m_maxValue)
					{
						m_minValue = value; 
					}
					else
					{
						MessageBox.Show("MinValue must be less than MaxValue","Invalid Value");
					}

				}
				else
				{
					m_minValue = value; 
				}

				m_bRedraw = true;
				UpdateLabels();
				NotifyControl(); 
			}
		}

		[Description("The minimum value for the axis")]
		public virtual DateTime MinDateValue
		{
			get
			{
				try
				{
					// Ticks outside the DateTime range make the constructor throw, and the catch
					// turns that into the current time. A value earlier than dtLimit is raised to
					// dtLimit.
					DateTime dtMin =  new DateTime((long)m_minDateValue);
					DateTime dtLimit = new DateTime(2000,1,1,0,0,0);
					if (dtMin < dtLimit)
					{
						dtMin = dtLimit;
					}

					return dtMin;
				}
				catch
				{
					return DateTime.Now;
				}

			}
			set
			{ 
				// Compared and stored as a tick count, the same unit as m_maxDateValue.
				double val = value.Ticks;
				if (m_bDesignMode)
				{
					if (val < m_maxDateValue)
					{
						m_minDateValue = val; 
					}
					else
					{
						MessageBox.Show("MinValue must be less than MaxValue","Invalid Value");
					}

				}
				else
				{
					m_minDateValue = val; 
				}

				m_bRedraw = true;
				UpdateLabels();
				NotifyControl(); 
			}
		}

		[Description("The maximum value for the axis")]
		public virtual double MaxValue
		{
			get
			{ 
				return GetMax();
			}
			set
			{ 
				if (m_bDesignMode)
				{
					if (value > m_minValue)
					{
						m_maxValue = value; 
					}
					else
					{
						MessageBox.Show("MaxValue must be greater than MinValue","Invalid Value");
					}

				}
				else
				{
					m_maxValue = value; 
				}
				m_bRedraw = true;
				UpdateLabels();
				NotifyControl(); 
			}
		}

		[Description("The maximum date/time value for the axis")]
		public virtual DateTime MaxDateValue
		{
			get
			{
				try
				{
					DateTime dtMax =  new DateTime((long)m_maxDateValue);
					// This floor is one minute later than the minimum's floor, so two clamped
					// bounds still form a nonempty range.
					DateTime dtLimit = new DateTime(2000,1,1,0,1,0);
					if (dtMax < dtLimit)
					{
						dtMax = dtLimit;
					}

					return dtMax;
				}
				catch
				{
					return DateTime.Now;
				}
			}
			set
			{ 
				double val = value.Ticks;
				if (m_bDesignMode)
				{
					if (val > m_minDateValue)
					{
						m_maxDateValue = val; 
					}
					else
					{
						MessageBox.Show("MaxValue must be greater than MinValue","Invalid Value");
					}

				}
				else
				{
					m_maxDateValue = val; 
				}
				m_bRedraw = true;
				UpdateLabels();
				NotifyControl(); 
			}
		}

		[Description("The number of major tick marks between the min and max values")]
		public int MajorTickCount
		{
			get
			{ 
				return m_majorTickCount; 
			}
			set
			{ 
				// A negative count is stored as 0, which leaves labels at the two ends only.
				if (value < 0)
				{
					m_majorTickCount = 0; 
				}
				else
				{
					m_majorTickCount = value; 
				}
				UpdateLabels();
				NotifyControl(); 
			}
		}

		[Description("The number of minor tick marks between each major tick mark")]
		public int MinorTickCount
		{
			get
			{ 
				return m_minorTickCount;
			}
			set
			{ 
				// Only notifies, because UpdateLabels does not use the minor count, so the labels
				// need no rebuild.
				if (value < 0)
				{
					m_minorTickCount = 0; 
				}
				else
				{
					m_minorTickCount = value;
				}
				NotifyControl();
			}
		}

		[Description("The color used for minor tick marks")]
		public Color MinorTickColor
		{
			get
			{ 
				return m_minorTickColor;
			}
			set
			{ 
				m_minorTickColor = value;
				NotifyControl();
			}
		}

		[Description("The color used for major tick marks")]
		public Color MajorTickColor
		{
			get
			{ 
				return m_majorTickColor; 
			}
			set
			{ 
				m_majorTickColor = value; 
				NotifyControl();
			}
		}

		[Description("The color used for tick labels")]
		public Color TickLabelColor
		{
			get
			{ 
				return m_tickLabelColor; 
			}
			set
			{ 
				m_tickLabelColor = value;
				NotifyControl(); 
			}
		}

		[Description("The Font used for tick labels")]
		public Font TickLabelFont
		{
			get
			{ 
				return m_tickLabelFont; 
			}
			set
			{ 
				m_tickLabelFont = value; 
				NotifyControl();
			}
		}

		public LabelFormat LabelFormat
		{
			get
			{ 
				return m_labelFormat;
			}
			set
			{ 
				// Switching between Default and DateTime changes which bound pair GetMin and
				// GetMax return and which branch UpdateLabels takes.
				m_labelFormat = value;
				UpdateLabels();
				NotifyControl(); 
			}
		}

		[Description("Display format of the axis in Date/Time Mode")]
		public string DateTimeFormat
		{
			get {  return m_strDateTimeFormat; }
			set  
			{ 
				// Used by DateTime.ToString for every date label on the next rebuild.
				m_strDateTimeFormat = value; 
				
				UpdateLabels();
				NotifyControl();
					
			}
		}

		[BrowsableAttribute(false)]
		public ArrayList Labels
		{
			get
			{ 
				return m_labels; 
			}
			set
			{ 
				// Replaces the list without rebuilding it; UpdateLabels later clears and refills
				// whichever list is held.
				m_labels = value;
			}
		}

		[Description("Number of decimal places displayed by tick labels")]
		public int LabelPrecision
		{
			get
			{ 
				return m_labelPrecision;  
			}
			set
			{ 
				// Only an upper cap: a value of 7 becomes 5.
				m_labelPrecision = Math.Min(value, 5); 
				UpdateLabels();
				NotifyControl();
			}
		}

		[Description("A label that describes the data type this axis represents")]
		public string Label
		{
			get
			{ 
				return m_label;
			}
			set
			{ 
				m_label = value; 
				NotifyControl();
			}
		}

		[Description("The Font used for the axis label")]
		public Font LabelFont
		{
			get
			{ 
				return m_labelFont;
			}
			set
			{
				m_labelFont = value; 
				NotifyControl(); 
			}
		}

		[Description("The color used for tick labels")]
		public Color LabelColor
		{
			get
			{ 
				return m_labelColor;
			}
			set
			{ 
				m_labelColor = value;
				NotifyControl(); 
			}
		}

		[Description("Determines axis scaling. Choices are Normal, Inverted, and Logarithmic.")]
		public AxisType AxisType
		{
			get
			{ 
				return m_axisType;
			}
			set
			{ 
				m_axisType = value;
				
				// SetLogProperties acts only when passed true, so leaving Log keeps the rounded
				// range and the tick counts it set.
				if (m_axisType == AxisType.Log)
				{
					SetLogProperties(true);
				}
				else
				{
					SetLogProperties(false);
				}

				UpdateLabels();
				NotifyControl();				
			}
		}

		[Description("Determines the visibility of the axis.")]
		public bool Visible
		{
			get
			{ 
				return m_bVisible;
			}
			set
			{ 
				// When hidden, GetAxisSize returns 0, so the axis takes no space.
				m_bVisible = value;
				m_bRedraw = true;
				NotifyControl();  
			}
		}

		#endregion

		#region Protected Properties
		internal float[] MinorTickYValues
		{
			get
			{ 
				return m_minorTickYValues;
			}
			set
			{ 
				m_minorTickYValues = value;
			}
		}

		internal float[] MajorTickYValues
		{
			get
			{ 
				return m_majorTickYValues;
			}
			set
			{ 
				m_majorTickYValues = value;
			}
		}

		internal float[] MinorTickXValues
		{
			get
			{ 
				return m_minorTickXValues;
			}
			set
			{ 
				m_minorTickXValues = value;
			}
		}

		internal float[] MajorTickXValues
		{
			get
			{ 
				return m_majorTickXValues;
			}
			set
			{ 
				m_majorTickXValues = value;
			}
		}

		internal bool DesignMode
		{
			get
			{ 
				return m_bDesignMode;
			}
			set
			{ 
				m_bDesignMode = value;
			}
		}
		#endregion

		#region internal methods

		/// <summary>
		/// The type converters match these strings against property descriptor names to order the
		/// grid, so each must equal a property name exactly. A name with no matching property is
		/// skipped.
		/// </summary>
		internal virtual string[] GetNames()
		{
			// put order we want to show in the property window
			string[] names = new string[]{"MinValue",
											 "MaxValue",
											 "MinDateValue",
											 "MaxDateValue",
											 "MajorTickCount",
											 "MinorTickCount",
											 "MajorTickColor",
											 "MinorTickColor",
											 "TickLabelColor",
											 "LabelColor",
											 "LabelFont",
											 "TickLabelFont",
											 "LabelPrecision",
											 "Label",
											 "DateTimeFormat",
											 "LabelFormat",
											 "AxisType",
											 "Visible"};

			return names;
		}
		#endregion


		#region Helper Functions


		/// <summary>
		/// In DateTime format val is taken as a tick count and stored directly, bypassing the
		/// design-mode check in MinDateValue; otherwise it goes through MinValue and its checks.
		/// </summary>
		internal void SetMin(double val)
		{
			if (LabelFormat == LabelFormat.DateTime)
			{
				m_minDateValue = val;
				UpdateLabels();
				m_bRedraw = true;
				NotifyControl();
			
			}
			else
			{
				MinValue = val;
			}
		}


		internal void SetMax(double val)
		{
			if (LabelFormat == LabelFormat.DateTime)
			{
				m_maxDateValue =val;
				UpdateLabels();
				m_bRedraw = true;
				NotifyControl();
			}
			else
			{
				MaxValue = val;
			}
			
		}


		/// <summary>
		/// Returns the bound in the unit of the current LabelFormat: a tick count for DateTime, the
		/// plain number otherwise.
		/// </summary>
		protected double GetMin()
		{
			if (LabelFormat == LabelFormat.DateTime)
			{
				return m_minDateValue;
			}
			else
			{
				return m_minValue;
			}
		}

		protected double GetMax()
		{
			if (LabelFormat == LabelFormat.DateTime)
			{
				return m_maxDateValue;
			}
			else
			{
				return m_maxValue;
			}
		}

		
		/// <summary>
		/// Draws nothing in this class; it is virtual and can be overridden.
		/// </summary>
		internal virtual void Draw(Graphics g, Rectangle rc)
		{
		}

		/// <summary>
		/// Returns the space in pixels the axis needs, or 0 when hidden. Both branches read
		/// Labels[0], so the list must not be empty, and UpdateLabels fills it only when m_maxValue
		/// is above m_minValue.
		/// </summary>
		internal int GetAxisSize(Graphics g)
		{
			int size = 0;
			if (!m_bVisible)
			{
				return size;
			}
			// The XAxis size is the axis label height times 1.2, plus two tick-label line heights,
			// plus 3. For example, a 14 px label and 13 px tick text give 16 + 26 + 3 = 45.
			if (this is XAxis)
			{
				if (m_label != "")
				{
					size = (int)(1.2*GetLabelSize(g, m_label, m_labelFont).Height);
				}
				// gives use the some space for the ticks and the bottom of the axis
				size += 2*(int)GetLabelSize(g, Labels[0].ToString(), m_tickLabelFont).Height;
				size += 3;

			}
			
			else
			{
				// Other axes use 1.4 times the widest single character of the label, plus the
				// widest tick label (already padded by 10 percent), one tick-label line height and
				// 3.
				if (m_label != "")
				{
					size = (int)(1.4*GetMaxCharSize(g, m_label, m_labelFont));
				}

				// we add the height of one text line for tick here 
				int height = (int)GetLabelSize(g, Labels[0].ToString(), m_tickLabelFont).Height;

				float maxSize = GetMaxLabelSize(g);
				size += (int)maxSize + height;
				size += 3; // gives use the some space for the ticks and 
				// the bottom of the axis
			}


			return size;
		}

		protected SizeF GetLabelSize(Graphics g, string label, Font font)
		{
			SizeF sz = g.MeasureString(label, font);
			return sz;
		}

		protected void DrawStringRight(Graphics g, SolidBrush brush, Rectangle rect, string str, Font font)
		{
			SizeF sz = GetLabelSize(g, str, font);
			// Right-aligns the text so its right edge lands on the rectangle's right edge, with
			// its top at rect.Y. A 30 px string in a rect at X=10 with width 100 starts at x=80.
			float x =  (float)(rect.X + (rect.Width - sz.Width));
			g.DrawString(str, 
				font,  
				brush, 
				x,
				rect.Y);
		}

		protected void DrawStringCenter(Graphics g, SolidBrush brush, Rectangle rect, string str, Font font)
		{
			SizeF sz = GetLabelSize(g, str, font);
			// Centers the text by splitting the spare width; the same 30 px string starts at
			// x=10+(100-30)/2=45.
			float x =  rect.X + (rect.Width - sz.Width)/2;
			g.DrawString(str, 
				font, 
				brush, 
				x,
				rect.Y);
		}
 
		/// <summary>
		/// Calculates the tick labels for the axis.
		/// </summary>
		internal void UpdateLabels()
		{
			// Nothing is rebuilt while the numeric range is empty or inverted, in either label
			// format, so the previous labels remain.
			if (m_maxValue <= m_minValue)
			{
				return;
			}

			if (m_labelFormat == LabelFormat.Default)
			{
				string strTemp;

				// Builds a format such as {0:f1} for precision 1. With min 0, max 10 and 4 major
				// ticks the step is 10/5 = 2, giving 0.0, 2.0, 4.0, 6.0, 8.0 and 10.0.
				string label = String.Format("0:f{0}", m_labelPrecision);
				string format = "{" + label + "}";

				m_labels.Clear();
				if (m_axisType == AxisType.Log)
				{
					// Re-rounds the range to powers of ten before labels are computed, so a later
					// range change on a log axis is rounded again.
					SetLogProperties(true);
				}

				strTemp = String.Format(format, m_minValue);
				m_labels.Add(new TickLabel(m_minValue, strTemp));

				for (int j=1; j<= m_majorTickCount; j++)
				{
					double val  = (double)j*((m_maxValue - m_minValue)/(m_majorTickCount + 1));
					val += m_minValue;
					if (m_axisType == AxisType.Log)
					{
						// On a log axis each interior tick is the next power of ten above the
						// minimum, replacing the linear value. With min 1 and 2 major ticks this
						// gives 10 and 100 between 1 and 1000.
						val = Math.Pow(10, Math.Log10(m_minValue) + j);
					}
					strTemp = String.Format(format, val);
					m_labels.Add(new TickLabel(val, strTemp));
				}

				strTemp = String.Format(format, m_maxValue);
				m_labels.Add(new TickLabel(m_maxValue, strTemp));
			}

			if (m_labelFormat == LabelFormat.DateTime)
			{
				string strTemp;
				// dt starts at the current time and keeps it if the minimum's tick count cannot
				// form a DateTime; the label's Value is the raw tick count either way.
				DateTime dt = DateTime.Now;
				long nowTicks = DateTime.Now.Ticks;

				try
				{
					dt = new DateTime((long)m_minDateValue);
				}
				catch
				{;}
				
				m_labels.Clear();
				strTemp = dt.ToString(m_strDateTimeFormat);
				m_labels.Add(new TickLabel(m_minDateValue, strTemp));

				for (int j=1; j<= m_majorTickCount; j++)
				{
					// Uses the same linear spacing as the numeric branch, in ticks: a ten-minute
					// range with 4 major ticks steps by two minutes.
					double val  = (double)j*((m_maxDateValue - m_minDateValue)/(m_majorTickCount + 1));
					val += m_minDateValue;
					try
					{
						dt = new DateTime((long)val);
					}
					catch
					{
						// A tick count outside the DateTime range is labeled as the same offset
						// from the current time.
						dt = new DateTime((long)(nowTicks + val - m_minDateValue));
					}
					strTemp = dt.ToString(m_strDateTimeFormat);
					m_labels.Add(new TickLabel(val, strTemp));
				}

				try
				{
					// If the maximum cannot form a DateTime, dt keeps whatever it last held, so
					// the end label repeats that text.
					dt = new DateTime((long)m_maxDateValue);	
				}
				catch
				{;}
				strTemp = dt.ToString(m_strDateTimeFormat);
				m_labels.Add(new TickLabel(m_maxDateValue, strTemp));
			}
		}


		/// <summary>
		/// Width of the widest tick label in m_tickLabelFont, padded by 10 percent; 0 for an empty
		/// list.
		/// </summary>
		internal float GetMaxLabelSize(Graphics g)
		{   
			float retVal = 0;
			float temp = 0;
			string label;
			foreach (TickLabel tk in m_labels)
			{
				label = tk.Label;
				temp = g.MeasureString(label, m_tickLabelFont).Width;
				if (temp > retVal)
				{
					retVal = temp;
				}
			}

			retVal *= 1.1f;

			return retVal;
		}

		/// <summary>
		/// Width of the widest single character of label, each measured alone; 0 for an empty
		/// string.
		/// </summary>
		internal float GetMaxCharSize(Graphics g, string label, Font font)
		{   
			float retVal = 0;
			float temp = 0;
			for (int i = 0; i < label.Length; i++)
			{
				temp = g.MeasureString(label[i].ToString(), font).Width;
				if (temp > retVal)
				{
					retVal = temp;
				}
			}
			return retVal;
		}

		/// <summary>
		/// For true, rounds the range out to whole powers of ten and derives the tick counts for a
		/// log axis; for false it does nothing.
		/// </summary>
		protected void SetLogProperties(bool log)
		{
			if (log)
			{
				double temp;
				if (m_maxValue > 0)
				{
					// For a max of 500, log10 is about 2.7 and its ceiling is 3; since 500 is not
					// 10^2, the maximum becomes 1000.
					temp = Math.Log10(m_maxValue);
					temp = Math.Ceiling(temp);
					double temp2 = Math.Pow(10, temp-1);
					if (m_maxValue != temp2)
					{
						m_maxValue = Math.Pow(10, temp);
					}
				
					// A positive minimum below the maximum is lowered to the power of ten at or
					// below it: 3 becomes 1, and 0.05 becomes 0.01.
					if (m_minValue > 0 && m_minValue < m_maxValue)
					{
						temp = Math.Log10(m_minValue);
						temp2 = Math.Floor(temp);
						if (temp != temp2)
						{
							m_minValue = Math.Pow(10, temp2);
						}
						else
						{
							m_minValue = Math.Pow(10, temp2);
						}
					}
					else
					{
						// A minimum that is not positive, or not below the maximum, becomes three
						// decades under it, for example 1 for a maximum of 1000.
						temp = Math.Log10(m_maxValue)-3;
						m_minValue = Math.Pow(10, temp);
					}
				}
				else
				{
					// A maximum that is not positive resets the range to 0.1 through 100.
					m_minValue = 0.1;
					m_maxValue = 100;
				}

				m_minorTickCount = 8;

				// Major ticks are the number of decades minus one, one per interior power of ten:
				// 1 to 1000 spans 3 decades, giving 2.
				temp = Math.Log10(m_maxValue) - Math.Log10(m_minValue);
				m_majorTickCount = (int)temp -1;

				// adjust label precision if we're logarithmic and we'd like
				// the labels to fall on even powers of 10 
				if (Math.Log10(m_minValue) < 0)
				{
					// A minimum of 0.01 has a log10 of -2, so precision rises to at least 2 and
					// its label reads 0.01 rather than 0.0.
					m_labelPrecision = (int)Math.Max(m_labelPrecision, Math.Abs(Math.Log10(m_minValue)));
				}


				

			}
							
		}


		#endregion
	}
	#endregion
}
