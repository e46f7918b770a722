/*
 * Plot stores one data series' drawing settings: its colour, visibility, y-axis index, plot type,
 * symbol and the high and low alarm thresholds with their colours. The symbol image is cached.
 * SetSymbol rebuilds it through CreateSymbolBitmap when m_init is false or the background colour
 * has changed, and the Color and Symbol setters clear m_init when their value changes. A Custom
 * symbol keeps the image given through SymbolBitmap or a constructor. For any other symbol,
 * SetSymbol has to run before SymbolBitmap holds a generated image.
 */
using System.ComponentModel;
using System.Drawing;
using System.ComponentModel.Design.Serialization;

namespace Dratalin.GI
{
	/// <summary>
	/// A Plot is a single data sequence that is data-bound to a graph control.
	/// Plot describes how the data series should be drawn.
	/// </summary>
	[TypeConverter(typeof(PlotTypeConverter))]
	public class Plot
	{
		#region Member Variables

		/// <summary>
		/// Changing this through Color clears m_init, so the cached symbol image is redrawn in the
		/// new colour.
		/// </summary>
		protected Color			m_color			= Color.Red;
		protected int			m_yIndex		= 0;
		protected bool			m_visible		= true;
		protected PlotType		m_PlotType		= PlotType.Line;
		protected string		m_name			= "";
		protected Symbol		m_Symbol		= Symbol.Square;
		/// <summary>
		/// Holds either the caller's image for a Custom symbol or the image last built by
		/// CreateSymbolBitmap.
		/// </summary>
		protected Image			m_SymbolBitmap	= null;
		/// <summary>
		/// False means the cached symbol image no longer matches the colour or symbol.
		/// </summary>
		protected bool			m_init			= false;
		/// <summary>
		/// The background colour the cached image was built on. SetSymbol compares against it to
		/// see whether a rebuild is needed.
		/// </summary>
		protected Color			m_backColor		= Color.Empty;

		protected Color			m_highAlarmColor	= Color.Red;
		protected Color			m_lowAlarmColor		= Color.Red;
		protected bool			m_highAlarmEnable	= false;
		protected bool			m_lowAlarmEnable	= false;
		/// <summary>
		/// By default the high threshold is 10 and the low is 0, and both alarms are disabled.
		/// </summary>
		protected double		m_highAlarmValue	= 10;
		protected double		m_lowAlarmValue		= 0;

		#endregion

		#region Constructors

		public Plot()
		{
		}
		/// <summary>
		/// Symbol stays Square, and the alarm settings keep their field defaults.
		/// </summary>
		public Plot(Color color, 
			bool visible, 
			PlotType type, 
			string name, 
			int yAxisIndex)
		{
			m_color = color;
			m_visible = visible;
			m_PlotType = type;
			m_name = name;
			m_yIndex = yAxisIndex;
		}
		/// <summary>
		/// Unlike the SymbolBitmap setter, this stores symbolBitmap even when it is null.
		/// </summary>
		public Plot(Color color, 
			bool visible, 
			PlotType type, 
			string name, 
			int yAxisIndex,
			Symbol	symbol,
			Image symbolBitmap)
		{
			m_color = color;
			m_visible = visible;
			m_PlotType = type;
			m_name = name;
			m_yIndex = yAxisIndex;
			m_SymbolBitmap = symbolBitmap;
			m_Symbol = symbol;
		}
		/// <summary>
		/// The low alarm arguments come before the high ones in each pair of values, colours and
		/// flags.
		/// </summary>
		public Plot(Color color, 
			bool visible, 
			PlotType type, 
			string name, 
			int yAxisIndex,
			Symbol	symbol,
			Image symbolBitmap,
			double lowAlarmValue,
			double highAlarmValue,
			Color lowAlarmColor,
			Color highAlarmColor,
			bool  lowAlarmEnable,
			bool  highAlarmEnable)
		{
			m_color = color;
			m_visible = visible;
			m_PlotType = type;
			m_name = name;
			m_yIndex = yAxisIndex;
			m_SymbolBitmap = symbolBitmap;
			m_Symbol = symbol;

			m_highAlarmValue = highAlarmValue;
			m_lowAlarmValue = lowAlarmValue;
			m_highAlarmColor = highAlarmColor;
			m_lowAlarmColor = lowAlarmColor;
			m_highAlarmEnable = highAlarmEnable;
			m_lowAlarmEnable = lowAlarmEnable;
		}

		#endregion

		#region Methods

		/// <summary>
		/// Every plot returns an empty string here, whatever its Name.
		/// </summary>
		public override string ToString()
		{
			return string.Empty;
		}
		#endregion

		#region Properties

		[Description("The color used for this plot")]
		public Color Color
		{
			get { return m_color; }
			// m_init is cleared only when the colour actually differs, so setting the same colour
			// again does not force a rebuild.
			set{if(m_color != value){m_color = value;m_init = false;}}
		}
		
		[Description("Determines if the plot is visible")]
		public bool Visible
		{
			get { return m_visible; }
			set{m_visible = value;}
		}

		[Description("The y axis that this plot uses")]
		public int YAxisIndex
		{
			get { return m_yIndex; }
			set{m_yIndex = value;}
		}
		
		[Description("Determines the way the data series will be drawn")]
		public PlotType PlotType
		{
			get{return m_PlotType;}
			set{m_PlotType = value;}
		}

		[Description("Determines the symbol style if the PlotType is Symbols or LineAndSymbols")]
		public Symbol Symbol
		{
			get{return m_Symbol;}
			set{if(m_Symbol != value)
				{
					// if we need to set a new type of symbol that is not custom
					// we need to be re-initialized, and re-create the symbol
					// bitmap.
					m_Symbol = value;m_init = false;
				}
			}
		}

