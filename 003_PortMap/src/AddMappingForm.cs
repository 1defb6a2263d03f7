/*
 * Dialog that checks two port numbers and writes one mapping to the router's static mapping
 * collection. When WindowManager returns a main window, the constructor prefills the internal
 * client with that window's LocalAddress. The Add button checks both ports with IsPort before
 * calling Add and reports the outcome in lblMessage.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using NATUPNPLib;

namespace PortMap
{
    /// <summary>
    /// Puts one mapping on the router; a port that is not a number from 1 to 65535 is refused.
    /// </summary>
    public class AddMappingForm : Form
    {
        private TextBox txtExternalPort;
        private TextBox txtInternalPort;
        private ComboBox cboProtocol;
        private TextBox txtInternalClient;
        private TextBox txtDescription;
        private Button btnAdd;
        private Label lblMessage;

        public AddMappingForm()
        {
            InitializeComponent();
            Form1 mainForm = WindowManager.GetMainForm();
            if (mainForm != null)
            {
                txtInternalClient.Text = mainForm.LocalAddress;
            }
        }

        private void InitializeComponent()
        {
            this.txtExternalPort = new TextBox();
            this.txtInternalPort = new TextBox();
            this.cboProtocol = new ComboBox();
            this.txtInternalClient = new TextBox();
            this.txtDescription = new TextBox();
            this.btnAdd = new Button();
            this.lblMessage = new Label();
            this.SuspendLayout();
            string[] captions = { "External port", "Internal port", "Protocol", "Internal client", "Description" };
            Control[] fields = { this.txtExternalPort, this.txtInternalPort, this.cboProtocol, this.txtInternalClient, this.txtDescription };
            string[] names = { "txtExternalPort", "txtInternalPort", "cboProtocol", "txtInternalClient", "txtDescription" };
            for (int i = 0; i < fields.Length; i++)
            {
                Label caption = new Label();
                caption.Text = captions[i];
                caption.Location = new Point(12, 15 + i * 30);
                caption.Size = new Size(100, 20);
                fields[i].Name = names[i];
                fields[i].Location = new Point(120, 12 + i * 30);
                fields[i].Size = new Size(200, 20);
                this.Controls.Add(caption);
                this.Controls.Add(fields[i]);
            }
            this.cboProtocol.DropDownStyle = ComboBoxStyle.DropDownList;
            this.cboProtocol.Items.AddRange(new object[] { "TCP", "UDP" });
            this.cboProtocol.SelectedIndex = 0;
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.Location = new Point(120, 165);
            this.btnAdd.Size = new Size(90, 28);
            this.btnAdd.Text = "Add";
            this.btnAdd.Click += new EventHandler(this.btnAdd_Click);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Location = new Point(12, 200);
            this.lblMessage.Size = new Size(310, 20);
            this.ClientSize = new Size(334, 228);
            this.Controls.Add(this.btnAdd);
            this.Controls.Add(this.lblMessage);
            this.Name = "AddMappingForm";
            this.Text = "Add a mapping";
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Accepts only text that parses as an int from 1 to 65535: "70000" parses but fails the
        /// range check, and "abc" fails to parse.
        /// </summary>
        private static bool IsPort(string text, out int port)
        {
            return int.TryParse(text, out port) && port >= 1 && port <= 65535;
        }

        private void btnAdd_Click(object sender, EventArgs e)
        {
            int externalPort, internalPort;
            if (!IsPort(txtExternalPort.Text, out externalPort) || !IsPort(txtInternalPort.Text, out internalPort))
            {
                lblMessage.Text = "A port must be a number from 1 to 65535.";
                return;
            }
            // Protocol is the combo box text, so it is TCP or UDP.
            new UPnPNAT().StaticPortMappingCollection.Add(externalPort, cboProtocol.Text, internalPort, txtInternalClient.Text, true, txtDescription.Text);
            lblMessage.Text = "Added " + externalPort + "/" + cboProtocol.Text + ".";
        }
    }
}
