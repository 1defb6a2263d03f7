using System;
using System.Windows.Forms;

namespace PortMap
{
    static class Program
    {
        /// <summary>
        /// Watchman starts this as prt.exe &lt;port&gt;; Form1 maps that port on the router.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new Form1(args.Length > 0 ? args[0] : ""));
        }
    }
}
