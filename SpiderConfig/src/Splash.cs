using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

// Ignore variables that are assigned but never used.
#pragma warning disable 168
#pragma warning disable 414

namespace SpiderConfig
{
    /// <summary>
    /// This splash form is mostly used for providing status information during long running
    /// operations in the user interface.  It can also be used for progress dialogs etc...
    /// 
    /// STATUS is a pulic property that allows calling functions to set the status text in
    /// the form.  This can be very useful for long running operations, or operations that interact 
    /// with the device.
    /// 
    /// The internal timer advances the progress bar on each tick and closes the form
    /// once the progress bar reaches its maximum.
    /// </summary>
    
    public class Splash : System.Windows.Forms.Form
    {
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.TextBox Status;
        private System.ComponentModel.IContainer components;
        public System.Windows.Forms.ProgressBar pgbSplash;
        private System.Windows.Forms.Timer tmrDelay;        // Used for delaying the closure of the dialog by N milliseconds.


        public Splash( bool bAbout )
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            Status.Visible = true;
            Status.Enabled = true;

            // An empty caption together with ControlBox false removes the title bar from the
            // window.
            this.Text = "";
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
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


        /// <summary>
        /// Setter only; like any control access, call it on the UI thread.
        /// </summary>
        public string STATUS { set { Status.Text = value; } }
			

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Splash));
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.Status = new System.Windows.Forms.TextBox();
            this.pgbSplash = new System.Windows.Forms.ProgressBar();
            this.tmrDelay = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(74, 8);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(236, 48);
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            // 
            // Status
            // 
            this.Status.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.Status.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.Status.CausesValidation = false;
            this.Status.Cursor = System.Windows.Forms.Cursors.Default;
            this.Status.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Status.Location = new System.Drawing.Point(12, 138);
            this.Status.Multiline = true;
            this.Status.Name = "Status";
            this.Status.ReadOnly = true;
            this.Status.Size = new System.Drawing.Size(344, 32);
            this.Status.TabIndex = 22;
            this.Status.TabStop = false;
            this.Status.Text = "This may take a while; please wait...";
            this.Status.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // pgbSplash
            // 
            this.pgbSplash.BackColor = System.Drawing.SystemColors.ControlLight;
            this.pgbSplash.Location = new System.Drawing.Point(44, 176);
            this.pgbSplash.Name = "pgbSplash";
            this.pgbSplash.Size = new System.Drawing.Size(280, 24);
            this.pgbSplash.TabIndex = 21;
            // 
            // tmrDelay
            // 
            this.tmrDelay.Tick += new EventHandler(tmrDelay_Tick);
            // 
            // Splash
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.CausesValidation = false;
            this.ClientSize = new System.Drawing.Size(368, 353);
            this.ControlBox = false;
            this.Controls.Add(this.Status);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.pgbSplash);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Splash";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Long operation window";
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        /// <summary>
        /// With the default Value 0, Maximum 100 and timer interval 100 ms, the form closes after
        /// 100 ticks, about 10 seconds.
        /// </summary>
        private void tmrDelay_Tick(object sender, System.EventArgs e)
        {
            // Value must be below Maximum when a tick fires, since incrementing past Maximum
            // throws ArgumentOutOfRangeException.
            pgbSplash.Value++;

            if( pgbSplash.Value == pgbSplash.Maximum )
            {
                // Stopping the timer before Close keeps a later tick from incrementing the bar on
                // the closing form.
                tmrDelay.Enabled = false;
                Close();
            }
        }

    }
}
