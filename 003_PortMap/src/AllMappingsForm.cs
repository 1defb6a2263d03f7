/*
 * Window that lists every mapping in the router's collection in five columns. FillList runs on
 * both Load and Activated, and it clears the rows before reading the table again, so returning to
 * the window shows the current mappings without duplicate rows.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using NATUPNPLib;

namespace PortMap
{
    /// <summary>
    /// Lists the router's mappings; the list is read again whenever the window is activated.
    /// </summary>
    public class AllMappingsForm : Form
    {
        private ListView lvMappings;

        public AllMappingsForm()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.lvMappings = new ListView();
            this.SuspendLayout();
            this.lvMappings.Name = "lvMappings";
            this.lvMappings.Dock = DockStyle.Fill;
            this.lvMappings.View = View.Details;
            this.lvMappings.FullRowSelect = true;
            this.lvMappings.Columns.Add("External port", 90);
            this.lvMappings.Columns.Add("Protocol", 70);
            this.lvMappings.Columns.Add("Internal port", 90);
            this.lvMappings.Columns.Add("Internal client", 120);
            this.lvMappings.Columns.Add("Description", 150);
            this.ClientSize = new Size(540, 260);
            this.Controls.Add(this.lvMappings);
            this.Name = "AllMappingsForm";
            this.Text = "All mappings";
            this.Load += new EventHandler(this.FillList);
            this.Activated += new EventHandler(this.FillList);
            this.ResumeLayout(false);
        }

        private void FillList(object sender, EventArgs e)
        {
            lvMappings.Items.Clear();
            foreach (IStaticPortMapping mapping in new UPnPNAT().StaticPortMappingCollection)
            {
                // Subitems follow the column order, and Enabled is not shown.
                lvMappings.Items.Add(new ListViewItem(new string[] { mapping.ExternalPort.ToString(), mapping.Protocol, mapping.InternalPort.ToString(), mapping.InternalClient, mapping.Description }));
            }
        }
    }
}
