// Device stand-in: the rest of the simulated unit, for SpiderView and the stand-ins of its COM
// components (stubs/FD400, stubs/Sax): the unit's own values, hyperzone map and parameters, zone
// names, spectral filters and reference level, and the live streams SPEC, CABLE and ZSTATUS with a
// simulated signal and the unit's detection over it. Written from those callers;
// it is not the unit's firmware.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Threading;

namespace DeviceStandIn
{
	partial class Unit
	{
		/// <summary>Spectral frames come 10 a second; D, W and M count them.</summary>
		const int FramePeriod = 100;
		const int MaxZones = 50;
		/// <summary>A spectral filter value that leaves its bin as it is (the range is 0 to 254).</summary>
		const int UnityFilter = 127;

		/// <summary>A hyperzone's parameters, and the unit's defaults for them (D, W, M in tenths, LF, HF in Hz).</summary>
		static readonly string[] ParameterTags = { "E1", "L1", "LF1", "HF1", "D1", "T1", "C1", "W1", "M1", "E2", "L2", "LF2", "HF2", "D2", "T2", "C2", "W2", "M2", "WE", "WREJECT", "G", "SENS", "SMOOTH%", "BURIED" };
		static readonly int[] ParameterDefaults = { 1, 10, 200, 600, 25, 5, 3, 200, 20, 1, 20, 10, 200, 10, 5, 1, 100, 20, 0, 50, 20, 20, 50, 0 };

		public string CalibrationDate = "2023-10-12";

		/// <summary>DEVNAME, COMMENT, TAMPENA, XMLFAULTISINTRUSION, XMLREPORTINTER, RT, HOLDOFF (times in tenths).</summary>
		Dictionary<string, string> settings;
		int[] hyperZoneMap;
		Dictionary<int, int[]> parameters, filters;
		Dictionary<int, string> zoneNames;
		int referenceLevel;
		ZoneState[] zoneStates = new ZoneState[0];
		int tick;

		/// <summary>Detection state and the last spectral frame of one zone.</summary>
		class ZoneState
		{
			public readonly byte[] Frame = new byte[77];
			public readonly int[] Integrator = new int[2], Masked = new int[2];
			public readonly Queue<int>[] Events = { new Queue<int>(), new Queue<int>() };
			public ushort Status;
		}

		void ResetSpiderView()
		{
			settings = new Dictionary<string, string>
			{
				{ "DEVNAME", "" }, { "COMMENT", "" }, { "TAMPENA", "0" }, { "XMLFAULTISINTRUSION", "0" },
				{ "XMLREPORTINTER", "10" }, { "RT", "15" }, { "HOLDOFF", "0" },
			};
			hyperZoneMap = new int[0];
			parameters = new Dictionary<int, int[]>();
			filters = new Dictionary<int, int[]>();
			zoneNames = new Dictionary<int, string>();
			referenceLevel = 50;
		}

