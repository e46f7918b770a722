using System.Drawing;
using System.ComponentModel;

namespace Dratalin.GI
{
	/// <summary>
	/// Summary description for Legend.
	/// </summary>
	[TypeConverterAttribute(typeof(LegendTypeConverter))]
	public class Legend : ViComponent
	{
		protected Color	m_BackColor;
		/// <summary>
		/// Defaults apply when the parameterless constructor is used; the other constructors
		/// overwrite them.
		/// </summary>
		protected LegendPlacement m_Location = LegendPlacement.Bottom; // Location of Graph Legend
		/// <summary>
		/// Labels, colours and visibility per series are set internally, are not written out as
		/// code, and stay null until assigned.
		/// </summary>
		protected string[] m_Labels = null;
		protected Color[] m_SeriesColors = null;
		protected Font	m_Font = new Font("Arial", 8, FontStyle.Regular);
		protected Color	m_ForeColor = Color.Black;
		protected bool	m_Visible = true;
		/// <summary>
		/// m_Size and m_legendRectangle start empty; this class never sets them.
		/// </summary>
		protected Size  m_Size = Size.Empty;
		protected bool[] m_LabelsVisible = null;
		
		/// <summary>
		/// Exposed read only through LegendRectangle.
		/// </summary>
		protected Rectangle m_legendRectangle = Rectangle.Empty;
		protected LegendSymbol m_LegendSymbol = Dratalin.GI.LegendSymbol.Square;

		/// <summary>
		/// A legend made this way is visible, at the bottom, with square symbols and 8pt Arial
		/// black text; BackColor stays the default Color, which is empty.
		/// </summary>
		public Legend()
		{
		}
		
		/// <summary>
		/// LegendSymbol keeps its Square default with this constructor.
		/// </summary>
		public Legend(bool visible, Font font, Color foreColor, Color backColor, LegendPlacement location)
		{
			m_Visible = visible;
			m_Font	=	font;
			m_ForeColor	= foreColor;
			m_BackColor	= backColor;
			m_Location = location;
		}

		/// <summary>
		/// This is the constructor named by the converter, so its parameter types and order must
		/// match LegendTypeConverter.
		/// </summary>
		public Legend(bool visible, Font font, Color foreColor, Color backColor, LegendPlacement location, LegendSymbol symbol)
		{
			m_Visible = visible;
			m_Font	=	font;
			m_ForeColor	= foreColor;
			m_BackColor	= backColor;
			m_Location = location;
			m_LegendSymbol = symbol;
		}

		[Description("Determines whether the legend is visible or hidden")]
		public bool Visible
		{
			get 
			{
				return m_Visible;
			}
			set 
			{
				m_Visible = value;
				NotifyControl();
			}
		}

		[Description("The placement of the graph legend. The choices are Left, Right and Bottom")]
		public LegendPlacement Location
		{
			get 
			{
				return m_Location;
			}
			set 
			{
				m_Location = value;
				NotifyControl();
			}
		}

		/// <summary>
		/// The internal setters do not call NotifyControl, so assigning them does not trigger a
		/// redraw by itself.
		/// </summary>
		internal string[] Labels
		{
			get 
			{
				return m_Labels;
			}
			set 
			{
				m_Labels = value;
			}
		}

		internal bool[] LabelsVisible
		{
			get 
			{
				return m_LabelsVisible;
			}
			set 
			{
				m_LabelsVisible = value;
			}
		}

		internal Color[] SeriesColors
		{
			get 
			{
				return m_SeriesColors;
			}
			set 
			{
				m_SeriesColors = value;
			}
		}

		[Description("The legend’s font.")]
		public Font Font
		{
			get 
			{
				return m_Font;
			}
			set 
			{
				m_Font = value;
				NotifyControl();
			}
		}

		[Description("The legend text color")]
		public Color ForeColor
		{
			get 
			{
				return m_ForeColor;
			}
			set 
			{
				m_ForeColor = value;
				NotifyControl();
			}
		}

		[Description("The legend background color.")]
		public Color BackColor
		{
			get 
			{
				return m_BackColor;
			}
			set 
			{
				m_BackColor = value;
				NotifyControl();
			}
		}

		[Description("he symbol that will be drawn for each data series.")]
		public LegendSymbol LegendSymbol
		{
			get 
			{
				return m_LegendSymbol;
			}
			set 
			{
				m_LegendSymbol = value;
				NotifyControl();
			}
		}

		internal Rectangle LegendRectangle
		{
			get 
			{
				return m_legendRectangle;
			}
		}

		/// <summary>
		/// These are the only names the converter shows in the property grid; a subclass can
		/// override this to show more or fewer.
		/// </summary>
		internal virtual string[] GetNames()
		{
			string[]	Names	= {"BackColor", "Font", "ForeColor", "LegendSymbol", "Location", "Visible"};
			
			return Names;
		}
	}
}
