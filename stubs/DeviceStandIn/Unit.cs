// Device stand-in: the simulated unit (APU) that answers on the pseudo-terminal. A plain stand-in
// for the hardware, written from the suite's callers (001 APUInterface and ConfigScreen, SpiderConfig's
// sweep reader, 009 SPIDeR and SPIDeRCommands); it is not the unit's firmware.
// SpiderViewCommands.cs holds what SpiderView and its components send.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Threading;

namespace DeviceStandIn
{
	/// <summary>
	/// The unit's state and its command table. A host line is looked up by its name: "?NAME args"
	/// is a query, "NAME=value" or "NAME args" a set or an action. A handler returns the reply,
	/// which is sent followed by the prompt; handlers that stream write through Send themselves.
	/// Any new line ends a running stream first.
	/// </summary>
	partial class Unit
	{
		public const string Prompt = "\r\n>";
		static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

		readonly Action<byte[]> port;
		readonly object sendLock = new object();
		readonly Dictionary<string, Func<string, string>> commands;
		readonly Random random = new Random();
		Thread stream;
		volatile bool streaming;

		public string Model = "FD525", SerialNumber = "00042", ManufDate = "2023-10-05";
		public string FpgaDate = "2023-09-12", FpgaVersion = "1.4";
		public Version Firmware = new Version(2, 13, 41);

		int leadLength, cableLength, nodeSpacing, fault, defaultLaserCurrent, laserSetPoint;
		bool tecEnabled, autoLaserPower;
		List<int> centerPoints;
		int[] centerPointMap;
		volatile int[] fibres;
		Dictionary<int, int> dac;
		TimeSpan clockOffset;

		public Unit(Action<byte[]> port)
		{
			this.port = port;
			Reset();
			commands = new Dictionary<string, Func<string, string>>
			{
				{ "?VERSION", a => string.Format("S/N: {0}, Mfg: {1}\r\n{2} v{3}, 25 Zones, FPGA Date: {4} Ver: {5}", SerialNumber, ManufDate, Model, Firmware, FpgaDate, FpgaVersion) },
				{ "?VER", a => string.Format("DSP v{0}, FPGA Ver: {1}", Firmware, FpgaVersion) },
				{ "?MODEL", a => "\r\nMODEL=" + Model },
				{ "?SERNUM", a => "\r\nSERNUM=" + SerialNumber },
				{ "?LEADLEN", a => "\r\nLEADLEN=" + leadLength },
				{ "LEADLEN", a => SetNumber(ref leadLength, a) },
				{ "?CABLELEN", a => "\r\nCABLELEN=" + cableLength },
				{ "CABLELEN", a => SetNumber(ref cableLength, a) },
				{ "?NODESPACE", a => "\r\nNODESPACE=" + nodeSpacing },
				{ "?FAULT", a => "\r\nFAULT=" + fault },
				{ "FAULT", a => SetNumber(ref fault, a) },
				{ "?DEFAULTLASERCURRENT", a => "\r\nDEFAULTLASERCURRENT=" + defaultLaserCurrent },
				{ "DEFAULTLASERCURRENT", a => SetNumber(ref defaultLaserCurrent, a) },
				{ "?LASERPWR", a => string.Format(Inv, "Laser Current[mA]\t{0:F1}\r\nLaser Temp[degC]\t25.0\r\nBoard Temp[degC]\t31.5\r\nLaser SetPoint[mA]\t{1}", laserSetPoint + (autoLaserPower ? 0.4 : 0), laserSetPoint) },
				{ "LASERPWR", a => SetNumber(ref laserSetPoint, a) },
				{ "?TECENABLE", a => "\r\nTEC Control Enabled? " + (tecEnabled ? "Y" : "N") },
				// These two sets answer with a blank line before the (empty) answer line.
				{ "TECENABLE", a => "\r\n" + SetFlag(ref tecEnabled, a) },
				{ "?AUTOLASERPWR", a => "\r\nAutomatic Laser Power Control? " + (autoLaserPower ? "Y" : "N") },
				{ "AUTOLASERPWR", a => "\r\n" + SetFlag(ref autoLaserPower, a) },
				{ "?DAC", a => { int[] v = Numbers(a); return v.Length != 1 ? Invalid(a) : string.Format("DAC Channel [{0}] = {1}", v[0], Dac(v[0])); } },
				{ "DAC", a => { int[] v = Numbers(a); if (v.Length != 2) return Invalid(a); dac[v[0]] = v[1]; return ""; } },
				{ "?CPN", a => "\r\nCPN=" + string.Join(",", centerPoints) },
				{ "CPN", SetCenterPoints },
				{ "?CPNMAP", a => "\r\nCPN MAP=" + string.Join(",", centerPointMap) },
				{ "CPNMAP", AssignZone },
				// status (1 achieve, 2 steep, 4 raise), bias mode (0 reference), bias
				{ "?APUSTATUS", a => "\r\nAPUSTATUS=1,0," + (1800 + laserSetPoint) },
				{ "?DATE", a => "\r\nDATE = " + Clock.ToString("MM/dd/yy", Inv) },
				{ "DATE", a => SetClock(a, "MM/dd/yy", d => d.Date + Clock.TimeOfDay) },
				{ "?TIME", a => "\r\nTIME = " + Clock.ToString("HH:mm", Inv) },
				{ "TIME", a => SetClock(a, "HH:mm", d => Clock.Date + d.TimeOfDay) },
				{ "RESETFACTORY", a => { Reset(); return "\r\nSettings reset to factory values."; } },
				{ "REBOOT", a => { Send("\r\nRebooting..." + Prompt); Thread.Sleep(1000); return string.Format("\r\n{0} v{1}\r\nInitializing...", Model, Firmware); } },
				{ "CONFIG", a => { PlaceCenterPoints(); SendSweep(); return ""; } },
				{ "SCAN", a => { if (a == "1") return StartStream(i => { SendSweep(); Thread.Sleep(300); }); SendSweep(); return ""; } },
				{ "STOP", a => "" },
				{ "RAWCOL", a => { int[] v = Numbers(a); return v.Length != 1 ? Invalid(a) : StartStream(i => SendTimeDomainFrame(v[0], i)); } },
				// 009 stops a stream with a line holding only "?".
				{ "?", a => "" },
			};
			AddSpiderViewCommands();
		}

