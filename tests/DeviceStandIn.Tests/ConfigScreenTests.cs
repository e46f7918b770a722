using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using SpiderConfig;
using StandIn.TestSupport;
using Xunit;

namespace DeviceStandIn.Tests
{
	/// <summary>The tests that start the stand-in run one after another.</summary>
	[CollectionDefinition("stand-in")]
	public class StandInCollection
	{
	}

	[Collection("stand-in")]
	public class ConfigScreenTests
	{
		/// <summary>
		/// Shows the dialog as the programs do at start. A message box is closed and its caption
		/// kept; the dialog is closed after one, or after 30 s.
		/// </summary>
		static List<string> ShowDialog(Form dialog)
		{
			var captions = new List<string>();
			var started = DateTime.Now;
			var timer = new Timer { Interval = 200 };
			timer.Tick += (s, e) =>
			{
				Form box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.GetType().Name == "MessageBoxForm");
				if (box != null)
				{
					captions.Add(box.Text);
					box.Close();
				}
				else if (captions.Count > 0 || DateTime.Now - started > TimeSpan.FromSeconds(30))
					dialog.Close();
			};
			timer.Start();
			dialog.ShowDialog();
			timer.Dispose();
			return captions;
		}

		[Fact]
		public void FindsTheUnitAndConnects()
		{
			using (var unit = StandInUnit.Start())
			using (var screen = new ConfigScreen())
			{
				Assert.Empty(ShowDialog(screen));
				Assert.Equal(DialogResult.OK, screen.DialogResult);
				Assert.True(screen.IsConnected);
				Assert.Equal(unit.PortName, screen.oAPU.APU_Info.COM_port);
				Assert.Equal(new Version(2, 13, 41), screen.oAPU.APU_Info.DSPVersion);
				Assert.Equal("FD525", screen.oAPU.APU_Info.Model);
				screen.oAPU.Disconnect();
			}
		}

		[Fact]
		public void RefusesFirmwareBelowItsMinimum()
		{
			using (StandInUnit.Start("--firmware", "2.3.1"))
			using (var screen = new ConfigScreen())
			{
				Assert.Equal(new[] { "Unsupported version" }, ShowDialog(screen));
				Assert.False(screen.IsConnected);
			}
		}
	}
}