		void AddSpiderViewCommands()
		{
			foreach (string tag in settings.Keys)
			{
				string t = tag;
				commands["?" + t] = a => t + "=" + settings[t];
				commands[t] = a => { settings[t] = a ?? ""; return ""; };
			}
			commands["MODEL"] = a => { Model = a ?? ""; return ""; };
			commands["SERNUM"] = a => { SerialNumber = a ?? ""; return ""; };
			commands["?MFGDATE"] = a => "MFGDATE=" + ManufDate;
			commands["MFGDATE"] = a => { ManufDate = a ?? ""; return ""; };
			commands["?CALDATE"] = a => "CALDATE=" + CalibrationDate;
			commands["CALDATE"] = a => { CalibrationDate = a ?? ""; return ""; };
			// The unit never echoes; an empty line only gives the prompt (and ends a stream).
			commands["ECHO"] = a => a == "0" || a == "1" ? "" : Invalid(a);
			commands[""] = a => "";

			commands["?HZONEMAP"] = a => "HZONEMAP=" + string.Join(",", HyperZoneMap());
			commands["HZONEMAP"] = SetHyperZoneMap;
			commands["?HZPARAM"] = a =>
			{
				int[] v = Numbers(a);
				if (v.Length != 1) return Invalid(a);
				int[] p = Parameters(v[0]);
				return "HZPARAM=" + v[0] + string.Concat(ParameterTags.Select((t, i) => "," + t + "=" + p[i]));
			};
			commands["HZPARAM"] = SetParameters;
			commands["?ZONENAME"] = a =>
			{
				int[] v = Numbers(a);
				return v.Length != 1 || v[0] < 1 || v[0] > MaxZones ? Invalid(a) : "ZONENAME=" + v[0] + "," + ZoneName(v[0]);
			};
			commands["ZONENAME"] = a =>
			{
				int split = (a ?? "").IndexOf('=');
				int[] v = Numbers(split < 0 ? null : a.Substring(0, split));
				if (v.Length != 1 || v[0] < 1 || v[0] > MaxZones) return Invalid(a);
				zoneNames[v[0]] = a.Substring(split + 1);
				return "";
			};
			// A hyperzone's 64 spectral filter values, "h 0, v0, ..., v63", each value in 4 columns;
			// a set may leave out the 0.
			commands["?SPECADJUST"] = a =>
			{
				int[] v = Numbers(a);
				return v.Length != 1 ? Invalid(a) : "SPECADJUST=" + v[0] + " 0," + string.Join(",", Filter(v[0]).Select(x => x.ToString(Inv).PadLeft(4)));
			};
			commands["SPECADJUST"] = a =>
			{
				int[] v = Numbers(a);
				if (v.Length != 65 && v.Length != 66) return Invalid(a);
				Array.Copy(v, v.Length - 64, Filter(v[0]), 0, 64);
				return "";
			};
			commands["?REFLVL"] = a => "REFLVL=" + referenceLevel;
			commands["REFLVL"] = a => SetNumber(ref referenceLevel, a);

			commands["SPEC"] = a =>
			{
				int[] v = Numbers(a);
				if (v.Length != 1 || v[0] < 1 || v[0] > ZoneCount) return Invalid(a);
				return StartStream(i => { Tick(); Send(zoneStates[v[0] - 1].Frame); Thread.Sleep(FramePeriod); });
			};
			commands["CABLE"] = a => StartStream(i => { Send(CableFrame()); Thread.Sleep(FramePeriod); });
			commands["ZSTATUS"] = a => StartStream(i =>
			{
				Tick();
				var frame = new byte[2 * MaxZones];
				for (int z = 1; z <= zoneStates.Length && z <= MaxZones; z++)
					BitConverter.GetBytes(ZoneStatus(z)).CopyTo(frame, 2 * (z - 1));
				Send(frame);
				Thread.Sleep(FramePeriod);
			});
		}

		#region hyperzones, parameters and names
		/// <summary>The zones lie between the reference and the noise floor's center points.</summary>
		int ZoneCount
		{
			get { return centerPoints.Count - 2; }
		}

		/// <summary>Each zone's hyperzone, zone 1 first, 0 for none; new zones go to hyperzone 1.</summary>
		int[] HyperZoneMap()
		{
			int old = hyperZoneMap.Length;
			if (old != ZoneCount)
			{
				Array.Resize(ref hyperZoneMap, ZoneCount);
				for (int z = old; z < ZoneCount; z++)
					hyperZoneMap[z] = 1;
			}
			return hyperZoneMap;
		}

		string SetHyperZoneMap(string arg)
		{
			int[] v = Numbers(arg);
			if (v.Length != ZoneCount || v.Any(h => h < 0 || h > MaxZones))
				return Invalid(arg);
			hyperZoneMap = v;
			return "";
		}

		int[] Parameters(int hyperZone)
		{
			if (!parameters.ContainsKey(hyperZone))
				parameters[hyperZone] = (int[])ParameterDefaults.Clone();
			return parameters[hyperZone];
		}

		int Parameter(int[] values, string tag)
		{
			return values[Array.IndexOf(ParameterTags, tag)];
		}

		/// <summary>"h,TAG=v,...": some or all of a hyperzone's parameters.</summary>
		string SetParameters(string arg)
		{
			string[] items = (arg ?? "").Split(',');
			int[] h = Numbers(items[0]);
			if (h.Length != 1)
				return Invalid(arg);
			var values = new Dictionary<int, int>();
			foreach (string item in items.Skip(1))
			{
				string[] pair = item.Split('=');
				int index = Array.IndexOf(ParameterTags, pair[0].Trim());
				int value;
				if (pair.Length != 2 || index < 0 || !int.TryParse(pair[1].Trim(), NumberStyles.Integer, Inv, out value))
					return Invalid(item);
				values[index] = value;
			}
			int[] p = Parameters(h[0]);
			foreach (var pair in values)
				p[pair.Key] = pair.Value;
			return "";
		}

		string ZoneName(int zone)
		{
			string name;
			return zoneNames.TryGetValue(zone, out name) ? name : "Zone " + zone;
		}

		int[] Filter(int hyperZone)
		{
			if (!filters.ContainsKey(hyperZone))
				filters[hyperZone] = Enumerable.Repeat(UnityFilter, 64).ToArray();
			return filters[hyperZone];
		}
		#endregion

