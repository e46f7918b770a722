/*
 * Checks that GraphPpg shows a Graph's title, border style, left-axis maximum and per-plot type in
 * named controls. It also checks that edits made in those controls reach the Graph when Apply is
 * clicked. The Graph is set up first, then assigned to the page, which is then shown.
 */
using System.Windows.Forms;
using Dratalin.GI;
using Xunit;

namespace DratalinGI.Tests
{
	/// <summary>
	/// Mono's Windows Forms crashes when a shown form and another test's controls live on two
	/// threads at once, so this runs alone.
	/// </summary>
	[CollectionDefinition("GraphPpg", DisableParallelization = true)]
	public class GraphPpgCollection
	{
	}

	[Collection("GraphPpg")]
	public class GraphPpgTests
	{
		/// <summary>
		/// Searches nested controls and takes the first match; an unknown name leaves an empty
		/// array, so indexing it throws.
		/// </summary>
		private static T Find<T>(Form form, string name) where T : Control
		{
			return (T)form.Controls.Find(name, true)[0];
		}

		[Fact]
		public void PageLoadsTheGraphsSettingsAndAppliesAnEdit()
		{
			Graph graph = new Graph();
			graph.Title.Text = "Levels";
			graph.Border.Style = BorderStyle.Fixed3D;
			graph.Plots[1].PlotType = PlotType.Bar;
			graph.YLeftAxis.MaxValue = 40;
			using (GraphPpg page = new GraphPpg())
			{
				page.Graph = graph;
				page.Show();
				Assert.Equal("Levels", Find<TextBox>(page, "txtTitle").Text);
				Assert.Equal("Fixed3D", Find<ComboBox>(page, "cmbBorderStyle").Text);
				Assert.Equal(40m, Find<NumericUpDown>(page, "numYLeftAxisMax").Value);

				// Choosing plot 1 in numPlot switches cmbPlotType to that plot's type, Bar as set
				// above.
				Find<NumericUpDown>(page, "numPlot").Value = 1;
				Assert.Equal("Bar", Find<ComboBox>(page, "cmbPlotType").Text);
				Find<ComboBox>(page, "cmbPlotType").Text = "Step";
				Find<ComboBox>(page, "cmbBorderStyle").Text = "FixedSingle";
				Find<NumericUpDown>(page, "numYLeftAxisMax").Value = 25;
				Find<CheckBox>(page, "chkXAutoScale").Checked = true;
				Find<Button>(page, "btnApply").PerformClick();
			}
			// These checks run after the page is disposed, so the values come from the Apply click
			// alone.
			Assert.Equal(PlotType.Step, graph.Plots[1].PlotType);
			Assert.Equal(BorderStyle.FixedSingle, graph.Border.Style);
			Assert.Equal(25, graph.YLeftAxis.MaxValue);
			Assert.True(graph.XAxisAutoScale);
		}
	}
}
