/*
 * Keeps the unit's advanced values in its own controls and exposes them as properties that the
 * main form reads and sets. The buttons and the zone-reordering checkbox call straight back into
 * the parent passed to the constructor. Both numeric fields send their value changes and
 * validation to the parent's shared handlers. SetFileOnlyMode and SetApuMode switch which actions
 * are available. F1 is caught at form level and handed to OnHelp subscribers along with this
 * form's help provider.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using APUInterface;

namespace SpiderConfig
{
    /// <summary>
    /// The APU's advanced parameters: the laser current read from the unit, the default laser
    /// current, the fault threshold (in graph units, 0.1 steps) and zone reordering, with the
    /// factory reset. The values are held here until the main form writes them, and a change
    /// lights the main form's write button. Closing only hides the window, so the main form keeps
    /// one instance.
    /// </summary>
    public class frmAdvanced : Form
    {
        private SpiderConfigForm m_Parent;
        private Label lblLaserI;
        private Label lblLaserIValue;
        private Label lblDefLaserI;
        private NumericUpDown nudDefLaserI;
        private Label lblFault;
        private NumericUpDown nudFaultThreshold;
        private CheckBox chkZoneReordering;
        private Button btnFactoryDefaults;
        private Button btnWrite;
        private Button btnClose;
        private HelpProvider helpProvider1;
        private int m_Laser_I;

        public event OnHelpHandler OnHelp;
        public delegate void OnHelpHandler(Control Requestor, HelpProvider HelpInfo);

        public frmAdvanced(SpiderConfigForm parent)
        {
            // Must come before InitializeComponent, which binds the numeric fields' events to
            // handlers on the parent; binding them with a null parent would fail.
            m_Parent = parent;
            InitializeComponent();
        }

        public string HelpNamespace
        {
            get { return helpProvider1.HelpNamespace; }
            set { helpProvider1.HelpNamespace = value; }
        }

        public decimal FaultThresholdValue
        {
            get { return nudFaultThreshold.Value; }
            // Setting a value outside 0 to 200 throws, and a real change raises ValueChanged into
            // the parent's handler, so loading values from code counts as a change too.
            set { nudFaultThreshold.Value = value; }
        }

        public int DefLaserI
        {
            get { return (int)nudDefLaserI.Value; }
            // No Minimum or Maximum is set, so the control keeps 0 to 100 and a value outside that
            // range throws here.
            set { nudDefLaserI.Value = value; }
        }

        public int Laser_I
        {
            get { return m_Laser_I; }
            set
            {
                m_Laser_I = value;
                lblLaserIValue.Text = value.ToString();
            }
        }

        /// <summary>
        /// Without a unit only the values for a .cfg file can be edited.
        /// </summary>
        public void SetFileOnlyMode()
        {
            // The numeric fields stay enabled so that values for a file can still be edited; only
            // the actions that talk to a unit are turned off.
            btnWrite.Enabled = false;
            btnFactoryDefaults.Enabled = false;
            chkZoneReordering.Enabled = false;
        }

        public void SetApuMode(TS_APUinfo info)
        {
            btnWrite.Enabled = true;
            // These two stay disabled unless the unit reports support for them.
            btnFactoryDefaults.Enabled = info.ResetFactorySupport;
            chkZoneReordering.Enabled = info.ZoneReorderingSupport;
        }

        private void btnWrite_Click(object sender, EventArgs e)
        {
            m_Parent.APUWrite(true);
        }

        private void btnFactoryDefaults_Click(object sender, EventArgs e)
        {
            m_Parent.RunSetFactoryDefaultsCommand();
        }

        private void chkZoneReordering_CheckedChanged(object sender, EventArgs e)
        {
            // Fires on every change, including one made from code.
            m_Parent.AllowZoneReordering = chkZoneReordering.Checked;
        }

        private void frmAdvanced_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Only a user's close is turned into a hide; other close reasons let the form close.
            if (e.CloseReason == CloseReason.UserClosing)
            {
                e.Cancel = true;
                Hide();
            }
        }

        private void frmAdvanced_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyPreview, set in InitializeComponent, lets the form see F1 before the focused
            // control does; with no subscriber the key does nothing here.
            if (e.KeyCode == Keys.F1 && OnHelp != null)
            {
                OnHelp(this, helpProvider1);
            }
        }

        private void InitializeComponent()
        {
            this.lblLaserI = new Label();
            this.lblLaserIValue = new Label();
            this.lblDefLaserI = new Label();
            this.nudDefLaserI = new NumericUpDown();
            this.lblFault = new Label();
            this.nudFaultThreshold = new NumericUpDown();
            this.chkZoneReordering = new CheckBox();
            this.btnFactoryDefaults = new Button();
            this.btnWrite = new Button();
            this.btnClose = new Button();
            this.helpProvider1 = new HelpProvider();
            ((ISupportInitialize)(this.nudDefLaserI)).BeginInit();
            ((ISupportInitialize)(this.nudFaultThreshold)).BeginInit();
            this.SuspendLayout();
            this.lblLaserI.Location = new System.Drawing.Point(12, 14);
            this.lblLaserI.Size = new System.Drawing.Size(150, 20);
            this.lblLaserI.Text = "Laser current [mA]";
            this.lblLaserIValue.Location = new System.Drawing.Point(170, 14);
            this.lblLaserIValue.Size = new System.Drawing.Size(70, 20);
            this.lblLaserIValue.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblDefLaserI.Location = new System.Drawing.Point(12, 42);
            this.lblDefLaserI.Size = new System.Drawing.Size(150, 20);
            this.lblDefLaserI.Text = "Default laser current [%]";
            this.nudDefLaserI.Location = new System.Drawing.Point(170, 40);
            this.nudDefLaserI.Size = new System.Drawing.Size(70, 20);
            this.nudDefLaserI.TextAlign = HorizontalAlignment.Center;
            this.nudDefLaserI.ValueChanged += new EventHandler(m_Parent.OnAnyNumericUpDownValueChanged);
            this.nudDefLaserI.Validating += new CancelEventHandler(m_Parent.OnAnyNumericUpDownValidating);
            this.lblFault.Location = new System.Drawing.Point(12, 70);
            this.lblFault.Size = new System.Drawing.Size(150, 20);
            this.lblFault.Text = "Fault threshold [%]";
            this.nudFaultThreshold.DecimalPlaces = 1;
            this.nudFaultThreshold.Increment = 0.1M;
            this.nudFaultThreshold.Maximum = 200;
            this.nudFaultThreshold.Location = new System.Drawing.Point(170, 68);
            this.nudFaultThreshold.Size = new System.Drawing.Size(70, 20);
            this.nudFaultThreshold.TextAlign = HorizontalAlignment.Center;
            this.nudFaultThreshold.ValueChanged += new EventHandler(m_Parent.OnAnyNumericUpDownValueChanged);
            this.nudFaultThreshold.Validating += new CancelEventHandler(m_Parent.OnAnyNumericUpDownValidating);
            this.chkZoneReordering.Location = new System.Drawing.Point(12, 96);
            this.chkZoneReordering.Size = new System.Drawing.Size(228, 22);
            this.chkZoneReordering.Text = "Allow zone reordering";
            this.chkZoneReordering.CheckedChanged += new EventHandler(this.chkZoneReordering_CheckedChanged);
            this.btnFactoryDefaults.Location = new System.Drawing.Point(12, 130);
            this.btnFactoryDefaults.Size = new System.Drawing.Size(100, 24);
            this.btnFactoryDefaults.Text = "Factory Defaults";
            this.btnFactoryDefaults.Click += new EventHandler(this.btnFactoryDefaults_Click);
            this.btnWrite.Location = new System.Drawing.Point(118, 130);
            this.btnWrite.Size = new System.Drawing.Size(58, 24);
            this.btnWrite.Text = "Write";
            this.btnWrite.Click += new EventHandler(this.btnWrite_Click);
            this.btnClose.DialogResult = DialogResult.Cancel;
            this.btnClose.Location = new System.Drawing.Point(182, 130);
            this.btnClose.Size = new System.Drawing.Size(58, 24);
            this.btnClose.Text = "Close";
            this.btnClose.Click += delegate { Hide(); };
            this.helpProvider1.SetHelpNavigator(this, HelpNavigator.TableOfContents);
            this.helpProvider1.SetShowHelp(this, true);
            this.CancelButton = this.btnClose;
            this.ClientSize = new System.Drawing.Size(252, 166);
            this.Controls.AddRange(new Control[] { lblLaserI, lblLaserIValue, lblDefLaserI, nudDefLaserI, lblFault,
                nudFaultThreshold, chkZoneReordering, btnFactoryDefaults, btnWrite, btnClose });
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.KeyPreview = true;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Advanced APU Parameters";
            this.FormClosing += new FormClosingEventHandler(this.frmAdvanced_FormClosing);
            this.KeyDown += new KeyEventHandler(this.frmAdvanced_KeyDown);
            ((ISupportInitialize)(this.nudDefLaserI)).EndInit();
            ((ISupportInitialize)(this.nudFaultThreshold)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
