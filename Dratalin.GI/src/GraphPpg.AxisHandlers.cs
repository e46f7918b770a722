/*
 * Event handlers for the axis pages of the graph property dialog. Each button edits one font or
 * colour of the X, left Y or right Y axis object through the form's shared colour or font dialog,
 * and each autoscale check box turns the manual range fields on or off. The colour and font
 * handlers follow the same order: seed the dialog from the axis, show it modally, and write the
 * choice back only on OK. The colour handlers then repaint their swatch panel from the axis
 * property, so the swatch shows the stored colour whether the dialog was accepted or cancelled.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Dratalin.GI
{
	public partial class GraphPpg : System.Windows.Forms.Form
	{
		#region -  X Axis Property Page EventHandlers  -
		private void btnXAxisMajorTickColor_Click(object sender, System.EventArgs e)
		{
			// colorDialog1 is shared by every colour button, so it is reloaded here; without this
			// it would open on whatever colour the last button left in it.
			colorDialog1.Color = m_XAxis.MajorTickColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_XAxis.MajorTickColor = colorDialog1.Color;
			}
			// Reads back from the axis rather than the dialog, so after Cancel the panel still
			// matches the unchanged value.
			pnlXAxisMajorTickColor.BackColor = m_XAxis.MajorTickColor;
		}

		private void btnXAxisMajorTickLabelColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_XAxis.TickLabelColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_XAxis.TickLabelColor = colorDialog1.Color;
			}
			pnlXAxisMajorTickLabelColor.BackColor = m_XAxis.TickLabelColor;
		}

		private void btnXAxisTickLabelFont_Click(object sender, System.EventArgs e)
		{
			// fontDialog1 is shared in the same way and is seeded for the same reason. Font
			// buttons have no swatch panel, so nothing else is updated after the dialog closes.
			fontDialog1.Font = m_XAxis.TickLabelFont;
			if(fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_XAxis.TickLabelFont = fontDialog1.Font;
			}
		}

		private void btnXAxisMinorTickColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_XAxis.MinorTickColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_XAxis.MinorTickColor = colorDialog1.Color;
			}
			pnlXAxisMinorTickColor.BackColor = m_XAxis.MinorTickColor;
		}
		#endregion
		
		#region -  Y Left Axis Property Page EventHandlers  -
		/// <summary>
		/// The left Y axis handlers repeat the X axis pattern and add the axis label's own font and
		/// colour.
		/// </summary>
		private void btnYLeftAxisLabelFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_YLeftAxis.LabelFont;
			if(fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YLeftAxis.LabelFont = fontDialog1.Font;
			}
		}

		private void btnYLeftAxisLabelColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YLeftAxis.LabelColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YLeftAxis.LabelColor = colorDialog1.Color;
			}
			pnlYLeftAxisLabelColor.BackColor = m_YLeftAxis.LabelColor;
		}

		private void btnYLeftAxisMajorTickColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YLeftAxis.MajorTickColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YLeftAxis.MajorTickColor = colorDialog1.Color;
			}
			pnlYLeftAxisMajorTickColor.BackColor = m_YLeftAxis.MajorTickColor;
		}

		private void btnYLeftAxisTickLabelColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YLeftAxis.TickLabelColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YLeftAxis.TickLabelColor = colorDialog1.Color;
			}
			pnlYLeftAxisTickLabelColor.BackColor = m_YLeftAxis.TickLabelColor;
		}

		private void btnYLeftAxisTickLabelFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_YLeftAxis.TickLabelFont;
			if(fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YLeftAxis.TickLabelFont = fontDialog1.Font;
			}
		}

		private void btnYLeftAxisMinorTickColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YLeftAxis.MinorTickColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YLeftAxis.MinorTickColor = colorDialog1.Color;
			}
			pnlYLeftAxisMinorTickColor.BackColor = m_YLeftAxis.MinorTickColor;
		}

		/// <summary>
		/// Autoscale and manual limits exclude each other: while the box is checked the Max and Min
		/// fields are disabled, and unchecking enables them again. Only the controls change here;
		/// the axis range itself is not touched.
		/// </summary>
		private void chkYLeftAxisAutoscale_Click(object sender, System.EventArgs e)
		{
			if(chkYLeftAxisAutoscale.Checked == true)
			{
				numYLeftAxisMax.Enabled = false;
				numYLeftAxisMin.Enabled = false;
			}
			else
			{
				numYLeftAxisMax.Enabled = true;
				numYLeftAxisMin.Enabled = true;
			}
		}
		#endregion
		
		#region -  Y Right Axis Property Page EventHandlers  -
		/// <summary>
		/// The right Y axis handlers mirror the left ones field for field, using m_YRightAxis and
		/// its own panels.
		/// </summary>
		private void btnYRightAxisLabelFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_YRightAxis.LabelFont;
			if(fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YRightAxis.LabelFont = fontDialog1.Font;
			}
		}

		private void btnYRightAxisLabelColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YRightAxis.LabelColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YRightAxis.LabelColor = colorDialog1.Color;
			}
			pnlYRightAxisLabelColor.BackColor = m_YRightAxis.LabelColor;
		}

		private void btnYRightAxisMajorTickColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YRightAxis.MajorTickColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YRightAxis.MajorTickColor = colorDialog1.Color;
			}
			pnlYRightAxisMajorTickColor.BackColor = m_YRightAxis.MajorTickColor;
		}

		private void btnYRightAxisTickLabelColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YRightAxis.TickLabelColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YRightAxis.TickLabelColor = colorDialog1.Color;
			}
			pnlYRightAxisTickLabelColor.BackColor = m_YRightAxis.TickLabelColor;
		}

		private void btnYRightAxisTickLabelFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_YRightAxis.TickLabelFont;
			if(fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YRightAxis.TickLabelFont = fontDialog1.Font;
			}
		}

		private void btnYRightAxisMinorTickColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_YRightAxis.MinorTickColor;
			if(colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_YRightAxis.MinorTickColor = colorDialog1.Color;
			}
			pnlYRightAxisMinorTickColor.BackColor = m_YRightAxis.MinorTickColor;
		}

		/// <summary>
		/// Same rule as chkYLeftAxisAutoscale_Click, applied to the right axis range fields.
		/// </summary>
		private void chkYRightAxisAutoscale_Click(object sender, System.EventArgs e)
		{
			if(chkYRightAxisAutoscale.Checked == true)
			{
				numYRightAxisMax.Enabled = false;
				numYRightAxisMin.Enabled = false;
			}
			else
			{
				numYRightAxisMax.Enabled = true;
				numYRightAxisMin.Enabled = true;
			}
		}
		#endregion
	}
}
