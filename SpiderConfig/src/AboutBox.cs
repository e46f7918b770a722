using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace SpiderConfig
{
    /// <summary>
    /// Summary description for AboutBox.
    /// </summary>
    public class AboutBox : System.Windows.Forms.Form
    {
        /// <summary>
        /// Created in InitializeComponent and released by Dispose along with the form.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Button cmdClose;
        private System.Windows.Forms.GroupBox grpVersion;
        /// <summary>
        /// Each row pairs a fixed caption label on the left with a display label on the right,
        /// which the constructor may overwrite.
        /// </summary>
        private System.Windows.Forms.Label modelLabel;
        private System.Windows.Forms.Label modelDisplay;
        private System.Windows.Forms.Label serialNumberLabel;
        private System.Windows.Forms.Label serialNumberDisplay;
        private System.Windows.Forms.Label hardwareRevisionLabel;
        private System.Windows.Forms.Label hardwareRevisionDisplay;
        private System.Windows.Forms.Label manufacturingDateLabel;
        private System.Windows.Forms.Label manufacturingDateDisplay;
        private System.Windows.Forms.Label firmwareVersionLabel;
        private System.Windows.Forms.Label firmwareVersionDisplay;
        private System.Windows.Forms.Label copyrightDisplay;
        private System.Windows.Forms.Label copyright3rdPartyInfoDisplay;
        
        /// <summary>
        /// Null or empty arguments leave the designer text "Unknown" in place, except the hardware
        /// revision, whose row is hidden instead.
        /// </summary>
        public AboutBox(string model, string serialNumber, string hwRev, string manufDate, string fwVersion)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            if( !String.IsNullOrEmpty( model ) )
            {
                modelDisplay.Text = model;
            }

            if( !String.IsNullOrEmpty( serialNumber ) )
            {
                serialNumberDisplay.Text = serialNumber;
            }

            if( !String.IsNullOrEmpty( hwRev ) )
            {
                hardwareRevisionDisplay.Text = hwRev;
            }
            else
            {
                // The hardware revision display defaults to empty text, so with no value the whole
                // row is removed rather than left blank.
                hardwareRevisionLabel.Visible = false;
                hardwareRevisionDisplay.Visible = false;

                // Move the subsequent two controls up by the size of each line.
                manufacturingDateLabel.Top -= 20;
                manufacturingDateDisplay.Top -= 20;

                // Rows sit 20 pixels apart, so firmware moves from 100 to 80 and manufacturing
                // date from 80 to 60, closing the gap.
                firmwareVersionLabel.Top -= 20;
                firmwareVersionDisplay.Top -= 20;
            }

            // The row shift above changes only positions, so this text still lands in the
            // manufacturing date row, whether or not it has moved.
            if( !String.IsNullOrEmpty( manufDate ) )
            {
                manufacturingDateDisplay.Text = manufDate;
            }

            if( !String.IsNullOrEmpty( fwVersion ) )
            {
                firmwareVersionDisplay.Text = fwVersion;
            }

            // Appends the build year from the project resources after a space. Because each dialog
            // is a new instance, the year is appended only once per dialog.
            copyrightDisplay.Text = copyrightDisplay.Text + " " + Properties.Resources.BuildYear;
         }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Components are released only on an explicit Dispose, not during finalization, when
            // other managed objects may already be gone.
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            // The base call releases the form's own controls and window, so it must run even when
            // disposing is false.
            base.Dispose( disposing );
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AboutBox));
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.cmdClose = new System.Windows.Forms.Button();
            this.components = new System.ComponentModel.Container();
            this.grpVersion = new System.Windows.Forms.GroupBox();
            this.modelLabel = new System.Windows.Forms.Label();
            this.modelDisplay = new System.Windows.Forms.Label();
            this.serialNumberLabel = new System.Windows.Forms.Label();
            this.serialNumberDisplay = new System.Windows.Forms.Label();
            this.hardwareRevisionLabel = new System.Windows.Forms.Label();
            this.hardwareRevisionDisplay = new System.Windows.Forms.Label();
            this.manufacturingDateLabel = new System.Windows.Forms.Label();
            this.manufacturingDateDisplay = new System.Windows.Forms.Label();
            this.firmwareVersionLabel = new System.Windows.Forms.Label();
            this.firmwareVersionDisplay = new System.Windows.Forms.Label();
            this.copyrightDisplay = new System.Windows.Forms.Label();
            this.copyright3rdPartyInfoDisplay = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.grpVersion.SuspendLayout();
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
            // cmdClose
            // 
            this.cmdClose.BackColor = System.Drawing.SystemColors.Control;
            this.cmdClose.Location = new System.Drawing.Point(300, 317);
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.Size = new System.Drawing.Size(56, 24);
            this.cmdClose.TabIndex = 2;
            this.cmdClose.Text = "Close";
            this.cmdClose.UseVisualStyleBackColor = false;
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // grpVersion
            // 
            this.grpVersion.Controls.Add(this.modelLabel);
            this.grpVersion.Controls.Add(this.modelDisplay);
            this.grpVersion.Controls.Add(this.serialNumberLabel);
            this.grpVersion.Controls.Add(this.serialNumberDisplay);
            this.grpVersion.Controls.Add(this.hardwareRevisionLabel);
            this.grpVersion.Controls.Add(this.hardwareRevisionDisplay);
            this.grpVersion.Controls.Add(this.manufacturingDateLabel);
            this.grpVersion.Controls.Add(this.manufacturingDateDisplay);
            this.grpVersion.Controls.Add(this.firmwareVersionLabel);
            this.grpVersion.Controls.Add(this.firmwareVersionDisplay);
            this.grpVersion.Controls.Add(this.copyrightDisplay);
            this.grpVersion.Controls.Add(this.copyright3rdPartyInfoDisplay);
            this.grpVersion.Location = new System.Drawing.Point(34, 88);
            this.grpVersion.Name = "grpVersion";
            this.grpVersion.Size = new System.Drawing.Size(300, 129);
            this.grpVersion.TabIndex = 19;
            this.grpVersion.TabStop = false;
            this.grpVersion.Text = "Version Information";
            // 
            // modelLabel
            // 
            this.modelLabel.Location = new System.Drawing.Point(16, 20);
            this.modelLabel.Name = "modelLabel";
            this.modelLabel.Size = new System.Drawing.Size(110, 16);
            this.modelLabel.TabIndex = 30;
            this.modelLabel.Text = "Model Name:";
            this.modelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // modelDisplay
            // 
            this.modelDisplay.Location = new System.Drawing.Point(152, 20);
            this.modelDisplay.Name = "modelDisplay";
            this.modelDisplay.Size = new System.Drawing.Size(137, 16);
            this.modelDisplay.TabIndex = 29;
            this.modelDisplay.Text = "Unknown";
            this.modelDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // serialNumberLabel
            // 
            this.serialNumberLabel.Location = new System.Drawing.Point(16, 40);
            this.serialNumberLabel.Name = "serialNumberLabel";
            this.serialNumberLabel.Size = new System.Drawing.Size(110, 16);
            this.serialNumberLabel.TabIndex = 24;
            this.serialNumberLabel.Text = "Serial number:";
            this.serialNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // serialNumberDisplay
            // 
            this.serialNumberDisplay.Location = new System.Drawing.Point(152, 40);
            this.serialNumberDisplay.Name = "serialNumberDisplay";
            this.serialNumberDisplay.Size = new System.Drawing.Size(137, 16);
            this.serialNumberDisplay.TabIndex = 28;
            this.serialNumberDisplay.Text = "Unknown";
            this.serialNumberDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // hardwareRevisionLabel
            // 
            this.hardwareRevisionLabel.Location = new System.Drawing.Point(16, 60);
            this.hardwareRevisionLabel.Name = "hardwareRevisionLabel";
            this.hardwareRevisionLabel.Size = new System.Drawing.Size(110, 16);
            this.hardwareRevisionLabel.TabIndex = 27;
            this.hardwareRevisionLabel.Text = "Hardware revision:";
            this.hardwareRevisionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // hardwareRevisionDisplay
            // 
            this.hardwareRevisionDisplay.Location = new System.Drawing.Point(152, 60);
            this.hardwareRevisionDisplay.Name = "hardwareRevisionDisplay";
            this.hardwareRevisionDisplay.Size = new System.Drawing.Size(137, 16);
            this.hardwareRevisionDisplay.TabIndex = 26;
            this.hardwareRevisionDisplay.Text = "";
            this.hardwareRevisionDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // manufacturingDateLabel
            // 
            this.manufacturingDateLabel.Location = new System.Drawing.Point(16, 80);
            this.manufacturingDateLabel.Name = "manufacturingDateLabel";
            this.manufacturingDateLabel.Size = new System.Drawing.Size(110, 16);
            this.manufacturingDateLabel.TabIndex = 25;
            this.manufacturingDateLabel.Text = "Manufactured date:";
            this.manufacturingDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // manufacturingDateDisplay
            // 
            this.manufacturingDateDisplay.Location = new System.Drawing.Point(152, 80);
            this.manufacturingDateDisplay.Name = "manufacturingDateDisplay";
            this.manufacturingDateDisplay.Size = new System.Drawing.Size(137, 16);
            this.manufacturingDateDisplay.TabIndex = 27;
            this.manufacturingDateDisplay.Text = "Unknown";
            this.manufacturingDateDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // firmwareVersionLabel
            // 
            this.firmwareVersionLabel.Location = new System.Drawing.Point(16, 100);
            this.firmwareVersionLabel.Name = "firmwareVersionLabel";
            this.firmwareVersionLabel.Size = new System.Drawing.Size(110, 16);
            this.firmwareVersionLabel.TabIndex = 21;
            this.firmwareVersionLabel.Text = "Firmware version:";
            this.firmwareVersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // firmwareVersionDisplay
            // 
            this.firmwareVersionDisplay.Location = new System.Drawing.Point(152, 100);
            this.firmwareVersionDisplay.Name = "firmwareVersionDisplay";
            this.firmwareVersionDisplay.Size = new System.Drawing.Size(137, 16);
            this.firmwareVersionDisplay.TabIndex = 22;
            this.firmwareVersionDisplay.Text = "Unknown";
            this.firmwareVersionDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // copyrightDisplay
            // 
            this.copyrightDisplay.Location = new System.Drawing.Point(80, 262);
            this.copyrightDisplay.Name = "copyrightDisplay";
            this.copyrightDisplay.Size = new System.Drawing.Size(200, 23);
            this.copyrightDisplay.TabIndex = 3;
            this.copyrightDisplay.Text = "Copyright © GalneVel, Inc.";
            this.copyrightDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // copyright3rdPartyInfoDisplay
            // 
            this.copyright3rdPartyInfoDisplay.Location = new System.Drawing.Point(12, 285);
            this.copyright3rdPartyInfoDisplay.Name = "copyright3rdPartyInfoDisplay";
            this.copyright3rdPartyInfoDisplay.Size = new System.Drawing.Size(344, 23);
            this.copyright3rdPartyInfoDisplay.TabIndex = 23;
            this.copyright3rdPartyInfoDisplay.Text = "Portions Copyright 1993-2003, Sax Software Corp.";
            this.copyright3rdPartyInfoDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // AboutBox
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.CausesValidation = false;
            this.ClientSize = new System.Drawing.Size(368, 353);
            this.Controls.Add(this.copyrightDisplay);
            this.Controls.Add(this.grpVersion);
            this.Controls.Add(this.cmdClose);
            this.Controls.Add(this.copyright3rdPartyInfoDisplay);
            this.Controls.Add(this.pictureBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AboutBox";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "About 500 Series Config";
            // After the Text: under Mono a caption that comes back with a later Text takes its height from the client area.
            this.ControlBox = false;
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.grpVersion.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        /// <summary>
        /// This handler is attached to the Close button in InitializeComponent. ControlBox is
        /// false, so the caption bar offers no close button of its own.
        /// </summary>
        private void cmdClose_Click(object sender, System.EventArgs e)
        {
            // Disposing releases the form and its controls; this instance cannot be shown again.
            Dispose();
        }
    }
}
