using System.Linq;
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>The Help menu, the About box, F1 and the checks made before the program exits.</summary>
	public class HelpAndExitTests
	{
		[Fact]
		public void ShowsAboutManualAndHelp()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Click("aboutSpiderConfigurationToolStripMenuItem");
				AboutBox about = app.Do(() => Application.OpenForms.OfType<AboutBox>().Single());
				Assert.Equal("FD525", app.Do(() => about.Field<Label>("modelDisplay").Text));
				Assert.Equal("2.13.41", app.Do(() => about.Field<Label>("firmwareVersionDisplay").Text));
				app.Do(() => about.Field<Button>("cmdClose").PerformClick());

				// Without the manual's folder the program says where to get it.
				app.Click("manualToolStripMenuItem");
				Assert.StartsWith("Failed to open the 500 Series manual", app.Texts.Last());
				// F1 hands the help file to Mono's help viewer, which is not installed here.
				app.Do(() => app.Form.Call("OnKeyDown", new KeyEventArgs(Keys.F1)));
				Assert.Contains("help viewer", app.Texts.Last());
				Assert.Contains(System.IO.Path.Combine(Application.StartupPath, "SPIDeR Config.chm"), app.Texts.Last());
			}
		}

		[Fact]
		public void ExitAsksAboutUnwrittenChangesAndAnUnfinishedCalibration()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Do(() => app.Field<NumericUpDown>("LeadLenNumUpDown").Value = 300);
				app.Answers.Enqueue("No");
				app.Click("exitToolStripMenuItem");
				Assert.False(app.Exited);
				Assert.Equal(new[] { "Warning" }, app.Boxes);

				app.Click("exitToolStripMenuItem");
				app.WaitFor(() => app.Exited, false);
				Assert.Equal(new[] { "Warning", "Warning", "Calibration not Complete" }, app.Boxes);
			}
		}
	}
}