		#region live data
		/// <summary>
		/// One frame of every zone: its spectrum (60 bins of 10 Hz) after its hyperzone's filter,
		/// and its detection. A zone is quiet but for a broadband disturbance of 8 s every 20 s,
		/// each zone at its own time, which gives events and, with the default parameters, alarms.
		/// </summary>
		void Tick()
		{
			int[] map = HyperZoneMap();
			if (zoneStates.Length != map.Length)
				zoneStates = map.Select(h => new ZoneState()).ToArray();
			tick++;
			for (int z = 0; z < map.Length; z++)
			{
				ZoneState zone = zoneStates[z];
				int[] filter = Filter(map[z]);
				bool disturbed = (tick + 60 + 23 * (z + 1)) % 200 >= 120;
				byte[] frame = zone.Frame;
				Array.Clear(frame, 0, frame.Length);
				for (int b = 0; b < 60; b++)
				{
					int raw = random.Next(8) + (disturbed && b >= 3 ? random.Next(40, 70) : 0);
					frame[b] = (byte)Math.Min(255, raw * filter[b] / UnityFilter);
				}
				zone.Status = map[z] == 0 ? (ushort)0 : Detect(zone, Parameters(map[z]));
				BitConverter.GetBytes(zone.Status).CopyTo(frame, 72);
				BitConverter.GetBytes((ushort)z).CopyTo(frame, 74);
			}
		}

		/// <summary>
		/// For each processor n: the signal is the mean of bins LFn/10 to HFn/10 - 1 times G/20; the
		/// integrator adds its excess over Ln, else loses Tn, and stays 0 for Mn frames after an
		/// event; reaching Ln * Dn is an event (if En is on) and restarts it; Cn events within Wn
		/// frames are an alarm. The frame gets the integrators and each signal's excess over Ln.
		/// </summary>
		ushort Detect(ZoneState zone, int[] p)
		{
			ushort status = 0;
			for (int n = 0; n < 2; n++)
			{
				string s = (n + 1).ToString(Inv);
				int level = Parameter(p, "L" + s);
				int low = Math.Max(0, Parameter(p, "LF" + s) / 10), high = Math.Min(59, Parameter(p, "HF" + s) / 10 - 1);
				int sum = 0;
				for (int b = low; b <= high; b++)
					sum += zone.Frame[b];
				double signal = (double)sum / Math.Max(1, high - low + 1) * Parameter(p, "G") / 20;

				if (zone.Masked[n] > 0)
				{
					zone.Masked[n]--;
					zone.Integrator[n] = 0;
				}
				else if (signal > level)
					zone.Integrator[n] = Math.Min(65535, zone.Integrator[n] + (int)Math.Round(signal - level));
				else
					zone.Integrator[n] = Math.Max(0, zone.Integrator[n] - Parameter(p, "T" + s));
				zone.Frame[62 + n] = (byte)Math.Max(0, Math.Min(255, signal - level));
				BitConverter.GetBytes((ushort)zone.Integrator[n]).CopyTo(zone.Frame, 67 + 2 * n);

				if (Parameter(p, "E" + s) != 0 && zone.Integrator[n] >= level * Parameter(p, "D" + s))
				{
					status |= (ushort)(1 << n);
					zone.Events[n].Enqueue(tick);
					while (zone.Events[n].Peek() <= tick - Parameter(p, "W" + s))
						zone.Events[n].Dequeue();
					if (zone.Events[n].Count >= Parameter(p, "C" + s))
						status |= (ushort)(16 << n);
					zone.Integrator[n] = 0;
					zone.Masked[n] = Parameter(p, "M" + s);
				}
			}
			return status;
		}

		ushort ZoneStatus(int zone)
		{
			return zone >= 1 && zone <= zoneStates.Length ? zoneStates[zone - 1].Status : (ushort)0;
		}

		/// <summary>The zone's loudness for the time-domain samples: its mean bin, 0 before any frame.</summary>
		double ZoneSignal(int zone)
		{
			return zone >= 1 && zone <= zoneStates.Length ? zoneStates[zone - 1].Frame.Take(60).Average(b => (double)b) : 0;
		}

		/// <summary>
		/// Reference, APD bias, noise floor, then the 50 zones' levels (0 beyond the unit's zones):
		/// the reflections at the center points, weakening with the distance as in a sweep.
		/// </summary>
		byte[] CableFrame()
		{
			var levels = new short[3 + MaxZones];
			levels[0] = CableLevel(centerPoints[0], true);
			levels[1] = (short)(1800 + laserSetPoint);
			levels[2] = CableLevel(centerPoints[centerPoints.Count - 1], false);
			for (int z = 1; z <= ZoneCount && z <= MaxZones; z++)
				levels[2 + z] = CableLevel(centerPoints[z], true);
			var frame = new byte[2 * levels.Length];
			Buffer.BlockCopy(levels, 0, frame, 0, frame.Length);
			return frame;
		}

		short CableLevel(int point, bool reflector)
		{
			double v = (reflector ? 21200 : 1200) + random.Next(400);
			return (short)Math.Min(32000, v / (1 + (leadLength + point / 2.0) / 20000));
		}
		#endregion
	}
}
