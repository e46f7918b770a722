/*
 * Finds the serial ports that can be opened, asks each one whether an APU answers, lists the APUs
 * that do, and lets the user connect to one of them, writing progress to a text box. The first
 * Load starts a one-shot timer, and its tick runs the scan: GetSysCOMports fills COM_Ports, then
 * GetAPUs fills DetectedAPUs from those ports. The scan, the Connect/Disconnect toggle and
 * IsConnected all share the one oAPU object and its SerialPort, so each step disconnects before it
 * reuses the port. Close returns OK, with a prompt for file-only mode when nothing is connected,
 * and Exit returns Abort. Help requests from F1 or the context menu go out through the OnHelp
 * event.
 */
namespace SpiderConfig
{
  using System;
  using System.Collections;
  using System.ComponentModel;
  using System.Drawing;
  using System.Windows.Forms;
  using System.IO.Ports;

  using APUInterface;

  /// <summary>
  /// Connecting to SPIDeR
  /// </summary>
  public class ConfigScreen : System.Windows.Forms.Form
  {
    private System.Windows.Forms.Button btnDone;
    /// <summary>
    /// One interface object is used both for probing and for the real connection; a scan rewrites
    /// its SerialPort.PortName once for each port it tries.
    /// </summary>
    public APUInterface oAPU;
    /// <summary>
    /// Cleared by the first Load, so later loads do not start the automatic scan again.
    /// </summary>
    public bool FirstStartup;
    private System.Windows.Forms.Button btnScanAPUs;
    private System.Windows.Forms.TextBox tbxInfo;
    private System.Windows.Forms.Timer tmrConfig;
    private System.Windows.Forms.GroupBox groupBox1;
    private System.Windows.Forms.ComboBox cbxAPUs;
    private System.Windows.Forms.Button btnExit;
    private System.Windows.Forms.Button btnDisconnect;
    public System.Windows.Forms.HelpProvider helpProvider2;
    private System.Windows.Forms.ContextMenuStrip contextMenuHelp;
    private System.Windows.Forms.ToolStripMenuItem cmsiHelp;
    private System.ComponentModel.IContainer components;
		
    #region define and register our custom event handlers
    /// <summary>
    /// Raised by F1 and by the Help menu item; the handlers check for null, so with no subscriber
    /// nothing happens.
    /// </summary>
    public event OnHelpHandler OnHelp;

    // Specify the methods that execute when the event occurs.
    public delegate void OnHelpHandler( Control Requestor, HelpProvider HelpInfo );
    
    #endregion

    #region Construction, destruction
    /// <summary>
    /// Setup Window
    /// </summary>
    public ConfigScreen()
    {
      InitializeComponent();
      
      oAPU = new APUInterface();
      
      // Connect, Close and the list stay disabled until ExploreConnections has run once and
      // enables them.
      cbxAPUs.Enabled = false;
      btnDone.Enabled = false;
      btnDisconnect.Enabled = false;
      FirstStartup = true;
    }

    /// <summary>
    /// Clean up any resources being used
    /// </summary>
    /// <param name="disposing">true if managed resources should be disposed; otherwise, false</param>
    protected override void Dispose( bool disposing )
    {
      if( disposing )
      {
        if (components != null) 
        {
          components.Dispose();
        }
      }
      base.Dispose( disposing );
    }

    #endregion

