// Stand-in for Windows' NAT UPnP interface (NATUPNPLib: UPnPNAT and its static port mapping collection),
// through which a Windows program talks to the router, a device. This plain stand-in keeps the router's
// mapping table in router-mappings.txt beside the program (the install folder), one mapping a line,
// tab-separated, so the windows, later runs and a test see the same table.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;

namespace NATUPNPLib
{
    public interface IStaticPortMapping
    {
        int ExternalPort { get; }
        string Protocol { get; }
        int InternalPort { get; }
        string InternalClient { get; }
        bool Enabled { get; }
        string Description { get; }
    }

    public interface IStaticPortMappingCollection : IEnumerable
    {
        IStaticPortMapping Add(int lExternalPort, string bstrProtocol, int lInternalPort, string bstrInternalClient, bool bEnabled, string bstrDescription);
        void Remove(int lExternalPort, string bstrProtocol);
    }

    public class UPnPNAT
    {
        public IStaticPortMappingCollection StaticPortMappingCollection
        {
            get { return new RouterTable(); }
        }
    }

    class StaticPortMapping : IStaticPortMapping
    {
        public int ExternalPort { get; set; }
        public string Protocol { get; set; }
        public int InternalPort { get; set; }
        public string InternalClient { get; set; }
        public bool Enabled { get; set; }
        public string Description { get; set; }
    }

    class RouterTable : IStaticPortMappingCollection
    {
        static readonly string TablePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "router-mappings.txt");

        static List<StaticPortMapping> Read()
        {
            List<StaticPortMapping> table = new List<StaticPortMapping>();
            if (!File.Exists(TablePath))
            {
                return table;
            }
            foreach (string line in File.ReadAllLines(TablePath))
            {
                string[] f = line.Split('\t');
                table.Add(new StaticPortMapping { ExternalPort = int.Parse(f[0]), Protocol = f[1], InternalPort = int.Parse(f[2]), InternalClient = f[3], Enabled = bool.Parse(f[4]), Description = f[5] });
            }
            return table;
        }

        static void Write(List<StaticPortMapping> table)
        {
            File.WriteAllLines(TablePath, table.ConvertAll(m => string.Join("\t", m.ExternalPort, m.Protocol, m.InternalPort, m.InternalClient, m.Enabled, m.Description)));
        }

        // A router keeps one mapping per external port and protocol; adding it again replaces it.
        public IStaticPortMapping Add(int lExternalPort, string bstrProtocol, int lInternalPort, string bstrInternalClient, bool bEnabled, string bstrDescription)
        {
            List<StaticPortMapping> table = Read();
            table.RemoveAll(m => m.ExternalPort == lExternalPort && m.Protocol == bstrProtocol);
            StaticPortMapping mapping = new StaticPortMapping { ExternalPort = lExternalPort, Protocol = bstrProtocol, InternalPort = lInternalPort, InternalClient = bstrInternalClient, Enabled = bEnabled, Description = bstrDescription };
            table.Add(mapping);
            Write(table);
            return mapping;
        }

        public void Remove(int lExternalPort, string bstrProtocol)
        {
            List<StaticPortMapping> table = Read();
            table.RemoveAll(m => m.ExternalPort == lExternalPort && m.Protocol == bstrProtocol);
            Write(table);
        }

        public IEnumerator GetEnumerator()
        {
            return Read().GetEnumerator();
        }
    }
}
