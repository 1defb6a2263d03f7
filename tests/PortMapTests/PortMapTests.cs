/*
 * xUnit tests that drive the forms by finding controls by name and clicking buttons, then check
 * the mapping table read back through UPnPNAT. Each test gets a fresh instance, so the constructor
 * closes all open forms and removes every mapping first. Open<T> depends on this reset to find
 * exactly one form of each type.
 */
using System.Linq;
using System.Windows.Forms;
using NATUPNPLib;
using PortMap;
using Xunit;

public class PortMapTests
{
    public PortMapTests()
    {
        // ToList takes a snapshot because closing a form removes it from OpenForms while the loop
        // runs.
        foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
        {
            form.Close();
        }
        foreach (IStaticPortMapping mapping in Table())
        {
            new UPnPNAT().StaticPortMappingCollection.Remove(mapping.ExternalPort, mapping.Protocol);
        }
    }

    static IStaticPortMapping[] Table()
    {
        return new UPnPNAT().StaticPortMappingCollection.Cast<IStaticPortMapping>().ToArray();
    }

    static Control Find(Form form, string name)
    {
        // Searches nested controls as well, and throws when no control has the name.
        return form.Controls.Find(name, true)[0];
    }

    static T Open<T>()
    {
        return Application.OpenForms.OfType<T>().Single();
    }

    // Starts Form1, opens the add window through its button and adds the given external port.
    static AddMappingForm OpenAddForm(string externalPort)
    {
        Form1 main = new Form1("8082");
        main.Show();
        ((Button)Find(main, "btnAdd")).PerformClick();
        AddMappingForm add = Open<AddMappingForm>();
        Find(add, "txtExternalPort").Text = externalPort;
        Find(add, "txtInternalPort").Text = "8080";
        ((Button)Find(add, "btnAdd")).PerformClick();
        return add;
    }

    [Fact]
    public void StartMapsItsPortToThisMachine()
    {
        Form1 main = new Form1("8082");
        // Show raises Load, which maps port 8082 before the table is read.
        main.Show();
        IStaticPortMapping mapping = Table().Single(m => m.ExternalPort == 8082);
        Assert.Equal("TCP", mapping.Protocol);
        Assert.Equal(main.LocalAddress, mapping.InternalClient);
        Assert.Contains("Watchman", mapping.Description);
        Assert.Contains("8082", Find(main, "lblMapped").Text);
    }

    [Fact]
    public void AddedMappingIsListed()
    {
        OpenAddForm("8080");
        ((Button)Find(Open<Form1>(), "btnList")).PerformClick();
        ListView list = (ListView)Find(Open<AllMappingsForm>(), "lvMappings");
        // The protocol is TCP because the combo box starts at index 0.
        Assert.Contains(list.Items.Cast<ListViewItem>(), i => i.SubItems[0].Text == "8080" && i.SubItems[1].Text == "TCP");
    }

    [Fact]
    public void PortOutOfRangeIsRefused()
    {
        AddMappingForm add = OpenAddForm("70000");
        // 70000 fails IsPort, so Add never reaches the table.
        Assert.DoesNotContain(Table(), m => m.ExternalPort == 70000);
        Assert.Contains("1 to 65535", Find(add, "lblMessage").Text);
    }
}
