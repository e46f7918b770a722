// Test support for the device stand-in (stubs/DeviceStandIn), a simulated unit on a pseudo-terminal.
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;

namespace StandIn.TestSupport
{
	/// <summary>
	/// Runs the device stand-in in its own process while the instance lives. Only one stand-in is up
	/// at a time on the machine (it holds a lock file), so Start waits while another test run's is.
	/// The test host must run with LD_PRELOAD=libserialpty.so, which StandIn.TestSupport.targets sets.
	/// </summary>
	public sealed class StandInUnit : IDisposable
	{
		readonly Process process;

		/// <summary>The port that SerialPort.GetPortNames() lists for the unit, e.g. /dev/ttyUSB0.</summary>
		public string PortName { get; private set; }

		StandInUnit(Process process, string portName)
		{
			this.process = process;
			PortName = portName;
		}

		/// <param name="options">The stand-in's options, e.g. "--firmware", "2.3.1".</param>
		public static StandInUnit Start(params string[] options)
		{
			string library = (Environment.GetEnvironmentVariable("LD_PRELOAD") ?? "").Split(' ', ':')
				.FirstOrDefault(p => p.EndsWith("/libserialpty.so") && File.Exists(p));
			if (library == null)
				throw new InvalidOperationException("The test host runs without LD_PRELOAD=<programs' folder>/libserialpty.so, so it cannot open the stand-in's port: " +
					"import StandIn.TestSupport.targets in the test project and run it with dotnet test.");

			string program = Path.Combine(Path.GetDirectoryName(library), "DeviceStandIn.exe");
			var process = Process.Start(new ProcessStartInfo("mono", "\"" + program + "\" --quit-on-eof " + string.Join(" ", options))
			{
				UseShellExecute = false,
				RedirectStandardInput = true,
				RedirectStandardOutput = true,
			});
			// Its first line, which starts with the port name, comes once it holds the lock.
			var line = process.StandardOutput.ReadLineAsync();
			if (!line.Wait(TimeSpan.FromMinutes(20)) || line.Result == null)
			{
				if (!process.HasExited)
					process.Kill();
				throw new TimeoutException("The device stand-in did not start: see its error output, or another one kept /tmp/spider-device-standin.lock.");
			}
			return new StandInUnit(process, line.Result.Split(' ')[0]);
		}

		/// <summary>Types a line at the stand-in, e.g. "fibres 350 900", and returns the line it prints for it.</summary>
		public string Type(string line)
		{
			process.StandardInput.WriteLine(line);
			return process.StandardOutput.ReadLine();
		}

		public void Dispose()
		{
			// The end of its input stops it, also when the test host dies.
			process.StandardInput.Close();
			if (!process.WaitForExit(5000))
				process.Kill();
			process.Dispose();
		}
	}
}