		/// <summary>The center points a unit has before its first configuration: the pattern the hosts take for "not configured".</summary>
		static readonly int[] NotConfigured = { 100, 200, 330 };

		/// <summary>The factory values; a new unit has no center points of its own yet.</summary>
		void Reset()
		{
			leadLength = 100;
			cableLength = 1000;
			nodeSpacing = 20;
			fault = 9994;
			defaultLaserCurrent = laserSetPoint = 60;
			tecEnabled = autoLaserPower = true;
			centerPoints = NotConfigured.ToList();
			centerPointMap = new[] { 0, 1, 2 };
			dac = new Dictionary<int, int>();
			clockOffset = TimeSpan.Zero;
			ResetSpiderView();
		}

		public void Dispatch(string line)
		{
			StopStream();
			int split = line.IndexOfAny(new[] { '=', ' ' });
			string name = split < 0 ? line : line.Substring(0, split);
			string arg = split < 0 ? null : line.Substring(split + 1);
			Func<string, string> handler;
			string reply = commands.TryGetValue(name, out handler) ? handler(arg) : "\r\nUnknown command: " + line;
			if (reply != null)
				Send(reply + Prompt);
		}

		void Send(string text)
		{
			Send(Encoding.ASCII.GetBytes(text));
		}

		void Send(byte[] data)
		{
			lock (sendLock)
				port(data);
		}

		#region settings
		static string Invalid(string arg)
		{
			return "\r\nInvalid value: " + arg;
		}

		static int[] Numbers(string arg)
		{
			var values = new List<int>();
			foreach (string part in (arg ?? "").Split(new[] { ',', ' ' }, StringSplitOptions.RemoveEmptyEntries))
			{
				int v;
				if (!int.TryParse(part, NumberStyles.Integer, Inv, out v))
					return new int[0];
				values.Add(v);
			}
			return values.ToArray();
		}

		static string SetNumber(ref int field, string arg)
		{
			int[] v = Numbers(arg);
			if (v.Length != 1)
				return Invalid(arg);
			field = v[0];
			return "";
		}

		static string SetFlag(ref bool field, string arg)
		{
			if (arg != "0" && arg != "1")
				return Invalid(arg);
			field = arg == "1";
			return "";
		}

		int Dac(int channel)
		{
			int v;
			return dac.TryGetValue(channel, out v) ? v : 2048;
		}

		DateTime Clock
		{
			get { return DateTime.Now + clockOffset; }
		}

		string SetClock(string arg, string format, Func<DateTime, DateTime> merge)
		{
			DateTime d;
			if (!DateTime.TryParseExact(arg, format, Inv, DateTimeStyles.None, out d))
				return Invalid(arg);
			clockOffset = merge(d) - DateTime.Now;
			return "";
		}

		/// <summary>Reference first, the noise floor last, in 0.5 m points from the end of the lead.</summary>
		string SetCenterPoints(string arg)
		{
			int[] v = Numbers(arg);
			if (v.Length < 3)
				return Invalid(arg);
			centerPoints = v.ToList();
			if (centerPointMap.Length != v.Length)
				centerPointMap = Enumerable.Range(0, v.Length).ToArray();
			return "";
		}

		/// <summary>"reflection zone": the zone that a center point's reflection belongs to.</summary>
		string AssignZone(string arg)
		{
			int[] v = Numbers(arg);
			if (v.Length != 2 || v.Any(x => x < 0 || x >= centerPointMap.Length))
				return Invalid(arg);
			centerPointMap[v[0]] = v[1];
			return "";
		}
		#endregion

