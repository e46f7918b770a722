/*
 * Runs a Windows Forms tool that reads an APU's settings through COM_ConfigScreen.oAPU, lets the
 * user edit the lead and backbone lengths, the advanced values and a list of center points, and
 * writes back only the values that differ from those last read. A scan starts on the UI thread,
 * which sends a command and then sets scanStart. A background thread polls that flag, parses the
 * sweep bytes into GraphData and hands the finish back to the UI thread through Invoke. At
 * startup, Load runs first, then Shown disables the form until tmrStartup opens the connection
 * dialog, starts the thread and reads the unit.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;

using SpiderConfig.nmsVerticalMarker;
using APUInterface;
using CALBETOR.SPIDeR.Common;

namespace SpiderConfig
{
	/// <summary>
	/// Values last read from or written to the APU live in fields such as LeadLength, CableLength,
	/// FaultThreshold and Peaks. The controls and frmA hold the edited values, and the change
	/// indicator compares the two sets.
	/// </summary>
	public class SpiderConfigForm : Form
	{
        private const string Unknown = "Unknown";
		/// <summary>
		/// Upper limit in meters given to LeadLenNumUpDown in Load; the designer sets its maximum
		/// to 0 until then.
		/// </summary>
		private const int MAX_LEADLEN_M = 12000;
		/// <summary>
		/// Upper limit in meters given to CableLenNumUpDown in Load, replacing the designer's 200.
		/// </summary>
		private const int MAX_SENSLEN_M = 7000;
		/// <summary>
		/// Right end, in meters, of the graph's x scrollbar, set again on every paint in
		/// Graph_BeforePlotPaint.
		/// </summary>
		private const int MAX_CABLELEN_M = 19000;
		/// <summary>
		/// Points per graph row. At two points per meter this spans 0 to 19500 m, the x-axis
		/// maximum GraphReset uses. The largest lead plus backbone the controls allow, 12000 + 7000
		/// m, needs 38000 points.
		/// </summary>
		private const int MAXPOINT = 39000;
		/// <summary>
		/// Factor between a raw APU value and the graph's 0-100 scale, used for sweep samples and
		/// the fault threshold. For example, a raw 16384 becomes 16384 × 0.0030517578125 = 50.0.
		/// </summary>
		private const double YSCALE = 0.0030517578125;
		/// <summary>
		/// Top of the y axis, used by ResetGraphZoom and as the zoom-out limit.
		/// </summary>
		private const double GRAPH_YaxisMax = 100;
		private const double YSCALE_REF = 3.0517578125;
        /// <summary>
        /// Graph rows and APU center points both count two points per meter. Meters = index ×
        /// MetersPerPoint and index = meters × PointsPerMeter, so 250.5 m is point 501.
        /// </summary>
        private const int PointsPerMeter = 2;
        private const double MetersPerPoint = .5;

		public const string SYS_HelpFile = "SPIDeR Config.chm";
		private Thread DataThread;			// to get sweep data

		private ToolTip TMP_ToolTip;

		/// <summary>
		/// Longest time APUWrite waits for the APU to leave its busy status after new center points
		/// are written.
		/// </summary>
		private static readonly TimeSpan CONFIG_TIMEOUT = TimeSpan.FromSeconds(30);

		/// <summary>
		/// One flag per kind of difference between the controls and the last values read from the
		/// APU. CHANGE_AssembleMsg sets the flags; UpdateChangeIndicator, CalibrateButton_Click and
		/// CheckOKtoExit read them through AnyChanges.
		/// </summary>
		public class TS_ParamChanges
		{
			public bool CableLen;
			public bool LeadLen;
			public bool NodeSpacing;
			public bool Laser_V;
			public bool AnalogOffset_mv;
			public bool DefLaserI;
			public bool FaultThreshold;
			public bool NoiseFloorDelta;
			public bool FrontPnlOffset;
			public bool CenterPoints;
			public bool ZoneOrder;

			/// <summary>
			/// Laser_V and AnalogOffset_mv are not set here and keep the bool default of false.
			/// </summary>
			public TS_ParamChanges()
			{
				CableLen = false;
				LeadLen = false;
				NodeSpacing = false;
				CenterPoints = false;
				ZoneOrder = false;
				DefLaserI = false;
				FaultThreshold = false;
				NoiseFloorDelta = false;
				FrontPnlOffset = false;
			}

			/// <summary>
			/// True when any of nine flags is set; Laser_V and AnalogOffset_mv are not consulted.
			/// </summary>
			public bool AnyChanges()
			{
				return CableLen
					   || LeadLen
					   || NodeSpacing
					   || CenterPoints
					   || ZoneOrder
					   || DefLaserI
					   || FaultThreshold
					   || NoiseFloorDelta
					   || FrontPnlOffset;
			}
		}

		/// <summary>
		/// Limits what BinaryFormatter may build while reading a graph file to the types a saved
		/// graph holds.
		/// </summary>
		private sealed class GraphDataBinder : SerializationBinder
		{
			/// <summary>
			/// Type.GetType with throwOnError false gives null for an unknown name, and null
			/// matches none of the three allowed types. So any other type, known or not, throws
			/// SerializationException, which the catch in LoadGraphFromSerialBinaryFile turns into
			/// its error message.
			/// </summary>
			public override Type BindToType(string assemblyName, string typeName)
			{
				Type type = Type.GetType(typeName + ", " + assemblyName, false);
				if ((type == typeof(ArrayList)) || (type == typeof(SerialGraphData)) || (type == typeof(object[])))
				{
					return type;
				}
				throw new SerializationException("Unexpected type in graph data file: " + typeName);
			}
		}
		
		/// <summary>
		/// Lead and backbone length in meters as last read from or written to the APU. The
		/// NumericUpDown controls hold the edited values, and changes are found by comparing the
		/// two.
		/// </summary>
		private int LeadLength = 0;
		private int CableLength = 0;
		/// <summary>
		/// Read from the APU. CheckDuplicate treats it as a count of points, so 20 gives a ±10 m
		/// window around each center point.
		/// </summary>
		private int NodeSpacing = 0;
		/// <summary>
		/// Fault threshold on the graph's 0-100 scale, rounded to one decimal. The APU holds it as
		/// threshold / YSCALE, truncated.
		/// </summary>
		private decimal FaultThreshold = 0;

		/// <summary>
		/// Names for the first status word from GetAPUStatus. APUWrite only uses the array's
		/// length, to check that this word is in range.
		/// </summary>
		private string[] BIAS_Statuses =
		{
			"unknown (0)",
			"ACHIEVE",
			"STEEP",
			"unknown (3)",
			"RAISE"
		};

		/// <summary>
		/// Indexed by the second status word in APUWrite's advanced-mode messages, so that word
		/// must be 0 or 1 there.
		/// </summary>
		private string[] BIAS_Modes =
		{
			"REFERENCE",
			"HIGHEST_PEAK"
		};

		/// <summary>
		/// Number of valid entries in RawPeaks, Peaks and ZoneMapping_InAPU, as returned by
		/// GetPeaks.
		/// </summary>
		private int NumCenterPoint = 0;
		/// <summary>
		/// Set on the UI thread by StartScan and cleared at the end of SCAN_Final. DataCollection
		/// polls it to begin reading a sweep, and FormClosing refuses to close while it is set.
		/// </summary>
		bool scanStart = false;
		/// <summary>
		/// SCAN_Cont is true while a repeating scan runs; ReadSweepData loops on it and clears it
		/// after sending STOP. SCAN_StopReq asks that loop to end after the current sweep.
		/// </summary>
		bool SCAN_Cont = false;
		bool SCAN_StopReq = false;
		/// <summary>
		/// True between MouseDown and MouseUp on the marker, so MouseMove drags only while the
		/// button is held.
		/// </summary>
		bool mouseMove = false;
        Splash SplashScreen;
        public ConfigScreen COM_ConfigScreen;
		/// <summary>
		/// Seconds ReadSweepData waits for one sweep to finish before giving up; it is recomputed
		/// at the start of each scan.
		/// </summary>
		private int SweepDataTO_s = 10;
		private frmAdvanced frmA;
        private frmHelpDummy O_frmHelpDummy;

		private string CfgFileName = "";
		private int Laser_I = 200;
		private int DefLaserI = 20;
		/// <summary>
		/// Center-point positions in points counted from the end of the lead, as read from the APU.
		/// GetPeaks fills RawPeaks, RetrieveConfig copies the first NumCenterPoint entries to
		/// Peaks, and the change checks compare against Peaks. Meters along the cable = Peaks[i] ×
		/// 0.5 + LeadLength.
		/// </summary>
		private int[] RawPeaks = new int[55];
		private int[] Peaks = new int[55];
		/// <summary>
		/// Zone number for each center point as held in the APU. When the unit cannot reorder
		/// zones, RetrieveConfig fills it with 0, 1, 2 and so on.
		/// </summary>
		private int[] ZoneMapping_InAPU = new int[55];
		/// <summary>
		/// Row 0 is the live sweep and row 1 the captured reference, with index = meters × 2.
		/// GraphUpdate hands the whole array to the graph, whose two plots draw one row each.
		/// </summary>
		private double[,] GraphData = new double[2, MAXPOINT];
		/// <summary>
		/// One entry per GraphData row, true while that row holds no data. VerticalMarkerReset
		/// shows the marker only when either row has data.
		/// </summary>
		private bool[] GraphCleared = { true, true };
		/// <summary>
		/// When a flag is set, the next RetrieveConfig reads that value from the APU and then
		/// clears the flag. All start true so the first read fetches everything; APURead sets them
		/// all, and APUWrite sets the ones it wrote.
		/// </summary>
		private bool bDefLaserIChanged = true;
		private bool bLeadLengthChanged = true;
		private bool bCableLengthChanged = true;
		private bool bNodeSpacingChanged = true;
		private bool bFaultThresholdChanged = true;

		/// <summary>
		/// FILE_ONLY or ALL_FUNCTIONS; EnableCommands decides from it which APU controls to enable.
		/// </summary>
		private TE_UI_Mode UI_Mode;
		public bool MODE_Adv;
		/// <summary>
		/// Set when settings come from a config file. APUWrite then starts no calibration scan on a
		/// threshold change and does not rebuild center points from Peaks on a lead change.
		/// RetrieveConfig clears it.
		/// </summary>
		private bool FILE_Loaded;
		/// <summary>
		/// Set at the end of ReInit; UpdateChangeIndicator does nothing until then.
		/// </summary>
		private bool APP_Initialized;

		/// <summary>
		/// Delegates used to run SCAN_Final, GraphUpdate and LogTrail again on the UI thread
		/// through Invoke.
		/// </summary>
		private delegate void THREAD_SyncScanFinal(bool scan_result);

		private delegate void THREAD_SyncGraph();
		private delegate void THREAD_SyncLogTrail(string msg);

		private frmTerminal frmTerminal;

		public SpiderConfigForm()
		{
			InitializeComponent();
		}

		private Font Font_Normal;
		private Font Font_Bold;

		private bool bAPUWritten = false;
		/// <summary>
		/// Set once a calibration scan has started, so the next APUWrite writes the center points
		/// even when they match the APU's. It is cleared when that write is done, when the
		/// calibration finds no peaks, and by ReInit and the Read button.
		/// </summary>
		private bool bCalibrationRun = false;
		/// <summary>
		/// Set once center points have been written; it lets OKtoExit skip the calibration
		/// question.
		/// </summary>
		private bool bCalibrationDone = false;
		/// <summary>
		/// Remembers that the user agreed to exit, so the exit questions are not asked again.
		/// </summary>
		private bool bExit = false;
		/// <summary>
		/// Set by RetrieveConfig after a calibration scan when the APU returns exactly the three
		/// points 100, 200 and 330. SCAN_Final then reports that no peaks were found.
		/// </summary>
		private bool SCAN_Failed = false;

		private TS_ParamChanges S_ParamChanges;

		/// <summary>
		/// Set by CleanUp to end the DataCollection loop.
		/// </summary>
		private bool bAppExit = false;
		/// <summary>
		/// True once the connection dialog was accepted. FormClosing skips the exit checks while it
		/// is false, and CleanUp aborts the data thread only when it is true.
		/// </summary>
		private bool bAppInitialized = false;

		/// <summary>
		/// Type of the scan in progress. RetrieveConfig checks it for a failed calibration, so
		/// SCAN_Final resets it to idle only after reading the config.
		/// </summary>
		TE_ScanType ScanType = new TE_ScanType();

		/// <summary>
		/// Program folder, set in Load; the help file paths are built from it.
		/// </summary>
		public static DirectoryInfo SYS_ApplicationDir;
        /// <summary>
        /// Per-product folder under the common application data folder that holds config.ini. It
        /// may not exist if it could not be created.
        /// </summary>
        public static DirectoryInfo SYS_AppData_Common;

		/// <summary>
		/// Makes the Write button blink while unwritten changes exist; see TMR_Write_Tick.
		/// </summary>
		private System.Windows.Forms.Timer TMR_Write;

		/// <summary>
		/// The zone grid, seen through its center-point interface; every center-point read and edit
		/// goes through this property.
		/// </summary>
		private ICenterPointDisplay CenterPointDisplay
		{
			get
			{
				return zoneGrid;
			}
		}

		/// <summary>
		/// Tracks whether the log panel (Panel2) is shown and keeps the expand button's arrow in
		/// step: image 0 when shown, image 1 when hidden.
		/// </summary>
		private bool IsActionLogVisibile
		{
			get
			{
				return !m_GraphAndLogContainer.Panel2Collapsed;
			}
			set
			{
				if (value)
				{
					m_GraphAndLogContainer.Panel2Collapsed = false;
					btnExpand.ImageIndex = 0;
					return;
				}
				m_GraphAndLogContainer.Panel2Collapsed = true;
				btnExpand.ImageIndex = 1;
			}
		}

		/// <summary>
		/// Builds the help paths, settings, dialogs and timers before the form is shown. It does
		/// not touch the APU, which tmrStartup opens later.
		/// </summary>
		private void SpiderConfig_Load(object sender, EventArgs e)
		{
            // The program's own folder; the help file paths below are built from it.
            SYS_ApplicationDir = new DirectoryInfo(Application.StartupPath);
            // Settings go in a per-product folder under the common application data folder. A
            // failure to create it is ignored, and reading or writing settings there then fails
            // quietly.
            DirectoryInfo dirCommonAppData = new DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData));
            SYS_AppData_Common = new DirectoryInfo(Path.Combine(dirCommonAppData.FullName, Application.ProductName));
            if (!SYS_AppData_Common.Exists)
            {
                try
                {
                    dirCommonAppData.CreateSubdirectory(Application.ProductName);
                }
                catch (System.Exception)
                {
                    // Being unable to create this directory is not a show stopper. It will go ahead and use whichever
                    // directory(s) it is able to.
                }
            }
            
			// MODE_Adv must be known before the Terminal menu item is shown or hidden below.
			SYS_LoadSettings(Path.Combine(SYS_AppData_Common.FullName, "config.ini"));
			
			ptxLogo.Image = imlLogo.Images[0];
			
			Text += " " + Constants.SPIDeRSuiteVersion.ToString();

			// Hidden form used as the parent window for every Help.ShowHelp call.
			O_frmHelpDummy = new frmHelpDummy();
			helpProvider1.HelpNamespace = SYS_ApplicationDir.FullName + @"\" + SYS_HelpFile;
			// No graph data exists yet, so this hides the marker and disables Insert, Remove and
			// Clear.
			VerticalMarkerReset(-1);

		    COM_ConfigScreen = new ConfigScreen();
		    COM_ConfigScreen.OnHelp += new ConfigScreen.OnHelpHandler(Wrapper_ShowHelp);
			COM_ConfigScreen.helpProvider2.HelpNamespace = SYS_ApplicationDir.FullName + @"\" + SYS_HelpFile;

			// Replaces the designer limits (lead maximum 0, backbone maximum 200) with the real
			// ranges.
			LeadLenNumUpDown.Maximum = MAX_LEADLEN_M;
			CableLenNumUpDown.Maximum = MAX_SENSLEN_M;
			
			Font_Normal = new Font(Font, Font.Style);
			Font_Bold = new Font(Font_Normal, FontStyle.Bold);

			S_ParamChanges = new TS_ParamChanges();

			// Initialize writing timer
			TMR_Write = new System.Windows.Forms.Timer();
			// Each tick toggles the Write button's colour, so the button blinks with a one-second
			// period while the timer runs.
			TMR_Write.Interval = 500;
			TMR_Write.Tick += new System.EventHandler(TMR_Write_Tick);

			// Redo this here now that the resource file is set
			InitializeToolTip();

			// frmA holds the advanced values (fault threshold and laser currents) that UpdateForm,
			// APUWrite and SaveConfigFile read and write.
			frmA = new frmAdvanced(this);
			frmA.OnHelp += new frmAdvanced.OnHelpHandler(Wrapper_ShowHelp);
			frmA.HelpNamespace = SYS_ApplicationDir.FullName + @"\" + SYS_HelpFile;

			// The Terminal item is shown only in advanced mode.
			tsmniTerminal.Visible = MODE_Adv;

			zoneGrid.Setup();
			
			// The form stays disabled (from SpiderConfig_Shown) until tmrStartup fires 500 ms later
			// and shows the connection dialog, so the dialog is not opened from inside Load.
			tmrStartup.Enabled = true;
		    // The action log panel starts collapsed.
		    IsActionLogVisibile = false;
		}

		private void SpiderConfig_Shown(object sender, EventArgs e)
		{
			// Disabled once shown, not in Load: Mono never enables again the window of a main form
			// that was disabled before it showed, and its controls then take no mouse input.
			Enabled = false;
		}
		
		/// <summary>
		/// Reads MODE from the SYSTEM section of the INI file. A missing file is created with
		/// MODE=SIMPLE, and simple mode is used.
		/// </summary>
		private void SYS_LoadSettings(string filename)
		{
			StringBuilder StrBuild = new StringBuilder(1024);
			
			if (File.Exists(filename) == false)
			{
                try
                {
                    WritePrivateProfileString("SYSTEM", "MODE", "SIMPLE", filename);
                }
                catch
                {
                    // Not the end of the world if we can't write this.
                }

			    MODE_Adv = false;
			    return;
			}
			
			try
			{
				GetPrivateProfileString("SYSTEM", "MODE", "SIMPLE", StrBuild, 1024, filename);
				string str = StrBuild.ToString();
				// Any value containing ADVANCED, such as ADVANCED or X_ADVANCED, turns on advanced
				// mode. SIMPLE, or a failed read, leaves it false.
				MODE_Adv = (str.IndexOf("ADVANCED") >= 0);
			}
		    catch
			{
				// Not the end of the world
			}
		}

		/// <summary>
		/// Creates the tooltip in the form's component container so it is disposed with the form.
		/// UpdateChangeIndicator later replaces the Write button's text with the change list.
		/// </summary>
		private void InitializeToolTip()
		{
			TMP_ToolTip = new ToolTip(components);
			TMP_ToolTip.AutoPopDelay = 5000;
			TMP_ToolTip.InitialDelay = 500;
			TMP_ToolTip.ReshowDelay = 500;
			TMP_ToolTip.ShowAlways = true;
			TMP_ToolTip.SetToolTip(LeadLenNumUpDown, "Select lead length");
			TMP_ToolTip.SetToolTip(CableLenNumUpDown, "Select backbone length");
			TMP_ToolTip.SetToolTip(CalibrateButton, "Automatically locate Zone reflections");
			TMP_ToolTip.SetToolTip(btnScanSingle, "Verify Zone reflections");
			TMP_ToolTip.SetToolTip(zoneGrid, "Zone reflection locations");
			TMP_ToolTip.SetToolTip(InsertButton, "Add a Zone reflection location");
			TMP_ToolTip.SetToolTip(RemoveButton, "Remove a Zone reflection location");
			TMP_ToolTip.SetToolTip(APUWriteButton, "Write settings to APU");
			TMP_ToolTip.SetToolTip(APUReadButton, "Read settings from APU");
			TMP_ToolTip.SetToolTip(lblY, "Amplitude of selected Zone reflection");
            TMP_ToolTip.SetToolTip(btnExpand, "Click to Show/Hide the status window");
		}
		
		/*******************************************************
		*
		*	Name: UpdateForm
		*
		*	Function Description: This function updates the field
		*	on the main control form.
		*
		*******************************************************/
		private void UpdateForm(bool ConnStat)
		{
			int i;
		
			// Only with a connection are the controls refreshed from the APU values; otherwise
			// only the change indicator and the marker are updated.
			if (ConnStat == true)
			{
				// The lead length is clamped into the control's range, and the field takes the
				// clamped value too, so no change is reported for it.
				if (LeadLength < LeadLenNumUpDown.Minimum)
				{
					LeadLength = (int)LeadLenNumUpDown.Minimum;
				}
				else if (LeadLength > LeadLenNumUpDown.Maximum)
				{
					LeadLength = (int)LeadLenNumUpDown.Maximum;
				}
				LeadLenNumUpDown.Value = LeadLength;

				// An out-of-range backbone length shows the minimum but keeps CableLength as read,
				// so the change indicator then reports a change. For example, CableLength 0 with a
				// minimum of 200 shows 200 and lists "Backbone length: 0 to 200".
				if ((CableLength < CableLenNumUpDown.Minimum) || (CableLength > CableLenNumUpDown.Maximum))
				{
					CableLenNumUpDown.Value = CableLenNumUpDown.Minimum;
					LogTrail("APU has invalid Cable Length value of " + CableLength.ToString());
				}
				else
				{
					CableLenNumUpDown.Value = CableLength;
				}

				// Populate list of Center Points
				double[] centerPointValues = new double[NumCenterPoint];
				// Converts each APU point count to meters along the whole cable. Peaks 400 with a
				// 100 m lead gives 400 × 0.5 + 100 = 300 m.
				for (i = 0; i < NumCenterPoint; ++i)
				{
					centerPointValues[i] = (Peaks[i] * MetersPerPoint) + LeadLength;
				}

				CenterPointDisplay.Load(centerPointValues, ZoneMapping_InAPU);
				// The APU needs at least three points, so Remove is enabled only when more than
				// three exist. VerticalMarkerReset, called below, resets it while the graph has
				// data.
				RemoveButton.Enabled = CenterPointDisplay.Count > 3;

				// Pushes the APU values into the advanced form so its fields match the unit before
				// any editing.
				frmA.FaultThresholdValue = FaultThreshold;
				frmA.DefLaserI = DefLaserI;
				frmA.Laser_I = Laser_I;
			}

			// Rebuilds the change list against the values just loaded.
			UpdateChangeIndicator();

			VerticalMarkerReset(-1);
			
			// Force an update to the form
			Graph.Refresh();
			
		}

		/// <summary>
		/// Starts the sweep reader. It is a background thread, so it does not keep the process
		/// alive once the main form has closed.
		/// </summary>
		private void StartThreads()
		{
			// Get sweep-data from the power-meter
			DataThread = new Thread(DataCollection);
			DataThread.IsBackground = true;
			DataThread.Start();
		}

		protected override bool ProcessDialogKey(Keys keydata)
		{
			return base.ProcessDialogKey(keydata);
		}

		/// <summary>
		/// Stops the data thread and releases the APU link. It always returns false, which
		/// FormClosing uses as e.Cancel, so cleanup never blocks the close.
		/// </summary>
		private bool CleanUp()
		{
			LogTrail("Application Terminated");

			// stops the threads and free's the variables etc
			bAppExit = true;
			if (bAppInitialized)
			{
				Thread.Sleep(10);
				// The short sleep after setting bAppExit lets an idle DataCollection see the flag;
				// Abort ends the thread if it is still reading.
				DataThread.Abort();
			}
			
			COM_ConfigScreen.oAPU.CleanUp();

			// Allow normal close
			return false;
		}

		private void FileExit_Click(object sender, EventArgs e)
		{
			// to exit we simply close the application
			Application.Exit();
		}

		/// <summary>
		/// Closing is refused during a scan. Before the app is initialised the form closes without
		/// checks; otherwise CheckOKtoExit asks about unwritten settings or missing calibration.
		/// </summary>
		private void SpiderConfig_FormClosing(object sender, FormClosingEventArgs e)
		{
			if (scanStart == true)
			{
				MessageBox.Show(
					"Please wait until scan completes before exiting.",
					"Cannot exit while scanning",
					MessageBoxButtons.OK,
					MessageBoxIcon.Error);

				e.Cancel = true;
				return;
			}

			if (!bAppInitialized || CheckOKtoExit())
			{
				// Check cleanup to see if we should cancel the close.
				e.Cancel = CleanUp();
				return;
			}
			
			// Cancel close if needed
			e.Cancel = true;
		}

		/*******************************************************
		*
		*	Name: Main
		*
		*	Function Description: This is the main entry to the
		*	application.
		*
		*******************************************************/
		[STAThread()]
		static void Main() 
		{
			// Visual styles and the text rendering default must be set before the first form is
			// created.
			Application.EnableVisualStyles();
			Application.SetCompatibleTextRenderingDefault(false);
			Application.Run(new SpiderConfigForm());
		}

		/*******************************************************
		*
		*	Name: DataCollection
		*
		*	Function Description: This function takes care of 
		*	data collection. The timing of the collection takes
		*	place in a non-GUI thread.
		*
		*******************************************************/ 
		void DataCollection()
		{
			// Loop forever until the thread state exits.
			while (bAppExit == false)
			{
				// Idle polling every 50 ms. StartScan sets scanStart only after it has sent the
				// scan command and set ScanType.
				if (scanStart == false)
				{
					Thread.Sleep(50);
					continue;
				}

				// SCAN_Final runs on the UI thread through a blocking Invoke and clears scanStart
				// before it returns, so this loop cannot start the same scan twice.
				SCAN_Final(ReadSweepData());
			}
		}

		/// <summary>
		/// Finishes a scan on the UI thread: after success it re-reads the APU, after a timeout it
		/// re-initialises, and then it restores the controls. Called from the data thread, it
		/// re-invokes itself on the UI thread and returns.
		/// </summary>
		void SCAN_Final(bool scan_result)
		{
			if (Graph.InvokeRequired)
			{
				THREAD_SyncScanFinal del = SCAN_Final;
				Invoke(del, new object[] { scan_result });
				return;
			}

			// Kept because ScanType is reset to idle below, while later steps still need to know
			// whether this was a calibration.
			TE_ScanType currScanType = ScanType;

			GraphCleared[0] = false;
			GraphCapture.Enabled = true;
			mniSaveBinary.Enabled = true;

			if (scan_result)
			{
				LogTrail("Scan successful");

				LogTrail("Reading parameters from APU");
				// Must run while ScanType is still CALIBRATION, because RetrieveConfig sets
				// SCAN_Failed from the points it reads only for a calibration scan.
				RetrieveConfig(true);

				if (currScanType == TE_ScanType.SCANTYPE_CALIBRATION)
				{
					if (SCAN_Failed)
					{
						MessageBox.Show(
							"Configuration failed: the APU was unable to find any peaks.\r\nPlease verify the cable assembly and configure again.",
							"Calibration failed",
							MessageBoxButtons.OK,
							MessageBoxIcon.Error);
					}
					else
					{
						MessageBox.Show(
							"Configuration finished: Center points have been changed.\r\nPlease verify/edit the center points and write them to the APU.",
							"Configuration scan completed, user action required",
							MessageBoxButtons.OK,
							MessageBoxIcon.Information);
					}
				}
			}
			else
			{
				LogTrail("Scan failed: data timeout");

				MessageBox.Show("A timeout occurred while reading from the APU.\r\nPlease check the connection with the APU",
								"APU data timeout",
								MessageBoxButtons.OK,
								MessageBoxIcon.Error);

				LogTrail("Communication errors occurred...aborted");
				// A timeout re-reads every setting from the APU and clears both the graph and any
				// pending calibration write.
				ReInit();
			}

			UI_SetEnabled(TE_UI_Mode.ALL_FUNCTIONS);
			EnableCommands();

			btnScanCont.Text = "Continuous Scan";
			btnScanCont.Enabled = true;
			btnScanCont.BackColor = Color.Empty;

			ScanType = TE_ScanType.SCANTYPE_IDLE;

			ProgressStop();

			if (currScanType == TE_ScanType.SCANTYPE_CALIBRATION)
			{
				// After a calibration, the grid is refilled with the new center points.
				UpdateForm(true);
			}

			// Cleared last, so the form is fully updated before the next scan can begin.
			scanStart = false;
		}

		/// <summary>
		/// This function accumulates data from the APU.
		/// </summary>
		private bool ReadSweepData()
		{
			// Reads sweep bytes until a 22-byte end pattern arrives or the timeout passes,
			// repeating while a continuous scan runs. The stream is split by 0x00 0xFF sync pairs;
			// the 20 bytes before each pair hold ten 16-bit samples. They go into APU_Data, then
			// scaled by YSCALE into GraphData row 0 after the lead. Returns whether the last pass
			// saw the end pattern, and false after a timeout.
			int i, j, k;
			int	n;
			bool bFail = true;
			bool stat;
			DateTime Time_Start;
			TimeSpan DeltaTime;
			// Room for 19120 samples; the raw byte buffer is twice that size.
			int SAMPLE_BUF_SIZE = 19120;
			byte[] buffer = new byte[SAMPLE_BUF_SIZE * 2];	// buffer to hold the raw data
			ushort[] APU_Data = new ushort[SAMPLE_BUF_SIZE];		// buffer after processing is done
			int	Start, End;
			// Index just past the last sync consumed. A search that finds no further sync resumes
			// here once more bytes arrive.
			int last_sync = 0;

			// Calc a reasonable length of time to do a sweep, 
			//.. then set error for around double that
			SweepDataTO_s = 5 + (int)((CableLength + LeadLength) / MetersPerPoint) / 180;

			// Loop while continuous scanning is on and no stop was requested
			do
			{

				// Read from the comm-port into the local buffer using APU.cs
				// Call FindSync to locate the sync point in the sweepdata
				// depending on type of data call the correct buffer copy function
				k = 0;
				// Each sweep starts with an empty buffer window and a fresh timer. The timeout set
				// above grows with the trace: a 1000 m backbone and a 200 m lead give 5 + 2400 /
				// 180 = 5 + 13 = 18 s.
				Start = 0;
				End = 0;
				last_sync = 0;
				bFail = false;
				Time_Start = DateTime.Now;
				n = 0;
				do
				{
					// Read Comm port
					i = COM_ConfigScreen.oAPU.ReadData(buffer, End, buffer.Length - End);
					// j is the number of valid bytes in buffer after the new bytes were appended
					// at End. The end-pattern check and the sync search both scan from Start to j.
					j = End + i;
                    // Look for the end of data indicator
                    stat = FindEnd(buffer, Start, j);	// need to know if the end indicator has
                                                        // been received

					// If something is read look for sync
					if (i > 0)
					{
						// Walks every complete sync-delimited block in the bytes held so far.
						do
						{
                            Start = FindSync(buffer, Start, j);

							// A sync below index 21 leaves fewer than 20 sample bytes before its
							// 0x00, and the not-found result -1 also fails this test. In both
							// cases the remaining bytes wait for the next read.
							if (Start >= 21)
							{
								// Copy data up until the sync, dont copy sync it makes this method easier
								if (k < (int)(CableLength / MetersPerPoint))
								{
									// Bytes Start-21 to Start-2 are the ten samples, copied to
									// byte offset k × 2 in APU_Data, so the block with k = 30
									// fills samples 30 to 39. Blocks beyond CableLength × 2
									// samples still advance k but are not stored.
									BlockCopy(buffer, APU_Data, 20, Start - 21, k * 2);
									for (int p = k; p < k + 10; p++)
									{
										// Sample p belongs at p + LeadLength × 2 so the trace
										// starts at the end of the lead. With a 100 m lead, sample
										// 0 lands at index 200, which is 100 m on the x axis.
										GraphData[0, p + (LeadLength * PointsPerMeter)] = APU_Data[p] * YSCALE;
									}
									DeltaTime = DateTime.Now - Time_Start;
									// Redraws at most every 100 ms during the sweep so the trace
									// grows on screen.
									if (DeltaTime.TotalMilliseconds > 100)
									{
										GraphUpdate();
										Time_Start = DateTime.Now;
									}
								}
								k = k + 10;
								Start = Start + 1;			// point past the sync word put up search for next index
								last_sync = Start;
							}
							else
							{
								// No sync word so lets back up to the sync word
								End = j;
								// End keeps the unsearched tail, so the next read appends after
								// it, and the search resumes at last_sync.
								Start = last_sync;
								break;
							}

						} while (Start < j);

						// Every byte up to j was consumed, so the buffer is reused from the start.
						if (Start == j)
						{
							// Start of search is at end of  buffer start over
							last_sync = 0;
							Start = 0;
							End = 0;
						}

					}

					DeltaTime = DateTime.Now - Time_Start;
					if (DeltaTime.TotalSeconds > n)
					{
						n = (int)DeltaTime.TotalSeconds;
					}

					Application.DoEvents();

					// Time_Start restarts at each redraw above, so this times out only after
					// SweepDataTO_s seconds without a redraw driven by new blocks.
					if (DeltaTime.TotalSeconds > SweepDataTO_s)
					{
						// TIME OUT HAS OCCURRED
						bFail = true;
					}

				} while ((bFail == false) && (stat == false));

				// Final redraw for the sweep, whether it ended or timed out.
				GraphUpdate();

			}
			while ((bFail == false) && SCAN_Cont && !SCAN_StopReq);

			// If success is false make sure that buffer is clean
			if (!SCAN_Cont)
			{
				// After a single scan, waits once for the APU prompt.
				COM_ConfigScreen.oAPU.WaitForPrompt();
			}
			else
			{
				// else send the STOP command
				COM_ConfigScreen.oAPU.CMD_TxSimple("STOP");
				// Cleared here so the next button press starts a new repeating scan instead of
				// asking to stop.
				SCAN_Cont = false;

				// then wait until prompt is returned
				while (COM_ConfigScreen.oAPU.WaitForPrompt());
			}

			// stat comes from the last pass, so a continuous scan stopped on request still reports
			// success if its last sweep completed.
			return stat;
		}

		/*******************************************************
		*
		*	Name: FindSync
		*
		*	Function Description: This function looks through a big
		*	buffer for a sync pattern
		*
		*******************************************************/
        private int FindSync(byte[] src, int start, int end)
        {
            int i;
		

            i = start;
            // Starting at start + 1 lets the 0x00 sit at start itself. For 0x00 at 40 and 0xFF at
            // 41 the result is 41, the index of the 0xFF.
            for (i = start + 1; i < end; ++i)
            {
                if ((src[i] == 0xFF) && (src[i - 1] == 0x00))
                {
                    // we found a sync word, return that index
                    return i;
                }
            }
            return (-1); // sync not found
        }

		/*******************************************************
		*
		*	Name: FindEnd
		*
		*	Function Description: This function looks through a big
		*	buffer for the end indicator pattern
		*
		*******************************************************/
        private bool FindEnd(byte[] src, int start, int end)
        {
            // The end of a sweep is marked by 22 consecutive 0xFF bytes.
            const int DATA_INDICATOR_LEN = 22;

            int i;
            int j = 0;

            // The loop stops early once the bytes left cannot finish the run: with j = 5 matched,
            // at least 17 bytes from i on must remain.
            for (i = start; (i < end) && ((i + DATA_INDICATOR_LEN - j) <= end); ++i)
            {
                if (src[i] == 0xff)
                {
                    ++j;
                    if (j == DATA_INDICATOR_LEN)
                    {
                        break;
                    }
                }
                else
                {
                    j = 0;
                }
            }

            if (j != DATA_INDICATOR_LEN)
            {
                return false;
            }

            return true;
        }

		/*******************************************************
		*
		*	Name: BlockCopy
		*
		*	Function Description: This function copies a block of
		*	memory from one location to another
		*
		*******************************************************/
		unsafe private void BlockCopy(byte[] src, ushort[] dest, int count, int soffset, int doffset)
		{
			// Pointer copy without range checks. Callers must keep soffset + count within src and
			// doffset + count within dest's size in bytes, which is twice its length. Bytes keep
			// their order, so each pair forms a ushort in the machine's byte order.
			fixed(byte* pSRC = src)
			fixed(ushort* pDEST = dest)
			{
				byte* ps = pSRC + soffset;
				byte* pt = (byte*)pDEST + doffset;

				for (int i = 0; i < count; i++)
					*pt++ = *ps++;
			}
		}

		/*******************************************************
		*
		*	Name: LogTrail
		*
		*	Function Description: This function Logs messages to
		*	the trail window.
		*
		*******************************************************/
		private void LogTrail(string msg)
		{
			// The data thread also calls this; such calls are re-run on the UI thread through
			// Invoke.
			if (TrailBox.InvokeRequired)
			{
				THREAD_SyncLogTrail del = LogTrail;
				Invoke(del, new object[] { msg });
				return;
			}

			// Each entry starts with the local date and time in the general format. Selecting the
			// new last item scrolls it into view.
			string LogMsg = string.Format("{0:G} ", System.DateTime.Now);

			LogMsg = LogMsg + msg;
			TrailBox.Items.Add(LogMsg);
			TrailBox.SelectedIndex = TrailBox.Items.Count - 1;
		}

		private void GraphUpdate()
		{
			// Called from the sweep reader too; those calls are re-run on the UI thread.
			if (Graph.InvokeRequired)
			{
				THREAD_SyncGraph del = GraphUpdate;
				Invoke(del);
				return;
			}

			// Both rows are passed, so the captured reference is drawn together with the live
			// trace.
			Graph.YValues = GraphData;
			Graph.Refresh();
			Graph.Operate();
		}

		private void GraphReset(double min)
		{
			// The right end, 19500 m, matches the MAXPOINT points of GraphData.
			Graph.XAxis.MinValue = min;
			Graph.XAxis.MaxValue = 19500;
		}

		/*******************************************************
		*
		*	Name: VerticalMarkerReset
		*
		*	Function Description: This function resets the vertical
		*	marker value.
		*
		*******************************************************/
		private void VerticalMarkerReset(double new_pos)
		{
			// Places the marker over the plot rectangle at new_pos meters. A negative new_pos
			// means the selected center point, or 0 m when none is selected. The marker is shown
			// when either row has data and the position is inside the x axis. Insert, Remove and
			// Clear are enabled or disabled with the graph data, which replaces the Remove state
			// UpdateForm sets just before calling this.
			double min = Graph.XAxis.MinValue;
			double max = Graph.XAxis.MaxValue;
            int i;

            if (new_pos < 0)
			{
                i = CenterPointDisplay.SelectedIndex;
                if ((i >= 0) && (i < CenterPointDisplay.Count))
                {
                    new_pos = CenterPointDisplay.GetCenterPoint(i);
                }
                else
                {
                    new_pos = 0;
                }
			}

		    // Maps the axis range onto the plot's pixel span, in the parent's coordinates.
		    verticalMarker1.Reference = min;
		    verticalMarker1.NumPoints = (int)(max - min);
		    verticalMarker1.MinX = Graph.Left + Graph.PlotRectangle.Left;
		    verticalMarker1.MaxX = Graph.Left + Graph.PlotRectangle.Left + Graph.PlotRectangle.Width;
		    verticalMarker1.Top = Graph.Top + Graph.PlotRectangle.Top;
		    verticalMarker1.Height = Graph.PlotRectangle.Height;
		    verticalMarker1.IndexValue = new_pos;

            if ((GraphCleared[0] == false) || (GraphCleared[1] == false))
			{
				if ((new_pos >= min) && (new_pos <= max))
				{
					verticalMarker1.Show();
					verticalMarker1.BringToFront();
					verticalMarker1.Refresh();

				}
				else
				{
					verticalMarker1.Hide();
				}

				// The labels show the marker position and the live trace value at it.
				SetXYLabel(verticalMarker1.IndexValue);
                RemoveButton.Enabled = true;
                InsertButton.Enabled = true;
				GraphClear.Enabled = true;
			}
			else
			{
				verticalMarker1.Hide();
                RemoveButton.Enabled = false;
                InsertButton.Enabled = false;
				GraphClear.Enabled = false;
			}
		}

		private void verticalMarker1_MouseDown(object sender, MouseEventArgs e)
		{
			mouseMove = true;
		}

		private void verticalMarker1_MouseMove(object sender, MouseEventArgs e)
		{
			if (mouseMove == true)
			{
				// e.X is relative to the marker control, so each move shifts the marker by the
				// pointer's offset within it.
				verticalMarker1.Position += e.X;
			}

            SetXYLabel(verticalMarker1.IndexValue);

		    Graph.Refresh();
		}

		private void verticalMarker1_MouseUp(object sender, MouseEventArgs e)
		{
			mouseMove = false;
		}

