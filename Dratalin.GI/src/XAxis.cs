/*
 * Draws a horizontal axis along the bottom of a chart: an optional title, minor and major ticks, a
 * baseline and tick labels. The tick x positions are recorded in m_minorTickXValues and
 * m_majorTickXValues. Draw does nothing when the axis is invisible; otherwise DrawBottom first
 * lets DrawLabelBottom shrink the rectangle, then draws ticks and labels. Labels go on the major
 * ticks, or between them via DrawCustomLabels when CenterLabels is set. GetNames adds CenterLabels
 * to the shared property name list.
 */
using System;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.ComponentModel;


namespace Dratalin.GI
{
	[TypeConverter(typeof(Dratalin.GI.XAxisTypeConverter))]
	public class XAxis : Dratalin.GI.Axis
	{
		protected bool	m_bCenterLabels			= false;


		public XAxis() 
		{
		}
		public XAxis(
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
			bool		visible,
			bool		centerLabels) : base(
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
										visible)
		{
			m_bCenterLabels = centerLabels;
		}

		[Description("If true, tick labels will be centered between major ticks rather than on major ticks. Primarily used for bar charts.")]
		public bool CenterLabels
		{
			get
			{
				return m_bCenterLabels;
			}
			set
			{
				m_bCenterLabels = value;
				NotifyControl();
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
				"Visible",
				"CenterLabels"
			};
			return names;
		}

		internal override void Draw(Graphics g, Rectangle rc)
		{
			if (!m_bVisible)
				return;
			DrawBottom(g, rc);
		}

		protected void DrawBottom(Graphics g, Rectangle rc)
		{
			// adjust rc if the label exists
			DrawLabelBottom(g, ref rc);

			int i;
			// Counts are stored as intervals minus one. majorTickCount 4 gives 5 intervals, and
			// minorTickCount 1 gives 2 minor intervals per major, so minorTotal is 10.
			int tickCount		= m_majorTickCount + 1;
			int minorTickCount	= m_minorTickCount + 1;
			int minorTotal		= minorTickCount * tickCount;
			// At least one label is needed, because the tick label height is measured from
			// Labels[0].
			int fontHeight		= (int)GetLabelSize(g, Labels[0].ToString(), m_tickLabelFont).Height;
			float labelWidth	= GetMaxLabelSize(g);
			float majorSpacing	= (float)(rc.Right - rc.Left)/minorTotal;
			float x				= rc.X;
			// y is the baseline, one label height below the top. Minor ticks rise half a label
			// height above it, and major ticks reach almost to rc.Y.
			float y				= rc.Y + fontHeight;
			float y2			= y - fontHeight/2f;

			// draw minor ticks first
			m_minorTickXValues	= new float[minorTotal + 1];
			Pen pen				= new Pen (m_minorTickColor);
			if (m_axisType != AxisType.Log)
			{
				// normal axis
				for (i = 0; i < minorTotal; i++)
				{
					m_minorTickXValues[i]=x;
					// Every minorTickCount-th position coincides with a major tick and is skipped
					// here. With width 500 and minorTotal 10, the spacing is 50 and ticks are
					// drawn at 50, 150, 250 and so on.
					if (i % minorTickCount != 0)
						g.DrawLine(pen, (int)x, (int)y, (int)x, (int)y2);
					x += majorSpacing;
				}
			}
			else 
			{
				// log axis
				float majStep = (float)(rc.Right-rc.Left)/tickCount;
				float logX=x;
				float majX=x;
				int logTotal = 9 * tickCount;
				m_minorTickXValues = new float[logTotal + 1];

				for (i=0; i<=logTotal; i++)
				{
					if (i % 9 == 0)
					{
						logX = majX + (float)(majStep*(i/9));
					}
					else
					{
						x = logX + (int)(majStep * Math.Log10(i%9 + 1));
						m_minorTickXValues[i]=x;
						g.DrawLine(pen, (int)x, (int)y, (int)x, (int)y2);
					} // else
				} // for
			} // else

			x = rc.X;
			y = rc.Y + fontHeight;
			y2 = rc.Y + 1;
			majorSpacing = (float)(rc.Right - rc.Left)/tickCount;
			Pen pen2 = new Pen (m_majorTickColor);
			m_majorTickXValues = new float[tickCount + 1];
			for (i = 0; i <= tickCount; i++)
			{
				m_majorTickXValues[i]=x;
				g.DrawLine(pen2, (int)x, (int)y, (int)x, (int)y2);
				x += majorSpacing;
			}

			g.DrawLine(pen, rc.Left, rc.Top + fontHeight, rc.Right, rc.Top + fontHeight);

			if (m_bCenterLabels)
			{
				DrawCustomLabels(g,rc, tickCount, minorTotal, fontHeight, labelWidth);
			}
			else
			{
				y = rc.Bottom - fontHeight;
				// Starting half a label width left of rc.X centers each label box on its major
				// tick. Labels beyond m_labels or past tickCount+1 are not drawn.
				x = rc.X - labelWidth/2;
				SolidBrush labelBrush = new SolidBrush(m_tickLabelColor);
				int maxLabel = Math.Min(m_labels.Count-1, tickCount);

				// Inverted axes walk the labels from the last index down, so the highest label
				// sits at the left end.
				if (m_axisType == AxisType.Inverted)
				{
					// draw them in reverse order
					for (i=maxLabel; i>=0; i--)
					{
						TickLabel tick = (TickLabel)m_labels[i];
						string s = tick.Label;
						Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
						if (rcString.Left < rc.Left)
							rcString.Offset(2,0);   // so it doesnt' get clipped
						// A box that overruns the right edge is moved so its right side ends 5
						// pixels past rc.Right, and the text is right-aligned in it.
						if (rcString.Right > rc.Right)
						{
							rcString.Offset(rc.Right-rcString.Right + 5,0);
							DrawStringRight(g, labelBrush, rcString, s, m_tickLabelFont);
						}
						else
						{
							DrawStringCenter(g, labelBrush, rcString, s, m_tickLabelFont);
						}
						x += majorSpacing;
					}
				}
				else
				{

					for (i = 0; i <= maxLabel; i++)
					{
						TickLabel tick = (TickLabel)m_labels[i];
						string s = tick.Label;
						Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
						if (rcString.Left < rc.Left)
							rcString.Offset(2,0);   // so it doesnt' get clipped
						if (rcString.Right > rc.Right)
						{
							rcString.Offset(rc.Right-rcString.Right + 5,0);
							DrawStringRight(g, labelBrush, rcString, s, m_tickLabelFont);
						}
						else
						{
							DrawStringCenter(g, labelBrush, rcString, s, m_tickLabelFont);
						}
						x += majorSpacing;
					}
				}
				labelBrush.Dispose();
			}
			pen.Dispose(); pen2.Dispose();

		}


