using System;
using System.Collections.Generic;
using System.Linq;
using StandIn.TestSupport;
using Xunit;
using Apu = APUInterface.APUInterface;

namespace DeviceStandIn.Tests
{
	/// <summary>A stand-in, and a link connected to it as ConfigScreen leaves it.</summary>
	public sealed class ConnectedApu : IDisposable
	{
		readonly StandInUnit unit = StandInUnit.Start();
		public readonly Apu Apu = new Apu();

		public ConnectedApu()
		{
			Apu.APU_Info.COM_port = unit.PortName;
			Assert.True(Apu.Connect());
			Assert.True(Apu.APU_GetVersion());
		}

		public void Dispose()
		{
			Apu.CleanUp();
			unit.Dispose();
		}
	}

	[Collection("stand-in")]
	public class APUInterfaceTests : IClassFixture<ConnectedApu>
	{
		readonly Apu apu;

		public APUInterfaceTests(ConnectedApu connected)
		{
			apu = connected.Apu;
		}

		[Fact]
		public void WritesAndReadsBackLeadAndCableLength()
		{
			apu.PutAPULeadLength(250);
			apu.PutAPUCableLength(1500);
			Assert.Equal(250, apu.GetAPULeadLength());
			Assert.Equal(1500, apu.GetAPUCableLength());
		}

		[Fact]
		public void WritesAndReadsBackCenterPointsAndTheirMap()
		{
			apu.PutAPUPeaks(4, new[] { 20, 400, 800, 1990 });
			var peaks = new int[55];
			Assert.Equal(4, apu.GetAPUPeaks(ref peaks));
			Assert.Equal(new[] { 20, 400, 800, 1990 }, peaks.Take(4));

			apu.PutCPNmap(new[] { 0, 2, 1, 3 });
			var map = new int[55];
			Assert.Equal(4, apu.GetCPNmap(map));
			Assert.Equal(new[] { 0, 2, 1, 3 }, map.Take(4));
		}

		/// <summary>Read as SpiderConfig reads it: frames of 10 samples ended by 00 FF, then a run of FF.</summary>
		[Fact]
		public void ReadsAScanSweepWithAPeakAtEachCenterPoint()
		{
			apu.PutAPUCableLength(1000);
			apu.PutAPUPeaks(4, new[] { 20, 400, 800, 1990 });
			apu.CMD_TxSimple(Apu.CMD_Scan);

			var bytes = new List<byte>();
			var buffer = new byte[4096];
			var start = DateTime.Now;
			string end = string.Join("-", Enumerable.Repeat("FF", 22));
			while (!BitConverter.ToString(bytes.ToArray()).Contains(end))
			{
				bytes.AddRange(buffer.Take(apu.ReadData(buffer, 0, buffer.Length)));
				Assert.True(DateTime.Now - start < TimeSpan.FromSeconds(10), "no end of sweep");
			}
			apu.WaitForPrompt();

			var samples = new List<int>();
			int first = bytes.IndexOf(0xFF) - 21;
			for (int i = first; bytes[i + 20] == 0x00 && bytes[i + 21] == 0xFF; i += 22)
				for (int s = 0; s < 10; s++)
					samples.Add(BitConverter.ToUInt16(bytes.ToArray(), i + 2 * s));

			Assert.Equal(2000, samples.Count);
			foreach (int point in new[] { 20, 400, 800 })
				Assert.True(samples[point] > 5 * samples[point + 50], "no peak at " + point);
			Assert.True(samples[1990] < 2 * samples[1940], "a peak at the noise floor");
		}

		[Fact]
		public void FactoryResetRestoresTheFactorySettings()
		{
			apu.PutAPULeadLength(333);
			apu.PutAPUPeaks(4, new[] { 20, 400, 800, 1990 });
			apu.ResetFactory();

			Assert.Equal(100, apu.GetAPULeadLength());
			var peaks = new int[55];
			Assert.Equal(3, apu.GetAPUPeaks(ref peaks));
			Assert.Equal(new[] { 100, 200, 330 }, peaks.Take(3));
		}
	}
}