#region Menus

		private void FileOpen_Click(object sender, EventArgs e)
		{
			// Loads a .cfg file and, when present, the graph that FileSave_Click saved next to it
			// as <name>.dat.
			OFDlg.FileName = "SpiderCfg.cfg";
			OFDlg.Filter = "CFG File (*.cfg) | *.cfg";
			OFDlg.Title = "Open Config File";

			DialogResult result = OFDlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				// OK button pushed
				CfgFileName = OFDlg.FileName;
				LoadConfigFile(CfgFileName);
				// Marks the controls as file-sourced, which changes how APUWrite reacts to
				// threshold and lead changes.
				FILE_Loaded = true;

				LogTrail("Parameters loaded from file " + CfgFileName);

				if (File.Exists(CfgFileName + ".dat"))
				{
					LoadGraphFromSerialBinaryFile(CfgFileName + ".dat");
				}

                EnableCommands();
			}
		}

		/// <summary>
		/// Reads the Config section into the lead and backbone controls and the center-point grid.
		/// Only OFFSET, CABLELEN, PEAKCOUNT, CPN and CPNMAP are read, and missing keys take the
		/// defaults given. A conversion error, or a value outside a control's range (which
		/// NumericUpDown rejects with an exception), lands in the catch and shows one message;
		/// values set before the error stay.
		/// </summary>
		private void LoadConfigFile(string filename)
		{
			StringBuilder StrBuild = new StringBuilder(1024);
            string value;

            try
            {
                // Populate the geometry parameters
                GetPrivateProfileString("Config", "OFFSET", "0", StrBuild, StrBuild.Capacity, filename);
                value = StrBuild.ToString();
                LeadLenNumUpDown.Value = Convert.ToInt32(value);

                GetPrivateProfileString("Config", "CABLELEN", "500", StrBuild, StrBuild.Capacity, filename);
                value = StrBuild.ToString();
                CableLenNumUpDown.Value = Convert.ToInt32(value);

                // Populate center-point storage and the centerpoints
                GetPrivateProfileString("Config", "PEAKCOUNT", "3", StrBuild, StrBuild.Capacity, filename);
                value = StrBuild.ToString();
                var peakCount = Convert.ToInt32(value);

                GetPrivateProfileString("Config", "CPN", "100,200,330", StrBuild, StrBuild.Capacity, filename);
                string cpnString = StrBuild.ToString();

                GetPrivateProfileString("Config", "CPNMAP", "", StrBuild, StrBuild.Capacity, filename);
                string cpnmapString = StrBuild.ToString();

                ParseAndAddCenterPoints(peakCount, cpnString, cpnmapString);
            }
            catch (Exception)
            {
                MessageBox.Show(
                    "An error occurred: Either the selected file is of an invalid type, corrupted or empty.", 
                    "Error while reading from " + filename,
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
            }

			UpdateChangeIndicator();
		}

		/// <summary>
		/// Takes PeakCnt comma-terminated numbers from each list, in the form
		/// WriteCenterPointsToConfigFile writes. "120.5, 300, 455, " with PeakCnt 3 yields 120.5,
		/// 300 and 455. A value without a comma after it makes Substring throw, which
		/// LoadConfigFile reports. An empty map loads the positions only.
		/// </summary>
		private void ParseAndAddCenterPoints(int PeakCnt, string cpn_string, string cpnmap_string)
		{
			char[] delimiters = new char[] { ' ', ',' };
			int ptr;
			double[] peaks;

			peaks = new double[PeakCnt];

			for (int i = 0; i < PeakCnt; ++i)
			{
				ptr = cpn_string.IndexOf(",");
				peaks[i] = Convert.ToDouble(cpn_string.Substring(0, ptr));
				cpn_string = cpn_string.Substring(ptr + 1);
				cpn_string = cpn_string.TrimStart(delimiters);
			}

			if (cpnmap_string == "")
			{
				CenterPointDisplay.Load(peaks);
				return;
			}

			int[] mapping;
			mapping = new int[PeakCnt];
			for (int i = 0; i < PeakCnt; ++i)
			{
				ptr = cpnmap_string.IndexOf(",");
				mapping[i] = Convert.ToInt32(cpnmap_string.Substring(0, ptr));
				cpnmap_string = cpnmap_string.Substring(ptr + 1);
				cpnmap_string = cpnmap_string.TrimStart(delimiters);
			}

			CenterPointDisplay.Load(peaks, mapping);
		}

		/// <summary>
		/// Writes the INI settings, then row 0 of the graph to &lt;name&gt;.dat next to the file.
		/// </summary>
		private void FileSave_Click(object sender, EventArgs e)
		{
			SFDlg.FileName = "SpiderCfg.cfg";
			SFDlg.Filter = "CFG File (*.cfg) | *.cfg";
			SFDlg.Title = "Save Config File As";

			DialogResult result = SFDlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				// OK button pushed
				CfgFileName = SFDlg.FileName;
				SaveConfigFile();
				SaveGraphToSerialBinaryFile(SFDlg.FileName + ".dat");
			}
		}

		/// <summary>
		/// Saves the center points first, then the lead and backbone from the controls, NodeSpacing
		/// as read from the APU, and the advanced values from frmA. WritePrivateProfileString
		/// creates the file and the section when they are missing.
		/// </summary>
		private void SaveConfigFile()
		{
			// write the center-points to the file
			WriteCenterPointsToConfigFile();

            // Write all the bits
			string str;
			str = LeadLenNumUpDown.Value.ToString();
			WritePrivateProfileString("Config", "OFFSET", str, CfgFileName);
			str = NodeSpacing.ToString();
			WritePrivateProfileString("Config", "SPACING", str, CfgFileName);
			str = CableLenNumUpDown.Value.ToString();
			WritePrivateProfileString("Config", "CABLELEN", str, CfgFileName);
			str = frmA.FaultThresholdValue.ToString();
			WritePrivateProfileString("Config", "FAULT", str, CfgFileName);
			str = frmA.DefLaserI.ToString();
			WritePrivateProfileString("Config", "DEFLASERI", str, CfgFileName);
			str = frmA.Laser_I.ToString();
			WritePrivateProfileString("Config", "LASER CURRENT", str, CfgFileName);

			LogTrail("Parameters saved to file " + CfgFileName);
		}

		/// <summary>
		/// Both lists put ", " after every entry, the form ParseAndAddCenterPoints expects. Three
		/// points give PEAKCOUNT 3, CPN "120.5, 300, 455, " and a CPNMAP with their zone numbers.
		/// </summary>
		private void WriteCenterPointsToConfigFile()
		{
		    int peakCount = CenterPointDisplay.Count;

			string str;
			str = peakCount.ToString();
			WritePrivateProfileString("Config", "PEAKCOUNT", str, CfgFileName);

			str = "";
			for (int i = 0; i < peakCount; ++i)
			{
				str += CenterPointDisplay.GetCenterPoint(i) + ", ";
			}
			WritePrivateProfileString("Config", "CPN", str, CfgFileName);

			str = "";
			for (int i = 0; i < peakCount; ++i)
			{
				str += CenterPointDisplay.GetZone(i) + ", ";
			}
			WritePrivateProfileString("Config", "CPNMAP", str, CfgFileName);
		}

		/// <summary>
		/// Only the Connection menu item follows the connection state.
		/// </summary>
		private void APUFunctions(bool ConnStat)
		{
			connectToolStripMenuItem.Enabled = ConnStat;
		}

		private void GraphFunctions(bool ConnStat)
		{
			InsertButton.Enabled = ConnStat;
			GraphClear.Enabled = ConnStat;
			GraphCapture.Enabled = ConnStat;
			mniLoadBinary.Enabled = ConnStat;
			mniSaveBinary.Enabled = ConnStat;
		}

		/*******************************************************
		*
		*	Name: GraphClear_Click
		*
		*	Function Description: This function clears the current graphed cable signature.
		*	function for the main control form.
		*
		*******************************************************/
        private void GraphClear_Click(object sender, EventArgs e)
        {
			// Clears both rows. With both marked clear, VerticalMarkerReset hides the marker and
			// disables Insert, Remove and Clear.
			ClearGraph();
			ClearCapturedGraph();
            VerticalMarkerReset(-1);
        }

		/// <summary>
		/// Zeroes the live row and disables Capture and Save until a scan or a file fills it again.
		/// </summary>
		private void ClearGraph()
		{
			for (int i = 0; i < MAXPOINT; i++)
			{
				GraphData[0, i] = 0;
			}

			GraphCleared[0] = true;
			GraphCapture.Enabled = (GraphCleared[0] == false);
			mniSaveBinary.Enabled = (GraphCleared[0] == false);
			GraphUpdate();
		}

		private void ClearCapturedGraph()
		{
			for (int i = 0; i < MAXPOINT; i++)
			{
				GraphData[1, i] = 0;
			}

			GraphCleared[1] = true;
			GraphUpdate();
		}

		/*******************************************************
		*
		*	Name: GraphCapture_Click
		*
		*	Function Description: This function captures the current graphed cable signature to a reference graph line in the
		*	background of the main display graph
		*
		*******************************************************/
        private void GraphCapture_Click(object sender, EventArgs e)
        {
            // Copies the live row into the reference row. The reference counts as holding data
            // once any copied value is non-zero.
            for (int i = 0; i < MAXPOINT; i++)
            {
				GraphData[1, i] = GraphData[0, i];

				if ((GraphCleared[1] == true) && (GraphData[0, i] != 0))
				{
					GraphCleared[1] = false;
				}
            }

			GraphUpdate();
        }

		/*******************************************************
		*
		*	Name: ClearTrail_Click
		*
		*	Function Description: This function clears the action item window element of the
		*	Main control screen.
		*
		*******************************************************/
		private void ClearTrail_Click(object sender, EventArgs e)
		{
			TrailBox.Items.Clear();
		}

		private void cmsiAPURead_Click(object sender, EventArgs e)
		{
			APURead();
		}

		private void cmsiAPUWrite_Click(object sender, EventArgs e)
		{
			APUWrite(true);
		}

        /// <summary>
        /// Reads the parameters from the APU and updates the display
        /// </summary>
	    private void APURead()
		{
			// Disables the commands, forces every cached value to be re-read, then refreshes the
			// form from the APU values.
			DisableCommands();
			LogTrail("Reading parameters from APU");
			// Setting all the flags makes RetrieveConfig read every value, not only those marked
			// as changed.
			bLeadLengthChanged = bCableLengthChanged = bNodeSpacingChanged = bFaultThresholdChanged = bDefLaserIChanged = true;
			RetrieveConfig(true);
			ReadLaserCurrentFromAPU();
			UpdateForm(true);
			ProgressStop();
			EnableCommands();
		}

		/// <summary>
		/// Compares each edited value with the last one read from the APU and writes only those
		/// that differ: fault threshold, backbone and lead length, default laser current, center
		/// points and zone map. New center points start the APU's adjustment, which is awaited
		/// behind a progress splash. After any write the values are read back. A threshold change
		/// on live settings then starts a calibration scan; new points or file settings start a
		/// single scan when rescan is true.
		/// </summary>
		public void APUWrite(bool rescan)
		{
			string str = "Writing parameters to APU";
			int iValue;
            bool changed = false;
			bool APUConfig = false;
			bool APUPeaks = false;
			bool APUFileConfig = false;

			DisableCommands();
			ProgressStart("Writing parameters to the APU...");
			try
			{
				// check fault threshold
				if (FaultThreshold != frmA.FaultThresholdValue)
				{
					// The confirmation is skipped for file settings and after a calibration run.
					if ((FILE_Loaded == false) && (bCalibrationRun == false))
					{
						DialogResult result = MessageBox.Show(
							"The APUs advanced parameters changed.\r\nA new configuration will be started automatically.\r\n\r\nAre you sure you want to accept the changes?",
							"Confirm parameter change",
							MessageBoxButtons.OKCancel,
							MessageBoxIcon.Question);
						if (result == DialogResult.Cancel)
						{
							EnableCommands();
							return;
						}
					}

					if (FaultThreshold != frmA.FaultThresholdValue)
					{
						bFaultThresholdChanged = true;
						LogTrail(string.Format("Fault threshold changed from {0:F01}({1}) to {2:F01} ({3})",
											   FaultThreshold, (int) ((double)FaultThreshold/YSCALE), frmA.FaultThresholdValue,
											   (int) ((double)frmA.FaultThresholdValue/YSCALE)));

						FaultThreshold = frmA.FaultThresholdValue;
						// Converted back to the APU's raw units, for example 50.0 /
						// 0.0030517578125 = 16384, truncated to an int.
						iValue = (int) ((double)FaultThreshold/YSCALE);
						PutFaultThreshold(iValue);
					}

					changed = true;

					// A live threshold edit leads to a calibration scan; file settings lead only
					// to a rescan.
					if (FILE_Loaded == false)
					{
						APUConfig = true;
					}
					else
					{
						APUFileConfig = true;
					}
				}

				// check cable length
				iValue = (int)CableLenNumUpDown.Value;

				if (iValue != CableLength)
				{
					PutCableLength(iValue);
					CableLength = iValue;
					str += " Cable Length = " + iValue.ToString();
					changed = true;
					bCableLengthChanged = true;
				}

				// check lead length
				iValue = (int)LeadLenNumUpDown.Value;

				if (iValue != LeadLength)
				{
					PutLeadLength(iValue);
					str += " Insensitive Lead length = " + iValue.ToString();
					changed = true;
                    bLeadLengthChanged = true;
                    LeadLength = iValue;

					// The APU counts points from the end of the lead, so a new lead shifts every
					// point: Peaks 400 moves from 300 m to 350 m when the lead goes from 100 m to
					// 150 m. Points loaded from a file keep their positions.
					if (FILE_Loaded == false)
					{
						// Repopulate list of Center Points with new positions
						double[] centerPointValues = new double[NumCenterPoint];
						for (int k = 0; k < NumCenterPoint; k++)
						{
							centerPointValues[k] = (Peaks[k] * MetersPerPoint) + LeadLength;
						}

						CenterPointDisplay.Load(centerPointValues, ZoneMapping_InAPU);
					}
				}		
		
				// check laser drive
				iValue = (int)frmA.DefLaserI;
				// DefLaserI itself is not updated here; bDefLaserIChanged makes RetrieveConfig
				// below read the new value back.
				if (iValue != DefLaserI)
				{
					PutDefLaser(iValue);
					str = str + " Default Laser Current = " + iValue.ToString();
					changed = true;
					bDefLaserIChanged = true;
				}

				// check center-points
				if (HavePeaksChanged() || bCalibrationRun)
				{
					str += " Center Points = ";
					WriteCenterpointsToAPU(ref str);

				    changed = true;
				    btnScanSingle.Enabled = true;
				    APUReadButton.Enabled = true;

					bCalibrationDone = true;
					APUPeaks = true;

					
					SplashScreen = new Splash(false);
					SplashScreen.pgbSplash.Visible = true;
					SplashScreen.pgbSplash.Maximum = 100;
					SplashScreen.pgbSplash.Value = 0;
					SplashScreen.STATUS = "";
					SplashScreen.Show();
					// Filled by GetAPUStatus. The messages below use [0] as the end status, [1] as
					// the index into BIAS_Modes and [2] as the bias value.
					int[] APUStatus = new int[3];
					DateTime Time_Start = DateTime.Now;
                    DateTime T_Total = DateTime.Now;
					// Polls while the APU reports busy. It leaves early on status 1 or 2, or after
					// CONFIG_TIMEOUT. The bar advances one step per 100 ms and wraps from 100 back
					// to 0.
					while(COM_ConfigScreen.oAPU.GetAPUStatus(ref APUStatus) == TE_COM_Command_Status.STAT_BUSY)
					{
                        if (APUStatus[0] < BIAS_Statuses.Length)
                        {
                            SplashScreen.STATUS = "Optimizing system, please wait...";
                            if( APUStatus[0]==1 || APUStatus[0]==2 ) break;
                        }
						TimeSpan deltaTime = DateTime.Now - Time_Start;
						if (deltaTime.TotalMilliseconds > 100)
						{
							Time_Start = DateTime.Now;
							if (SplashScreen.pgbSplash.Value < SplashScreen.pgbSplash.Maximum)
							{
								SplashScreen.pgbSplash.Value = SplashScreen.pgbSplash.Value + 1;
							}
							else
							{
								SplashScreen.pgbSplash.Value = 0;
							}
						}

                        TimeSpan deltaTotalTime = DateTime.Now - T_Total;
                        if (deltaTotalTime > CONFIG_TIMEOUT)
                        {
                            break;
                        }
					}

					SplashScreen.Close();

					// Statuses without a case here show no message.
					switch ((E_BiasEndStatus)APUStatus[0])
					{
						case E_BiasEndStatus.ACHIEVE:
							MessageBox.Show(
								"The system was configured successfully. \r\n" + (MODE_Adv
													? (string.Format("- Bias:{0,20}\r\n- Mode:{1,20}", APUStatus[2], BIAS_Modes[APUStatus[1]])): ""), 
								"APU adjustment completed", 
                                MessageBoxButtons.OK, 
                                MessageBoxIcon.Information);
							break;
						case E_BiasEndStatus.STEEP:
							MessageBox.Show(
								"The system was configured successfully, but is not operating at its optimum.\r\n" +
                                (MODE_Adv ? (string.Format("- Bias:{0,20}\r\n- Mode:{1,20}", APUStatus[2], BIAS_Modes[APUStatus[1]])): "") +
								"\r\n\nTo improve system performance, please verify the cable assembly.",
								"APU adjustment completed",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning);
							break;
						case E_BiasEndStatus.RAISE:
							MessageBox.Show(
								"The system is taking longer than expected to configure and may not be operating properly.\r\n" +
                                (MODE_Adv ? (string.Format("- Bias:{0,20}\r\n- Mode:{1,20}", APUStatus[2], BIAS_Modes[APUStatus[1]])) : "") +
								"\r\n\nTo improve system performance, please verify the cable assembly.",
								"APU adjustment completed",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning);
							break;
					}
					
					// The forced write is done, so later writes compare the points normally again.
					bCalibrationRun = false;
					ReadLaserCurrentFromAPU();
				}

				// Compared with the zone map read from the APU; without reordering support that
				// map is 0, 1, 2 and so on.
				if (HasZoneOrderChanged())
				{
					changed = true;
					str += " Zone Map = ";
					SendZoneMap(ref str);
				}

				bAPUWritten = changed;

				if (changed)
				{
					LogTrail(str);
					// Reads back the values flagged above, plus the center points, zone map and
					// laser current, which are always read.
					RetrieveConfig(false);
					UpdateForm(true);

					if (APUConfig)
					{
                        // Half-second pause between the writes and the scan command.
                        System.Threading.Thread.Sleep(500);
                        StartScan(TE_ScanType.SCANTYPE_CALIBRATION);
					}
					else if (APUPeaks == true || APUFileConfig == true)
					{
						// begin a ONESHOT SCAN

						if (rescan)
						{
                            System.Threading.Thread.Sleep(500);
							StartScan(TE_ScanType.SCANTYPE_SCAN_ONCE);
						}
					}
				}
				else
				{
					LogTrail("All parameters are identical, no writing");
				}
			}
			catch (Exception e)
			{
                MessageBox.Show(
                    "Errors occurred while communicating from the APU:\r\n\r\n" + e.Message, 
                    "Communication error",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
				LogTrail("Communication errors occurred...aborted");
			}

			// if no scanning is done open system up again for more commands
			if (!scanStart)
			{
				EnableCommands();
			}

			ProgressStop();
		}

        /// <summary>
        /// Converts each grid position to points after the lead, truncated: 350.5 m with a 100 m
        /// lead gives (350.5 - 100) × 2 = 501. Fewer than three points are refused with a message
        /// and nothing is sent. More than 27 only produce a warning, and all points are still sent.
        /// </summary>
        private void WriteCenterpointsToAPU(ref string msg)
        {
            if (CenterPointDisplay.Count < 3)
            {
                MessageBox.Show(
                    "The APU needs at least 3 center-points to operate!\r\nPlease select:\r\n" +
                    " - Reference\r\n - At least 1 zone\r\n - A noise-floor",
                    "Invalid Centerpoint selection",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
                LogTrail("Not enough centerpoints");
                return;
            }
			
			// 27 is the reference and the noise floor named in the message above, plus 25 zones.
			if (CenterPointDisplay.Count > 27)
			{
				MessageBox.Show("The APU cannot support more than 25 zones. Extra zones will be ignored.");
				LogTrail("Too many centerpoints");
			}

            int[] peaks = new int[CenterPointDisplay.Count];
            for (int i = 0; i < CenterPointDisplay.Count; ++i)
            {
                double cp = CenterPointDisplay.GetCenterPoint(i);
                peaks[i] = (int)((cp - LeadLength) * PointsPerMeter);
                msg += cp.ToString();
                if (i < CenterPointDisplay.Count - 1)
                {
                    msg += ", ";
                }
            }
            PutPeaks(CenterPointDisplay.Count, peaks);
        }

		/// <summary>
		/// Sends the grid's zone number for each point, in order, with the same three-point minimum
		/// as WriteCenterpointsToAPU.
		/// </summary>
		private void SendZoneMap(ref string msg)
		{
            int[] re_mapped_cpns = new int[CenterPointDisplay.Count];

            if (CenterPointDisplay.Count < 3)
            {
                MessageBox.Show(
                    "The APU needs at least 3 center-points to operate!\r\nPlease select:\r\n" +
                    " - Reference\r\n - At least 1 zone\r\n - A noise-floor",
                    "Invalid Centerpoint selection",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
                LogTrail("Not enough centerpoints");
                return;
            }

            for (int i = 0; i < CenterPointDisplay.Count; ++i)
			{
				re_mapped_cpns[i] = CenterPointDisplay.GetZone(i);
				msg += re_mapped_cpns[i].ToString();
				if (i < CenterPointDisplay.Count - 1)
				{
					msg += ", ";
				}
			}
			PutCPNmap(re_mapped_cpns);
		}

		/// <summary>
		/// Asks for confirmation, then resets the APU and re-reads it behind a status splash. The
		/// finally block closes the splash and re-enables the commands whether or not the reset
		/// threw.
		/// </summary>
		internal void RunSetFactoryDefaultsCommand()
		{
			DialogResult result = MessageBox.Show(
				"This will reset all parameters in the unit to the factory defaults. This operation will take several moments to complete. Do not power off the APU during this operation. \r\n\r\nAre you sure you want to continue?",
				"Set Factory Defaults",
				MessageBoxButtons.YesNo,
				MessageBoxIcon.Warning);

			if (result != DialogResult.Yes)
			{
				return;
			}

			DisableCommands();
			Splash processing = new Splash(false);
			processing.pgbSplash.Visible = false;
			processing.STATUS = "Setting APU to factory defaults...";
			processing.Show(this);
			try
			{
				COM_ConfigScreen.oAPU.ResetFactory();
				APURead();
			}
			catch (Exception e)
			{
				MessageBox.Show("There was a problem setting factory defaults: " + e.Message,
								"Error",
								MessageBoxButtons.OK,
								MessageBoxIcon.Error);
			}
			finally
			{
				processing.Close();
				EnableCommands();
			}
		}

		private void mnuSaveBinary_Click(object sender, EventArgs e)
		{
			SFDlg.DefaultExt = ".dat";
			SFDlg.Filter = "Binary Files (*.dat)|*.dat|All files (*.*)|*.*";
			SFDlg.Title = "Save Graph Data File As";
			SFDlg.FileName = "";

			DialogResult result = SFDlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				// OK button pushed
				SaveGraphToSerialBinaryFile(SFDlg.FileName);
			}	
		}

		/// <summary>
		/// Stores only the live row, as MAXPOINT SerialGraphData entries in an ArrayList, the shape
		/// that LoadGraphFromSerialBinaryFile and GraphDataBinder accept.
		/// </summary>
		private void SaveGraphToSerialBinaryFile(string filename)
		{
			Stream saveFileStream = new FileStream(filename, FileMode.Create);
			BinaryFormatter bFormater = new BinaryFormatter();
			ArrayList list = new ArrayList();

			for (int i=0; i<MAXPOINT; i++)
			{
				list.Add(new SerialGraphData(GraphData[0,i]));
			}

			bFormater.Serialize(saveFileStream, list);
			saveFileStream.Close();
		} 

		private void mnuLoadBinary_Click(object sender, EventArgs e)
		{
			OFDlg.DefaultExt = ".dat";
			OFDlg.Filter = "Binary Files (*.dat)|*.dat|All files (*.*)|*.*";
			OFDlg.Title = "Load Graph Data File";
			OFDlg.FileName = "";

			DialogResult result = OFDlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				// OK button pushed
				LoadGraphFromSerialBinaryFile(OFDlg.FileName);
			}
		}

		/// <summary>
		/// The file must hold an ArrayList of at most MAXPOINT SerialGraphData entries. More
		/// entries overrun GraphData, and any other element type fails the cast in the loop; such a
		/// file is reported in a message. The axes are reset to 0..7000 m and 0..100.
		/// </summary>
		private void LoadGraphFromSerialBinaryFile(string filename)
		{
			// The stream is closed after reading and again in finally; closing a FileStream a
			// second time has no effect.
			Stream openFileStream = new FileStream(filename, FileMode.Open);
			try
			{
			BinaryFormatter bFormater = new BinaryFormatter();
			// The binder limits the types the formatter will create to the three a graph file
			// uses.
			bFormater.Binder = new GraphDataBinder();
			ArrayList readArrayList = (ArrayList)bFormater.Deserialize(openFileStream);
			int i = 0;
			openFileStream.Close();
			ClearGraph();

			foreach (SerialGraphData lst in readArrayList)
			{
				GraphData[0, i] = lst.gvalue;
				// The row counts as holding data once any value is non-zero.
				if ((GraphCleared[0] == true) && (GraphData[0, i] != 0))
				{
					GraphCleared[0] = false;
				}
				i++;
			}

			Graph.YLeftAxis.MinValue = 0;
			Graph.YLeftAxis.MaxValue = 100;
			Graph.XAxis.MinValue = 0;
			Graph.XAxis.MaxValue = 7000;

			GraphCapture.Enabled = (GraphCleared[0] == false);
			mniSaveBinary.Enabled = (GraphCleared[0] == false);
			GraphUpdate();
			VerticalMarkerReset(-1);
			}
			catch (Exception)
			{
				MessageBox.Show(
					"An error occurred: Either the selected file is of an invalid type, corrupted or empty.",
					"Error while reading from " + filename,
					MessageBoxButtons.OK,
					MessageBoxIcon.Error);
			}
			finally
			{
				openFileStream.Close();
			}
		}

		/// <summary>
		/// Starts a calibration scan after confirmation, first writing or discarding any other
		/// pending changes. Clearing the CenterPoints flag keeps point edits alone from triggering
		/// the write prompt, since calibration replaces the points anyway.
		/// </summary>
		private void CalibrateButton_Click(object sender, EventArgs e)
		{
			DialogResult result;
			result = MessageBox.Show(
				"Reconfiguration requested: all zone-settings will be lost.\r\n\r\nAre you sure you want to continue?",
                "System Reconfiguration requested",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Warning);

			if (result == DialogResult.No)
			{
				// No button pushed		
				return;
			}

			// we are guaranteed that peaks will change
			// they will be wiped out for sure

			// Force centerpoints to rewrite
			S_ParamChanges.CenterPoints = false;
			
			if (S_ParamChanges.AnyChanges() == true)
			{
				result = MessageBox.Show(
					"Parameters have changed, do you wish to write these to the APU before configuration? ",
                    "Parameters changed",
                    MessageBoxButtons.YesNo,
                    MessageBoxIcon.Warning);

				if (result == DialogResult.Yes)
				{
					// Yes button pushed, then write all the parameters
					APUWrite(false);
				}
				else
				{
					// No button pushed. Go back to the APU and re-read
					APURead();
				}
			}

			// start the operation
			bCalibrationDone = false;
			// APUWrite runs with bCalibrationRun false and no rescan, so it writes only real
			// differences. The flag is set afterwards so the write after the scan sends the new
			// points.
			bCalibrationRun = false;
			APUReadButton.Enabled = true;
			APUWrite(false);
			bCalibrationRun = true;
			StartScan(TE_ScanType.SCANTYPE_CALIBRATION);
		}

        /// <summary>
        /// Prepares the APU for scanning a certain way, then starts the scan
        /// and provides status updates.
        /// </summary>
        /// <param name="scanType">The type of scan to run</param>
        private void StartScan(TE_ScanType scanType)
	    {
	        // Read stays off until SCAN_Final enables the commands again.
	        APUReadButton.Enabled = false;

	        DisableCommands();
	        // The trace and axes are reset to lead through lead + backbone before the first bytes
	        // arrive.
	        ClearGraph();
	        ResetGraphZoom();
	        verticalMarker1.Hide();

	        switch (scanType)
	        {
	            case TE_ScanType.SCANTYPE_CALIBRATION:
	                LogTrail("Configuration Scan Starts (centerpoints will be reconfigured)");
	                ProgressStart("Configuration scan in progress...");
	                COM_ConfigScreen.oAPU.CMD_TxSimple("CONFIG");
	                break;
	            case TE_ScanType.SCANTYPE_SCAN_ONCE:
	                LogTrail("Scan Starts (no changes)");
	                ProgressStart("Scan in progress...");
                    COM_ConfigScreen.oAPU.CMD_TxSimple("SCAN");
	                break;
	            case TE_ScanType.SCANTYPE_SCAN_REPEAT:
	                LogTrail("Scan Starts (no changes)");
	                ProgressStart("Scan in progress...");
                    COM_ConfigScreen.oAPU.CMD_TxSimple("SCAN=1");
	                break;
	        }

	        lblProgressStatus.Refresh();

            // ScanType is set before scanStart, which the data thread polls, so a running scan
            // always sees its own type.
            ScanType = scanType;
	        scanStart = true;
	    }

        public void ScanButton_Click(object sender, EventArgs e)
        {
            StartScan(TE_ScanType.SCANTYPE_SCAN_ONCE);
        }

		// toggle between continuous scan and one-time scan
		// NOTE controls are locked while this is occurring.
        public void ContinuousScanButton_Click(object sender, EventArgs e)
        {
            // A second press during a continuous scan only requests a stop. ReadSweepData ends
            // after the current sweep, and SCAN_Final restores the button.
            if ((scanStart == true) && (SCAN_Cont == true))
		    {
                btnScanCont.Enabled = false;
		        btnScanCont.Text = "Stopping...";
                btnScanCont.BackColor = Color.Empty;
		        SCAN_StopReq = true;
		        return;
		    }

	        SCAN_StopReq = false;
            btnScanCont.Text = "Stop Scan";
            btnScanCont.BackColor = Color.Red;
	        // SCAN_Cont is set before StartScan so that DisableCommands leaves this button enabled
	        // as the stop control.
	        SCAN_Cont = true;
	        StartScan(TE_ScanType.SCANTYPE_SCAN_REPEAT);
	    }

        private void InsertButton_Click(object sender, EventArgs e)
        {
            double index = verticalMarker1.IndexValue;

			int finger;
			string msg;
			finger = CheckDuplicate(index);
			// Check Duplicate center point
			if (finger >= 0)
			{
				// A point within NodeSpacing × 0.5 m of the new position is replaced only if the
				// user agrees.
				msg = string.Format("The selected position is within {0:F01} meter of the nearest center point.\r\nDo you want to replace it with the newly selected position?", MetersPerPoint * NodeSpacing);
				LogTrail(msg);
				if (MessageBox.Show(msg, "Center point conflict", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.No)
				{
					return;
				}

                CenterPointDisplay.RemoveCenterPoint(finger);
			}

			InsertPeak(index);
            int i = (int)index;
            // Only the whole meters are logged.
            LogTrail("A centerpoint is added at " + i.ToString());
        }

        /// <summary>
        /// Determines if the given position conflicts with an already existing centerpoint.
        /// </summary>
        /// <param name="index">The position to check</param>
        /// <returns>The index of the centerpoint in conflict, or -1 if no conflict exists</returns>
		private int CheckDuplicate(double index)
		{
		    // Returns the first point whose window of ±NodeSpacing × 0.5 m, edges included,
		    // contains index. NodeSpacing 20 gives ±10 m, so a point at 300 m covers 290 to 310 m.
		    for (int i = 0; i < CenterPointDisplay.Count; ++i)
			{
                double cp = CenterPointDisplay.GetCenterPoint(i);
				double leftmargin = cp - MetersPerPoint * NodeSpacing;
				double rightmargin = cp + MetersPerPoint * NodeSpacing;

				if (index >= leftmargin && index <= rightmargin)
				{
					return i;
				}
			}

            return -1;
		}	

        /// <summary>
        /// This function inserts a single peak to the CenterPointDisplay.
        /// </summary>
        /// <param name="index">The position to insert the peak at</param>
		private void InsertPeak(double index)
		{
		    // Snaps to the nearest half meter: 300.2 gives 300, 300.6 gives 300.5 and 300.8 gives
		    // 301.
		    double decimalpart = index - (int) index;

			double peak;
			if (decimalpart < .25)
				peak = 0 + (int) index;
			else if (decimalpart >= .75)
				peak = 1.0 + (int) index;
			else 
				peak = .5 + (int) index;

            int i = 0;
            // Inserts before the first larger point, so an ascending list stays ascending; a point
            // beyond all others goes last.
            for (; i < CenterPointDisplay.Count; ++i)
            {
                if (peak < CenterPointDisplay.GetCenterPoint(i))
                {
                    break;
                }
            }

		    CenterPointDisplay.InsertCenterPoint(i, peak);
            CenterPointDisplay.SelectCenterPoint(i);
			
			UpdateChangeIndicator();
            RemoveButton.Enabled = CenterPointDisplay.Count >= 3;
        }

        private void RemoveButton_Click(object sender, EventArgs e)
        {
            // Deleting the noise floor needs an extra confirmation.
            if (CenterPointDisplay.IsNoiseFloorSelected)
            {
                DialogResult result = MessageBox.Show(
                    "The point you are about to delete is the noise floor \r\nand is necessary for the system to operate properly.\r\n\r\nAre you sure you want to delete this point?",
                    "Warning",
                    MessageBoxButtons.OKCancel,
                    MessageBoxIcon.Warning);
                if (result != DialogResult.OK)
                {
                    return;
                }
            }

			int i;
			double point;
			i = CenterPointDisplay.SelectedIndex;
            // Without a valid selection there is nothing to remove.
            if ((i < 0) || (i >= CenterPointDisplay.Count))
            {
                return;
            }

            point = CenterPointDisplay.GetCenterPoint(i);
            CenterPointDisplay.RemoveCenterPoint(i);

            RemoveButton.Enabled = CenterPointDisplay.Count >= 3;
            LogTrail(string.Format("Center point at {0} is removed", point));
			UpdateChangeIndicator();
        }

#endregion

        /// <summary>
        /// Reads the current laser current into Laser_I and frmA. On error it shows and logs the
        /// failure and keeps the old values.
        /// </summary>
        public void ReadLaserCurrentFromAPU()
        {
            try
            {
                Laser_I = (int)GetLaserCurrent();
                LogTrail("Retrieve Laser Current [" + Laser_I + "]");
                frmA.Laser_I = Laser_I;
            }
            catch (Exception e)
            {
                MessageBox.Show(
                    "Errors occurred while retrieving data from the APU:\r\n\r\n" + e.Message,
                    "Communications error",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
                LogTrail("Communication errors occurred...aborted");
            }
        }

		/// <summary>
		/// Reads into the cached fields only the values whose changed flag is set, clearing each
		/// flag after its read, then always reads the center points, zone map and laser current. An
		/// exception stops the remaining reads, leaves their flags set for the next call and is
		/// shown in a message. The method returns true in every case; bflag only controls the
		/// progress text.
		/// </summary>
		public bool RetrieveConfig(bool bflag)
		{
			if (bflag == true)
			{
				ProgressStart("Please wait while data is being read from the APU...");
			}

			try
			{
				// The values now come from the APU, not from a file.
				FILE_Loaded = false;

                if (bDefLaserIChanged)
                {
                    DefLaserI = GetDefLaserI();
                    LogTrail("Retrieve Default Laser Current [" + DefLaserI + "]");
                    bDefLaserIChanged = false;
                }

				if (bNodeSpacingChanged)
				{
					NodeSpacing = GetNodeSpacing();
					LogTrail("Retrieve Node Spacing [" + NodeSpacing + "]");
					bNodeSpacingChanged = false;
				}

				if (bCableLengthChanged)
				{
					CableLength = GetCableLength(); 
					LogTrail("Retrieve Cable Length [" + CableLength + "]");
					bCableLengthChanged = false;
				}

				if (bLeadLengthChanged)
				{
					// The new lead region is blanked in the live row, from index 0 to LeadLength ×
					// 2; a 100 m lead clears indices 0 to 199.
					LeadLength = GetLeadLength();
					
					LogTrail("Retrieve Lead Length [" + LeadLength + "]");
					bLeadLengthChanged = false;

					// Clear data in insensitive lead-length
                    for (int i=0; i<(LeadLength*2); i++)
					{
						GraphData[0,i] = 0;
					}
				}

				// The APU returns positions in points after the lead; GetPeaks also logs them in
				// meters.
				NumCenterPoint = GetPeaks(ref RawPeaks);
				string PeaksStr = "";
				if ((ScanType == TE_ScanType.SCANTYPE_CALIBRATION) && (NumCenterPoint > 0))
				{
					// After a calibration, exactly the three points 100, 200 and 330 mark a failed
					// scan. SCAN_Final then shows the no-peaks message, and the forced point write
					// is cancelled.
					if ((NumCenterPoint == 3) && (RawPeaks[0] == 100) && (RawPeaks[1] == 200) && (RawPeaks[2] == 330))
					{
						SCAN_Failed = true;
						bCalibrationRun = false;
					}
					else
					{
						SCAN_Failed = false;
					}
				}

				for (int i=0; i<NumCenterPoint; ++i)
				{
					Peaks[i] = RawPeaks[i];
					PeaksStr = PeaksStr + Peaks[i];
					if (i + 1 < NumCenterPoint)
					{
						PeaksStr += ", ";
					}
				}
				LogTrail("Retrieve Center Points [" + PeaksStr + "] [points]");

			    // Without reordering support each point's zone is its index, so
			    // HasZoneOrderChanged sees a change only when the grid differs from that order.
			    if (COM_ConfigScreen.oAPU.APU_Info.ZoneReorderingSupport)
			    {
                    GetCPNmap(ZoneMapping_InAPU);
                    PeaksStr = string.Empty;
                    for (int i = 0; i < NumCenterPoint; ++i)
                    {
                        PeaksStr = PeaksStr + ZoneMapping_InAPU[i];
                        if (i + 1 < NumCenterPoint)
                        {
                            PeaksStr += ", ";
                        }
                    }
                    LogTrail("Retrieve Zone Mapping [" + PeaksStr + "]");
			    }
			    else
			    {
			        // No re-mapping support, so set it to sequential mapping.
			        for (int i = 0; i < NumCenterPoint; ++i)
			        {
			            ZoneMapping_InAPU[i] = i;
			        }
			    }

				if (bFaultThresholdChanged)
				{
					// The raw APU value is logged, then scaled and rounded: raw 16384 gives 50.0,
					// and raw 1000 gives 3.0517578125, stored as 3.1.
					FaultThreshold = (decimal)GetAPUFaultThreshold();
					LogTrail(string.Format("Retrieve Fault Threshold [{0}]", (int)FaultThreshold));
					FaultThreshold = (decimal)((double)FaultThreshold * YSCALE);
					FaultThreshold = Math.Round(FaultThreshold, 1);
					bFaultThresholdChanged = false;
				}
				// Copied every time, so a threshold edited in frmA is reset to the cached APU
				// value even when it was not re-read.
				frmA.FaultThresholdValue = FaultThreshold;

				ReadLaserCurrentFromAPU();
			}
			catch (Exception e)
			{
				MessageBox.Show(
                    "Errors occurred while retrieving data from the APU:\r\n\r\n" + e.Message,
                    "Communications error",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
				LogTrail("Communication errors occurred...aborted");
			}

			return true;
		}

		private int GetAPUFaultThreshold()
		{
			return COM_ConfigScreen.oAPU.GetAPUFaultThreshold();
		}

		private int GetDefLaserI()
		{
			return COM_ConfigScreen.oAPU.GetDefLaser();
		}

		private double GetLaserCurrent()
		{
			return COM_ConfigScreen.oAPU.GetLaserCurrent();
		}

		// Return the lead_length in meters of the 500 series units
		private int GetLeadLength()
		{
			return COM_ConfigScreen.oAPU.GetAPULeadLength();
		}
		
		// Set the lead_length length in meters of the 500 series units
		private void PutLeadLength(int length)
		{
			COM_ConfigScreen.oAPU.PutAPULeadLength(length);
		}

		// Return the cable length in meters of the 500 series units
		private int GetCableLength()
		{
			int Val = 0;

			Val = COM_ConfigScreen.oAPU.GetAPUCableLength();
			return Val;
		}

		// Set the cable length in meters of the 500 series units
		private void PutCableLength(int length)
		{
			COM_ConfigScreen.oAPU.PutAPUCableLength(length);
		}
		
		// Read center point (peak) positions from the CP command
		private int GetPeaks(ref int[] peaks)
		{
			// Fills peaks from the APU and returns the count. The log shows each value as points ×
			// 0.5, truncated, in meters from the end of the lead.
			int Val = 0;

			Val = COM_ConfigScreen.oAPU.GetAPUPeaks(ref peaks);
			int bufsize;
			string msg = "Center points read from APU at: [";
			for (int i = 0; i < Val; ++i)
			{
				bufsize = (int)(peaks[i] * MetersPerPoint);
				msg += bufsize.ToString();
				if (i < Val - 1)
				{
					msg += ", ";
				}
			}
			this.LogTrail(msg + "] [meter]");
			return Val;
		}

		private void PutPeaks(int numbPeaks, int[] peaks)
		{
			COM_ConfigScreen.oAPU.PutAPUPeaks(numbPeaks, peaks);
		}

        private int GetCPNmap(int[] re_mapped_cpns)
		{
			int Val = 0;
            Val = COM_ConfigScreen.oAPU.GetCPNmap(re_mapped_cpns);
			string msg = "Zone mapping read from APU at: [";

            for (int i = 0; i < Val; ++i)
			{
                msg += re_mapped_cpns[i].ToString();
				if (i < Val - 1)
				{
					msg += ", ";
				}
			}
			this.LogTrail(msg + "]");
			return Val;
		}

        private void PutCPNmap(int[] re_mapped_cpns)
        {
            COM_ConfigScreen.oAPU.PutCPNmap(re_mapped_cpns);
        }

		// Return the number of pixels that will be a node spacing -1 if there is an error
		private int GetNodeSpacing()
		{
			return COM_ConfigScreen.oAPU.GetAPUNodeSpacing();
		}

		// Set the fault threshold value
		private void PutFaultThreshold(int fault)
		{
			COM_ConfigScreen.oAPU.PutAPUFaultThreshold(fault);
		}

		private void PutDefLaser(int percent)
		{
			COM_ConfigScreen.oAPU.PutDefLaser(percent);
		}

		private DateTime GetAPUDateTime()
		{
			return COM_ConfigScreen.oAPU.GetAPUDateTime();
		}

		private void PutAPUDateTime(DateTime dateTime)
		{
		    COM_ConfigScreen.oAPU.PutAPUDateTime(dateTime);
		}
		
		/// <summary>
		/// Shows the message on the form label and the status bar; ProgressStop blanks both.
		/// </summary>
		public void ProgressStart(string message)
		{
			lblProgressStatus.Text = message;	
			sbpStatus.Text = message;
		}

		public void ProgressStop()
		{
			lblProgressStatus.Text = "";
			sbpStatus.Text = "";
		}

#region Form events

	    private void ZoneGridSelectionChanged(object sender, EventArgs e)
            {
                VerticalMarkerReset(-1);
            }

		/// <summary>
		/// Shows the unit's model, serial number, manufacturing date and DSPVersion in a modeless
		/// box.
		/// </summary>
		private void menuAboutAbout_Click(object sender, EventArgs e)
		{
			AboutBox dlg = new AboutBox(COM_ConfigScreen.oAPU.APU_Info.Model, COM_ConfigScreen.oAPU.APU_Info.SerialNumber, "",
							 COM_ConfigScreen.oAPU.APU_Info.ManufDate, COM_ConfigScreen.oAPU.APU_Info.DSPVersion.ToString());
            dlg.Show();
            dlg.Refresh();
		}

		/*******************************************************
		*
		*	Name: AdjustXAxis
		*
		*	Function Description: This function adjusts the XAxis
		*	minimum to the Lead Length
		*
		********************************************************/
		private void AdjustXAxis()
		{
			if (LeadLength > 0)
			{
				Graph.XAxis.MinValue = LeadLength;
			}
		}

		/// <summary>
		/// This function handles the command to read the center point
		/// and the physical length of the fiber from the 500 series device.
		/// </summary>
		private void APUReadButton_Click(object sender, EventArgs e)
		{
			// Drops any forced center-point write left pending by a calibration, so a read
			// discards it.
			bCalibrationRun = false;
			APURead();
		}

		/// <summary>
		/// Ensures that all settings submitted to the APU are okay.
		/// </summary>
		/// <returns>True iff there are no issues and it is okay to write to the APU.</returns>
		private bool IsOkayToWrite()
		{
			// Duplicate zone numbers block the write; reflections too close together only ask for
			// confirmation.
			if (CenterPointDisplay.HasZoneMapConflicts)
			{
				MessageBox.Show(
					"There are one or more duplicate zone numbers.\r\nPlease select a unique number for each zone\r\n\r\nThe settings were not written to the APU.",
					"Cannot write invalid settings",
					MessageBoxButtons.OK,
					MessageBoxIcon.Error);
				return false;
			}

			if (CenterPointDisplay.HasInvalidZoneSpacing)
			{
				var msg =
					"There is a problem with your cable.\r\n"
					+ "Two reflections are within 10m of each other.\r\n"
					+ "This can result in these zones not functioning properly.\r\n"
					+ "Are you sure you want to write this configuration?";
				const string title = "Cable Problem";

				var result = MessageBox.Show(msg, title, MessageBoxButtons.OKCancel);
				return result == DialogResult.OK;
			}

			return true;
		}

		/// <summary>
		/// This function writes the values from the upper main form
		/// settings to the 500 series device
		/// </summary>
		private void APUWriteButton_Click(object sender, EventArgs e)
		{
			if (!IsOkayToWrite())
			{
				return;
			}

			APUWrite(true);
			FILE_Loaded = false;
		}

		/// <summary>
		/// Opens the help file with the keyword and navigator stored for src in the caller's
		/// provider, but always at helpProvider1's file path, with the hidden form as parent.
		/// </summary>
		private void Wrapper_ShowHelp(Control src, HelpProvider help_info_src)
		{
			if (help_info_src.GetShowHelp(src))
			{
				Help.ShowHelp(O_frmHelpDummy, helpProvider1.HelpNamespace, help_info_src.GetHelpNavigator(src),
							  help_info_src.GetHelpKeyword(src));
				return;
			}
		}

		/// <summary>
		/// SourceControl is the control the context menu was opened on, so the help shown belongs
		/// to the right-clicked area.
		/// </summary>
		private void menuHelp_Click(object sender, EventArgs e)
		{
			// Check for help connected to the ContextMenu
			if (helpProvider1.GetShowHelp(contextMenuHelp.SourceControl))
			{
				Help.ShowHelp(O_frmHelpDummy,
					helpProvider1.HelpNamespace,
                    helpProvider1.GetHelpNavigator(contextMenuHelp.SourceControl),
                    helpProvider1.GetHelpKeyword(contextMenuHelp.SourceControl));
				return;
			}
		}

		/// <summary>
		/// True when exit was already agreed, when calibration points were written, or when no APU
		/// is connected; the last two cases also record the agreement in bExit.
		/// </summary>
		private bool OKtoExit()
		{
			bool bVal = false;
			
			bVal = bExit;

            // If calibration is done or the device is not connected then skip this check
            if (bCalibrationDone || (COM_ConfigScreen.IsConnected == false))
			{
				bVal = true;
				bExit = true;
			}

			return bVal;
		}

		/// <summary>
		/// With a connection, unwritten changes from the last change check trigger a question
		/// first. An uncalibrated session then asks once more, and a yes is remembered in bExit.
		/// </summary>
		private bool CheckOKtoExit()
		{
			bool bVal = false;

			// check to see if physical parameters have changed
			if (COM_ConfigScreen.IsConnected == true)
			{
				if (S_ParamChanges.AnyChanges())
				{
					if (MessageBox.Show(
							"Not all parameters were written to the APU.  Do you really want to exit?",
							"Warning",
							MessageBoxButtons.YesNo,
							MessageBoxIcon.Warning)
						== DialogResult.No)
					{
						return bVal;
					}
				}
			}

			if (OKtoExit() == true)
			{
				bVal = true;
			}
			else if (bExit == false)
			{
				// Calibration not done
				DialogResult result = MessageBox.Show(
					"Calibration has not been completed.  Do you still want to exit?",
					"Calibration not Complete",
					MessageBoxButtons.YesNo,
					MessageBoxIcon.Question);
				if (result == DialogResult.Yes)
				{
					bVal = true;
					bExit = true;
				}
			}

			return bVal;
		}

		/// <summary>
		/// Clamps the value into the control's range and rebuilds the change list. Both
		/// NumericUpDown controls use it for ValueChanged and Validating.
		/// </summary>
		public void OnAnyNumericUpDownValueChanged(object sender, EventArgs e)
		{
		    var numUpDown = sender as NumericUpDown;
		    if (numUpDown == null)
		    {
                // An unexpected type was given
		        return;
		    }

		    if (numUpDown.Value > numUpDown.Maximum)
			{
			    numUpDown.Value = numUpDown.Maximum;
			}

			if(numUpDown.Value < numUpDown.Minimum)
			{
			    numUpDown.Value = numUpDown.Minimum;
			}

			UpdateChangeIndicator();			
		}

		public void OnAnyNumericUpDownValidating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Validating reuses the same clamp with no event arguments.
			OnAnyNumericUpDownValueChanged(sender, null);
		}

        /// <summary>
        /// Brings an open advanced form to the front. Otherwise it asks for confirmation and reads
        /// the laser current, so the form opens with the unit's value.
        /// </summary>
        private void mnuAPUAdvanced_Click(object sender, EventArgs e)
        {
            if (frmA.Visible)
            {
                frmA.Focus();
                return;
            }
            DialogResult result;
            result = MessageBox.Show(
                "You are about to access the advanced parameter section.\r\nAny changes made here will severly impact the system.\r\n\r\nAre you sure you want to continue?",
                "Confirm",
                MessageBoxButtons.OKCancel,
                MessageBoxIcon.Warning);
            if (result == DialogResult.Cancel)
            {
                return;
            }
            
            ReadLaserCurrentFromAPU();
            frmA.Show();
        }

        private void APUReadButton_Click_1(object sender, EventArgs e)
        {
            bCalibrationRun = false;
            APURead();
        }

        /// <summary>
        /// This function enables the commands according to the mode
        /// </summary>
        private void EnableCommands()
        {
            // File-only mode keeps every APU-bound control off; connected mode turns them on and
            // passes the APU info to frmA. The common controls below are enabled in both modes.
            switch (UI_Mode)
            {
                case TE_UI_Mode.FILE_ONLY:
                    frmA.SetFileOnlyMode();
                    LeadLenNumUpDown.Enabled = false;
                    CableLenNumUpDown.Enabled = false;
                    CalibrateButton.Enabled = false;
                    btnScanSingle.Enabled = false;
                    APUReadButton.Enabled = false;
                    APUWriteButton.Enabled = false;
                    btnScanCont.Enabled = false;
                    setAPUTimeToolStripMenuItem.Enabled = false;
                    break;
                case TE_UI_Mode.ALL_FUNCTIONS:
                    frmA.SetApuMode(COM_ConfigScreen.oAPU.APU_Info);
                    LeadLenNumUpDown.Enabled = true;
                    CableLenNumUpDown.Enabled = true;
                    CalibrateButton.Enabled = true;
                    btnScanSingle.Enabled = true;
                    APUReadButton.Enabled = true;
                    APUWriteButton.Enabled = true;
                    btnScanCont.Enabled = true;
                    setAPUTimeToolStripMenuItem.Enabled = true;
                    break;
            }

            frmA.Enabled = true;
            panel1.Enabled = true;
            panel2.Enabled = true;
            zoneGrid.Enabled = true;
            FileMenu.Enabled = true;
            GraphMenu.Enabled = true;
            APUMenu.Enabled = true;
            APUFunctions(true);
            m_ResetZoneOrderButton.Enabled = true;
            advancedToolStripMenuItem.Enabled = true;
        }

        /// <summary>
        /// This function disables all commands
        /// </summary>
        private void DisableCommands()
        {
            frmA.Enabled = false;
            connectToolStripMenuItem.Enabled = false;
            GraphMenu.Enabled = false;
            FileMenu.Enabled = false;
            APUMenu.Enabled = false;
            // Kept usable during a continuous scan so that it can stop the scan.
            btnScanCont.Enabled = SCAN_Cont;
			panel1.Enabled = false;
			panel2.Enabled = false;
			zoneGrid.Enabled = false;
			APUReadButton.Enabled = false;
			APUWriteButton.Enabled = false;
			CalibrateButton.Enabled = false;
			btnScanSingle.Enabled = false;
			m_ResetZoneOrderButton.Enabled = false;

            // This is here for when the connection is dropped
            Application.DoEvents();
        }

        /// <summary>
        /// Records the mode before applying it, because EnableCommands reads UI_Mode.
        /// </summary>
        private void UI_SetEnabled(TE_UI_Mode mode)
        {
            UI_Mode = mode;
            EnableCommands();
        }

        /// <summary>
        /// This function handles the connection menu
        /// </summary>
        private void nmiConnect_Click(object sender, EventArgs e)
        {
            // bAppInitialized is false while the dialog is open, so closing the form then skips
            // the exit checks. Cancel exits the program.
            bAppInitialized = false;
            COM_ConfigScreen.ShowDialog();

            if (COM_ConfigScreen.DialogResult == DialogResult.OK)
            {
                bAppInitialized = true;
                if (COM_ConfigScreen.IsConnected == true)
                {
                    UI_SetEnabled(TE_UI_Mode.ALL_FUNCTIONS);

                    LogTrail("Connected to " + COM_ConfigScreen.oAPU.APU_Info.ToString());
                    
                    TrailBox.Items.Clear();
                    LogTrail("Reinitializing application data...");
                    // Re-reads every setting from the newly connected unit.
                    ReInit();
                    MaybeEnableZoneReordering();
                }
                else
                {
                    // Without a connection only file editing remains; the graph is reset to 0 to
                    // 19500 m and cleared.
                    UI_SetEnabled(TE_UI_Mode.FILE_ONLY);

                    // Set UI and scale to worst case
                    sbpConnection.Text = "File-Only mode";
                    LogTrail("Not connected: file only mode");
                    GraphReset(0);
                    ClearGraph();
                    verticalMarker1.Hide();
                    MaybeEnableZoneReordering();
                }
            }
            else
            {
                Application.Exit();
            }
        }

        /// <summary>
        /// This function initializes the application by connecting to the 500 series device
        /// </summary>
        private void tmrStartup_Tick(object sender, EventArgs e)
        {
            // One-shot startup: re-enables the form disabled in Shown, disposes the timer and
            // opens the connection dialog. On OK it starts the data thread, which no other handler
            // starts, and reads the unit if connected; otherwise it enters file-only mode. Cancel
            // exits.
            tmrStartup.Enabled = false;
            this.Enabled = true;
            // Get rid of tmrStartup
            tmrStartup.Dispose();

            COM_ConfigScreen.ShowDialog();

            if (COM_ConfigScreen.DialogResult == DialogResult.OK)
            {
                TrailBox.Items.Clear();
                StartThreads();
                bAppInitialized = true;

                LogTrail("Initialize default settings ...");

                if (COM_ConfigScreen.IsConnected == true)
                {
                    UI_SetEnabled(TE_UI_Mode.ALL_FUNCTIONS);

					LogTrail("Connected to " + COM_ConfigScreen.oAPU.APU_Info.ToString());

					ReInit();
                }
                else
                {
                    UI_SetEnabled(TE_UI_Mode.FILE_ONLY);

                    // Set UI and scale to worst case
                    sbpConnection.Text = "File-Only mode";
                    LogTrail("Not connected: file only mode");
                    GraphReset(0);
                    ClearGraph();
                    verticalMarker1.Hide();
                }

            }
            else
            {
                Application.Exit();
            }
        }

        private void MaybeEnableZoneReordering()
        {
			// Zone reordering needs the property set, a connection and support in the unit; the
			// grid and the reset button follow the result.
			bool enabled = AllowZoneReordering
					  && COM_ConfigScreen.IsConnected
                      && COM_ConfigScreen.oAPU.APU_Info.ZoneReorderingSupport;

            CenterPointDisplay.ZoneReorderingEnabled = enabled;
            m_ResetZoneOrderButton.Visible = enabled;
	    }

		/// <summary>
		/// Resets the graph and calibration state and re-reads the unit. APP_Initialized is set
		/// only after APURead, so the change indicator stays inactive during the first read.
		/// </summary>
		private void ReInit()
		{
			sbpConnection.Text = "Connected to: " + COM_ConfigScreen.oAPU.APU_Info;
			grpDistanceUnits.Visible = false;
			bCalibrationRun = false;
			GraphReset(0);
			ClearGraph();
			APURead();
			verticalMarker1.Hide();
			btnScanSingle.Enabled = true;
			APUReadButton.Enabled = true;
			APP_Initialized = true;
		}

		private bool HavePeaksChanged()
		{
			// Converts each grid position back to points with the same truncation
			// WriteCenterpointsToAPU uses, so points that were written compare equal: 350.5 m with
			// a 100 m lead gives 501.
			if (CenterPointDisplay.Count != NumCenterPoint)
			{
				return true;
			}

            for (int i = 0; i < CenterPointDisplay.Count; ++i)
            {
                int current = (int)((Convert.ToDouble(CenterPointDisplay.GetCenterPoint(i)) - LeadLength) * PointsPerMeter);
                if (current != Peaks[i])
                {
                    return true;
                }
            }

            return false;
		}

		private bool HasZoneOrderChanged()
		{
			// A different number of points always counts as a change.
			if (CenterPointDisplay.Count != NumCenterPoint)
			{
				return true;
			}

			// Zone 0 (reference) and the last zone (noise floor) cannot change
			for (var i = 1; i < CenterPointDisplay.Count - 1; ++i)
			{
				if (CenterPointDisplay.GetZone(i) != ZoneMapping_InAPU[i])
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Sets each change flag as a side effect and builds the tooltip text with old and new
		/// values. Each control or grid value is compared with the value last read from the APU.
		/// NodeSpacing is not recomputed here, and neither is the zone-order flag without
		/// reordering support.
		/// </summary>
		private string CHANGE_AssembleMsg()
		{
			string CHANGE_Msg = "Changes:";

			S_ParamChanges.CableLen = ((int)CableLenNumUpDown.Value != CableLength);
			if (S_ParamChanges.CableLen == true)
			{
				CHANGE_Msg = CHANGE_Msg + "\r\n- " + "Backbone length: " + CableLength + " to " +
							 CableLenNumUpDown.Value;
			}

			S_ParamChanges.LeadLen = ((int)LeadLenNumUpDown.Value != LeadLength);
			if (S_ParamChanges.LeadLen == true)
			{
				CHANGE_Msg = CHANGE_Msg + "\r\n- " + "Lead length: " + LeadLength + " to " +
							 LeadLenNumUpDown.Value;
			}
	
			S_ParamChanges.FaultThreshold = (FaultThreshold != frmA.FaultThresholdValue);
			if (S_ParamChanges.FaultThreshold == true)
			{
				CHANGE_Msg += string.Format("\r\n- Fault threshold: {0:F1} to {1:F1}",
											FaultThreshold, frmA.FaultThresholdValue);
			}

			S_ParamChanges.DefLaserI = DefLaserI != frmA.DefLaserI;
			if (S_ParamChanges.DefLaserI == true)
			{
				CHANGE_Msg = CHANGE_Msg + "\r\n- " + "Default Laser Current: " + DefLaserI + " to " +
							 frmA.DefLaserI;
			}

			// After a calibration this flag is forced on even when the points are equal.
			S_ParamChanges.CenterPoints = HavePeaksChanged() || bCalibrationRun;
			if (S_ParamChanges.CenterPoints)
			{
				CHANGE_Msg = CHANGE_Msg + "\r\n- " + "CenterPoints: ";
				if (bCalibrationRun)
				{
					CHANGE_Msg = CHANGE_Msg + "forced to write after configuration";
				}
				else
				{
					CHANGE_Msg = CHANGE_Msg + "[";
					for (var i = 0; i < NumCenterPoint; ++i)
					{
						CHANGE_Msg += Convert.ToString((int)(Peaks[i] * MetersPerPoint), 10);
						CHANGE_Msg += i + 1 < NumCenterPoint ? ", " : "] to [";
					}
					for (var i = 0; i < CenterPointDisplay.Count; ++i)
					{
						CHANGE_Msg += CenterPointDisplay.GetCenterPoint(i).ToString();
						CHANGE_Msg += i + 1 < CenterPointDisplay.Count ? ", " : "]";
					}
				}
			}

			if (COM_ConfigScreen.oAPU.APU_Info.ZoneReorderingSupport)
			{
			    S_ParamChanges.ZoneOrder = HasZoneOrderChanged();
			    if (S_ParamChanges.ZoneOrder == true)
			    {
			        CHANGE_Msg += "\r\n- " + "Zone Map: [";
			        for (var i = 0; i < NumCenterPoint; ++i)
			        {
			            CHANGE_Msg += ZoneMapping_InAPU[i].ToString();
			            CHANGE_Msg += i + 1 < NumCenterPoint ? ", " : "] to [";
			        }
			        for (var i = 0; i < CenterPointDisplay.Count; ++i)
			        {
			            CHANGE_Msg += CenterPointDisplay.GetZone(i).ToString();
			            CHANGE_Msg += i + 1 < CenterPointDisplay.Count ? ", " : "]";
			        }
			    }
			}

			return (CHANGE_Msg);
		}


		/// <summary>
		/// Toggles between gold and the parent's colour on each 500 ms tick.
		/// </summary>
		private void TMR_Write_Tick(object sender, System.EventArgs e)
		{
            APUWriteButton.BackColor = APUWriteButton.BackColor == Color.Gold
                                       ? APUWriteButton.Parent.BackColor
                                       : Color.Gold;
		}

		/// <summary>
		/// Does nothing before ReInit has finished. Otherwise it recomputes the change flags,
		/// blinks the Write button while changes exist in connected mode, and puts the change list
		/// or "No changes" in the button's tooltip.
		/// </summary>
		private void UpdateChangeIndicator()
		{
			string sz_Msg;

			if (APP_Initialized == false)
			{
				return;
			}

			sz_Msg = CHANGE_AssembleMsg();

			if (S_ParamChanges.AnyChanges())
			{
				if (UI_Mode != TE_UI_Mode.FILE_ONLY)
				{
					// change color of APU write button
					TMR_Write.Enabled = true;
				}
			}
            else
            {
				TMR_Write.Enabled = false;
                sz_Msg = "No changes";
                APUWriteButton.BackColor = APUWriteButton.Parent.BackColor;
			}

			// Turn off Node Spacing changes
			S_ParamChanges.NodeSpacing = false;

			// display change to user
			TMP_ToolTip.SetToolTip(APUWriteButton, sz_Msg);
		}

        /// <summary>
        /// Shows the full y range and the backbone, from the end of the lead to lead + backbone
        /// meters.
        /// </summary>
        private void ResetGraphZoom()
        {
			Graph.YLeftAxis.MinValue = 0;
            Graph.YLeftAxis.MaxValue = GRAPH_YaxisMax;
            Graph.XAxis.MinValue = LeadLength;
            Graph.XAxis.MaxValue = LeadLength + CableLength;
            Graph.Operate();
        }

		private void btnZoomNormal_Click(object sender, EventArgs e)
		{
			ResetGraphZoom();
		}

        /// <summary>
        /// Triples the visible span around its centre, clamped to the limits. For example, 100 to
        /// 200 becomes 0 to 300 before clamping.
        /// </summary>
        private void ZoomOutGraphAxis(Dratalin.GI.Axis axis, double absoluteMin, double absoluteMax)
        {
			double current_max = axis.MaxValue;
			double current_min = axis.MinValue;
			double current_range = (current_max - current_min) * 2;

            double new_min = current_min - current_range / 2;
            double new_max = current_max + current_range / 2;

			if (new_min < absoluteMin)
			{
				new_min = absoluteMin;
			}

			if (new_max > absoluteMax)
            {
				new_max = absoluteMax;
			}

		    axis.MinValue = new_min;
		    axis.MaxValue = new_max;
		}

        private void btnZoomOut_Click(object sender, EventArgs e)
        {
            ZoomOutGraphAxis(Graph.YLeftAxis, 0, GRAPH_YaxisMax);
            // The x axis can zoom out to 19000 m, and the y axis to the full 0-100 range.
            ZoomOutGraphAxis(Graph.XAxis, 0, 19000);
            Graph.Operate();
        }

		private void btnExpand_Click(object sender, EventArgs e)
		{
            IsActionLogVisibile = !IsActionLogVisibile;
		}

		private void mniHelp_Click(object sender, EventArgs e)
		{
			Help.ShowHelp(O_frmHelpDummy, helpProvider1.HelpNamespace);
		}

		/*
		 * Graph EVENTS
		 */

        private void Graph_MouseMove(object sender, MouseEventArgs e)
        {
            UpdatePosition(e.X, e.Y);
        }

        /// <summary>
        /// Converts mouse pixels to axis values for the labels. For x, Multi is plot pixels per
        /// meter: a 600 px plot showing 0 to 3000 m gives 0.2, so 150 px into the plot reads 750 m.
        /// Positions left of the plot read the axis minimum.
        /// </summary>
        private void UpdatePosition(int x, int y)
        {
            double Range, P1, P2, Multi, Pixel;

            Range = Graph.XAxis.MaxValue - Graph.XAxis.MinValue;
            P1 = Graph.Left + Graph.PlotRectangle.Left;
            P2 = Graph.Left + Graph.PlotRectangle.Left + Graph.PlotRectangle.Width;

            // X axis calculation
            Multi = (P2 - P1) / Range;
            Pixel = (x - Graph.PlotRectangle.Left) / Multi;
            if (Pixel < 0)
			{
				Pixel = 0;
			}

            Pixel = Pixel + Graph.XAxis.MinValue;
            lblX.Text = string.Format("{0:0.0}", Pixel);

            // Repeat for y
            Range = Graph.YLeftAxis.MaxValue - Graph.YLeftAxis.MinValue;
            // For y only the plot height matters, since P2 - P1 equals it. The pixel distance
            // above the plot bottom, divided by pixels per unit, gives the value, and points below
            // the bottom read the minimum. A 200 px plot for 0 to 100 reads 50 at 100 px above the
            // bottom.
            P1 = Graph.Bottom + Graph.PlotRectangle.Bottom;
            P2 = Graph.Bottom + Graph.PlotRectangle.Bottom + Graph.PlotRectangle.Height;

            Multi = (P2 - P1) / Range;
            Pixel = y - Graph.PlotRectangle.Bottom;
            if (Pixel > 0)
			{
				Pixel = 0;
			}

            Pixel = (Math.Abs(Pixel)) / Multi;
            Pixel = Pixel + Graph.YLeftAxis.MinValue;
            lblY.Text = string.Format("{0:0}", Pixel);
        }

		private void Graph_MouseLeave(object sender, System.EventArgs e)
		{
            SetXYLabel(verticalMarker1.IndexValue);
		}

        /// <summary>
        /// Reads the live trace at meters × 2, so 250.5 m reads index 501. The position must stay
        /// within 0 to 19499.5 m to index the row.
        /// </summary>
        private void SetXYLabel(double x_meters)
        {
            var y = GraphData[0, (int)(x_meters * PointsPerMeter)];

            lblX.Text = string.Format("{0:0.0}", x_meters);
            lblY.Text = string.Format("{0:0}", y);
        }

        private void mniClearAll_Click(object sender, EventArgs e)
        {
            TrailBox.Items.Clear();
        }

        /// <summary>
        /// Adds seven blank lines so earlier entries scroll out of view without being removed.
        /// </summary>
        private void mniClearView_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < 7; i++)
            {
                TrailBox.Items.Add("");
            }
            TrailBox.SelectedIndex = TrailBox.Items.Count - 1;
        }

        /// <summary>
        /// Suggests a time-stamped name, asks before overwriting, and writes one line per log
        /// entry.
        /// </summary>
        private void mniSave_Click(object sender, EventArgs e)
        {
            string TrailFile = "TrailLog" + string.Format("{0:HH-mm-ss MM-dd-yy} ", DateTime.Now)
							   + ".txt";
            SFDlg.FileName = TrailFile;
            SFDlg.Filter = "Text file (*.txt)|*.txt|All files (*.*)|*.*";
            SFDlg.Title = "Save Trail log...";

            DialogResult result = SFDlg.ShowDialog();
            if (result == DialogResult.OK)
            {
                // OK button pushed
                if (File.Exists(SFDlg.FileName))
                {
                    result = MessageBox.Show(
						string.Format("{0} already exists, Overwrite?", SFDlg.FileName),
                        "File exists",
                        MessageBoxButtons.OKCancel,
                        MessageBoxIcon.Warning);
                    if (result == DialogResult.Cancel)
                    {
                        return;
                    }
                }

                try
                {
                    StreamWriter sw = File.CreateText(SFDlg.FileName);
                    for (int i = 0; i < TrailBox.Items.Count; i++)
                    {
                        sw.WriteLine(TrailBox.Items[i]);
                    }
                    sw.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show(string.Format("An error occurred while creating/writing to the file:\r\nReason: {0}", ex.ToString()), 
                        "File error", 
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error);
                }
            }
        }

        private void button1_Click(object sender, EventArgs e)
        {
            Double cur_zoom = Graph.XAxis.MaxValue - Graph.XAxis.MinValue;
            cur_zoom = cur_zoom / 4;
            Graph.XAxis.MinValue = Graph.XAxis.MinValue + cur_zoom;
            Graph.XAxis.MaxValue = Graph.XAxis.MaxValue - cur_zoom;
            Graph.Operate();
        }

        private void button2_Click(object sender, EventArgs e)
        {
            Double cur_zoom = Graph.XAxis.MaxValue - Graph.XAxis.MinValue;
            cur_zoom = cur_zoom / 4;
            if (Graph.XAxis.MinValue > cur_zoom)
            {
                Graph.XAxis.MinValue = Graph.XAxis.MinValue - cur_zoom;
            }
            else
            {
                Graph.XAxis.MinValue = 0;
            }

            if (Graph.XAxis.MaxValue + cur_zoom < 19500)
            {
                Graph.XAxis.MaxValue = Graph.XAxis.MaxValue + cur_zoom;
            }
            else
            {
                Graph.XAxis.MaxValue = 19500;
            }

            Graph.Operate();
        }

        /// <summary>
        /// Repositions the marker on every paint so it follows zoom and resize, and keeps the
        /// scrollbar range at 0 to 19000 m.
        /// </summary>
        private void Graph_BeforePlotPaint(object sender, PaintEventArgs e)
        {
            VerticalMarkerReset(verticalMarker1.IndexValue);
            Graph.XAxisScrollbar.MinValue = 0;
            Graph.XAxisScrollbar.MaxValue = MAX_CABLELEN_M;
        }

        private void SpiderConfig_HelpButtonClicked(object sender, CancelEventArgs e)
		{
			Help.ShowHelp(O_frmHelpDummy, helpProvider1.HelpNamespace);
		}

		/// <summary>
		/// F1 reaches this handler from any focused control because KeyPreview is set.
		/// </summary>
		private void SpiderConfig_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.F1)
			{
				Help.ShowHelp(O_frmHelpDummy, helpProvider1.HelpNamespace);
			}
		}

		/// <summary>
		/// Keeps the connection dialog or the adjustment splash in front whenever the main form is
		/// activated.
		/// </summary>
		private void SpiderConfig_Activated(object sender, EventArgs e)
		{
			if ((COM_ConfigScreen != null) && (COM_ConfigScreen.Visible))
			{
				COM_ConfigScreen.Focus();
			}

			if ((SplashScreen != null) && (SplashScreen.Visible))
			{
				SplashScreen.Focus();
			}
		}

		/// <summary>
		/// Moves the marker to the x position under the cursor, using the same pixel-to-meter
		/// mapping as UpdatePosition.
		/// </summary>
		private void Graph_DoubleClick(object sender, EventArgs e)
		{
			double cur;
			double MaxPixel;
			double MinPixel;
			double Multi;
			double Range;
			Point p = new Point();

			Range = Graph.XAxis.MaxValue - Graph.XAxis.MinValue;
			MinPixel = Graph.Left + Graph.PlotRectangle.Left;
			MaxPixel = Graph.Left + Graph.PlotRectangle.Left + Graph.PlotRectangle.Width;

			// calc the x position first, no y position needed
			Multi = (MaxPixel - MinPixel) / Range;
			p = Graph.PointToClient(Cursor.Position);
			cur = (p.X - Graph.PlotRectangle.Left) / Multi;
            if (cur < 0)
			{
				cur = 0;
			}

            cur = cur + Graph.XAxis.MinValue;
			VerticalMarkerReset(cur);
		}

		/// <summary>
		/// Opens the command terminal modally; its menu item is visible only in advanced mode.
		/// </summary>
		private void tsmniTerminal_Click(object sender, EventArgs e)
		{
			frmTerminal = new frmTerminal(this);
			frmTerminal.ShowDialog(this);
		}

        private void m_ResetZoneOrderButton_Click(object sender, EventArgs e)
        {
            CenterPointDisplay.ResetZoneOrdering();
			
			// Resetting the zone order changes the comparison with the APU's map, so the change
			// list is rebuilt.
			UpdateChangeIndicator();
        }

	    private void zoneGrid_CellEndEdit(object sender, DataGridViewCellEventArgs e)
	    {
	        // An edited zone number can change the zone-order comparison, so the change list is
	        // rebuilt.
	        UpdateChangeIndicator();
	    }

		/// <summary>
		/// DateTime.MinValue from GetAPUDateTime leaves the dialog's own default time, and the
		/// chosen time is sent only on OK.
		/// </summary>
		private void setAPUTimeToolStripMenuItem_Click(object sender, EventArgs e)
		{
			SetAPUTime dlg = new SetAPUTime();
			DateTime apuTime = GetAPUDateTime();

			if (apuTime != DateTime.MinValue)
			{
				dlg.APUValue = apuTime;
			}

			DialogResult result = dlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				PutAPUDateTime(dlg.ChosenValue);
			}
		}

        /// <summary>
        /// Opens the Documents folder next to the executable in Explorer. A missing folder is
        /// turned into an exception so the same help message appears.
        /// </summary>
        private void manualToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                var process = new System.Diagnostics.Process();

                // Open the directory with the docs in it
                var assemblyLocation = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location);
                process.StartInfo.FileName = "explorer.exe";
                process.StartInfo.Arguments = assemblyLocation+@"\Documents\";


                if (!Directory.Exists(process.StartInfo.Arguments))
                {
                    throw new DirectoryNotFoundException();
                }
                
                process.Start();
            }
            catch
            {
                MessageBox.Show("Failed to open the 500 Series manual.  Please go to http://www.vendor.example/ or " +
                                "contact Technical Support at 555-0100 or support@vendor.example for further " +
                                "assistance.");
            }

        }