		/// <summary>
		/// Puts one label in the middle of each of the majTics gaps by adding half a spacing to the
		/// start. With width 500 and 5 gaps, the boxes are centered at 50, 150 and on to 450. At
		/// most majTics labels are drawn.
		/// </summary>
		protected void DrawCustomLabels(Graphics g, Rectangle rc, int majTics, int minTics, int fontHeight, float labelWidth)
		{
			// bar charts need the tick labels centered between major tic marks
			int		i;
			float	majorSpacing	= (float)(rc.Right - rc.Left)/majTics;
			float	y				= rc.Bottom - fontHeight;
			float	x				= rc.X - labelWidth/2;
			x += majorSpacing/2;
			SolidBrush labelBrush = new SolidBrush(m_tickLabelColor);

			int maxLabel = Math.Min(m_labels.Count, majTics);
			for (i = 0; i < maxLabel; i++)
			{
				TickLabel tick = (TickLabel)m_labels[i];
				string s = tick.Label;
				Rectangle rcString = new Rectangle((int)x, (int)y, (int)labelWidth, fontHeight);
				DrawStringCenter(g, labelBrush, rcString, s, m_tickLabelFont);
				x += majorSpacing;
			}

			labelBrush.Dispose();
		}
		/// <summary>
		/// When a title is set, draws it centered in a strip 1.1 label heights tall at the bottom
		/// of rc, then reduces rc.Height by 1.2 heights. rc is passed by ref, so DrawBottom lays
		/// out ticks and labels above the title.
		/// </summary>
		protected virtual void DrawLabelBottom(Graphics g, ref Rectangle rc)
		{
			if (m_label != string.Empty)
			{
				SizeF size = GetLabelSize(g, m_label, m_labelFont);
				int fontHeight = (int)size.Height;
				Rectangle rcString = new Rectangle(rc.X, rc.Bottom - (int)(1.1 * fontHeight),
					rc.Width, (int)(1.1 * fontHeight));

				// calculate the centering rect
				float x = (rcString.Width - size.Width)/2;
				SolidBrush labelBrush = new SolidBrush(m_labelColor);
				g.DrawString(m_label, m_labelFont, labelBrush, rcString.X + x - 1, rcString.Y);
				labelBrush.Dispose();

				// adjust rc so that we draw the axis in less space
				rc.Height -= (int)(1.2 * fontHeight);
			}
		}
	}
}
