Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports Watchman

''' <summary>
''' Settings (frmset): save and reload, the IP camera list read by connectcam, and the camera search.
''' The settings files beside the exe (Application.StartupPath) are put back as they were after each test.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The three files beside the exe that the constructor moves aside before each test and Dispose
    ''' puts back after it.
    ''' </summary>
    Private ReadOnly names As String() = {"settings.mul", "shed.mul", "ipcamera.mul"}
    ''' <summary>
    ''' Bytes of each file that existed before the test, keyed by name; a name missing here means
    ''' the file was absent, so Dispose deletes whatever the test wrote under it.
    ''' </summary>
    Private ReadOnly kept As New Dictionary(Of String, Byte())

    Public Sub New()
        ' frmwebcam (whose settings frmset shares) is made but not loaded here: its start-up timers stay off.
        With Watchman.My.MyProject.Forms.frmwebcam
            .Timer1.Enabled = False
            .Timer2.Enabled = False
            .Timer3.Enabled = False
            .tmrmcnt.Enabled = False
        End With
        ' Each existing file is read and then deleted, so every test starts with none of the three
        ' files and frmset and connectcam see only what the test itself saves.
        For Each n In names
            Dim p = Path.Combine(Application.StartupPath, n)
            If File.Exists(p) Then kept(n) = File.ReadAllBytes(p) : File.Delete(p)
        Next
    End Sub

    ''' <summary>
    ''' xUnit makes a new instance per test, so this restore runs once after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Saving (getset) starts the mobile server; its accept thread would keep the test process alive.
        CType(Member(Watchman.My.MyProject.Forms.frmwebcam, "mobileserver"), httpserver).stop()
        For Each n In names
            Dim p = Path.Combine(Application.StartupPath, n)
            If kept.ContainsKey(n) Then File.WriteAllBytes(p, kept(n)) Else File.Delete(p)
        Next
    End Sub

    ''' <summary>
    ''' decrypt is given the path of a copy and the lines are read back from that same path, so the
    ''' saved file stays as the program will read it; overwrite True replaces a copy left by an
    ''' earlier run.
    ''' </summary>
    Private Shared Function Decoded(ByVal name As String) As String()
        Dim copy = Path.Combine(Application.StartupPath, "decoded-" & name)
        File.Copy(Path.Combine(Application.StartupPath, name), copy, True)
        Watchman.My.MyProject.Forms.frmwebcam.decrypt(copy)
        Dim lines = File.ReadAllLines(copy)
        File.Delete(copy)
        Return lines
    End Function

    ''' <summary>
    ''' Finds only instance fields declared on the object's own runtime type; private fields of a
    ''' base class are not returned by GetField with these flags.
    ''' </summary>
    Private Shared Function Member(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>
    ''' Keeps the message loop turning so work finished on other threads reaches the form; after 20
    ''' seconds it returns without failing, and the assert that follows reports the timeout.
    ''' </summary>
    Private Shared Sub Pump(ByVal until As Func(Of Boolean))
        Dim t = DateTime.Now
        While Not until() AndAlso (DateTime.Now - t).TotalSeconds < 20
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub SavedSettingsAreWrittenTakenByTheProgramAndShownAgain()
        Dim folder = Path.Combine(Application.StartupPath, "settings-test-output")
        Dim f As New frmset()
        f.Show()
        f.t3c2.Text = folder
        f.t3c4.Value = 12
        f.t4c9.Checked = True
        f.t1c8.Value = 8190
        f.Button2.PerformClick()

        Dim lines = Decoded("settings.mul")
        Assert.Equal(New String() {folder, "12", "False", "8190"}, New String() {lines(11), lines(12), lines(13), lines(59)})
        Assert.Equal(folder, Member(Watchman.My.MyProject.Forms.frmwebcam, "recordingpath"))
        Assert.Equal("night", Member(Watchman.My.MyProject.Forms.frmwebcam, "motionmode"))

        ' A fresh frmset loads from the saved file, so these asserts check the round trip and not
        ' the first form's controls.
        Dim g As New frmset()
        g.Show()
        Assert.Equal(folder, g.t3c2.Text)
        Assert.Equal(12D, g.t3c4.Value)
        Assert.True(g.t4c9.Checked)
        Assert.Equal(8190D, g.t1c8.Value)
        g.Close()
    End Sub

    <Fact>
    Public Sub IpCamerasAddedAndSavedAreConnectedByConnectcam()
        Dim f As New frmset()
        f.Show()
        f.TabControl1.SelectedTab = f.TabPage2
        f.TabControl2.SelectedTab = f.TabPage12
        f.t2c15.Text = "127.0.0.1:8301/a.jpg"
        f.t2c16.Text = "admin"
        f.t2c17.Text = "p,w"
        f.t2c18.PerformClick()
        f.t2c15.Text = "http://127.0.0.1:8302/b.jpg"
        f.t2c18.PerformClick()
        ' The second expected line has empty user and password although the test changed neither
        ' box after the first add.
        f.Button2.PerformClick()

        ' A field with a comma is quoted, so it reads back whole.
        Assert.Equal(New String() {"http://127.0.0.1:8301/a.jpg,admin,""p,w"",", "http://127.0.0.1:8302/b.jpg,,,"}, Decoded("ipcamera.mul"))
        Dim g As New frmset()
        g.Show()
        Assert.Equal(New Object() {"http://127.0.0.1:8301/a.jpg", "admin", "p,w"}, g.t2c19.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray())
        g.Close()
        ' A new frmwebcam, not the default instance, reads the saved list: two list entries and a
        ' CamMonitor2 show both cameras were taken.
        Dim w As New frmwebcam()
        w.GetType().GetMethod("connectcam", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, Nothing)
        Assert.Equal(2, w.ListBox1.Items.Count)
        Assert.NotNull(w.CamMonitor2)
    End Sub

    <Fact>
    Public Sub CameraSearchListsTheDescribedDevicesAndFillsTheSettings()
        Dim server As New HttpListener()
        server.Prefixes.Add("http://127.0.0.1:8309/")
        server.Start()
        Dim serve As New Thread(Sub()
                                    Try
                                        While True
                                            Dim c = server.GetContext()
                                            Dim n = c.Request.Url.AbsolutePath.Trim("/"c)
                                            Dim xml = "<?xml version=""1.0""?><root xmlns=""urn:schemas-upnp-org:device-1-0""><device>" &
                                                "<deviceType>urn:schemas-upnp-org:device:Basic:1.0</deviceType><friendlyName>Cam " & n & "</friendlyName>" &
                                                "<manufacturer>Maker" & n & "</manufacturer><modelName>M</modelName><modelNumber>X" & n & "</modelNumber>" &
                                                "<presentationURL>http://127.0.0.1:830" & n & "/</presentationURL></device></root>"
                                            Dim b = Text.Encoding.UTF8.GetBytes(xml)
                                            c.Response.OutputStream.Write(b, 0, b.Length)
                                            c.Response.Close()
                                        End While
                                    Catch ex As Exception
                                    End Try
                                End Sub)
        ' A background thread does not keep the process alive; the loop ends when server.Stop
        ' makes GetContext throw, which the empty Catch absorbs.
        serve.IsBackground = True
        serve.Start()
        ' The two description URLs served above, separated by ';'.
        Environment.SetEnvironmentVariable("WATCHMAN_UPNP_DEVICES", "http://127.0.0.1:8309/1;http://127.0.0.1:8309/2")
        Try
            Dim s = Watchman.My.MyProject.Forms.frmset
            s.Show()
            s.TabControl1.SelectedTab = s.TabPage2
            s.TabControl2.SelectedTab = s.TabPage12
            s.Button14.PerformClick()
            Dim d = Watchman.My.MyProject.Forms.frmdevicefinder
            Pump(Function() d.t2c19.DataSource IsNot Nothing)
            Assert.Equal(2, d.t2c19.Rows.Count)
            ' Row 1 is the second device; calling the double-click handler directly fills frmset
            ' with Maker2, X2 and the presentationURL's host and port without scheme or slash.
            d.t2c19.CurrentCell = d.t2c19.Rows(1).Cells(0)
            d.GetType().GetMethod("t2c19_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, New Object() {d.t2c19, EventArgs.Empty})
            Assert.Equal(New String() {"Maker2", "X2", "127.0.0.1:8302"}, New String() {s.ComboBox1.Text, s.ComboBox2.Text, s.t2c15.Text})
            d.Close()
            s.Close()
        Finally
            ' Stopping in Finally frees port 8309 even when an assert fails.
            server.Stop()
        End Try
    End Sub
End Class
