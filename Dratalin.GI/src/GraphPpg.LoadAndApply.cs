/*
 * Copies a Graph's settings into this property page's controls and writes the edited values back.
 * Assigning Graph runs LoadControls, which keeps the graph's title, border, grids, legend, plots,
 * axes and scrollbars in m_ fields and fills the controls from them. ReadControls later updates
 * those kept objects from the controls and assigns them back to the graph, between SuspendLayout
 * and ResumeLayout. The color and font buttons edit the kept objects directly. The plot spinner
 * moves one plot at a time in and out of a single set of plot controls, using m_PlotNumber as the
 * index of the plot on display. OK and Apply both run ReadControls; Cancel only closes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;


namespace Dratalin.GI
{
	public partial class GraphPpg : System.Windows.Forms.Form
	{
		#region LoadControls
		
		/// <summary>
		/// Setting this property replaces the graph being edited and refills the controls at once
		/// through LoadControls, so it has to be set before any button on the page is used. The
		/// getter hands back the same object and does not read the controls.
		/// </summary>
		public Graph Graph
		{
			get
			{
				return m_Graph;
			}
			set
			{
				m_Graph = value;
				LoadControls();
			}
		}

		/// <summary>
		/// Pulls every setting from m_Graph into the controls. It also refreshes the m_ references
		/// that ReadControls and the color and font handlers work on. It has to run again whenever
		/// m_Graph changes, or those handlers would edit the previous graph's objects.
		/// </summary>
		private void LoadControls()
		{
			// These kept references are the objects that the color and font buttons modify, and
			// that ReadControls assigns back to the graph's properties.
			m_Border = m_Graph.Border;
			m_Title = m_Graph.Title;
			m_MajorGrid = m_Graph.MajorGrid;
			m_MinorGrid = m_Graph.MinorGrid;
			m_Legend = m_Graph.Legend;
			m_Plots = m_Graph.Plots;
			// The plot index is reset before numPlot.Value is set to 0. This makes the kept index
			// and the spinner both point at the first plot.
			m_PlotNumber = 0;
			if (m_Plots != null)
			{
				// The spinner's top value is the last valid array index. With 3 plots it is 2;
				// with an empty array Math.Max keeps it at 0 instead of -1. When m_Plots is null
				// the previous Maximum stays.
				numPlot.Maximum = Math.Max(0, m_Plots.Length - 1);
			}
			numPlot.Value = 0;
			m_XAxis = m_Graph.XAxis;
			m_YLeftAxis = m_Graph.YLeftAxis;
			m_YRightAxis = m_Graph.YRightAxis;
			m_XAxisScrollbar = m_Graph.XAxisScrollbar;
			m_YLeftAxisScrollbar = m_Graph.YLeftAxisScrollbar;
			m_YRightAxisScrollbar = m_Graph.YRightAxisScrollbar;
			
			//
			// General
			//
			txtTitle.Text = m_Graph.Title.Text;
			chkTitleVisible.Checked = m_Graph.Title.Visible;
			pnlTitleColor.BackColor = m_Graph.Title.Color;
			// The combo items are ordered None, FixedSingle, Fixed3D. Any other style leaves the
			// current selection untouched. ReadControls applies the reverse of this mapping.
			switch (m_Graph.Border.Style)
			{
				case BorderStyle.None : cmbBorderStyle.SelectedIndex = 0; break;
				case BorderStyle.FixedSingle : cmbBorderStyle.SelectedIndex = 1; break;
				case BorderStyle.Fixed3D : cmbBorderStyle.SelectedIndex = 2; break;
			}
			pnlBorderColor.BackColor = m_Graph.Border.Color;
			pnlShadowColor.BackColor = m_Graph.Border.ShadowColor;
			numBorderSize.Value = m_Graph.Border.Size;
			m_PlotBackgroundColor = m_Graph.PlotBackgroundColor;
			pnlPlotBackgroundColor.BackColor = m_Graph.PlotBackgroundColor;
			chkAllowZoom.Checked = m_Graph.AllowZoom;

			//
			// plots
			//
			if (m_Plots != null && m_Plots.Length > 0)
			{
			// Runs only when at least one plot exists; otherwise the plot controls keep whatever
			// they already showed. The enum values are cast straight to SelectedIndex, so each
			// combo's item order has to match its enum's order.
			pnlPlotColor.BackColor = m_Plots[m_PlotNumber].Color;
			pnlLowAlarmColor.BackColor = m_Plots[m_PlotNumber].LowAlarmColor;
			pnlHighAlarmColor.BackColor= m_Plots[m_PlotNumber].HighAlarmColor;
			cmbPlotType.SelectedIndex = (int)m_Plots[m_PlotNumber].PlotType;
			cmbSymbol.SelectedIndex = (int)m_Plots[m_PlotNumber].Symbol;
			chkPlotVisible.Checked = m_Plots[m_PlotNumber].Visible;
			cmbPlotAxis.SelectedIndex = m_Plots[m_PlotNumber].YAxisIndex;
			txtSeriesName.Text = m_Plots[m_PlotNumber].Name;
			chkLowAlarmEnable.Checked = m_Plots[m_PlotNumber].LowAlarmEnable;
			txtLowAlarmValue.Text = m_Plots[m_PlotNumber].LowAlarmValue.ToString();
			chkHighAlarmEnable.Checked = m_Plots[m_PlotNumber].HighAlarmEnable;
			txtHighAlarmValue.Text = m_Plots[m_PlotNumber].HighAlarmValue.ToString();
			}


			//
			// Major Grid
			//
			chkMajorHorizontalGridVisible.Checked = m_Graph.MajorGrid.HorizontalVisible;
			chkMajorVerticalGridVisible.Checked = m_Graph.MajorGrid.VerticalVisible;
			pnlMajorGridColor.BackColor = m_Graph.MajorGrid.Color;

			//
			// Minor Grid
			//
			chkMinorHorizontalGridVisible.Checked = m_Graph.MinorGrid.HorizontalVisible;
			chkMinorVerticalGridVisible.Checked = m_Graph.MinorGrid.VerticalVisible;
			pnlMinorGridColor.BackColor = m_Graph.MinorGrid.Color;

			//
			// Legend
			//
			chkLegendVisible.Checked = m_Graph.Legend.Visible;
			// As with the plot combos, the legend location and symbol combos are indexed by the
			// enum's integer value.
			cmbLegendLocation.SelectedIndex = (int)m_Graph.Legend.Location;
			pnlLegendColor.BackColor = m_Graph.Legend.BackColor;
			pnlLegendFontColor.BackColor = m_Graph.Legend.ForeColor;
			cmbLegendSymbol.SelectedIndex = (int)m_Graph.Legend.LegendSymbol;

			//
			// X Axis
			//
			chkXAutoScale.Checked = m_Graph.XAxisAutoScale;
			// The handler is called directly, with null event arguments, so that the enabled state
			// of the X range controls matches the checkbox just loaded. The handler uses neither
			// argument.
			chkXAutoScale_Click(this,null);
			chkXDateMode.Checked =  m_Graph.XAxis.LabelFormat == LabelFormat.DateTime;
			// Loads the X range into either the date pickers or the numeric boxes and swaps which
			// set is visible. That handler reads m_Graph.XAxis and m_Graph.XAxisScrollbar
			// directly, not the kept m_ copies.
			chkDateMode_CheckedChanged(this,null);
			txtXAxisLabel.Text = m_Graph.XAxis.Label;
			cmbXAxisType.SelectedIndex = (int)m_Graph.XAxis.AxisType;
			chkCenterLabels.Checked = m_Graph.XAxis.CenterLabels;
			pnlXAxisLabelColor.BackColor = m_Graph.XAxis.LabelColor;
			numXAxisMajorTickPrecision.Value = m_Graph.XAxis.LabelPrecision;
			pnlXAxisMajorTickColor.BackColor = m_Graph.XAxis.MajorTickColor;
			numXAxisMajorTickCount.Value = m_Graph.XAxis.MajorTickCount;
			pnlXAxisMinorTickColor.BackColor = m_Graph.XAxis.MinorTickColor;
			numXAxisMinorTickCount.Value = m_Graph.XAxis.MinorTickCount;
			pnlXAxisMajorTickLabelColor.BackColor = m_Graph.XAxis.TickLabelColor;

			//
			// X Axis Scroll Bar
			//
			chkXAxisScrollbarVisible.Checked = m_Graph.XAxisScrollbar.ScrollMode == ScrollMode.Show;


			//
			// Y Axis Left
			//
			chkYLeftAxisAutoscale.Checked = m_Graph.YLeftAxisAutoScale;
			chkYLeftAxisAutoscale_Click(this,null);
			chkYLeftAxisVisible.Checked = m_Graph.YLeftAxis.Visible;
			txtYLeftAxisLabel.Text = m_Graph.YLeftAxis.Label;
			// Converting a double to decimal throws OverflowException for NaN, infinity or very
			// large values. NumericUpDown.Value throws ArgumentOutOfRangeException outside the
			// control's Minimum..Maximum. Neither exception is caught here.
			numYLeftAxisMax.Value = (decimal) m_Graph.YLeftAxis.MaxValue;
			numYLeftAxisMin.Value = (decimal) m_Graph.YLeftAxis.MinValue;
			cmbYLeftAxisType.SelectedIndex = (int)m_Graph.YLeftAxis.AxisType;
			pnlYLeftAxisLabelColor.BackColor = m_Graph.YLeftAxis.LabelColor;
			numYLeftAxisTickPrecision.Value = m_Graph.YLeftAxis.LabelPrecision;
			pnlYLeftAxisMajorTickColor.BackColor = m_Graph.YLeftAxis.MajorTickColor;
			numYLeftAxisMajorTickCount.Value = m_Graph.YLeftAxis.MajorTickCount;
			pnlYLeftAxisMinorTickColor.BackColor = m_Graph.YLeftAxis.MinorTickColor;
			numYLeftAxisMinorTickCount.Value = m_Graph.YLeftAxis.MinorTickCount;
			pnlYLeftAxisTickLabelColor.BackColor = m_Graph.YLeftAxis.TickLabelColor;

			//
			// YLeft Axis Scroll Bar
			//
			chkYLeftAxisScrollbarVisible.Checked = m_Graph.YLeftAxisScrollbar.ScrollMode == ScrollMode.Show;
			numYLeftAxisScrollbarMax.Value = (decimal)m_Graph.YLeftAxisScrollbar.MaxValue;
			numYLeftAxisScrollbarMin.Value = (decimal)m_Graph.YLeftAxisScrollbar.MinValue;


			//
			// Y Right Axis
			//
			chkYRightAxisAutoscale.Checked = m_Graph.YRightAxisAutoScale;
			chkYRightAxisAutoscale_Click(this,null);
			chkYRightAxisVisible.Checked = m_Graph.YRightAxis.Visible;
			txtYRightAxisLabel.Text = m_Graph.YRightAxis.Label;
			numYRightAxisMax.Value = (decimal) m_Graph.YRightAxis.MaxValue;
			numYRightAxisMin.Value = (decimal) m_Graph.YRightAxis.MinValue;
			cmbYRightAxisType.SelectedIndex = (int)m_Graph.YRightAxis.AxisType;
			pnlYRightAxisLabelColor.BackColor = m_Graph.YRightAxis.LabelColor;
			numYRightAxisTickPrecision.Value = m_Graph.YRightAxis.LabelPrecision;
			pnlYRightAxisMajorTickColor.BackColor = m_Graph.YRightAxis.MajorTickColor;
			numYRightAxisMajorTickCount.Value = m_Graph.YRightAxis.MajorTickCount;
			pnlYRightAxisMinorTickColor.BackColor = m_Graph.YRightAxis.MinorTickColor;
			numYRightAxisMinorTickCount.Value = m_Graph.YRightAxis.MinorTickCount;
			pnlYRightAxisTickLabelColor.BackColor = m_Graph.YRightAxis.TickLabelColor;

			//
			// YRight Axis Scroll Bar
			//
			chkYRightAxisScrollbarVisible.Checked = m_Graph.YRightAxisScrollbar.ScrollMode == ScrollMode.Show;
			numYRightAxisScrollbarMax.Value = (decimal)m_Graph.YRightAxisScrollbar.MaxValue;
			numYRightAxisScrollbarMin.Value = (decimal)m_Graph.YRightAxisScrollbar.MinValue;

		}
		#endregion

		#region ReadControls

		/// <summary>
		/// Writes the controls back into the kept objects and assigns each object to its m_Graph
		/// property. It is shared by OK and Apply, so it may run several times on the same kept
		/// objects.
		/// </summary>
		private void ReadControls()
		{
			// Must stay paired with ResumeLayout at the end, so the graph lays itself out once
			// after all properties are assigned.
			m_Graph.SuspendLayout();
			//
			// General
			//
			m_Title.Text = txtTitle.Text;
			m_Title.Visible = chkTitleVisible.Checked;
			m_Graph.Title = m_Title;
			// The reverse of the border mapping in LoadControls. A SelectedIndex of -1 matches no
			// case and leaves the style unchanged.
			switch (cmbBorderStyle.SelectedIndex)
			{
				case 0 : m_Graph.Border.Style = BorderStyle.None; break;
				case 1 : m_Graph.Border.Style = BorderStyle.FixedSingle; break;
				case 2 : m_Graph.Border.Style = BorderStyle.Fixed3D; break;
			}
			m_Graph.Border.Size = (short)numBorderSize.Value;
			// Style and size are written through m_Graph.Border first, and only then is the kept
			// m_Border assigned. Reordering these lines changes which object ends up holding the
			// new style and size.
			m_Graph.Border = m_Border;
			m_Graph.PlotBackgroundColor = pnlPlotBackgroundColor.BackColor;
			// An empty or unreadable path makes the Bitmap constructor throw. The empty catch then
			// leaves the existing image in place, so a blank text box never clears the image.
			try
			{
				m_Graph.BackgroundImage = new Bitmap(txtBackgroundImage.Text);
			}
			catch
			{}
			try
			{
				m_Graph.PlotBackgroundImage = new Bitmap(txtPlotBackgroundImage.Text);
			}
			catch
			{}
			m_Graph.AllowZoom = chkAllowZoom.Checked;

			//
			// plots
			//
			if (m_Plots != null && m_Plots.Length > 0)
			{
				// Called directly to store the on-screen plot controls into m_Plots[m_PlotNumber].
				// Because m_PlotNumber already equals numPlot.Value, the handler then reloads the
				// same plot. The guard skips a null or empty array, which the handler would index.
				numPlot_ValueChanged(this,null);
			}
			m_Graph.Plots = m_Plots;

			//
			// Major Grid
			//
			m_MajorGrid.HorizontalVisible = chkMajorHorizontalGridVisible.Checked;
			m_MajorGrid.VerticalVisible = chkMajorVerticalGridVisible.Checked;
			m_Graph.MajorGrid = m_MajorGrid;


			//
			// Minor Grid
			//
			m_MinorGrid.HorizontalVisible = chkMinorHorizontalGridVisible.Checked;
			m_MinorGrid.VerticalVisible = chkMinorVerticalGridVisible.Checked;
			m_Graph.MinorGrid = m_MinorGrid;


			//
			// Legend
			//
			m_Legend.Visible = chkLegendVisible.Checked;
			// Casting SelectedIndex gives an enum value even when nothing is selected (-1), which
			// is not a defined member.
			m_Legend.Location = (LegendPlacement)cmbLegendLocation.SelectedIndex;
			m_Legend.LegendSymbol = (LegendSymbol)cmbLegendSymbol.SelectedIndex;
			m_Graph.Legend = m_Legend;


			//
			// X Axis
			//

			if (chkXDateMode.Checked)
			{
				// Only one representation of the range is written: dates in date mode, doubles
				// otherwise. The other set of properties keeps its earlier values.
				m_XAxis.LabelFormat = LabelFormat.DateTime;
				m_XAxis.MaxDateValue = dtXMax.Value;
				m_XAxis.MinDateValue = dtXMin.Value;
				m_XAxisScrollbar.MaxDateValue = dtXAxisScrollbarMax.Value;
				m_XAxisScrollbar.MinDateValue = dtXAxisScrollbarMin.Value;
			}
			else
			{
				m_XAxis.LabelFormat = LabelFormat.Default;
				m_XAxis.MaxValue = (double)numXMaximum.Value;
				m_XAxis.MinValue = (double)numXMinimum.Value;
				m_XAxisScrollbar.MaxValue = (double)numXAxisScrollbarMax.Value;
				m_XAxisScrollbar.MinValue = (double)numXAxisScrollbarMin.Value;
			}
			m_XAxis.Label = txtXAxisLabel.Text;
			m_XAxis.AxisType = (AxisType)cmbXAxisType.SelectedIndex;
			m_XAxis.CenterLabels = chkCenterLabels.Checked;
			m_XAxis.LabelPrecision = (int)numXAxisMajorTickPrecision.Value;
			m_XAxis.MajorTickCount = (int)numXAxisMajorTickCount.Value;
			m_XAxis.MinorTickCount = (int)numXAxisMinorTickCount.Value;
			// The checkbox maps to Show or Hide only; ReadControls never sets any other ScrollMode
			// value.
			if (chkXAxisScrollbarVisible.Checked)
			{
				m_XAxisScrollbar.ScrollMode = ScrollMode.Show;
			}
			else { m_XAxisScrollbar.ScrollMode = ScrollMode.Hide;}

			m_Graph.XAxis = m_XAxis;
			m_Graph.XAxisScrollbar = m_XAxisScrollbar;
			// The autoscale flag is assigned after the axis and scrollbar objects.
			m_Graph.XAxisAutoScale = chkXAutoScale.Checked;

			//
			// Y Axis Left
			//
			m_YLeftAxis.Visible = chkYLeftAxisVisible.Checked;
			m_YLeftAxis.Label = txtYLeftAxisLabel.Text;
			// The decimal values from the numeric boxes are converted to double, the reverse of
			// the conversion in LoadControls.
			m_YLeftAxis.MaxValue = (double)numYLeftAxisMax.Value;
			m_YLeftAxis.MinValue = (double)numYLeftAxisMin.Value;
			m_YLeftAxis.AxisType = (AxisType)cmbYLeftAxisType.SelectedIndex;
			m_YLeftAxis.LabelPrecision = (int)numYLeftAxisTickPrecision.Value;
			m_YLeftAxis.MajorTickCount = (int)numYLeftAxisMajorTickCount.Value;
			m_YLeftAxis.MinorTickCount = (int)numYLeftAxisMinorTickCount.Value;

			//
			// YLeft Axis Scrollbar
			//
			m_YLeftAxisScrollbar.MaxValue = (double)numYLeftAxisScrollbarMax.Value;
			m_YLeftAxisScrollbar.MinValue = (double)numYLeftAxisScrollbarMin.Value;
			if (chkYLeftAxisScrollbarVisible.Checked)
			{
				m_YLeftAxisScrollbar.ScrollMode = ScrollMode.Show;
			}
			else { m_YLeftAxisScrollbar.ScrollMode = ScrollMode.Hide;}

			m_Graph.YLeftAxis = m_YLeftAxis;
			m_Graph.YLeftAxisScrollbar = m_YLeftAxisScrollbar;
			m_Graph.YLeftAxisAutoScale = chkYLeftAxisAutoscale.Checked;

			
			//
			// Y Axis Right
			//
			m_YRightAxis.Visible = chkYRightAxisVisible.Checked;
			m_YRightAxis.Label = txtYRightAxisLabel.Text;
			m_YRightAxis.MaxValue = (double)numYRightAxisMax.Value;
			m_YRightAxis.MinValue = (double)numYRightAxisMin.Value;
			m_YRightAxis.AxisType = (AxisType)cmbYRightAxisType.SelectedIndex;
			m_YRightAxis.LabelPrecision = (int)numYRightAxisTickPrecision.Value;
			m_YRightAxis.MajorTickCount = (int)numYRightAxisMajorTickCount.Value;
			m_YRightAxis.MinorTickCount = (int)numYRightAxisMinorTickCount.Value;

			//
			// YRight Axis Scrollbar
			//
			m_YRightAxisScrollbar.MaxValue = (double)numYRightAxisScrollbarMax.Value;
			m_YRightAxisScrollbar.MinValue = (double)numYRightAxisScrollbarMin.Value;
			if (chkYRightAxisScrollbarVisible.Checked)
			{
				m_YRightAxisScrollbar.ScrollMode = ScrollMode.Show;
			}
			else { m_YRightAxisScrollbar.ScrollMode = ScrollMode.Hide;}

			m_Graph.YRightAxis = m_YRightAxis;
			m_Graph.YRightAxisScrollbar = m_YRightAxisScrollbar;
			m_Graph.YRightAxisAutoScale = chkYRightAxisAutoscale.Checked;
			// Ends the layout suspension begun at the top, so the graph applies all changes
			// together.
			m_Graph.ResumeLayout();
		}

		#endregion

		#region Event Handlers



		private void GraphPpg_Load(object sender, System.EventArgs e)
		{
		
		}

		/// <summary>
		/// Applies the edits and closes the form.
		/// </summary>
		private void btnOK_Click(object sender, System.EventArgs e)
		{
			ReadControls();
			this.Close();
		}

		/// <summary>
		/// Applies the edits without closing, so further edits can be applied again later.
		/// </summary>
		private void btnApply_Click(object sender, System.EventArgs e)
		{
			ReadControls();
		}

		/// <summary>
		/// Closes without ReadControls, so text, checkbox, combo and spinner values are not written
		/// back. Colors and fonts picked through the dialogs were already stored in the kept
		/// objects.
		/// </summary>
		private void btnCancel_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		/// <summary>
		/// Font handlers seed the dialog with the current font and store the choice only when the
		/// user presses OK.
		/// </summary>
		private void btnTitleFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_Title.Font;
			if (fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Title.Font = fontDialog1.Font;
			}
		}

		/// <summary>
		/// Color handlers follow one pattern: seed the dialog with the current color, store the
		/// pick only on OK, then repaint the preview panel in either case. This one repaints from
		/// m_Graph.Title rather than m_Title.
		/// </summary>
		private void btnTitleColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Title.Color;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Title.Color = colorDialog1.Color;
			}
			pnlTitleColor.BackColor = m_Graph.Title.Color;
		}

		/// <summary>
		/// Only records the path. The image is loaded when ReadControls runs.
		/// </summary>
		private void btnBackgroundImageBrowse_Click(object sender, System.EventArgs e)
		{
			if (openFileDialog1.ShowDialog() == DialogResult.OK)
			{
				txtBackgroundImage.Text = openFileDialog1.FileName;
			}
		}

		private void btnPlotBackgroundImageBrowse_Click(object sender, System.EventArgs e)
		{
			if (openFileDialog1.ShowDialog() == DialogResult.OK)
			{
				txtPlotBackgroundImage.Text = openFileDialog1.FileName;
			}
		}

		private void btnBorderColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Border.Color;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Border.Color = colorDialog1.Color;
			}
			pnlBorderColor.BackColor = m_Border.Color;
		}

		private void btnShadowColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Border.ShadowColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Border.ShadowColor = colorDialog1.Color;
			}
			pnlShadowColor.BackColor = m_Border.ShadowColor;
		}

		/// <summary>
		/// Only records the path. numPlot_ValueChanged loads the bitmap, and only for a plot whose
		/// symbol is Custom.
		/// </summary>
		private void btnBrowseSymbol_Click(object sender, System.EventArgs e)
		{
			if (openFileDialog1.ShowDialog() == DialogResult.OK)
			{
				txtCustomSymbolFile.Text = openFileDialog1.FileName;
			}
		}

		/// <summary>
		/// The pick is shown in the panel. ReadControls takes the plot background from the panel's
		/// BackColor, not from m_PlotBackgroundColor.
		/// </summary>
		private void btnPlotBackgroundColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_PlotBackgroundColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_PlotBackgroundColor = colorDialog1.Color;
			}
			pnlPlotBackgroundColor.BackColor = m_PlotBackgroundColor;
		}

		/// <summary>
		/// The plot color handlers index m_Plots[m_PlotNumber] with no null or length check, so
		/// they need at least one plot.
		/// </summary>
		private void btnPlotColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Plots[m_PlotNumber].Color;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Plots[m_PlotNumber].Color = colorDialog1.Color;
			}
			pnlPlotColor.BackColor = m_Plots[m_PlotNumber].Color;
		}

		private void btnLowAlarmColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Plots[m_PlotNumber].LowAlarmColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Plots[m_PlotNumber].LowAlarmColor = colorDialog1.Color;
			}
			pnlLowAlarmColor.BackColor = m_Plots[m_PlotNumber].LowAlarmColor;
		}

		private void btnHighAlarmColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Plots[m_PlotNumber].HighAlarmColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Plots[m_PlotNumber].HighAlarmColor = colorDialog1.Color;
			}
			pnlHighAlarmColor.BackColor = m_Plots[m_PlotNumber].HighAlarmColor;
		}

		/// <summary>
		/// Saves the on-screen controls into the plot that is leaving, then shows the newly
		/// selected plot. Saving must come before m_PlotNumber is updated. Example: moving from
		/// plot 0 to plot 2 writes the controls into m_Plots[0], sets m_PlotNumber to 2, then fills
		/// the controls from m_Plots[2].
		/// </summary>
		private void numPlot_ValueChanged(object sender, System.EventArgs e)
		{
			// set values of the plot we are moving away from
			m_Plots[m_PlotNumber].PlotType = (PlotType)cmbPlotType.SelectedIndex;
			m_Plots[m_PlotNumber].Visible = chkPlotVisible.Checked;
			m_Plots[m_PlotNumber].YAxisIndex = cmbPlotAxis.SelectedIndex;
			m_Plots[m_PlotNumber].Name = txtSeriesName.Text;
			m_Plots[m_PlotNumber].Symbol = (Symbol)cmbSymbol.SelectedIndex;
			m_Plots[m_PlotNumber].LowAlarmEnable = chkLowAlarmEnable.Checked;
			try
			{
				m_Plots[m_PlotNumber].LowAlarmValue = Convert.ToDouble(txtLowAlarmValue.Text);
			}
			catch
			{}
			m_Plots[m_PlotNumber].HighAlarmEnable = chkHighAlarmEnable.Checked;
			try
			{
				m_Plots[m_PlotNumber].HighAlarmValue = Convert.ToDouble(txtHighAlarmValue.Text);
			}
			catch
			{}

			// The custom bitmap is loaded only for Custom symbols. A missing or unreadable file
			// leaves the previous SymbolBitmap in place.
			if( m_Plots[m_PlotNumber].Symbol == Symbol.Custom)
			{
				try
				{
					Bitmap g = new Bitmap(txtCustomSymbolFile.Text);
					m_Plots[m_PlotNumber].SymbolBitmap = g;
				}
				catch
				{}
			}

			// get values of the new plot
			m_PlotNumber = (int)numPlot.Value;
			// From here on m_PlotNumber refers to the newly selected plot, and every plot control
			// is refilled from it. Custom symbol file text is not refilled.
			pnlPlotColor.BackColor = m_Plots[m_PlotNumber].Color;
			pnlLowAlarmColor.BackColor = m_Plots[m_PlotNumber].LowAlarmColor;
			pnlHighAlarmColor.BackColor= m_Plots[m_PlotNumber].HighAlarmColor;
			cmbPlotType.SelectedIndex = (int)m_Plots[m_PlotNumber].PlotType;
			chkPlotVisible.Checked = m_Plots[m_PlotNumber].Visible;
			cmbPlotAxis.SelectedIndex = m_Plots[m_PlotNumber].YAxisIndex;
			txtSeriesName.Text = m_Plots[m_PlotNumber].Name;
			cmbSymbol.SelectedIndex = (int)m_Plots[m_PlotNumber].Symbol;
			chkLowAlarmEnable.Checked = m_Plots[m_PlotNumber].LowAlarmEnable;
			txtLowAlarmValue.Text = m_Plots[m_PlotNumber].LowAlarmValue.ToString();
			chkHighAlarmEnable.Checked = m_Plots[m_PlotNumber].HighAlarmEnable;
			txtHighAlarmValue.Text = m_Plots[m_PlotNumber].HighAlarmValue.ToString();
		}

		/// <summary>
		/// Grid colors are written into the kept grid objects here. ReadControls assigns those
		/// objects back, but writes only the visibility flags from the checkboxes.
		/// </summary>
		private void btnMajorGridColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_MajorGrid.Color;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_MajorGrid.Color = colorDialog1.Color;
			}
			pnlMajorGridColor.BackColor = m_MajorGrid.Color;
		}

		private void btnMinorGridColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_MinorGrid.Color;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_MinorGrid.Color = colorDialog1.Color;
			}
			pnlMinorGridColor.BackColor = m_MinorGrid.Color;
		}

		/// <summary>
		/// The legend font goes into m_Legend; ReadControls applies it when it assigns m_Legend to
		/// the graph.
		/// </summary>
		private void btnLegendFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_Legend.Font;
			if (fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Legend.Font = fontDialog1.Font;
			}
		}

		private void btnLegendFontColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Legend.ForeColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Legend.ForeColor = colorDialog1.Color;
			}
			pnlLegendFontColor.BackColor = m_Legend.ForeColor;
		}

		private void btnLegendColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_Legend.BackColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_Legend.BackColor = colorDialog1.Color;
			}
			pnlLegendColor.BackColor = m_Legend.BackColor;
		}

		/// <summary>
		/// Turns the X range controls off while autoscale is checked and on otherwise. Both the
		/// date pickers and the numeric boxes are switched, whichever pair is currently visible.
		/// </summary>
		private void chkXAutoScale_Click(object sender, System.EventArgs e)
		{
			if (chkXAutoScale.Checked)
			{
				dtXMax.Enabled = false;
				dtXMin.Enabled = false;
				numXMaximum.Enabled = false;
				numXMinimum.Enabled = false;
			}
			else
			{
				dtXMax.Enabled = true;
				dtXMin.Enabled = true;
				numXMaximum.Enabled = true;
				numXMinimum.Enabled = true;
			}
		}

		/// <summary>
		/// Date mode loads the date range from the graph and shows the date pickers. Numeric mode
		/// loads the double range and shows the numeric boxes. LoadControls also calls this handler
		/// directly.
		/// </summary>
		private void chkDateMode_CheckedChanged(object sender, System.EventArgs e)
		{
			if (chkXDateMode.Checked)
			{
				dtXMax.Value = m_Graph.XAxis.MaxDateValue;
				dtXMin.Value = m_Graph.XAxis.MinDateValue;
				dtXMax.Visible = true;
				dtXMin.Visible = true;
				numXMaximum.Visible = false;
				numXMinimum.Visible = false;

				dtXAxisScrollbarMax.Value = m_Graph.XAxisScrollbar.MaxDateValue;
				dtXAxisScrollbarMin.Value = m_Graph.XAxisScrollbar.MinDateValue;
				dtXAxisScrollbarMax.Visible = true;
				dtXAxisScrollbarMin.Visible = true;
				numXAxisScrollbarMax.Visible = false;
				numXAxisScrollbarMin.Visible = false;
			}
			else
			{
				// One try covers all four assignments. If an out-of-range or unconvertible value
				// throws, the remaining boxes keep their earlier values, and the visibility swap
				// after the catch still runs.
				try 
				{
					numXMaximum.Value = (decimal)m_Graph.XAxis.MaxValue;
					numXMinimum.Value = (decimal)m_Graph.XAxis.MinValue;
					numXAxisScrollbarMax.Value = (decimal)m_Graph.XAxisScrollbar.MaxValue;
					numXAxisScrollbarMin.Value = (decimal)m_Graph.XAxisScrollbar.MinValue;
				}
				catch
				{}
				numXMaximum.Visible = true;
				numXMinimum.Visible = true;
				dtXMax.Visible = false;
				dtXMin.Visible = false;

				dtXAxisScrollbarMax.Visible = false;
				dtXAxisScrollbarMin.Visible = false;
				numXAxisScrollbarMax.Visible = true;
				numXAxisScrollbarMin.Visible = true;
			}
		}

		/// <summary>
		/// The X axis label font is stored in m_XAxis, which ReadControls assigns to the graph.
		/// </summary>
		private void btnXAxisLabelFont_Click(object sender, System.EventArgs e)
		{
			fontDialog1.Font = m_XAxis.LabelFont;
			if (fontDialog1.ShowDialog() == DialogResult.OK)
			{
				m_XAxis.LabelFont = fontDialog1.Font;
			}
		}

		/// <summary>
		/// Stores the pick in m_XAxis and repaints the preview panel from it, so the panel reflects
		/// the stored color even when the dialog is cancelled.
		/// </summary>
		private void btnXAxisLabelColor_Click(object sender, System.EventArgs e)
		{
			colorDialog1.Color = m_XAxis.LabelColor;
			if (colorDialog1.ShowDialog() == DialogResult.OK)
			{
				m_XAxis.LabelColor = colorDialog1.Color;
			}
			pnlXAxisLabelColor.BackColor = m_XAxis.LabelColor;
		}

		#endregion

	}
}
