using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using SpiderConfig;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SpiderConfig.Tests
{
	/// <summary>
	/// Runs SPIDeRConfig as its Main does, on a thread of its own, and plays the user: message boxes
	/// are answered from Answers (Yes or OK when it is empty), and a window of a type given to When
	/// gets that action once each time it shows.
	/// </summary>
	sealed class App : IDisposable
	{
		const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static;
		readonly Dictionary<string, Action<Form>> handlers = new Dictionary<string, Action<Form>>();
		readonly HashSet<Form> served = new HashSet<Form>();
		readonly Thread thread;
		readonly System.Threading.Timer poller;
		public readonly List<string> Boxes = new List<string>();
		public readonly List<string> Texts = new List<string>();
		public readonly List<string> Seen = new List<string>();
		public readonly Queue<string> Answers = new Queue<string>();
		public SpiderConfigForm Form;

		/// <summary>Starts the program and waits until <paramref name="started"/> holds (by default, connected and read).</summary>
		public App(Action<App> setup = null, Func<App, bool> started = null)
		{
			if (setup != null)
				setup(this);
			thread = new Thread(() => typeof(SpiderConfigForm).GetMethod("Main", Any).Invoke(null, null));
			thread.SetApartmentState(ApartmentState.STA);
			thread.Start();
			poller = new System.Threading.Timer(delegate { Serve(); }, null, 100, 100);
			WaitFor(() => (Form = Application.OpenForms.OfType<SpiderConfigForm>().FirstOrDefault()) != null && Form.IsHandleCreated, false);
			WaitFor(() => Exited || Started(started ?? (a => a.Field<bool>("APP_Initialized"))), false);
		}

		bool Started(Func<App, bool> started)
		{
			try
			{
				return Do(() => started(this));
			}
			catch (ObjectDisposedException)
			{
				return false;
			}
		}

		public bool Exited
		{
			get { return !thread.IsAlive; }
		}

		public void When(string formType, Action<Form> action)
		{
			handlers[formType] = action;
		}

		/// <summary>The file dialog shown next is given this file name and accepted.</summary>
		public void ChooseFile(string path)
		{
			// Typed and accepted again until the dialog takes it, as it may still be setting up.
			When("DialogForm", f =>
			{
				while (Do(() => f.Visible))
				{
					Do(() =>
					{
						FileDialog dialog = Form.Field<FileDialog>("SFDlg").Visible() ? Form.Field<FileDialog>("SFDlg") : Form.Field<FileDialog>("OFDlg");
						typeof(FileDialog).GetField("fileNameComboBox", Any).GetValue(dialog).SetProp("Text", path);
						((Button)typeof(FileDialog).GetField("openSaveButton", Any).GetValue(dialog)).PerformClick();
					});
					Thread.Sleep(300);
				}
			});
		}

		void Serve()
		{
			lock (served)
			{
				served.RemoveWhere(f => !f.Visible);
				foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
				{
					if (!f.Visible || !f.IsHandleCreated || !served.Add(f))
						continue;
					string type = f.GetType().Name;
					Seen.Add(type);
					Action<Form> action;
					if (type == "MessageBoxForm")
					{
						Boxes.Add(f.Text);
						Texts.Add(f.Field<string>("msgbox_text"));
						string answer = Answers.Count > 0 ? Answers.Dequeue() : null;
						IButtonControl button = f.Controls.OfType<Button>().FirstOrDefault(b => b.Text == answer) ?? f.AcceptButton;
						f.BeginInvoke((Action)button.PerformClick);
					}
					else if (handlers.TryGetValue(type, out action))
						Task.Run(() => action(f));
				}
			}
		}

		/// <summary>Runs on the program's thread; a message box it raises is answered meanwhile.</summary>
		public T Do<T>(Func<T> func)
		{
			if (!Form.InvokeRequired)
				return func();
			IAsyncResult call = Form.BeginInvoke(func);
			Assert.True(call.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(2)), "The program hangs; message boxes: " + string.Join(", ", Boxes));
			return (T)Form.EndInvoke(call);
		}

		public void Do(Action action)
		{
			Do(() => { action(); return 0; });
		}

		public void Click(string name)
		{
			Do(() => Field<object>(name).Call("PerformClick"));
		}

		public T Field<T>(string name)
		{
			return Form.Field<T>(name);
		}

		public void SetField(string name, object value)
		{
			typeof(SpiderConfigForm).GetField(name, Any).SetValue(Form, value);
		}

		public object Call(string method, params object[] args)
		{
			return Do(() => Form.Call(method, args));
		}

		public bool TrailHas(string text)
		{
			return Do(() => Field<ListBox>("TrailBox").Items.Cast<string>().Any(l => l.Contains(text)));
		}

		/// <summary>Waits for a scan that was started to finish.</summary>
		public void WaitForScan()
		{
			WaitFor(() => !Do(() => Field<bool>("scanStart")));
		}

		public void WaitFor(Func<bool> condition, bool onProgramThread = true, int seconds = 60)
		{
			DateTime end = DateTime.Now.AddSeconds(seconds);
			while (!(onProgramThread ? Do(condition) : condition()))
			{
				Assert.True(DateTime.Now < end, "Timed out; message boxes: " + string.Join(", ", Boxes));
				Thread.Sleep(100);
			}
		}

		/// <summary>Closes the program, agreeing to every exit question.</summary>
		public void Dispose()
		{
			if (!Exited)
			{
				WaitForScan();
				Form.BeginInvoke((Action)Form.Close);
				thread.Join(30000);
			}
			poller.Dispose();
		}
	}

	/// <summary>Holds the device stand-in's lock, so that no simulated unit is up meanwhile.</summary>
	sealed class NoUnit : IDisposable
	{
		[DllImport("libc")]
		static extern int open(string path, int flags, int mode);
		[DllImport("libc")]
		static extern int flock(int fd, int operation);
		[DllImport("libc")]
		static extern int close(int fd);

		readonly int fd = open("/tmp/spider-device-standin.lock", 0x42, 0x1B6);

		public NoUnit()
		{
			flock(fd, 2);
		}

		public void Dispose()
		{
			close(fd);
		}
	}

	static class Reflection
	{
		const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;

		public static T Field<T>(this object target, string name)
		{
			return (T)target.GetType().GetField(name, Any).GetValue(target);
		}

		public static object Call(this object target, string method, params object[] args)
		{
			return target.GetType().GetMethod(method, Any, null, args.Select(a => a.GetType()).ToArray(), null).Invoke(target, args);
		}

		public static void SetProp(this object target, string name, object value)
		{
			target.GetType().GetProperty(name).SetValue(target, value);
		}

		public static bool Visible(this FileDialog dialog)
		{
			Form form = (Form)typeof(CommonDialog).GetField("form", Any).GetValue(dialog);
			return form != null && form.Visible;
		}
	}
}
