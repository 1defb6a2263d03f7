/*
 * Main window that, when it loads, maps the command-line port as TCP from the router to this
 * machine under the description "Watchman". Its buttons open the add and list windows through
 * WindowManager. The constructor stores the port string, and Load parses it.
 */
using System;
using System.Drawing;
using System.Net;
using System.Windows.Forms;
using NATUPNPLib;

namespace PortMap
{
    /// <summary>
    /// Main window: at start maps the TCP port given on the command line to this machine on the router,
    /// shows what it mapped, and opens the add and list windows.
    /// </summary>
    public class Form1 : Form
    {
        /// <summary>
        /// Uses the first address returned by the DNS lookup of this host's name, and
        /// AddMappingForm reads it to prefill its internal client.
        /// </summary>
        public string LocalAddress = Dns.GetHostByName(Dns.GetHostName()).AddressList[0].ToString();
        private string port;
        private Label lblMapped;
        private Button btnAdd;
        private Button btnList;

        public Form1(string port)
        {
            this.port = port;
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.lblMapped = new Label();
            this.btnAdd = new Button();
            this.btnList = new Button();
            this.SuspendLayout();
            this.lblMapped.Name = "lblMapped";
            this.lblMapped.Location = new Point(12, 12);
            this.lblMapped.Size = new Size(360, 40);
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.Location = new Point(12, 60);
            this.btnAdd.Size = new Size(170, 28);
            this.btnAdd.Text = "Add a mapping...";
            this.btnAdd.Click += new EventHandler(this.btnAdd_Click);
            this.btnList.Name = "btnList";
            this.btnList.Location = new Point(202, 60);
            this.btnList.Size = new Size(170, 28);
            this.btnList.Text = "All mappings...";
            this.btnList.Click += new EventHandler(this.btnList_Click);
            this.ClientSize = new Size(384, 100);
            this.Controls.Add(this.lblMapped);
            this.Controls.Add(this.btnAdd);
            this.Controls.Add(this.btnList);
            this.Name = "Form1";
            this.Text = "PortMap";
            this.Load += new EventHandler(this.Form1_Load);
            this.ResumeLayout(false);
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            int p;
            // Text that is not an integer, such as a missing argument, maps nothing.
            if (!int.TryParse(port, out p))
            {
                lblMapped.Text = "No port given.";
                return;
            }
            // External and internal port are the same number, and adding the same port again
            // replaces the earlier entry.
            new UPnPNAT().StaticPortMappingCollection.Add(p, "TCP", p, LocalAddress, true, "Watchman");
            lblMapped.Text = "Mapped TCP port " + p + " on the router to " + LocalAddress + ":" + p + " (Watchman).";
        }

        private void btnAdd_Click(object sender, EventArgs e)
        {
            WindowManager.ShowAddMappingForm();
        }

        private void btnList_Click(object sender, EventArgs e)
        {
            WindowManager.ShowAllMappingsForm();
        }
    }
}