    #region Windows Form Designer generated code
    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor
    /// </summary>
    private void InitializeComponent()
    {
		this.components = new System.ComponentModel.Container();
		System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ConfigScreen));
		this.btnDone = new System.Windows.Forms.Button();
		this.btnScanAPUs = new System.Windows.Forms.Button();
		this.tbxInfo = new System.Windows.Forms.TextBox();
		this.btnExit = new System.Windows.Forms.Button();
		this.tmrConfig = new System.Windows.Forms.Timer(this.components);
		this.groupBox1 = new System.Windows.Forms.GroupBox();
		this.cbxAPUs = new System.Windows.Forms.ComboBox();
		this.btnDisconnect = new System.Windows.Forms.Button();
		this.helpProvider2 = new System.Windows.Forms.HelpProvider();
		this.contextMenuHelp = new System.Windows.Forms.ContextMenuStrip(this.components);
		this.cmsiHelp = new System.Windows.Forms.ToolStripMenuItem();
		this.groupBox1.SuspendLayout();
		this.contextMenuHelp.SuspendLayout();
		this.SuspendLayout();
		// 
		// btnDone
		// 
		this.btnDone.BackColor = System.Drawing.SystemColors.Control;
		this.btnDone.Location = new System.Drawing.Point(216, 224);
		this.btnDone.Name = "btnDone";
		this.btnDone.Size = new System.Drawing.Size(88, 24);
		this.btnDone.TabIndex = 5;
		this.btnDone.Text = "Close";
		this.btnDone.UseVisualStyleBackColor = true;
		this.btnDone.Click += new System.EventHandler(this.btnDone_Click);
		// 
		// btnScanAPUs
		// 
		this.btnScanAPUs.BackColor = System.Drawing.SystemColors.Control;
		this.btnScanAPUs.Location = new System.Drawing.Point(64, 114);
		this.btnScanAPUs.Name = "btnScanAPUs";
		this.btnScanAPUs.Size = new System.Drawing.Size(184, 24);
		this.btnScanAPUs.TabIndex = 7;
		this.btnScanAPUs.Text = "Scan for serial ports and APUs";
		this.btnScanAPUs.UseVisualStyleBackColor = true;
		this.btnScanAPUs.Click += new System.EventHandler(this.btnScanAPUs_Click);
		// 
		// tbxInfo
		// 
		this.tbxInfo.AcceptsReturn = true;
		this.tbxInfo.AcceptsTab = true;
		this.tbxInfo.CausesValidation = false;
		this.tbxInfo.Location = new System.Drawing.Point(8, 8);
		this.tbxInfo.Multiline = true;
		this.tbxInfo.Name = "tbxInfo";
		this.tbxInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
		this.tbxInfo.Size = new System.Drawing.Size(296, 96);
		this.tbxInfo.TabIndex = 8;
		// 
		// btnExit
		// 
		this.btnExit.BackColor = System.Drawing.SystemColors.Control;
		this.btnExit.Location = new System.Drawing.Point(8, 224);
		this.btnExit.Name = "btnExit";
		this.btnExit.Size = new System.Drawing.Size(88, 24);
		this.btnExit.TabIndex = 9;
		this.btnExit.Text = "Exit program";
		this.btnExit.UseVisualStyleBackColor = true;
		this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
		// 
		// tmrConfig
		// 
		this.tmrConfig.Interval = 500;
		this.tmrConfig.Tick += new System.EventHandler(this.tmrConfig_Tick);
		// 
		// groupBox1
		// 
		this.groupBox1.Controls.Add(this.cbxAPUs);
		this.groupBox1.Location = new System.Drawing.Point(8, 152);
		this.groupBox1.Name = "groupBox1";
		this.groupBox1.Size = new System.Drawing.Size(296, 64);
		this.groupBox1.TabIndex = 10;
		this.groupBox1.TabStop = false;
		this.groupBox1.Text = " Select one of the available APUs ";
		// 
		// cbxAPUs
		// 
		this.cbxAPUs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
		this.cbxAPUs.Location = new System.Drawing.Point(11, 24);
		this.cbxAPUs.Name = "cbxAPUs";
		this.cbxAPUs.Size = new System.Drawing.Size(274, 21);
		this.cbxAPUs.TabIndex = 4;
		// 
		// btnDisconnect
		// 
		this.btnDisconnect.BackColor = System.Drawing.SystemColors.Control;
		this.btnDisconnect.Location = new System.Drawing.Point(112, 224);
		this.btnDisconnect.Name = "btnDisconnect";
		this.btnDisconnect.Size = new System.Drawing.Size(88, 24);
		this.btnDisconnect.TabIndex = 11;
		this.btnDisconnect.Text = "Connect";
		this.btnDisconnect.UseVisualStyleBackColor = true;
		this.btnDisconnect.Click += new System.EventHandler(this.btnDisconnect_Click);
		// 
		// helpProvider2
		// 
		this.helpProvider2.HelpNamespace = "";
		// 
		// contextMenuHelp
		// 
		this.contextMenuHelp.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
				this.cmsiHelp});
		this.contextMenuHelp.Name = "contextMenuStrip1";
		this.contextMenuHelp.Size = new System.Drawing.Size(107, 26);
		// 
		// cmsiHelp
		// 
		this.cmsiHelp.Name = "cmsiHelp";
		this.cmsiHelp.Size = new System.Drawing.Size(106, 22);
		this.cmsiHelp.Text = "Help";
		this.cmsiHelp.Click += new System.EventHandler(this.cmsiHelp_Click);
		// 
		// ConfigScreen
		// 
		this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
		this.BackColor = System.Drawing.SystemColors.Control;
		this.CausesValidation = false;
		this.ClientSize = new System.Drawing.Size(312, 253);
		this.ContextMenuStrip = this.contextMenuHelp;
		this.Controls.Add(this.btnDisconnect);
		this.Controls.Add(this.groupBox1);
		this.Controls.Add(this.btnExit);
		this.Controls.Add(this.tbxInfo);
		this.Controls.Add(this.btnScanAPUs);
		this.Controls.Add(this.btnDone);
		this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
		this.helpProvider2.SetHelpKeyword(this, "html\\hs30.htm");
		this.helpProvider2.SetHelpNavigator(this, System.Windows.Forms.HelpNavigator.Topic);
		this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
		this.KeyPreview = true;
		this.MaximizeBox = false;
		this.MinimizeBox = false;
		this.Name = "ConfigScreen";
		this.helpProvider2.SetShowHelp(this, true);
		this.ShowInTaskbar = false;
		this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
		this.Text = "APU Connection ";
		// After the Text: under Mono a caption that comes back with a later Text takes its height from the client area.
		this.ControlBox = false;
		this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.ConfigScreen_KeyDown);
		this.Load += new System.EventHandler(this.ConfigScreen_Load);
		this.groupBox1.ResumeLayout(false);
		this.contextMenuHelp.ResumeLayout(false);
		this.ResumeLayout(false);
		this.PerformLayout();
	}
    #endregion

		#region properties
    /// <summary>
    /// Check if theres an active connection 
    /// </summary>
    public bool IsConnected
    {
      // Only tells whether the shared port is open, so it is also true while a probe holds the
      // port.
      get { return (oAPU.SerialPort.IsOpen); }
    }

    #endregion

    #region public members
    public ArrayList COM_Ports = new ArrayList();
    public ArrayList DetectedAPUs = new ArrayList();

    /// <summary>
    /// Query system for COM ports
    /// </summary>
    public void GetSysCOMports()
    {
      string[] portnames = SerialPort.GetPortNames();

      COM_Ports.Clear();
      string ComPort = "";
      for( int i = 0; i < portnames.Length; i++ )
      {
        ComPort = portnames[i];
        oAPU.SerialPort.PortName = ComPort;
        // Up to three open attempts per port; any exception other than UnauthorizedAccessException
        // moves on to the next attempt, while UnauthorizedAccessException falls through to break,
        // so a port held by another program gets one attempt, stays closed and is not listed.
        for( int j = 0; j < 3; j++ )
        {
          try
          {
            oAPU.SerialPort.Open();
          }
          catch( UnauthorizedAccessException )
          {
          }
          catch( Exception )
          {
            continue;
          }
          break;
        }
        // A port is listed only if it opened and then closed again without an exception.
        try
        {
          if( oAPU.SerialPort.IsOpen )
          {
            oAPU.SerialPort.Close();
            COM_Ports.Add( ComPort );
          }
        }
        catch( Exception )
        {}
      }
    }

    /// <summary>
    /// Query available COM ports for TS_SPIDeR APUs
    /// </summary>
    public void GetAPUs()
    {
      DetectedAPUs.Clear();

      int i;

      foreach( string port in COM_Ports )
      {
        oAPU.SerialPort.PortName = port;
        // Up to four attempts, with 200 ms after each IOException; i reaches 4 only when all of
        // them failed, and exception types other than IOException are not caught here.
        for( i = 0; i < 4; i++ )
        {
          try 
          {
            oAPU.SerialPort.Open();
            break;
          }
          catch( System.IO.IOException )
          { 
            System.Threading.Thread.Sleep(200); 
          }
        }

        if( i == 4 )
        {
          MessageBox.Show("Failed to open \"" + port + " \".\r\n" + 
            "- Do a new scan and retry.", "Error opening COM port", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
        else
        {
          // An APU counts as found only when the version query succeeds; the port name is stored
          // in APU_Info before the entry is built from it.
          if( oAPU.APU_GetVersion() )
          {
            oAPU.APU_Info.COM_port = port;
            TS_APUinfo info = new TS_APUinfo( oAPU.APU_Info );
            DetectedAPUs.Add( info );
          }
          // Closes the port after every probe so that the next port can be opened on the same
          // SerialPort.
          oAPU.Disconnect();
        }
      }
    }
    #endregion

    #region private/protected members

    /// <summary>
    /// Enable/diable all Buttons
    /// </summary>
    /// <param name="enabled">True to enable all Buttons</param>
    private void SetControls( bool enabled )
    {
      foreach( Control ctrl in Controls )
      {
        // Checks only the form's direct children; the list inside groupBox1 is not a Button and
        // keeps its own state.
        if( ctrl is Button )
          ctrl.Enabled = enabled;
      }
    }

    /// <summary>
    /// Process COM and APU detection results
    /// </summary>
    /// <param name="_target">Link container</param>
    private void ExploreConnections( APUInterface _target )
    {
      SetControls( false );
      
      cbxAPUs.Items.Clear();
      tbxInfo.Text = "# Scanning for COM ports...";
      // The scan runs on the UI thread, so these Refresh calls are what let the text appear before
      // the blocking port work starts.
      cbxAPUs.Refresh();
      tbxInfo.Refresh();
      
      // Drops any open connection, because the scan reopens the same port under other names.
      oAPU.Disconnect();
      GetSysCOMports();
      if( COM_Ports.Count == 0 )
        tbxInfo.AppendText( "\r\nNo serial ports were found!" );
      else
      {
        tbxInfo.AppendText( "found:" );

        for( int i = 0; i < COM_Ports.Count; i++)
        { 
          tbxInfo.AppendText( "\r\n - " + COM_Ports[i].ToString() );
        }
      
        tbxInfo.AppendText( "\r\n# Scanning for APUs..." );
        tbxInfo.Refresh();

        GetAPUs();
        if( DetectedAPUs.Count == 0 )
          tbxInfo.AppendText( "\r\nNo APUs were found!" );
        else
        {
          tbxInfo.AppendText( "found:" );
          IEnumerator APUenumerator = DetectedAPUs.GetEnumerator();
          while( APUenumerator.MoveNext() )
          {
            TS_APUinfo o = (TS_APUinfo)APUenumerator.Current;
            tbxInfo.AppendText( "\r\n - " + o.ToString() );
            cbxAPUs.Items.Add( o );
          }
        }
      }

      // Selecting the first entry gives Connect a SelectedItem; with an empty list, Connect stays
      // disabled because it would have nothing to cast.
      if( cbxAPUs.Items.Count != 0 )
        cbxAPUs.SelectedIndex = 0;

      cbxAPUs.Enabled = (cbxAPUs.Items.Count != 0);
      btnDisconnect.Enabled = (cbxAPUs.Items.Count != 0);

      btnDone.Enabled = true;
      btnExit.Enabled = true;
      btnScanAPUs.Enabled = true;
    }
    #endregion

    #region eventhandlers
    private void btnDone_Click(object sender, System.EventArgs e)
    {
      if( !IsConnected )
      {
        // Without an open connection the user must agree to file-only mode; answering No leaves
        // the dialog open.
        DialogResult option = 
          MessageBox.Show("No APU was selected, do you want to use File-only mode?\r\n" +
          "(In this mode you cannot communicate with an APU)", 
          "Use File-only mode?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk);
        if( option == DialogResult.No )
          return;
      }
      this.DialogResult = DialogResult.OK;
      Hide();
    }

    private void btnExit_Click(object sender, System.EventArgs e)
    {
      DialogResult option = 
        MessageBox.Show("Close Program?","Confirmation",MessageBoxButtons.YesNo,MessageBoxIcon.Question);
      if (option == DialogResult.Yes)
      {
        oAPU.Disconnect();
        // Abort tells the caller that the user chose to quit rather than go on.
        this.DialogResult = DialogResult.Abort;
        Hide();
      }
    }

    private void ConfigScreen_Load(object sender, System.EventArgs e)
    {
      if( FirstStartup )
      {
        FirstStartup = false;
        // The timer lets Load return and the form appear before the blocking scan starts 500 ms
        // later.
        tmrConfig.Enabled = true;
      }
    }

    private void tmrConfig_Tick(object sender, System.EventArgs e)
    {
      tmrConfig.Enabled = false;
      // Disposed after the first tick, so the automatic scan runs at most once.
      tmrConfig.Dispose();

      ExploreConnections( oAPU );

      // With exactly one APU the program waits 1.5 s so the scan results can be read, then
      // connects, and on success closes as if Close had been pressed; with two or more the user
      // chooses.
      if( DetectedAPUs.Count == 1 )
      {
        System.Threading.Thread.Sleep(1500);
        btnDisconnect_Click(this, null );
        if( IsConnected )
          btnDone_Click(this, null);
      }
    }

    private void btnScanAPUs_Click(object sender, System.EventArgs e)
    {
      // A rescan needs the port, so any live connection is dropped first.
      if( IsConnected )
        btnDisconnect_Click( null, null );

      ExploreConnections( oAPU );
    }

    private void btnDisconnect_Click( object sender, System.EventArgs e)
    {
      bool res = true;

      if( IsConnected )
      {
        oAPU.Disconnect();
        tbxInfo.AppendText("\r\n# Disconnected");
      }
      else
      {
        oAPU.Disconnect();
        oAPU.APU_Info = (TS_APUinfo)cbxAPUs.SelectedItem;
        if( oAPU.APU_Info.DSPVersion < new Version("2.3.2") )
        {
          MessageBox.Show("This software requires 500 Series firmware versions larger or equal to 2.3.2\r\n" +
            "You are trying to connect to: \"" + oAPU.APU_Info.DSPVersion + " \"", 
            "Unsupported version", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
        else
        {
          tbxInfo.AppendText("\r\n# Connecting to " + oAPU.APU_Info.ToString() + " ...");
          res = oAPU.Connect();
          if( !res )
          {
            MessageBox.Show("Failed to open \"" + oAPU.APU_Info.ToString() + " \"\r\n" +
              "- Do a new scan and retry.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
          }
          tbxInfo.AppendText( res ? "OK":"failed" );
        }
      }
      // The caption follows the real port state rather than res, so a refused version or a failed
      // open leaves it at "Connect".
      btnDisconnect.Text = IsConnected ? "Disconnect":"Connect";
    }

    private void ConfigScreen_Deactivate(object sender, System.EventArgs e)
    {
    }
    #endregion
	
    #region misc

    #region public items
    /// <summary>
    /// Lets the caller read or replace the log text shown in the dialog.
    /// </summary>
    public string Messages
    {
      get { return this.tbxInfo.Text; }
      set { this.tbxInfo.Text = value; }
    }
    #endregion

    #region private/protected members
    /// <summary>
    /// Show information on this window
    /// </summary>
    private void cmsiHelp_Click(object sender, System.EventArgs e)
    {
      if( OnHelp != null )
      {
        // SourceControl is the control the context menu was opened on, so help can refer to that
        // control.
        OnHelp( contextMenuHelp.SourceControl, helpProvider2 );
      }
    }
    private void ConfigScreen_KeyDown(object sender, System.Windows.Forms.KeyEventArgs eargs)
    {
      // Intercept F1 key for showing help information
      if( eargs.KeyCode == Keys.F1 )
      {
        // The form sees F1 before the focused control does because KeyPreview is set.
        if( OnHelp != null )
        {
          OnHelp( this, helpProvider2 );
        }
      }            
    }
		#endregion

    #endregion
  }
}
