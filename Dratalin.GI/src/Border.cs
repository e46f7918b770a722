using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Dratalin.GI
{
	/// <summary>
	/// The frame drawn round the whole graph. FixedSingle draws Size pixels of Color; Fixed3D
	/// draws the top and left edges in Color and the bottom and right edges in ShadowColor, so
	/// the graph looks sunk in.
	/// </summary>
	public class Border : ViComponent
	{
		protected BorderStyle	m_style			= BorderStyle.Fixed3D;
		protected Color			m_color			= Color.Black;
		protected Color			m_shadowColor	= Color.LightGray;
		protected short			m_size			= 1;

		public Border()
		{
		}

		public Border(BorderStyle style, Color color, Color shadowColor, short size)
		{
			m_style = style; m_color = color; m_shadowColor = shadowColor; m_size = size;
		}

		[Description("The border style: None, FixedSingle or Fixed3D")]
		public BorderStyle Style
		{
			get{return m_style;}
			set{m_style = value;NotifyControl();}
		}

		[Description("The border color")]
		public Color Color
		{
			get{return m_color;}
			set{m_color = value;NotifyControl();}
		}

		[Description("The color of the bottom and right edges of a Fixed3D border")]
		public Color ShadowColor
		{
			get{return m_shadowColor;}
			set{m_shadowColor = value;NotifyControl();}
		}

		[Description("The border width in pixels")]
		public short Size
		{
			get{return m_size;}
			set{m_size = value;NotifyControl();}
		}

		public override string ToString()
		{
			return string.Empty;
		}

		/// <summary>
		/// Draws the border inside rc and shrinks rc by its width.
		/// </summary>
		internal void Draw(Graphics g, ref Rectangle rc)
		{
			if (m_style == BorderStyle.None || m_size <= 0)
				return;
			Color shadow = m_style == BorderStyle.Fixed3D ? m_shadowColor : m_color;
			using (Pen pen = new Pen(m_color), pen2 = new Pen(shadow))
			{
				for (int i = 0; i < m_size; i++)
				{
					g.DrawLine(pen, rc.Left, rc.Top, rc.Right - 1, rc.Top);
					g.DrawLine(pen, rc.Left, rc.Top, rc.Left, rc.Bottom - 1);
					g.DrawLine(pen2, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1);
					g.DrawLine(pen2, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1);
					rc.Inflate(-1, -1);
				}
			}
		}
	}
}
