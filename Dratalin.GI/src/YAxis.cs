/*
 * Draws a vertical axis on the left or right of the plot, chosen by m_placement. It draws tick
 * marks, a vertical line and tick labels, plus a title stacked one character per line. The left
 * layout lets DrawLabelLeft narrow the rectangle by ref before the ticks are placed; the right
 * layout draws its title without changing the rectangle. Tick y positions are recorded in
 * m_minorTickYValues and m_majorTickYValues. Labels are placed from the bottom up, so label 0 sits
 * at the lowest tick unless the axis is inverted.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Design;


namespace Dratalin.GI
{
	[TypeConverter(typeof(Dratalin.GI.YAxisTypeConverter))]
	public class YAxis : Dratalin.GI.Axis
	{
		protected AxisPlacement m_placement = AxisPlacement.Left;

		public YAxis() 
		{
		}
		public YAxis(AxisPlacement placement)
		{
			m_placement		= placement;
		}
		public YAxis(
			double			minValue, 
			double			maxValue, 
			DateTime		minDateValue, 
			DateTime		maxDateValue,
			int				majTickCount, 
			int				minTickCount,			
			Color			majTickColor,
			Color			minTickColor, 
			Color			tickLabelColor,
Color			labelColor,
			Font			labelFont,
			Font			tickLabelFont, 
			int				labelPrecision,
			string			label,
			string			dateFormat,
			LabelFormat		labelFormat,
			AxisType		axisType,
			bool visible) :
			base(								
				minValue, 
				maxValue, 
				minDateValue, 
				maxDateValue, 
				majTickCount, 
				minTickCount,
				majTickColor,
				minTickColor, 
				tickLabelColor,
labelColor,
				labelFont,
				tickLabelFont,
				labelPrecision,
				label,
				dateFormat,
				labelFormat,
				axisType,
				visible
				)
		{
		}

		public YAxis(
			double minValue, 
			double maxValue, 
			DateTime minDateValue, 
			DateTime maxDateValue,
			int majTickCount, 
			int minTickCount, 
			Color majTickColor,
			Color minTickColor, 
			Color tickLabelColor,
Color labelColor,
			Font labelFont,
			Font tickLabelFont,
			int labelPrecision,
			string label,
			string dateFormat,
			LabelFormat labelFormat,
			AxisType axisType,
			bool visible,
			AxisPlacement placement) :
			base(
				minValue,
				maxValue,
				minDateValue,
				maxDateValue,
				majTickCount,
				minTickCount,
				majTickColor,
				minTickColor,
				tickLabelColor,
labelColor,
				labelFont,
				tickLabelFont,
				labelPrecision,
				label,
				dateFormat,
				labelFormat,
				axisType, visible)
		{
			m_placement		= placement;
		}

		/// <summary>
		/// Picks which draw routine runs. It is hidden from the property grid and from editor
		/// completion lists.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public AxisPlacement Placement
		{
			get
			{
				return m_placement;
			}
			set
			{
				m_placement = value;
			}
		}


		internal override string[] GetNames()
		{
			string[] names = 
			{
				"MinValue", 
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
				"Visible"
			};
			return names;
		}

		internal override void Draw(Graphics g, Rectangle rc)
		{
			if (!m_bVisible)
				return;
			// Only Left and Right draw anything; any other placement leaves the area blank.
			if (m_placement == AxisPlacement.Left)
				DrawLeft(g, rc);
			if (m_placement == AxisPlacement.Right)
				DrawRight(g, rc);
		}
		protected virtual void DrawLeft(Graphics g, Rectangle rc)
		{
			// adjust rc if the label exists
			DrawLabelLeft(g, ref rc);

			int i;
			int tickCount		= m_majorTickCount + 1;
			int minorTickCount	= m_minorTickCount + 1;
			int minorTotal		= minorTickCount * tickCount;
			int fontHeight		= (int)GetLabelSize(g, Labels[0].ToString(), m_tickLabelFont).Height;
			float labelWidth	= GetMaxLabelSize(g);
			float y				= rc.Top;
			float majorSpacing	= (float)(rc.Bottom - rc.Top)/minorTotal;
			// The tick column starts just right of the widest tick label, which leaves room for
			// right-aligned labels between rc.X and the axis.
			float x				= rc.X + labelWidth + 2f;
			float x2			= x + fontHeight / 2;
			Pen pen				= new Pen (m_minorTickColor);

			if (m_axisType != AxisType.Log)
			{
				// normal axis
				m_minorTickYValues	= new float[minorTotal + 1];
			
				// Minor ticks are laid from the top down, and every minorTickCount-th index is
				// left for the major pass. With height 300, majorTickCount 2 and minorTickCount 1,
				// minorTotal is 6 and the spacing is 50, so ticks are drawn 50, 150 and 250 below
				// rc.Top.
				for (i = 0; i < minorTotal; i++)
				{
					m_minorTickYValues[i] = y;

					// skip major ticks
					if (i % minorTickCount != 0)
						g.DrawLine(pen, (int)x, (int)y, (int)x2, (int)y);
					y += majorSpacing;
				}
			}
			else
			{
				// log axis
				majorSpacing = (float)(rc.Bottom - rc.Top)/tickCount;

				// Log axes count upward from rc.Bottom. Each span gets eight minor ticks at
				// log10(2) through log10(9) of the span height above its lower major tick,
				// truncated to pixels. The loop stops before index 9*tickCount, and multiples of 9
				// only step logY up one span.
				int logTotal = 9 * tickCount;
				m_minorTickYValues = new float[logTotal+1];

				float majStep = majorSpacing;
				float logY=rc.Bottom;
				float majY = rc.Bottom;
				float logOffset;

				for (i=0; i<logTotal; i++)
				{
					if (i % 9 == 0)
					{
						logY = majY - (float)(majStep*(i/9));
					}
					else
					{
						logOffset = (int)(majStep * Math.Log10(i%9 + 1));
						y = logY - logOffset;
						m_minorTickYValues[i] = y;
						g.DrawLine(pen, (int)x, (int)y, (int)x2, (int)y);
					}
				}

				
			} // else



			// Major ticks are recorded top-down at tickCount+1 positions, so index 0 is rc.Top and
			// the last is rc.Bottom. They are fontHeight-1 long, against half a height for minor
			// ticks.
			majorSpacing = (float)(rc.Bottom - rc.Top) / tickCount;
			y = rc.Top;
			x2 = x + fontHeight - 1;
			Pen pen2 = new Pen (m_majorTickColor);
			m_majorTickYValues = new float[tickCount + 1];
			for (i = 0; i <= tickCount; i++)
			{
				m_majorTickYValues[i]=y;
				g.DrawLine(pen2, (int)x, (int)y, (int)x2, (int)y);
				y += majorSpacing;
			}

			g.DrawLine(pen, (int)x, rc.Top, (int)x, rc.Bottom);

			// Labels go bottom-up. Each box is one label height tall and starts half a height
			// above its tick, which centers it vertically. m_labels must hold tickCount+1 entries,
			// since the index is not clamped.
			y = rc.Bottom - (float)(fontHeight/2);
			x = rc.X + 2;

			SolidBrush labelBrush = new SolidBrush(m_tickLabelColor);

			// Inverted axes start from the last label, which puts label tickCount at the bottom.
			if (m_axisType == AxisType.Inverted)
			{
				for (i = tickCount; i >=0; i--)
				{
					TickLabel tick = (TickLabel)m_labels[i];
					string s = tick.Label;
					Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
					rcString.Offset (-1, 0);
					DrawStringRight(g, labelBrush, rcString, s, m_tickLabelFont);
					y-= majorSpacing;
				}
			}
			else
			{
				for (i=0; i <= tickCount; i++)
				{
					TickLabel tick = (TickLabel)m_labels[i];
					string s = tick.Label;
					Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
					rcString.Offset (-1, 0);
					DrawStringRight(g, labelBrush, rcString, s, m_tickLabelFont);
					y-= majorSpacing;
				}
			}
			pen.Dispose(); pen2.Dispose(); labelBrush.Dispose();
		}

		/// <summary>
		/// Stacks the title one character per line in a column 1.4 times the widest character,
		/// starting 0.1 of that width in from rc.X. The block is centered vertically: a 4-character
		/// title with 15-pixel characters in a 300-pixel rc starts (300-60)/2 = 120 pixels down.
		/// Then rc is moved right and narrowed by the column width.
		/// </summary>
		protected virtual void DrawLabelLeft(Graphics g, ref Rectangle rc)
		{
			if (m_label != string.Empty)
			{
				// vertical strings no longer supported
				string[] chars = new string[m_label.Length];
				for (int i=0; i<m_label.Length; i++)
				{
					chars[i] = new string(m_label[i],1);
				}

				 // get label size will tell us the maximum char size
				int fontHeight = (int)GetLabelSize(g, chars[0], m_labelFont).Height;

				int y = (rc.Height - (fontHeight * m_label.Length))/2;

				int maxWidth = (int)GetMaxCharSize(g, m_label, m_labelFont);

				Rectangle rcString = new Rectangle(rc.X + (int)(0.1 * maxWidth), rc.Y + y, 
					(int)(1.4 * maxWidth), fontHeight);

				SolidBrush labelBrush = new SolidBrush(m_labelColor);

				for (int i = 0; i < m_label.Length; i++)
				{
					// center the string inside the rc
					DrawStringCenter(g, labelBrush, rcString, chars[i], m_labelFont);
					rcString.Offset (0, fontHeight);
				}
				labelBrush.Dispose();

				// adjust rc so that we draw the axis in less space
				rc.X += (int)(1.4 * maxWidth);
				rc.Width -= (int)(1.4 * maxWidth);
			}
		}


		/// <summary>
		/// Mirrors DrawLeft, with the ticks at the left edge of rc and the labels to their right.
		/// DrawLabelRight gets a copy of rc, so the title does not shrink the tick and label area.
		/// </summary>
		protected virtual void DrawRight(Graphics g, Rectangle rc)
		{
			DrawLabelRight(g, rc);

			int i;
			int tickCount		= m_majorTickCount + 1;
			int minorTickCount	= m_minorTickCount + 1;
			int minorTotal		= minorTickCount * tickCount;
			int fontHeight		= (int)GetLabelSize(g, Labels[0].ToString(), m_tickLabelFont).Height;
			float labelWidth	= GetMaxLabelSize(g);
			float y				= rc.Top;
			float majorSpacing	= (float)(rc.Bottom - rc.Top)/minorTotal;
			// Minor ticks start half a label height plus one pixel in and are half a height long.
			// For fontHeight 15 they run from rc.X+8 to rc.X+15, beside the major ticks ending at
			// rc.X+16.
			float x				= (float)rc.X + (float)(fontHeight/2) + 1; 
			float x2			= x + fontHeight / 2;
			Pen pen				= new Pen (m_minorTickColor);

			if (m_axisType != AxisType.Log)
			{
				// normal axis
				m_minorTickYValues	= new float[minorTotal + 1];
			
				for (i = 0; i < minorTotal; i++)
				{
					m_minorTickYValues[i] = y;

					// skip major ticks
					if (i % minorTickCount != 0)
						g.DrawLine(pen, (int)x, (int)y, (int)x2, (int)y);
					y += majorSpacing;
				}
			}
			else
			{
				// log axis
				
				
				majorSpacing = (float)(rc.Bottom - rc.Top)/tickCount;  // first divide it for the # of ticks

				int logTotal = 9 * tickCount;
				m_minorTickYValues = new float[logTotal+1];
			
				float majStep = majorSpacing;
				float logY=rc.Bottom;
				float majY = rc.Bottom;
				float logOffset;

				for (i=0; i<logTotal; i++)
				{
					if (i % 9 == 0)
					{
						logY = majY - (float)(majStep*(i/9));
					}
					else
					{
						logOffset = (int)(majStep * Math.Log10(i%9 + 1));
						y = logY - logOffset;
						m_minorTickYValues[i] = y;
						g.DrawLine(pen, (int)x, (int)y, (int)x2, (int)y);
					}
				}
			}

			majorSpacing = (float)(rc.Bottom - rc.Top) / tickCount;
			y = rc.Top;

			x = rc.X + 2;
			x2 = x + fontHeight - 1;
			Pen pen2 = new Pen (m_majorTickColor);
			m_majorTickYValues = new float[tickCount + 1];
			for (i = 0; i <= tickCount; i++)
			{
				m_majorTickYValues[i]=y;
				g.DrawLine(pen2, (int)x, (int)y, (int)x2, (int)y);
				y += majorSpacing;
			}

			// The axis line runs along the right end of the major ticks. Labels start 4 pixels
			// beyond it and are drawn left-aligned with plain DrawString.
			g.DrawLine(pen, (int)x2, rc.Top, (int)x2, rc.Bottom);

			y = (float)rc.Bottom - (float)(fontHeight/2);
			x = x2 + 4;  // 4 pixels over from the axis

			SolidBrush labelBrush = new SolidBrush(m_tickLabelColor);

			if (m_axisType == AxisType.Inverted)
			{
				for (i = tickCount; i >=0; i--)
				{
					TickLabel tick = (TickLabel)m_labels[i];
					string s = tick.Label;
					Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
					rcString.Offset (-1, 0);
					g.DrawString(s, m_tickLabelFont, labelBrush, rcString);
					y-= majorSpacing;
				}
			}
			else
			{
				for (i=0; i <= tickCount; i++)
				{
					TickLabel tick = (TickLabel)m_labels[i];
					string s = tick.Label;

					Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
					rcString.Offset (-1, 0);
					g.DrawString(s, m_tickLabelFont, labelBrush, rcString);
					y-= majorSpacing;
				}
			}
			pen.Dispose(); pen2.Dispose(); labelBrush.Dispose();
		}

		/// <summary>
		/// Draws the stacked title against the right edge. The column starts one widest-character
		/// width left of rc.Right and is 1.5 such widths wide, so it reaches half a character past
		/// the edge. rc is taken by value and is not adjusted.
		/// </summary>
		protected virtual void DrawLabelRight(Graphics g, Rectangle rc)
		{
			// cant' use GetLabelSize for mulitple characters. There is a space put 
			// between the multiple lines when drawn
			int i;

			if (m_label != string.Empty)
			{
				// vertical strings no longer supported
				string[] chars = new string[m_label.Length];
				for (i=0; i<m_label.Length; i++)
				{
					chars[i] = new string(m_label[i],1);
				}

				// get label size will tell us the maximum char size
				int fontHeight = (int)GetLabelSize(g, chars[0], m_labelFont).Height;

				int y = (rc.Height - (fontHeight * m_label.Length))/2;

				int maxWidth = (int)GetMaxCharSize(g, m_label, m_labelFont);
				int x = rc.Right - maxWidth;

				Rectangle rcString = new Rectangle(x, rc.Y + y, (int)(1.5 * maxWidth), fontHeight);

				SolidBrush labelBrush = new SolidBrush(m_labelColor);
				for (i = 0; i < m_label.Length; i++)
				{
					// center the string inside the rc
					DrawStringCenter(g, labelBrush, rcString, chars[i], m_labelFont);
					rcString.Offset (0, fontHeight);
				}
				labelBrush.Dispose();
			}
		}

	}  // yaxis
}
