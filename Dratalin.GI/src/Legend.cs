/*
 * Legend stores the look of the graph legend and draws it. Public properties such as Font,
 * Location and LegendSymbol call NotifyControl when set, while the internal Labels, LabelsVisible
 * and SeriesColors arrays are set without notifying. Draw reads all of these and places the legend
 * box at one side of the plot rectangle it is given, or inside it. For the outside placements it
 * shrinks that rectangle, and it records the box in LegendRectangle. GetNames lists the properties
 * that LegendTypeConverter shows.
 */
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
		/// <summary>
		/// Starts as Color.Empty unless a constructor sets it; Draw fills the box only when it is
		/// not empty.
		/// </summary>
		protected Color	m_BackColor;
		protected LegendPlacement m_Location = LegendPlacement.Bottom; // Location of Graph Legend
		protected string[] m_Labels = null;
		protected Color[] m_SeriesColors = null;
		protected Font	m_Font = new Font("Arial", 8, FontStyle.Regular);
		protected Color	m_ForeColor = Color.Black;
		protected bool	m_Visible = true;
		/// <summary>
		/// m_Size and m_legendRectangle start empty; Draw sets m_legendRectangle.
		/// </summary>
		protected Size  m_Size = Size.Empty;
		/// <summary>
		/// Per-label switch read by Shown. When this is null, or shorter than m_Labels, the labels
		/// it does not cover stay shown.
		/// </summary>
		protected bool[] m_LabelsVisible = null;
		
		protected Rectangle m_legendRectangle = Rectangle.Empty;
		protected LegendSymbol m_LegendSymbol = Dratalin.GI.LegendSymbol.Square;

		public Legend()
		{
		}
		
		/// <summary>
		/// Leaves m_LegendSymbol at its Square default.
		/// </summary>
		public Legend(bool visible, Font font, Color foreColor, Color backColor, LegendPlacement location)
		{
			m_Visible = visible;
			m_Font	=	font;
			m_ForeColor	= foreColor;
			m_BackColor	= backColor;
			m_Location = location;
		}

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

		/// <summary>
		/// Indexed like m_Labels; a label with no matching entry is drawn in m_ForeColor.
		/// </summary>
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

		/// <summary>
		/// Empty until Draw places the box, and reset to Empty by any Draw that draws nothing.
		/// </summary>
		internal Rectangle LegendRectangle
		{
			get 
			{
				return m_legendRectangle;
			}
		}

		/// <summary>
		/// True for the placements drawn over the plot area, which take no room from it.
		/// </summary>
		internal bool IsInside
		{
			get 
			{
				return m_Location == LegendPlacement.Inside || m_Location == LegendPlacement.TopLeftInside;
			}
		}

		/// <summary>
		/// Draws one entry per visible, named series: its symbol in the series colour and its
		/// label. Bottom and Top put the entries in a row across rc and take its height from rc;
		/// Left and Right stack them in a column and take its width; the inside placements stack
		/// them in the top right or top left corner of rc, which is left as it was.
		/// </summary>
		internal void Draw(Graphics g, ref Rectangle rc)
		{
			m_legendRectangle = Rectangle.Empty;
			if (!m_Visible || m_Labels == null)
				return;
			int count = 0;
			float textWidth = 0, rowWidth = 0;
			// The height of one text line, e.g. 14 pixels, sets the row height and the default
			// symbol size.
			int height = (int)g.MeasureString("Ag", m_Font).Height;
			// Line symbols get a fixed 20 or 10 pixels; other symbols are sized from the line
			// height, e.g. 14 / 2 + 2 = 9.
			int symbolWidth = m_LegendSymbol == LegendSymbol.Line ? 20 : m_LegendSymbol == LegendSymbol.SmallLine ? 10 : height / 2 + 2;
			for (int i = 0; i < m_Labels.Length; i++)
			{
				if (!Shown(i)) continue;
				float w = g.MeasureString(m_Labels[i], m_Font).Width;
				textWidth = System.Math.Max(textWidth, w);
				// Each row entry takes symbol + text + 14 pixels of gaps. With a 9-pixel symbol
				// and labels 30 and 40 wide, rowWidth = 53 + 63 = 116.
				rowWidth += symbolWidth + w + 14;
				count++;
			}
			if (count == 0)
				return;

			bool row = m_Location == LegendPlacement.Bottom || m_Location == LegendPlacement.Top;
			// Continuing the example, a row legend is 120 × 18. A column legend is 9 + 40 + 14 =
			// 63 wide and 2 × 14 + 4 = 32 high.
			Size size = row ? new Size((int)rowWidth + 4, height + 4)
				: new Size(symbolWidth + (int)textWidth + 14, count * height + 4);
			Point at;
			switch (m_Location)
			{
				case LegendPlacement.Top:
					at = new Point(rc.X + (rc.Width - size.Width) / 2, rc.Y);
					rc.Y += size.Height; rc.Height -= size.Height;
					break;
				case LegendPlacement.Bottom:
					at = new Point(rc.X + (rc.Width - size.Width) / 2, rc.Bottom - size.Height);
					rc.Height -= size.Height;
					break;
				case LegendPlacement.Left:
					at = new Point(rc.X, rc.Y);
					rc.X += size.Width; rc.Width -= size.Width;
					break;
				case LegendPlacement.TopLeftInside:
					at = new Point(rc.X, rc.Y);
					break;
				case LegendPlacement.Right:
					at = new Point(rc.Right - size.Width, rc.Y);
					rc.Width -= size.Width;
					break;
				// Inside and any other placement go to the top right corner of rc, and rc is left
				// unchanged.
				default:
					at = new Point(rc.Right - size.Width, rc.Y);
					break;
			}
			m_legendRectangle = new Rectangle(at, size);

			if (!m_BackColor.IsEmpty)
			{
				using (SolidBrush back = new SolidBrush(m_BackColor))
					g.FillRectangle(back, m_legendRectangle);
			}
			if (IsInside)
			{
				using (Pen frame = new Pen(m_ForeColor))
					g.DrawRectangle(frame, m_legendRectangle);
			}
			// Leaves a 4-pixel left margin and a 2-pixel top margin inside the box.
			float x = at.X + 4, y = at.Y + 2;
			using (SolidBrush text = new SolidBrush(m_ForeColor))
			{
				for (int i = 0; i < m_Labels.Length; i++)
				{
					if (!Shown(i)) continue;
					Color color = m_SeriesColors != null && i < m_SeriesColors.Length ? m_SeriesColors[i] : m_ForeColor;
					using (SolidBrush brush = new SolidBrush(color))
					using (Pen pen = new Pen(color, 2))
					{
						float mid = y + height / 2f, s = symbolWidth;
						// Circle and Square are filled shapes of size s; every other symbol is
						// drawn as a 2-pixel horizontal line s long.
						if (m_LegendSymbol == LegendSymbol.Circle)
							g.FillEllipse(brush, x, mid - s / 2, s, s);
						else if (m_LegendSymbol == LegendSymbol.Square)
							g.FillRectangle(brush, x, mid - s / 2, s, s);
						else
							g.DrawLine(pen, x, mid, x + s, mid);
					}
					g.DrawString(m_Labels[i], m_Font, text, x + symbolWidth + 4, y);
					// Re-measuring gives the same step as the rowWidth sum, so the entries fill
					// the box that was sized above.
					if (row)
						x += symbolWidth + g.MeasureString(m_Labels[i], m_Font).Width + 14;
					else
						y += height;
				}
			}
		}

		/// <summary>
		/// A label counts only when it is non-null, non-empty and not switched off. Both passes of
		/// Draw use this check, so measuring and drawing see the same entries.
		/// </summary>
		private bool Shown(int i)
		{
			return m_Labels[i] != null && m_Labels[i] != "" &&
				(m_LabelsVisible == null || i >= m_LabelsVisible.Length || m_LabelsVisible[i]);
		}

		/// <summary>
		/// Read by LegendTypeConverter.GetProperties to choose the properties the designer shows;
		/// because it is virtual, a subclass can list others.
		/// </summary>
		internal virtual string[] GetNames()
		{
			string[]	Names	= {"BackColor", "Font", "ForeColor", "LegendSymbol", "Location", "Visible"};
			
			return Names;
		}
	}
}
