/*
 * Sends the typed text through the parent's current unit connection, then appends the command and
 * its reply to a read-only log. Send is the accept button, so Enter sends.
 */
using System;
using System.Windows.Forms;

namespace SpiderConfig
{
    /// <summary>
    /// Raw command terminal to the connected APU (advanced mode): each line typed is sent as it
    /// is, and the reply up to the prompt is shown.
    /// </summary>
    public class frmTerminal : Form
    {
        private SpiderConfigForm m_Parent;
        private TextBox txtOutput;
        private TextBox txtCommand;
        private Button btnSend;
        private Button btnClose;

        public frmTerminal(SpiderConfigForm parent)
        {
            m_Parent = parent;
            InitializeComponent();
        }

        private void btnSend_Click(object sender, EventArgs e)
        {
            // Looked up on every send, so this uses whatever connection the parent holds at that
            // moment.
            APUInterface.APUInterface apu = m_Parent.COM_ConfigScreen.oAPU;
            string reply;
            try
            {
                apu.CMD_TxSimple(txtCommand.Text);
                // ReadTo drops the prompt it waits for, so the prompt is added back; ReadTo blocks
                // until the port's read timeout.
                reply = apu.SerialPort.ReadTo(APUInterface.APUInterface.CMD_Prompt) + APUInterface.APUInterface.CMD_Prompt;
            }
            catch (TimeoutException)
            {
                // On a timeout, whatever bytes have arrived are still shown, followed by a note.
                reply = apu.SerialPort.ReadExisting() + "\r\n(no prompt)\r\n";
            }
            catch (Exception ex)
            {
                reply = ex.Message + "\r\n";
            }
            // Null characters are stripped before the reply is displayed.
            txtOutput.AppendText(txtCommand.Text + "\r\n" + reply.Replace("\0", "") + "\r\n");
            txtCommand.Clear();
        }

        private void InitializeComponent()
        {
            this.txtOutput = new TextBox();
            this.txtCommand = new TextBox();
            this.btnSend = new Button();
            this.btnClose = new Button();
            this.SuspendLayout();
            this.txtOutput.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.txtOutput.Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9F);
            this.txtOutput.Location = new System.Drawing.Point(8, 8);
            this.txtOutput.Multiline = true;
            this.txtOutput.ReadOnly = true;
            this.txtOutput.ScrollBars = ScrollBars.Vertical;
            this.txtOutput.Size = new System.Drawing.Size(464, 300);
            this.txtCommand.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.txtCommand.Location = new System.Drawing.Point(8, 318);
            this.txtCommand.Size = new System.Drawing.Size(300, 20);
            this.btnSend.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.btnSend.Location = new System.Drawing.Point(316, 316);
            this.btnSend.Size = new System.Drawing.Size(75, 24);
            this.btnSend.Text = "Send";
            this.btnSend.Click += new EventHandler(this.btnSend_Click);
            this.btnClose.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.btnClose.DialogResult = DialogResult.Cancel;
            this.btnClose.Location = new System.Drawing.Point(397, 316);
            this.btnClose.Size = new System.Drawing.Size(75, 24);
            this.btnClose.Text = "Close";
            this.AcceptButton = this.btnSend;
            this.CancelButton = this.btnClose;
            this.ClientSize = new System.Drawing.Size(480, 348);
            this.Controls.AddRange(new Control[] { txtOutput, txtCommand, btnSend, btnClose });
            this.ActiveControl = this.txtCommand;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "APU Terminal";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
