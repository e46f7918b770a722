/*
 * A modal dialog for choosing a new APU date and time. Setting APUValue fills both the label and
 * the picker, and ChosenValue reads the picker back. A caller therefore sets APUValue before
 * ShowDialog and reads ChosenValue after OK.
 */
using System;
using System.Windows.Forms;

namespace SpiderConfig
{
    /// <summary>
    /// Asks for the date and time to set in the APU. APUValue is the unit's current time, shown
    /// and offered for editing; without it the computer's time is offered. ChosenValue is the
    /// time chosen.
    /// </summary>
    public class SetAPUTime : Form
    {
        private Label lblApu;
        private Label lblApuValue;
        private Label lblNew;
        private DateTimePicker dtpNew;
        private Button btnOK;
        private Button btnCancel;

        public SetAPUTime()
        {
            InitializeComponent();
        }

        public DateTime APUValue
        {
            set
            {
                lblApuValue.Text = value.ToString("MM/dd/yy HH:mm");
                dtpNew.Value = value;
            }
        }

        public DateTime ChosenValue
        {
            get { return dtpNew.Value; }
        }

        private void InitializeComponent()
        {
            this.lblApu = new Label();
            this.lblApuValue = new Label();
            this.lblNew = new Label();
            this.dtpNew = new DateTimePicker();
            this.btnOK = new Button();
            this.btnCancel = new Button();
            this.SuspendLayout();
            this.lblApu.Location = new System.Drawing.Point(12, 15);
            this.lblApu.Size = new System.Drawing.Size(90, 20);
            this.lblApu.Text = "APU time:";
            this.lblApuValue.Location = new System.Drawing.Point(108, 15);
            this.lblApuValue.Size = new System.Drawing.Size(140, 20);
            this.lblApuValue.Text = "Unknown";
            this.lblNew.Location = new System.Drawing.Point(12, 45);
            this.lblNew.Size = new System.Drawing.Size(90, 20);
            this.lblNew.Text = "New time:";
            this.dtpNew.Format = DateTimePickerFormat.Custom;
            this.dtpNew.CustomFormat = "MM/dd/yy HH:mm";
            this.dtpNew.Location = new System.Drawing.Point(108, 42);
            this.dtpNew.Size = new System.Drawing.Size(140, 20);
            this.btnOK.DialogResult = DialogResult.OK;
            this.btnOK.Location = new System.Drawing.Point(92, 80);
            this.btnOK.Size = new System.Drawing.Size(75, 24);
            this.btnOK.Text = "OK";
            this.btnCancel.DialogResult = DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(173, 80);
            this.btnCancel.Size = new System.Drawing.Size(75, 24);
            this.btnCancel.Text = "Cancel";
            this.AcceptButton = this.btnOK;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(260, 116);
            this.Controls.AddRange(new Control[] { lblApu, lblApuValue, lblNew, dtpNew, btnOK, btnCancel });
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Set APU Time";
            this.ResumeLayout(false);
        }
    }
}