		[Description("Determines the symbol image to be drawn if the PlotType is Symbols or LineAndSymbols and Symbol is Custom.")]

		public Image SymbolBitmap
		{
			get{return m_SymbolBitmap;}
			// A null value is ignored, so this setter cannot clear an existing image.
			set{if(value != null){m_SymbolBitmap = value;}}
		}
		
		[Description("The name of the data series displayed by this plot. This name will be shown in the graph legend.")]
		public string Name
		{
			get{return m_name;}
			set{ m_name = value;}
		}

		[Description("The color used for this plot if the value is less than the Low Alarm Value, and Low Alarm Enabled is true.")]
		public Color LowAlarmColor
		{
			get{return m_lowAlarmColor;}
			set{m_lowAlarmColor = value;}
		}
		[Description("Determines if Low Alarms are enabled for this plot.")]
		public bool LowAlarmEnable
		{
			get{return m_lowAlarmEnable;}
			set{m_lowAlarmEnable = value;}
		}
		[Description("If the plot value is less than the Low Alarm Value, and Low Alarm Enabled is true, the plot will be drawn with the Low Alarm Color.")]
		public double LowAlarmValue
		{
			get{return m_lowAlarmValue;}
			set{m_lowAlarmValue = value;}
		}
		[Description("The color used for this plot if the value is greater than the High Alarm Value, and High Alarm Enabled is true.")]
		public Color HighAlarmColor
		{
			get{return m_highAlarmColor;}
			set{m_highAlarmColor = value;}
		}
		[Description("Determines if High Alarms are enabled for this plot.")]
		public bool HighAlarmEnable
		{
			get{return m_highAlarmEnable;}
			set{m_highAlarmEnable = value;}
		}
		[Description("If the plot value is greater than the High Alarm Value, and High Alarm Enabled is true, the plot will be drawn with the High Alarm Color.")]
		public double HighAlarmValue
		{
			get{return m_highAlarmValue;}
			set{m_highAlarmValue = value;}
		}
		#endregion
		
		#region Internal Methods

		/// <summary>
		/// Rebuilds the symbol image only when it is stale or backColor differs from the last call,
		/// so repeated calls with the same background reuse the cached image.
		/// </summary>
		public void SetSymbol(Color backColor)
		{
			if(m_init == false || backColor != m_backColor)
			{
				m_backColor = backColor;
				// For Custom the background is still recorded, but the caller's image is left
				// untouched.
				if(m_Symbol != Symbol.Custom)
				{
					m_SymbolBitmap = CreateSymbolBitmap(m_Symbol, backColor);
				}
			}

			// Set even for Custom, so later calls skip the work until Color or Symbol change it
			// back to false.
			m_init = true;
		}

		/// <summary>
		/// Squares are 5x5 pixels, circles 7x7 and every other symbol 8x8. For example, an 8x8
		/// Diamond uses the points (4,0), (7,4), (4,7) and (0,4).
		/// </summary>
		protected Image CreateSymbolBitmap(Symbol symbol, Color backColor)
		{
			int cx = 8;
			int cy = 8;
			if(symbol == Symbol.Square)
			{
				cx = 5;cy=5;
			}
			if(symbol == Symbol.Circle)
			{
				cx = 7;cy = 7;
			}

			Bitmap img = new Bitmap(cx,cy);
			Graphics g = Graphics.FromImage(img);
			SolidBrush br = new SolidBrush(backColor);
			// The whole image is filled with the background colour first, so pixels outside the
			// shape match the plot background rather than staying transparent.
			g.FillRectangle(br, 0,0, cx,cy);
			br.Color = m_color;
			Pen pen = new Pen(m_color);

			switch(symbol)
			{
				case Symbol.Circle:
					g.FillEllipse(br, 0,0, cx,cy);					
					break;
				case Symbol.Diamond:
					Point [] pts = {new Point(cx/2, 0),
									new Point(cx-1, cy/2),
									new Point(cx/2, cy-1),
									new Point(0, cy/2)};
					g.FillPolygon(br, pts);
					break;
				case Symbol.InvertedTriangle:
					Point [] pts2 = {new Point(0, 0),
						new Point(cx-1, 0),
						new Point(cx/2, cy-1),
					};
					g.FillPolygon(br, pts2);
					break;			
				case Symbol.Square:
					g.FillRectangle(br, 0,0, cx,cy);
					break;
				case Symbol.OpenSquare:
					// Outlines use cx-1 and cy-1 because a GDI+ pen covers one more pixel than the
					// given width, so a full-size outline would lose its right and bottom edges.
					g.DrawRectangle(pen, 0, 0, cx-1, cy-1);
					break;
				case Symbol.OpenTriangle:
					g.DrawPolygon(pen, new Point[] {new Point(cx/2, 0), new Point(cx-1, cy-1), new Point(0, cy-1)});
					break;
				case Symbol.plus:
					g.DrawLine(pen, cx/2, 0, cx/2, cy-1);
					g.DrawLine(pen, 0, cy/2, cx-1, cy/2);
					break;
				case Symbol.Triangle:
					Point [] pts3 = {new Point(cx/2, 0),
						new Point(cx-1, cy-1),
						new Point(0, cy-1),
					};
					g.FillPolygon(br, pts3);
					break;
				// None, and Custom when called directly, produce an image of plain background
				// colour.
				default:
					break;
			}

			// The pen, brush and Graphics are released here. The bitmap itself is returned and
			// kept by the caller.
			pen.Dispose();
			br.Dispose();
			g.Dispose();

			return img;			
		}
		#endregion
	}
}