		#region sweeps and streams
		/// <summary>
		/// A configuration sweep finds the cable's reflectors: a reference 10 m into the cable, one
		/// zone reflector per 250 m of cable (1 to 25) evenly spread, or one per connected fibre (see
		/// Connect) that far past the reference, and the noise floor 5 m before its end. With no zone
		/// reflector it reports the pattern the hosts take for none.
		/// </summary>
		void PlaceCenterPoints()
		{
			int points = cableLength * 2;
			int zones = Math.Max(1, Math.Min(25, cableLength / 250));
			int[] connected = fibres;
			var found = new List<int> { 20 };
			if (connected != null)
				found.AddRange(connected.Select(m => 20 + m * 2).Where(p => p > 20 && p < points - 10).OrderBy(p => p));
			else
				for (int z = 1; z <= zones; z++)
					found.Add(20 + z * (points - 40) / (zones + 1));
			found.Add(points - 10);
			if (found.Count == 2)
				found = NotConfigured.ToList();
			SetCenterPoints(string.Join(",", found));
		}

		/// <summary>
		/// A line typed at the stand-in: "fibres 350 900" says which zone fibres are connected, by
		/// their lengths in metres; "fibres none" that none is; "fibres" alone goes back to the
		/// reflectors every 250 m. Returns the line to print.
		/// </summary>
		public string Connect(string line)
		{
			string[] words = line.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
			string arg = string.Join(" ", words.Skip(1));
			int[] lengths = Numbers(arg);
			if (words.FirstOrDefault() != "fibres" || (lengths.Length == 0 && arg != "" && arg != "none"))
				return "usage: fibres [none | metres ...]";
			fibres = arg == "" ? null : lengths;
			return arg == "" ? "fibres: a reflector every 250 m of the cable" : "fibres connected: " + (arg == "none" ? "none" : string.Join(" m, ", lengths) + " m");
		}

		/// <summary>
		/// One sample per 0.5 m of the cable from the end of the lead: noise, and a peak at every
		/// center point but the noise floor's, all weakening with the distance from the unit, lead
		/// included. No sample byte is 00 or FF, since SpiderConfig finds frames by the pair 00 FF.
		/// </summary>
		ushort[] Trace(int count)
		{
			var samples = new ushort[count];
			for (int p = 0; p < count; p++)
			{
				double v = 1200 + random.Next(400);
				for (int c = 0; c < centerPoints.Count - 1; c++)
				{
					double d = (p - centerPoints[c]) / 3.0;
					v += 20000 * Math.Exp(-d * d);
				}
				int s = (int)Math.Min(32000, v / (1 + (leadLength + p / 2.0) / 20000));
				if ((s & 0xFF) == 0) s++;
				if ((s & 0xFF) == 0xFF) s--;
				samples[p] = (ushort)s;
			}
			return samples;
		}

		/// <summary>
		/// A blank line and "&gt;", frames of 10 uint16 samples each followed by 00 FF, then a run of
		/// FF. SpiderConfig finds the frames by their 00 FF and the end by 22 FF; 009 reads the same
		/// bytes as int16 words, where 00 FF is its -256 progress mark and FF FF the -1 that ends.
		/// </summary>
		void SendSweep()
		{
			ushort[] trace = Trace((cableLength * 2 + 9) / 10 * 10);
			var bytes = new List<byte>(Encoding.ASCII.GetBytes("\r\n>"));
			for (int p = 0; p < trace.Length; p++)
			{
				bytes.AddRange(BitConverter.GetBytes(trace[p]));
				if (p % 10 == 9)
					bytes.AddRange(new byte[] { 0x00, 0xFF });
			}
			bytes.AddRange(Enumerable.Repeat((byte)0xFF, 24));
			Send(bytes.ToArray());
		}

		/// <summary>
		/// The RAWCOL frame of 009 and SpiderView's time graph: 128 uint16 samples around 32767, as
		/// loud as the zone's spectrum, the zone's status word, the sync 00 FF. 50 frames a second,
		/// so the zones' spectral frames advance every fifth.
		/// </summary>
		void SendTimeDomainFrame(int zone, int frame)
		{
			if (frame % 5 == 0)
				Tick();
			double amplitude = Math.Min(30000, 2000 + 150 * ZoneSignal(zone));
			var bytes = new List<byte>();
			for (int i = 0; i < 128; i++)
			{
				double t = (frame * 128 + i) * 2 * Math.PI / (16 + zone);
				bytes.AddRange(BitConverter.GetBytes((ushort)(32767 + amplitude * Math.Sin(t) + random.Next(-500, 500))));
			}
			bytes.AddRange(BitConverter.GetBytes(ZoneStatus(zone)));
			bytes.AddRange(new byte[] { 0x00, 0xFF });
			Send(bytes.ToArray());
			Thread.Sleep(20);
		}

		string StartStream(Action<int> frame)
		{
			streaming = true;
			stream = new Thread(() => { for (int i = 0; streaming; i++) frame(i); }) { IsBackground = true };
			stream.Start();
			return null;
		}

		void StopStream()
		{
			if (stream == null)
				return;
			streaming = false;
			stream.Join();
			stream = null;
		}
		#endregion
	}
}