#endregion

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
				components.Dispose();
			base.Dispose(disposing);
		}

		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.OpenFileDialog OFDlg;
		private System.Windows.Forms.SaveFileDialog SFDlg;
		private System.Windows.Forms.GroupBox NewAPUBox;
		private SpiderConfig.nmsVerticalMarker.VerticalMarker verticalMarker1;
		private System.Windows.Forms.Timer tmrProgress;
		private System.Windows.Forms.Button CalibrateButton;
		private System.Windows.Forms.NumericUpDown LeadLenNumUpDown;
		private System.Windows.Forms.ToolTip toolTip1;
		private System.Windows.Forms.GroupBox gbxReadWrite;
		private System.Windows.Forms.GroupBox grpDistanceUnits;
		private System.Windows.Forms.Timer tmrStartup;
		private System.Windows.Forms.StatusBar sbrMain;
		private System.Windows.Forms.Label lblConnectionStatus;
		private System.Windows.Forms.Label lblProgressStatus;
		private System.Windows.Forms.ContextMenu ctmTrail;
		private System.Windows.Forms.MenuItem mniClearView;
		private System.Windows.Forms.MenuItem mniSave;
		private System.Windows.Forms.MenuItem mniClearAll;
		private System.Windows.Forms.ImageList imlArrows;
		private System.Windows.Forms.PictureBox ptxLogo;
		private System.Windows.Forms.ImageList imlLogo;
		private System.Windows.Forms.StatusBarPanel sbpConnection;
		private System.Windows.Forms.StatusBarPanel sbpStatus;
		private System.Windows.Forms.StatusBarPanel sbpTooltip;
		private System.Windows.Forms.RadioButton rbnFeet;
		private System.Windows.Forms.RadioButton rbnMeters;
		public System.Windows.Forms.HelpProvider helpProvider1;
		private System.Windows.Forms.MenuStrip menuStrip1;
		private System.Windows.Forms.ToolStripMenuItem FileMenu;
		private System.Windows.Forms.ToolStripMenuItem loadAPUSettingsToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem saveAPUSettingsToolStripMenuItem1;
		private System.Windows.Forms.ToolStripSeparator toolStripMenuItem2;
		private System.Windows.Forms.ToolStripMenuItem exitToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem GraphMenu;
		private System.Windows.Forms.ToolStripMenuItem GraphClear;
		private System.Windows.Forms.ToolStripMenuItem GraphCapture;
		private System.Windows.Forms.ToolStripSeparator toolStripMenuItem3;
		private System.Windows.Forms.ToolStripMenuItem mniSaveBinary;
		private System.Windows.Forms.ToolStripMenuItem mniLoadBinary;
		private System.Windows.Forms.ToolStripMenuItem APUMenu;
		private System.Windows.Forms.ToolStripMenuItem connectToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem advancedToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem menuHelp;
		private System.Windows.Forms.ToolStripMenuItem helpToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem aboutSpiderConfigurationToolStripMenuItem;
		private System.Windows.Forms.ContextMenuStrip contextMenuHelp;
		private System.Windows.Forms.ToolStripMenuItem cmsiHelp;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.ToolTip ttpSetRef;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.NumericUpDown CableLenNumUpDown;
		private System.Windows.Forms.Label label12;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.ImageList imageList1;
		private System.Windows.Forms.Button APUWriteButton;
		private System.Windows.Forms.Button APUReadButton;
		private System.Windows.Forms.Button btnScanSingle;
		private System.Windows.Forms.ToolStripMenuItem tsmniTerminal;
		private System.Windows.Forms.ToolStripMenuItem setAPUTimeToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem manualToolStripMenuItem;
		private System.Windows.Forms.Button m_ResetZoneOrderButton;
		private ZoneGrid zoneGrid;
		private System.Windows.Forms.Button InsertButton;
		private System.Windows.Forms.Button RemoveButton;
		public System.Windows.Forms.Button btnScanCont;
		private System.Windows.Forms.SplitContainer m_GraphAndLogContainer;
		private System.Windows.Forms.Button btnExpand;
		private System.Windows.Forms.GroupBox groupBox3;
		private System.Windows.Forms.Label label10;
		private System.Windows.Forms.Label label9;
		private System.Windows.Forms.Label lblX;
		private System.Windows.Forms.Label lblY;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.Button btnZoomNormal;
		private System.Windows.Forms.Button btnZoomOut;
		private Dratalin.GI.Graph Graph;
		private System.Windows.Forms.GroupBox ActionGroup;
		private System.Windows.Forms.ListBox TrailBox;

		#region Windows Form Designer generated code
		/// <summary>
		/// Designer layout and event wiring. The designer's limits (backbone 200 to 200, lead
		/// maximum 0) are replaced in Load, and the graph has two line plots, one per GraphData
		/// row.
		/// </summary>
		void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SpiderConfig.SpiderConfigForm));
            this.contextMenuHelp = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.cmsiHelp = new System.Windows.Forms.ToolStripMenuItem();
            this.ctmTrail = new System.Windows.Forms.ContextMenu();
            this.mniSave = new System.Windows.Forms.MenuItem();
            this.mniClearView = new System.Windows.Forms.MenuItem();
            this.mniClearAll = new System.Windows.Forms.MenuItem();
            this.OFDlg = new System.Windows.Forms.OpenFileDialog();
            this.SFDlg = new System.Windows.Forms.SaveFileDialog();
            this.NewAPUBox = new System.Windows.Forms.GroupBox();
            this.btnScanCont = new System.Windows.Forms.Button();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.m_ResetZoneOrderButton = new System.Windows.Forms.Button();
            this.zoneGrid = new SpiderConfig.ZoneGrid(this.components);
            this.InsertButton = new System.Windows.Forms.Button();
            this.RemoveButton = new System.Windows.Forms.Button();
            this.panel2 = new System.Windows.Forms.Panel();
            this.CableLenNumUpDown = new System.Windows.Forms.NumericUpDown();
            this.label12 = new System.Windows.Forms.Label();
            this.panel1 = new System.Windows.Forms.Panel();
            this.LeadLenNumUpDown = new System.Windows.Forms.NumericUpDown();
            this.label4 = new System.Windows.Forms.Label();
            this.CalibrateButton = new System.Windows.Forms.Button();
            this.btnScanSingle = new System.Windows.Forms.Button();
            this.APUWriteButton = new System.Windows.Forms.Button();
            this.APUReadButton = new System.Windows.Forms.Button();
            this.imlArrows = new System.Windows.Forms.ImageList(this.components);
            this.grpDistanceUnits = new System.Windows.Forms.GroupBox();
            this.rbnFeet = new System.Windows.Forms.RadioButton();
            this.rbnMeters = new System.Windows.Forms.RadioButton();
            this.gbxReadWrite = new System.Windows.Forms.GroupBox();
            this.tmrProgress = new System.Windows.Forms.Timer(this.components);
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.tmrStartup = new System.Windows.Forms.Timer(this.components);
            this.sbrMain = new System.Windows.Forms.StatusBar();
            this.sbpConnection = new System.Windows.Forms.StatusBarPanel();
            this.sbpStatus = new System.Windows.Forms.StatusBarPanel();
            this.sbpTooltip = new System.Windows.Forms.StatusBarPanel();
            this.lblConnectionStatus = new System.Windows.Forms.Label();
            this.lblProgressStatus = new System.Windows.Forms.Label();
            this.ptxLogo = new System.Windows.Forms.PictureBox();
            this.helpProvider1 = new System.Windows.Forms.HelpProvider();
            this.Graph = new Dratalin.GI.Graph();
            this.TrailBox = new System.Windows.Forms.ListBox();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.lblX = new System.Windows.Forms.Label();
            this.lblY = new System.Windows.Forms.Label();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.btnZoomNormal = new System.Windows.Forms.Button();
            this.btnZoomOut = new System.Windows.Forms.Button();
            this.btnExpand = new System.Windows.Forms.Button();
            this.imlLogo = new System.Windows.Forms.ImageList(this.components);
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.FileMenu = new System.Windows.Forms.ToolStripMenuItem();
            this.loadAPUSettingsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.saveAPUSettingsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItem2 = new System.Windows.Forms.ToolStripSeparator();
            this.exitToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.GraphMenu = new System.Windows.Forms.ToolStripMenuItem();
            this.GraphClear = new System.Windows.Forms.ToolStripMenuItem();
            this.GraphCapture = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItem3 = new System.Windows.Forms.ToolStripSeparator();
            this.mniSaveBinary = new System.Windows.Forms.ToolStripMenuItem();
            this.mniLoadBinary = new System.Windows.Forms.ToolStripMenuItem();
            this.APUMenu = new System.Windows.Forms.ToolStripMenuItem();
            this.connectToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.advancedToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmniTerminal = new System.Windows.Forms.ToolStripMenuItem();
            this.setAPUTimeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.menuHelp = new System.Windows.Forms.ToolStripMenuItem();
            this.manualToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.helpToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.aboutSpiderConfigurationToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ttpSetRef = new System.Windows.Forms.ToolTip(this.components);
            this.m_GraphAndLogContainer = new System.Windows.Forms.SplitContainer();
            this.verticalMarker1 = new nmsVerticalMarker.VerticalMarker();
            this.ActionGroup = new System.Windows.Forms.GroupBox();
            this.contextMenuHelp.SuspendLayout();
            this.NewAPUBox.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.zoneGrid)).BeginInit();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CableLenNumUpDown)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.LeadLenNumUpDown)).BeginInit();
            this.grpDistanceUnits.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.sbpConnection)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.sbpStatus)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.sbpTooltip)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ptxLogo)).BeginInit();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.menuStrip1.SuspendLayout();
            this.m_GraphAndLogContainer.Panel1.SuspendLayout();
            this.m_GraphAndLogContainer.Panel2.SuspendLayout();
            this.m_GraphAndLogContainer.SuspendLayout();
            this.ActionGroup.SuspendLayout();
            this.SuspendLayout();
            // 
            // contextMenuHelp
            // 
            this.contextMenuHelp.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsiHelp});
            this.contextMenuHelp.Name = "contextMenuStrip1";
            this.contextMenuHelp.Size = new System.Drawing.Size(100, 26);
            // 
            // cmsiHelp
            // 
            this.cmsiHelp.Name = "cmsiHelp";
            this.cmsiHelp.Size = new System.Drawing.Size(99, 22);
            this.cmsiHelp.Text = "Help";
            this.cmsiHelp.Click += new System.EventHandler(this.menuHelp_Click);
            // 
            // ctmTrail
            // 
            this.ctmTrail.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mniSave,
            this.mniClearView,
            this.mniClearAll});
            // 
            // mniSave
            // 
            this.mniSave.Index = 0;
            this.mniSave.Text = "Save to file";
            this.mniSave.Click += new System.EventHandler(this.mniSave_Click);
            // 
            // mniClearView
            // 
            this.mniClearView.Index = 1;
            this.mniClearView.Text = "Scroll clean";
            this.mniClearView.Click += new System.EventHandler(this.mniClearView_Click);
            // 
            // mniClearAll
            // 
            this.mniClearAll.Index = 2;
            this.mniClearAll.Text = "Clear all";
            this.mniClearAll.Click += new System.EventHandler(this.mniClearAll_Click);
            // 
            // OFDlg
            // 
            this.OFDlg.FileName = "SpiderCfg.cfg";
            this.OFDlg.Filter = "CFG File (*.cfg) | *.cfg";
            this.OFDlg.Title = "Open Config File";
            // 
            // SFDlg
            // 
            this.SFDlg.DefaultExt = "ini";
            this.SFDlg.FileName = "SpiderCfg.ini";
            this.SFDlg.Filter = "CFG File (*.cfg) | *.cfg";
            this.SFDlg.Title = "Save Config File As";
            // 
            // NewAPUBox
            // 
            this.NewAPUBox.BackColor = System.Drawing.SystemColors.Control;
            this.NewAPUBox.Controls.Add(this.btnScanCont);
            this.NewAPUBox.Controls.Add(this.m_ResetZoneOrderButton);
            this.NewAPUBox.Controls.Add(this.zoneGrid);
            this.NewAPUBox.Controls.Add(this.InsertButton);
            this.NewAPUBox.Controls.Add(this.RemoveButton);
            this.NewAPUBox.Controls.Add(this.panel2);
            this.NewAPUBox.Controls.Add(this.panel1);
            this.NewAPUBox.Controls.Add(this.CalibrateButton);
            this.NewAPUBox.Controls.Add(this.btnScanSingle);
            this.NewAPUBox.Location = new System.Drawing.Point(6, 27);
            this.NewAPUBox.Name = "NewAPUBox";
            this.NewAPUBox.Size = new System.Drawing.Size(539, 201);
            this.NewAPUBox.TabIndex = 3;
            this.NewAPUBox.TabStop = false;
            this.NewAPUBox.Text = "Editing APU Settings";
            // 
            // btnScanCont
            // 
            this.btnScanCont.BackColor = System.Drawing.SystemColors.Control;
            this.btnScanCont.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnScanCont.ImageList = this.imageList1;
            this.btnScanCont.Location = new System.Drawing.Point(121, 109);
            this.btnScanCont.Name = "btnScanCont";
            this.btnScanCont.Size = new System.Drawing.Size(68, 37);
            this.btnScanCont.TabIndex = 46;
            this.btnScanCont.Text = "Continuous Scan";
            this.btnScanCont.UseVisualStyleBackColor = true;
            this.btnScanCont.Click += new System.EventHandler(this.ContinuousScanButton_Click);
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "Delete.gif");
            this.imageList1.Images.SetKeyName(1, "Draw.gif");
            this.imageList1.Images.SetKeyName(2, "EnvelopeOpen.gif");
            this.imageList1.Images.SetKeyName(3, "InsInst.gif");
            this.imageList1.Images.SetKeyName(4, "InsInst.gif");
            this.imageList1.Images.SetKeyName(5, "Hammer.gif");
            this.imageList1.Images.SetKeyName(6, "RowSearch.gif");
            this.imageList1.Images.SetKeyName(7, "Wrench_2.gif");
            // 
            // m_ResetZoneOrderButton
            // 
            this.m_ResetZoneOrderButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.m_ResetZoneOrderButton.BackColor = System.Drawing.SystemColors.Control;
            this.m_ResetZoneOrderButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.m_ResetZoneOrderButton.ImageKey = "(none)";
            this.m_ResetZoneOrderButton.ImageList = this.imageList1;
            this.m_ResetZoneOrderButton.Location = new System.Drawing.Point(446, 19);
            this.m_ResetZoneOrderButton.Name = "m_ResetZoneOrderButton";
            this.m_ResetZoneOrderButton.Size = new System.Drawing.Size(79, 43);
            this.m_ResetZoneOrderButton.TabIndex = 45;
            this.m_ResetZoneOrderButton.Text = "Reset Zone Order";
            this.m_ResetZoneOrderButton.UseVisualStyleBackColor = false;
            this.m_ResetZoneOrderButton.Visible = false;
            this.m_ResetZoneOrderButton.Click += new System.EventHandler(this.m_ResetZoneOrderButton_Click);
            // 
            // zoneGrid
            // 
            this.zoneGrid.AllowUserToAddRows = false;
            this.zoneGrid.AllowUserToDeleteRows = false;
            this.zoneGrid.AllowUserToResizeRows = false;
            this.zoneGrid.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.zoneGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.zoneGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable;
            this.zoneGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.zoneGrid.Location = new System.Drawing.Point(202, 19);
            this.zoneGrid.MultiSelect = false;
            this.zoneGrid.Name = "zoneGrid";
            this.zoneGrid.RowHeadersVisible = false;
            this.zoneGrid.RowHeadersWidth = 15;
            this.zoneGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing;
            this.zoneGrid.RowTemplate.Height = 18;
            this.zoneGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.zoneGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.zoneGrid.ShowCellErrors = false;
            this.zoneGrid.ShowCellToolTips = false;
            this.zoneGrid.ShowRowErrors = false;
            this.zoneGrid.Size = new System.Drawing.Size(231, 162);
            this.zoneGrid.TabIndex = 43;
            this.zoneGrid.ZoneReorderingEnabled = false;
            this.zoneGrid.SelectionChanged += new System.EventHandler(this.ZoneGridSelectionChanged);
            this.zoneGrid.CellEndEdit += new System.Windows.Forms.DataGridViewCellEventHandler(this.zoneGrid_CellEndEdit);
            // 
            // InsertButton
            // 
            this.InsertButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.InsertButton.BackColor = System.Drawing.SystemColors.Control;
            this.InsertButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.InsertButton.ImageKey = "InsInst.gif";
            this.InsertButton.ImageList = this.imageList1;
            this.InsertButton.Location = new System.Drawing.Point(446, 155);
            this.InsertButton.Name = "InsertButton";
            this.InsertButton.Size = new System.Drawing.Size(79, 34);
            this.InsertButton.TabIndex = 39;
            this.InsertButton.Text = "Insert  ";
            this.InsertButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.InsertButton.UseVisualStyleBackColor = false;
            this.InsertButton.Click += new System.EventHandler(this.InsertButton_Click);
            // 
            // RemoveButton
            // 
            this.RemoveButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.RemoveButton.BackColor = System.Drawing.SystemColors.Control;
            this.RemoveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.RemoveButton.ImageKey = "Delete.gif";
            this.RemoveButton.ImageList = this.imageList1;
            this.RemoveButton.Location = new System.Drawing.Point(446, 115);
            this.RemoveButton.Name = "RemoveButton";
            this.RemoveButton.Size = new System.Drawing.Size(79, 34);
            this.RemoveButton.TabIndex = 38;
            this.RemoveButton.Text = "Remove ";
            this.RemoveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.RemoveButton.UseVisualStyleBackColor = false;
            this.RemoveButton.Click += new System.EventHandler(this.RemoveButton_Click);
            // 
            // panel2
            // 
            this.panel2.ContextMenuStrip = this.contextMenuHelp;
            this.panel2.Controls.Add(this.CableLenNumUpDown);
            this.panel2.Controls.Add(this.label12);
            this.helpProvider1.SetHelpKeyword(this.panel2, "html\\hs80.htm");
            this.helpProvider1.SetHelpNavigator(this.panel2, System.Windows.Forms.HelpNavigator.Topic);
            this.panel2.Location = new System.Drawing.Point(11, 53);
            this.panel2.Name = "panel2";
            this.helpProvider1.SetShowHelp(this.panel2, true);
            this.panel2.Size = new System.Drawing.Size(188, 23);
            this.panel2.TabIndex = 37;
            // 
            // CableLenNumUpDown
            // 
            this.CableLenNumUpDown.Increment = new decimal(new int[] {
            100,
            0,
            0,
            0});
            this.CableLenNumUpDown.Location = new System.Drawing.Point(127, 1);
            this.CableLenNumUpDown.Maximum = new decimal(new int[] {
            200,
            0,
            0,
            0});
            this.CableLenNumUpDown.Minimum = new decimal(new int[] {
            200,
            0,
            0,
            0});
            this.CableLenNumUpDown.Name = "CableLenNumUpDown";
            this.CableLenNumUpDown.Size = new System.Drawing.Size(56, 20);
            this.CableLenNumUpDown.TabIndex = 36;
            this.CableLenNumUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.CableLenNumUpDown.Value = new decimal(new int[] {
            200,
            0,
            0,
            0});
            this.CableLenNumUpDown.ValueChanged += new System.EventHandler(this.OnAnyNumericUpDownValueChanged);
            this.CableLenNumUpDown.Validating += new System.ComponentModel.CancelEventHandler(this.OnAnyNumericUpDownValidating);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(3, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(111, 20);
            this.label12.TabIndex = 35;
            this.label12.Text = "Backbone length [m]";
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel1
            // 
            this.panel1.ContextMenuStrip = this.contextMenuHelp;
            this.panel1.Controls.Add(this.LeadLenNumUpDown);
            this.panel1.Controls.Add(this.label4);
            this.helpProvider1.SetHelpKeyword(this.panel1, "html\\hs80.htm");
            this.helpProvider1.SetHelpNavigator(this.panel1, System.Windows.Forms.HelpNavigator.Topic);
            this.panel1.Location = new System.Drawing.Point(11, 26);
            this.panel1.Name = "panel1";
            this.helpProvider1.SetShowHelp(this.panel1, true);
            this.panel1.Size = new System.Drawing.Size(188, 20);
            this.panel1.TabIndex = 36;
            // 
            // LeadLenNumUpDown
            // 
            this.LeadLenNumUpDown.Increment = new decimal(new int[] {
            100,
            0,
            0,
            0});
            this.LeadLenNumUpDown.Location = new System.Drawing.Point(127, 0);
            this.LeadLenNumUpDown.Maximum = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.LeadLenNumUpDown.Name = "LeadLenNumUpDown";
            this.LeadLenNumUpDown.Size = new System.Drawing.Size(56, 20);
            this.LeadLenNumUpDown.TabIndex = 20;
            this.LeadLenNumUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.LeadLenNumUpDown.ValueChanged += new System.EventHandler(this.OnAnyNumericUpDownValueChanged);
            this.LeadLenNumUpDown.Validating += new System.ComponentModel.CancelEventHandler(this.OnAnyNumericUpDownValidating);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(94, 20);
            this.label4.TabIndex = 35;
            this.label4.Text = "Lead Length [m]";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // CalibrateButton
            // 
            this.CalibrateButton.BackColor = System.Drawing.SystemColors.Control;
            this.CalibrateButton.ContextMenuStrip = this.contextMenuHelp;
            this.helpProvider1.SetHelpKeyword(this.CalibrateButton, "html\\hs80.htm");
            this.helpProvider1.SetHelpNavigator(this.CalibrateButton, System.Windows.Forms.HelpNavigator.Topic);
            this.CalibrateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.CalibrateButton.ImageKey = "Hammer.gif";
            this.CalibrateButton.ImageList = this.imageList1;
            this.CalibrateButton.Location = new System.Drawing.Point(11, 152);
            this.CalibrateButton.Name = "CalibrateButton";
            this.helpProvider1.SetShowHelp(this.CalibrateButton, true);
            this.CalibrateButton.Size = new System.Drawing.Size(86, 37);
            this.CalibrateButton.TabIndex = 24;
            this.CalibrateButton.Text = "Configure  ";
            this.CalibrateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.CalibrateButton.UseVisualStyleBackColor = true;
            this.CalibrateButton.Click += new System.EventHandler(this.CalibrateButton_Click);
            // 
            // btnScanSingle
            // 
            this.btnScanSingle.BackColor = System.Drawing.SystemColors.Control;
            this.btnScanSingle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnScanSingle.ImageKey = "RowSearch.gif";
            this.btnScanSingle.ImageList = this.imageList1;
            this.btnScanSingle.Location = new System.Drawing.Point(11, 109);
            this.btnScanSingle.Name = "btnScanSingle";
            this.btnScanSingle.Size = new System.Drawing.Size(86, 37);
            this.btnScanSingle.TabIndex = 24;
            this.btnScanSingle.Text = "Scan     ";
            this.btnScanSingle.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnScanSingle.UseVisualStyleBackColor = true;
            this.btnScanSingle.Click += new System.EventHandler(this.ScanButton_Click);
            // 
            // APUWriteButton
            // 
            this.APUWriteButton.BackColor = System.Drawing.SystemColors.Control;
            this.helpProvider1.SetHelpKeyword(this.APUWriteButton, "");
            this.APUWriteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.APUWriteButton.ImageIndex = 1;
            this.APUWriteButton.ImageList = this.imageList1;
            this.APUWriteButton.Location = new System.Drawing.Point(693, 139);
            this.APUWriteButton.Name = "APUWriteButton";
            this.helpProvider1.SetShowHelp(this.APUWriteButton, false);
            this.APUWriteButton.Size = new System.Drawing.Size(89, 34);
            this.APUWriteButton.TabIndex = 39;
            this.APUWriteButton.Text = "Write    ";
            this.APUWriteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.APUWriteButton.UseVisualStyleBackColor = false;
            this.APUWriteButton.Click += new System.EventHandler(this.APUWriteButton_Click);
            // 
            // APUReadButton
            // 
            this.APUReadButton.BackColor = System.Drawing.SystemColors.Control;
            this.APUReadButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.APUReadButton.ImageKey = "EnvelopeOpen.gif";
            this.APUReadButton.ImageList = this.imageList1;
            this.APUReadButton.Location = new System.Drawing.Point(573, 138);
            this.APUReadButton.Name = "APUReadButton";
            this.APUReadButton.Size = new System.Drawing.Size(89, 36);
            this.APUReadButton.TabIndex = 38;
            this.APUReadButton.Text = "Read    ";
            this.APUReadButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.APUReadButton.UseVisualStyleBackColor = false;
            this.APUReadButton.Click += new System.EventHandler(this.APUReadButton_Click);
            // 
            // imlArrows
            // 
            this.imlArrows.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imlArrows.ImageStream")));
            this.imlArrows.TransparentColor = System.Drawing.Color.Black;
            this.imlArrows.Images.SetKeyName(0, "ArrowDown.bmp");
            this.imlArrows.Images.SetKeyName(1, "ArrowUp.bmp");
            this.imlArrows.Images.SetKeyName(2, "LaptopOut.gif");
            this.imlArrows.Images.SetKeyName(3, "LaptopIn.gif");
            this.imlArrows.Images.SetKeyName(4, "Draw.gif");
            this.imlArrows.Images.SetKeyName(5, "EnvelopeOpen.gif");
            // 
            // grpDistanceUnits
            // 
            this.grpDistanceUnits.ContextMenuStrip = this.contextMenuHelp;
            this.grpDistanceUnits.Controls.Add(this.rbnFeet);
            this.grpDistanceUnits.Controls.Add(this.rbnMeters);
            this.grpDistanceUnits.Location = new System.Drawing.Point(140, 359);
            this.grpDistanceUnits.Name = "grpDistanceUnits";
            this.grpDistanceUnits.Size = new System.Drawing.Size(122, 50);
            this.grpDistanceUnits.TabIndex = 36;
            this.grpDistanceUnits.TabStop = false;
            this.grpDistanceUnits.Text = "Distance Units";
            this.grpDistanceUnits.Visible = false;
            // 
            // rbnFeet
            // 
            this.rbnFeet.Location = new System.Drawing.Point(61, 19);
            this.rbnFeet.Name = "rbnFeet";
            this.rbnFeet.Size = new System.Drawing.Size(50, 24);
            this.rbnFeet.TabIndex = 1;
            this.rbnFeet.Text = "feet";
            this.rbnFeet.Visible = false;
            // 
            // rbnMeters
            // 
            this.rbnMeters.Checked = true;
            this.rbnMeters.Location = new System.Drawing.Point(8, 20);
            this.rbnMeters.Name = "rbnMeters";
            this.rbnMeters.Size = new System.Drawing.Size(57, 24);
            this.rbnMeters.TabIndex = 0;
            this.rbnMeters.TabStop = true;
            this.rbnMeters.Text = "meters";
            this.rbnMeters.Visible = false;
            // 
            // gbxReadWrite
            // 
            this.gbxReadWrite.ContextMenuStrip = this.contextMenuHelp;
            this.helpProvider1.SetHelpKeyword(this.gbxReadWrite, "html\\hs70.htm");
            this.helpProvider1.SetHelpNavigator(this.gbxReadWrite, System.Windows.Forms.HelpNavigator.Topic);
            this.gbxReadWrite.Location = new System.Drawing.Point(515, 301);
            this.gbxReadWrite.Name = "gbxReadWrite";
            this.helpProvider1.SetShowHelp(this.gbxReadWrite, true);
            this.gbxReadWrite.Size = new System.Drawing.Size(168, 64);
            this.gbxReadWrite.TabIndex = 35;
            this.gbxReadWrite.TabStop = false;
            this.gbxReadWrite.Text = "APU";
            this.gbxReadWrite.Visible = false;
            // 
            // toolTip1
            // 
            this.toolTip1.AutoPopDelay = 8000;
            this.toolTip1.InitialDelay = 500;
            this.toolTip1.ReshowDelay = 100;
            // 
            // tmrStartup
            // 
            this.tmrStartup.Interval = 500;
            this.tmrStartup.Tick += new System.EventHandler(this.tmrStartup_Tick);
            // 
            // sbrMain
            // 
            this.sbrMain.Location = new System.Drawing.Point(0, 586);
            this.sbrMain.Name = "sbrMain";
            this.sbrMain.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
            this.sbpConnection,
            this.sbpStatus,
            this.sbpTooltip});
            this.sbrMain.ShowPanels = true;
            this.sbrMain.Size = new System.Drawing.Size(803, 16);
            this.sbrMain.TabIndex = 15;
            // 
            // sbpConnection
            // 
            this.sbpConnection.Name = "sbpConnection";
            this.sbpConnection.Width = 300;
            // 
            // sbpStatus
            // 
            this.sbpStatus.Name = "sbpStatus";
            this.sbpStatus.Text = "Idle";
            this.sbpStatus.Width = 270;
            // 
            // sbpTooltip
            // 
            this.sbpTooltip.Alignment = System.Windows.Forms.HorizontalAlignment.Right;
            this.sbpTooltip.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
            this.sbpTooltip.Name = "sbpTooltip";
            this.sbpTooltip.Width = 216;
            // 
            // lblConnectionStatus
            // 
            this.lblConnectionStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblConnectionStatus.Location = new System.Drawing.Point(14, 231);
            this.lblConnectionStatus.Name = "lblConnectionStatus";
            this.lblConnectionStatus.Size = new System.Drawing.Size(368, 16);
            this.lblConnectionStatus.TabIndex = 17;
            this.lblConnectionStatus.Text = "Initializing connection...";
            this.lblConnectionStatus.Visible = false;
            // 
            // lblProgressStatus
            // 
            this.lblProgressStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblProgressStatus.Location = new System.Drawing.Point(388, 231);
            this.lblProgressStatus.Name = "lblProgressStatus";
            this.lblProgressStatus.Size = new System.Drawing.Size(412, 16);
            this.lblProgressStatus.TabIndex = 18;
            // 
            // ptxLogo
            // 
            this.ptxLogo.BackColor = System.Drawing.SystemColors.Control;
            this.ptxLogo.Location = new System.Drawing.Point(558, 31);
            this.ptxLogo.Name = "ptxLogo";
            this.ptxLogo.Size = new System.Drawing.Size(240, 48);
            this.ptxLogo.TabIndex = 30;
            this.ptxLogo.TabStop = false;
            // 
            // helpProvider1
            // 
            this.helpProvider1.HelpNamespace = "";
            // 
            // Graph
            // 
            this.Graph.AllowZoom = true;
            this.Graph.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.Graph.Border = new Dratalin.GI.Border(System.Windows.Forms.BorderStyle.Fixed3D, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, ((short)(2)));
            this.Graph.ContextMenuStrip = this.contextMenuHelp;
            this.helpProvider1.SetHelpKeyword(this.Graph, "html\\hs120.htm");
            this.helpProvider1.SetHelpNavigator(this.Graph, System.Windows.Forms.HelpNavigator.Topic);
            this.Graph.Legend = new Dratalin.GI.Legend(false, new System.Drawing.Font("Arial", 8F), System.Drawing.Color.Black, System.Drawing.Color.Empty, Dratalin.GI.LegendPlacement.Inside, Dratalin.GI.LegendSymbol.Line);
            this.Graph.Location = new System.Drawing.Point(6, 3);
            this.Graph.MajorGrid = new Dratalin.GI.Grid(true, true, System.Drawing.Color.Gray);
            this.Graph.MinorGrid = new Dratalin.GI.Grid(false, true, System.Drawing.Color.Gray);
            this.Graph.Name = "Graph";
            this.Graph.PlotBackgroundColor = System.Drawing.Color.Black;
            this.Graph.PlotBackgroundImage = null;
            this.Graph.Plots = new Dratalin.GI.Plot[] {
        new Dratalin.GI.Plot(System.Drawing.Color.Red, true, Dratalin.GI.PlotType.LineSegment, "Label 1", 0, Dratalin.GI.Symbol.None, null, 0D, 10D, System.Drawing.Color.Red, System.Drawing.Color.Red, false, false),
        new Dratalin.GI.Plot(System.Drawing.Color.CornflowerBlue, true, Dratalin.GI.PlotType.LineSegment, "Label 2", 0, Dratalin.GI.Symbol.None, null, 0D, 10D, System.Drawing.Color.Red, System.Drawing.Color.Red, false, false)};
            this.helpProvider1.SetShowHelp(this.Graph, true);
            this.Graph.Size = new System.Drawing.Size(719, 217);
            this.Graph.TabIndex = 38;
            this.Graph.Title = new Dratalin.GI.Title(true, "", new System.Drawing.Font("Arial", 8F), System.Drawing.Color.Black);
            this.Graph.XAxis = new Dratalin.GI.XAxis(0D, 10D, new System.DateTime(2007, 4, 26, 10, 8, 8, 62), new System.DateTime(2007, 4, 26, 10, 18, 8, 62), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, new System.Drawing.Font("Arial", 8F), new System.Drawing.Font("Arial", 8F), 1, "distance (m)", "h:mm:ss", Dratalin.GI.LabelFormat.None, Dratalin.GI.AxisType.Value, true, false);
            this.Graph.XAxisAutoScale = false;
            this.Graph.XAxisScrollbar = new Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.None, 0D, 10D);
            this.Graph.XLabels = null;
            this.Graph.YLeftAxis = new Dratalin.GI.YAxis(0D, 100D, new System.DateTime(2007, 4, 26, 10, 8, 8, 62), new System.DateTime(2007, 4, 26, 10, 18, 8, 62), 9, 0, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, new System.Drawing.Font("Arial", 8F), new System.Drawing.Font("Arial", 8F), 0, "%", "h:mm:ss", Dratalin.GI.LabelFormat.None, Dratalin.GI.AxisType.Value, true, Dratalin.GI.AxisPlacement.Left);
            this.Graph.YLeftAxisAutoScale = false;
            this.Graph.YLeftAxisScrollbar = new Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Zoom, 0D, 10D);
            this.Graph.YRightAxis = new Dratalin.GI.YAxis(0D, 10D, new System.DateTime(2007, 4, 26, 10, 8, 8, 62), new System.DateTime(2007, 4, 26, 10, 18, 8, 62), 4, 4, System.Drawing.Color.Red, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, new System.Drawing.Font("Arial", 8F), new System.Drawing.Font("Arial", 8F), 1, "", "h:mm:ss", Dratalin.GI.LabelFormat.None, Dratalin.GI.AxisType.Value, false, Dratalin.GI.AxisPlacement.Right);
            this.Graph.YRightAxisAutoScale = false;
            this.Graph.YRightAxisScrollbar = new Dratalin.GI.AxisScrollbar(Dratalin.GI.ScrollMode.Zoom, 0D, 10D);
            this.Graph.ZoomNormalMenu = "Zoom Normal";
            this.Graph.ZoomOutMenu = "Zoom Out";
            this.Graph.BeforePlotPaint += new System.Windows.Forms.PaintEventHandler(this.Graph_BeforePlotPaint);
            this.Graph.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Graph_MouseMove);
            this.Graph.MouseLeave += new System.EventHandler(this.Graph_MouseLeave);
            this.Graph.DoubleClick += new System.EventHandler(this.Graph_DoubleClick);
            // 
            // TrailBox
            // 
            this.TrailBox.ContextMenu = this.ctmTrail;
            this.TrailBox.ContextMenuStrip = this.contextMenuHelp;
            this.TrailBox.Dock = System.Windows.Forms.DockStyle.Fill;
            this.helpProvider1.SetHelpKeyword(this.TrailBox, "html\\hs130.htm");
            this.helpProvider1.SetHelpNavigator(this.TrailBox, System.Windows.Forms.HelpNavigator.Topic);
            this.TrailBox.Location = new System.Drawing.Point(0, 13);
            this.TrailBox.Name = "TrailBox";
            this.helpProvider1.SetShowHelp(this.TrailBox, true);
            this.TrailBox.Size = new System.Drawing.Size(796, 84);
            this.TrailBox.TabIndex = 0;
            // 
            // groupBox3
            // 
            this.groupBox3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox3.ContextMenuStrip = this.contextMenuHelp;
            this.groupBox3.Controls.Add(this.label10);
            this.groupBox3.Controls.Add(this.label9);
            this.groupBox3.Controls.Add(this.lblX);
            this.groupBox3.Controls.Add(this.lblY);
            this.helpProvider1.SetHelpKeyword(this.groupBox3, "html\\hs120.htm");
            this.helpProvider1.SetHelpNavigator(this.groupBox3, System.Windows.Forms.HelpNavigator.Topic);
            this.groupBox3.Location = new System.Drawing.Point(731, 121);
            this.groupBox3.Name = "groupBox3";
            this.helpProvider1.SetShowHelp(this.groupBox3, true);
            this.groupBox3.Size = new System.Drawing.Size(67, 72);
            this.groupBox3.TabIndex = 40;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Position";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(2, 44);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(12, 14);
            this.label10.TabIndex = 1;
            this.label10.Text = "Y";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(2, 24);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(12, 14);
            this.label9.TabIndex = 0;
            this.label9.Text = "X";
            // 
            // lblX
            // 
            this.lblX.Location = new System.Drawing.Point(16, 24);
            this.lblX.Name = "lblX";
            this.lblX.Size = new System.Drawing.Size(48, 14);
            this.lblX.TabIndex = 32;
            // 
            // lblY
            // 
            this.lblY.Location = new System.Drawing.Point(16, 44);
            this.lblY.Name = "lblY";
            this.lblY.Size = new System.Drawing.Size(48, 14);
            this.lblY.TabIndex = 33;
            // 
            // groupBox2
            // 
            this.groupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox2.ContextMenuStrip = this.contextMenuHelp;
            this.groupBox2.Controls.Add(this.btnZoomNormal);
            this.groupBox2.Controls.Add(this.btnZoomOut);
            this.helpProvider1.SetHelpKeyword(this.groupBox2, "html\\hs120.htm");
            this.helpProvider1.SetHelpNavigator(this.groupBox2, System.Windows.Forms.HelpNavigator.Topic);
            this.groupBox2.Location = new System.Drawing.Point(730, 3);
            this.groupBox2.Name = "groupBox2";
            this.helpProvider1.SetShowHelp(this.groupBox2, true);
            this.groupBox2.Size = new System.Drawing.Size(67, 112);
            this.groupBox2.TabIndex = 39;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = " Zoom ";
            // 
            // btnZoomNormal
            // 
            this.btnZoomNormal.BackColor = System.Drawing.SystemColors.Control;
            this.btnZoomNormal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnZoomNormal.Location = new System.Drawing.Point(7, 72);
            this.btnZoomNormal.Name = "btnZoomNormal";
            this.btnZoomNormal.Size = new System.Drawing.Size(53, 20);
            this.btnZoomNormal.TabIndex = 28;
            this.btnZoomNormal.Text = "Normal";
            this.btnZoomNormal.UseVisualStyleBackColor = false;
            this.btnZoomNormal.Click += new System.EventHandler(this.btnZoomNormal_Click);
            // 
            // btnZoomOut
            // 
            this.btnZoomOut.BackColor = System.Drawing.SystemColors.Control;
            this.btnZoomOut.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnZoomOut.Location = new System.Drawing.Point(7, 28);
            this.btnZoomOut.Name = "btnZoomOut";
            this.btnZoomOut.Size = new System.Drawing.Size(53, 34);
            this.btnZoomOut.TabIndex = 26;
            this.btnZoomOut.Text = "Zoom out";
            this.btnZoomOut.UseVisualStyleBackColor = false;
            this.btnZoomOut.Click += new System.EventHandler(this.btnZoomOut_Click);
            // 
            // btnExpand
            // 
            this.btnExpand.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnExpand.BackColor = System.Drawing.SystemColors.Control;
            this.btnExpand.ContextMenuStrip = this.contextMenuHelp;
            this.btnExpand.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.helpProvider1.SetHelpKeyword(this.btnExpand, "html\\hs130.htm");
            this.helpProvider1.SetHelpNavigator(this.btnExpand, System.Windows.Forms.HelpNavigator.Topic);
            this.btnExpand.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnExpand.ImageIndex = 0;
            this.btnExpand.ImageList = this.imlArrows;
            this.btnExpand.Location = new System.Drawing.Point(738, 195);
            this.btnExpand.Name = "btnExpand";
            this.helpProvider1.SetShowHelp(this.btnExpand, true);
            this.btnExpand.Size = new System.Drawing.Size(48, 25);
            this.btnExpand.TabIndex = 41;
            this.btnExpand.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnExpand.UseVisualStyleBackColor = false;
            this.btnExpand.Click += new System.EventHandler(this.btnExpand_Click);
            // 
            // imlLogo
            // 
            this.imlLogo.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imlLogo.ImageStream")));
            this.imlLogo.TransparentColor = System.Drawing.Color.White;
            this.imlLogo.Images.SetKeyName(0, "");
            this.imlLogo.Images.SetKeyName(1, "");
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.FileMenu,
            this.GraphMenu,
            this.APUMenu,
            this.menuHelp});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(803, 24);
            this.menuStrip1.TabIndex = 34;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // FileMenu
            // 
            this.FileMenu.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.loadAPUSettingsToolStripMenuItem,
            this.saveAPUSettingsToolStripMenuItem1,
            this.toolStripMenuItem2,
            this.exitToolStripMenuItem});
            this.FileMenu.Name = "FileMenu";
            this.FileMenu.Size = new System.Drawing.Size(37, 20);
            this.FileMenu.Text = "&File";
            // 
            // loadAPUSettingsToolStripMenuItem
            // 
            this.loadAPUSettingsToolStripMenuItem.Name = "loadAPUSettingsToolStripMenuItem";
            this.loadAPUSettingsToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.loadAPUSettingsToolStripMenuItem.Text = "&Load APU settings";
            this.loadAPUSettingsToolStripMenuItem.Click += new System.EventHandler(this.FileOpen_Click);
            // 
            // saveAPUSettingsToolStripMenuItem1
            // 
            this.saveAPUSettingsToolStripMenuItem1.Name = "saveAPUSettingsToolStripMenuItem1";
            this.saveAPUSettingsToolStripMenuItem1.Size = new System.Drawing.Size(170, 22);
            this.saveAPUSettingsToolStripMenuItem1.Text = "&Save APU settings";
            this.saveAPUSettingsToolStripMenuItem1.Click += new System.EventHandler(this.FileSave_Click);
            // 
            // toolStripMenuItem2
            // 
            this.toolStripMenuItem2.Name = "toolStripMenuItem2";
            this.toolStripMenuItem2.Size = new System.Drawing.Size(167, 6);
            // 
            // exitToolStripMenuItem
            // 
            this.exitToolStripMenuItem.Name = "exitToolStripMenuItem";
            this.exitToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.exitToolStripMenuItem.Text = "E&xit";
            this.exitToolStripMenuItem.Click += new System.EventHandler(this.FileExit_Click);
            // 
            // GraphMenu
            // 
            this.GraphMenu.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.GraphClear,
            this.GraphCapture,
            this.toolStripMenuItem3,
            this.mniSaveBinary,
            this.mniLoadBinary});
            this.GraphMenu.Name = "GraphMenu";
            this.GraphMenu.Size = new System.Drawing.Size(51, 20);
            this.GraphMenu.Text = "&Graph";
            // 
            // GraphClear
            // 
            this.GraphClear.Name = "GraphClear";
            this.GraphClear.Size = new System.Drawing.Size(150, 22);
            this.GraphClear.Text = "&Clear";
            this.GraphClear.Click += new System.EventHandler(this.GraphClear_Click);
            // 
            // GraphCapture
            // 
            this.GraphCapture.Name = "GraphCapture";
            this.GraphCapture.Size = new System.Drawing.Size(150, 22);
            this.GraphCapture.Text = "&Capture";
            this.GraphCapture.Click += new System.EventHandler(this.GraphCapture_Click);
            // 
            // toolStripMenuItem3
            // 
            this.toolStripMenuItem3.Name = "toolStripMenuItem3";
            this.toolStripMenuItem3.Size = new System.Drawing.Size(147, 6);
            // 
            // mniSaveBinary
            // 
            this.mniSaveBinary.Name = "mniSaveBinary";
            this.mniSaveBinary.Size = new System.Drawing.Size(150, 22);
            this.mniSaveBinary.Text = "&Save to File";
            this.mniSaveBinary.Click += new System.EventHandler(this.mnuSaveBinary_Click);
            // 
            // mniLoadBinary
            // 
            this.mniLoadBinary.BackColor = System.Drawing.Color.Transparent;
            this.mniLoadBinary.Name = "mniLoadBinary";
            this.mniLoadBinary.Size = new System.Drawing.Size(150, 22);
            this.mniLoadBinary.Text = "&Load from File";
            this.mniLoadBinary.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay;
            this.mniLoadBinary.Click += new System.EventHandler(this.mnuLoadBinary_Click);
            // 
            // APUMenu
            // 
            this.APUMenu.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.connectToolStripMenuItem,
            this.advancedToolStripMenuItem,
            this.tsmniTerminal,
            this.setAPUTimeToolStripMenuItem});
            this.APUMenu.Name = "APUMenu";
            this.APUMenu.Size = new System.Drawing.Size(42, 20);
            this.APUMenu.Text = "AP&U";
            // 
            // connectToolStripMenuItem
            // 
            this.connectToolStripMenuItem.Name = "connectToolStripMenuItem";
            this.connectToolStripMenuItem.Size = new System.Drawing.Size(136, 22);
            this.connectToolStripMenuItem.Text = "&Connection";
            this.connectToolStripMenuItem.Click += new System.EventHandler(this.nmiConnect_Click);
            // 
            // advancedToolStripMenuItem
            // 
            this.advancedToolStripMenuItem.Name = "advancedToolStripMenuItem";
            this.advancedToolStripMenuItem.Size = new System.Drawing.Size(136, 22);
            this.advancedToolStripMenuItem.Text = "&Advanced";
            this.advancedToolStripMenuItem.Click += new System.EventHandler(this.mnuAPUAdvanced_Click);
            // 
            // tsmniTerminal
            // 
            this.tsmniTerminal.Name = "tsmniTerminal";
            this.tsmniTerminal.Size = new System.Drawing.Size(136, 22);
            this.tsmniTerminal.Text = "&Terminal";
            this.tsmniTerminal.Visible = false;
            this.tsmniTerminal.Click += new System.EventHandler(this.tsmniTerminal_Click);
            // 
            // setAPUTimeToolStripMenuItem
            // 
            this.setAPUTimeToolStripMenuItem.Name = "setAPUTimeToolStripMenuItem";
            this.setAPUTimeToolStripMenuItem.Size = new System.Drawing.Size(136, 22);
            this.setAPUTimeToolStripMenuItem.Text = "&Set Time";
            this.setAPUTimeToolStripMenuItem.Click += new System.EventHandler(this.setAPUTimeToolStripMenuItem_Click);
            // 
            // menuHelp
            // 
            this.menuHelp.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.manualToolStripMenuItem,
            this.helpToolStripMenuItem1,
            this.aboutSpiderConfigurationToolStripMenuItem});
            this.menuHelp.Name = "menuHelp";
            this.menuHelp.Size = new System.Drawing.Size(44, 20);
            this.menuHelp.Text = "&Help";
            // 
            // manualToolStripMenuItem
            // 
            this.manualToolStripMenuItem.Name = "manualToolStripMenuItem";
            this.manualToolStripMenuItem.Size = new System.Drawing.Size(149, 22);
            this.manualToolStripMenuItem.Text = "&Manual";
            this.manualToolStripMenuItem.Click += new System.EventHandler(this.manualToolStripMenuItem_Click);
            // 
            // helpToolStripMenuItem1
            // 
            this.helpToolStripMenuItem1.Name = "helpToolStripMenuItem1";
            this.helpToolStripMenuItem1.Size = new System.Drawing.Size(149, 22);
            this.helpToolStripMenuItem1.Text = "&Help - Hidden";
            this.helpToolStripMenuItem1.Visible = false;
            this.helpToolStripMenuItem1.Click += new System.EventHandler(this.mniHelp_Click);
            // 
            // aboutSpiderConfigurationToolStripMenuItem
            // 
            this.aboutSpiderConfigurationToolStripMenuItem.Name = "aboutSpiderConfigurationToolStripMenuItem";
            this.aboutSpiderConfigurationToolStripMenuItem.Size = new System.Drawing.Size(149, 22);
            this.aboutSpiderConfigurationToolStripMenuItem.Text = "&About...";
            this.aboutSpiderConfigurationToolStripMenuItem.Click += new System.EventHandler(this.menuAboutAbout_Click);
            // 
            // ttpSetRef
            // 
            this.ttpSetRef.AutoPopDelay = 10000;
            this.ttpSetRef.InitialDelay = 0;
            this.ttpSetRef.IsBalloon = true;
            this.ttpSetRef.ReshowDelay = 100;
            this.ttpSetRef.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
            this.ttpSetRef.ToolTipTitle = "Update the reference";
            // 
            // m_GraphAndLogContainer
            // 
            this.m_GraphAndLogContainer.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.m_GraphAndLogContainer.IsSplitterFixed = true;
            this.m_GraphAndLogContainer.Location = new System.Drawing.Point(0, 253);
            this.m_GraphAndLogContainer.Margin = new System.Windows.Forms.Padding(0);
            this.m_GraphAndLogContainer.Name = "m_GraphAndLogContainer";
            this.m_GraphAndLogContainer.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // m_GraphAndLogContainer.Panel1
            // 
            this.m_GraphAndLogContainer.Panel1.Controls.Add(this.btnExpand);
            this.m_GraphAndLogContainer.Panel1.Controls.Add(this.groupBox3);
            this.m_GraphAndLogContainer.Panel1.Controls.Add(this.groupBox2);
            this.m_GraphAndLogContainer.Panel1.Controls.Add(this.Graph);
            this.m_GraphAndLogContainer.Panel1.Controls.Add(this.verticalMarker1);
            // 
            // m_GraphAndLogContainer.Panel2
            // 
            this.m_GraphAndLogContainer.Panel2.Controls.Add(this.ActionGroup);
            this.m_GraphAndLogContainer.Panel2MinSize = 100;
            this.m_GraphAndLogContainer.Size = new System.Drawing.Size(803, 327);
            this.m_GraphAndLogContainer.SplitterDistance = 223;
            this.m_GraphAndLogContainer.TabIndex = 40;
            // 
            // verticalMarker1
            // 
            this.verticalMarker1.BackColor = System.Drawing.Color.White;
            this.verticalMarker1.Cursor = System.Windows.Forms.Cursors.VSplit;
            this.verticalMarker1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.verticalMarker1.IndexValue = 0D;
            this.verticalMarker1.Location = new System.Drawing.Point(0, 268);
            this.verticalMarker1.MaxX = 0D;
            this.verticalMarker1.MinX = 0D;
            this.verticalMarker1.Name = "verticalMarker1";
            this.verticalMarker1.NumPoints = 1;
            this.verticalMarker1.Position = 0;
            this.verticalMarker1.Reference = 0D;
            this.verticalMarker1.Size = new System.Drawing.Size(2, 248);
            this.verticalMarker1.TabIndex = 10;
            this.verticalMarker1.TabStop = false;
            this.verticalMarker1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.verticalMarker1_MouseDown);
            this.verticalMarker1.MouseMove += new System.Windows.Forms.MouseEventHandler(this.verticalMarker1_MouseMove);
            this.verticalMarker1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.verticalMarker1_MouseUp);
            // 
            // ActionGroup
            // 
            this.ActionGroup.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ActionGroup.ContextMenuStrip = this.contextMenuHelp;
            this.ActionGroup.Controls.Add(this.TrailBox);
            this.ActionGroup.Location = new System.Drawing.Point(4, 3);
            this.ActionGroup.Margin = new System.Windows.Forms.Padding(0);
            this.ActionGroup.Name = "ActionGroup";
            this.ActionGroup.Padding = new System.Windows.Forms.Padding(0);
            this.ActionGroup.Size = new System.Drawing.Size(796, 97);
            this.ActionGroup.TabIndex = 1;
            this.ActionGroup.TabStop = false;
            this.ActionGroup.Text = "Action Trail";
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(803, 602);
            this.Controls.Add(this.m_GraphAndLogContainer);
            this.Controls.Add(this.APUWriteButton);
            this.Controls.Add(this.APUReadButton);
            this.Controls.Add(this.grpDistanceUnits);
            this.Controls.Add(this.ptxLogo);
            this.Controls.Add(this.gbxReadWrite);
            this.Controls.Add(this.lblProgressStatus);
            this.Controls.Add(this.lblConnectionStatus);
            this.Controls.Add(this.sbrMain);
            this.Controls.Add(this.NewAPUBox);
            this.Controls.Add(this.menuStrip1);
            this.HelpButton = true;
            this.helpProvider1.SetHelpKeyword(this, "html\\hs10.htm");
            this.helpProvider1.SetHelpNavigator(this, System.Windows.Forms.HelpNavigator.Topic);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.MainMenuStrip = this.menuStrip1;
            this.MinimumSize = new System.Drawing.Size(800, 640);
            this.Name = "SpiderConfigForm";
            this.helpProvider1.SetShowHelp(this, false);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "500 Series Config";
            this.HelpButtonClicked += new System.ComponentModel.CancelEventHandler(this.SpiderConfig_HelpButtonClicked);
            this.Activated += new System.EventHandler(this.SpiderConfig_Activated);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.SpiderConfig_FormClosing);
            this.Load += new System.EventHandler(this.SpiderConfig_Load);
            this.Shown += new System.EventHandler(this.SpiderConfig_Shown);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.SpiderConfig_KeyDown);
            this.contextMenuHelp.ResumeLayout(false);
            this.NewAPUBox.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.zoneGrid)).EndInit();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.CableLenNumUpDown)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.LeadLenNumUpDown)).EndInit();
            this.grpDistanceUnits.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.sbpConnection)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.sbpStatus)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.sbpTooltip)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ptxLogo)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.m_GraphAndLogContainer.Panel1.ResumeLayout(false);
            this.m_GraphAndLogContainer.Panel2.ResumeLayout(false);
            this.m_GraphAndLogContainer.ResumeLayout(false);
            this.ActionGroup.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion

        /// <summary>
        /// Windows INI access used for config.ini and the .cfg files; GetPrivateProfileString
        /// copies the stored value, or the default given, into the buffer.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("kernel32")]
        private static extern long WritePrivateProfileString(string section, string key, string val, string filePath);
        [System.Runtime.InteropServices.DllImport("kernel32")]
        private static extern int GetPrivateProfileString(string section, string key, string def, StringBuilder retVal, int size, string filePath);

	    private bool m_AllowZoneReordering = false;
	    /// <summary>
	    /// Setting this re-evaluates whether the grid allows zone reordering.
	    /// </summary>
	    public bool AllowZoneReordering
	    {
	        get
	        {
	            return m_AllowZoneReordering;
	        }

	        set
	        {
	            m_AllowZoneReordering = value;
	            MaybeEnableZoneReordering();
	        }
	    }

	}
}
