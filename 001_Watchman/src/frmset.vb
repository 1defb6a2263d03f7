' A settings dialog that fills its controls and two DataTables from saved settings through
' getdefault, and writes them back through Savedata, Saverecord and Saverecord1 before
' frmwebcam.getset applies them. It shares state with frmwebcam: dmv, crk and the audio source
' list are copied in on load. Each network action makes two requests through
' frmwebcam.getdatafrompage. The first reply from ListBox4 item 1 becomes the prefix of a second
' address built from another ListBox4 item, crk and the form's values. Every such action returns
' at once when dmv is True.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports Watchman.ManageVideo
Imports Watchman.NetworkPublic
Imports AForge.Vision.Motion
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports UPNPLib
Imports System.Runtime.InteropServices
Imports Watchman.pub
Imports NAudio
Imports NAudio.Wave.SampleProviders
Imports System.Management
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label97 As System.Windows.Forms.Label

    Dim wmi As wmireg
    ''' <summary>
    ''' Copied from frmwebcam on load and sent in the verify, port and IP requests; only the
    ''' recharge request passes it through encrypttext.
    ''' </summary>
    Dim crk As String
    ''' <summary>
    ''' Button11 fills port1 and port2 from t5c1 and t1c8 just before it builds its request.
    ''' </summary>
    Dim port1 As String
    Dim port2 As String

    ''' <summary>
    ''' The settings files are encoded as frmwebcam encodes them.
    ''' </summary>
    Private Sub encrypt(ByVal fnm$)
        frmwebcam.encrypt(fnm)
    End Sub
    Private Sub decrypt(ByVal fnm$)
        frmwebcam.decrypt(fnm)
    End Sub
    ''' <summary>
    ''' Restores each tab's defaults through its reset handler, as frmwebcam.setalldefault does.
    ''' </summary>
    Private Sub setalldefault()
        ' Both locals stay Nothing, so each reset handler is called with Nothing for sender and e.
        Dim e As EventArgs
        Dim sender4 As Object
        t1c7_Click(sender4, e)
        t2c13_Click(sender4, e)
        t3c5_Click(sender4, e)
        t4c17_Click(sender4, e)
        t5c3_Click(sender4, e)
        t6c12_Click(sender4, e)
        t7c4_Click(sender4, e)
        t8c14_Click(sender4, e)
    End Sub

    ''' <summary>
    ''' Opens on the saved settings. dmv and crk are frmwebcam's; the audio device lists are
    ''' frmwebcam's, and the grids get the columns of shed.mul and ipcamera.mul.
    ''' </summary>
    Private Sub frmset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dmv = frmwebcam.dmv
        crk = frmwebcam.crk
        ' Offers the whole numbers 1 to 50 as t4c25 choices.
        For u = 1 To 50
            t4c25.Items.Add(u)
        Next
        ' The three lists are filled in one pass in the same order, so an index in any of them
        ' matches the same index in frmwebcam.sourcelist.
        For u = 0 To frmwebcam.sourcelist.Items.Count - 1
            t3c13.Items.Add(frmwebcam.sourcelist.Items(u))
            chlist.Items.Add(frmwebcam.sourcelist.Items(u))
            chlist1.Items.Add(frmwebcam.sourcelist.Items(u))
        Next
        ' With u from 1 to 5, rs1 gets columns c1 to c5, while rs2 gets only c1 to c3 because the
        ' If stops at 3.
        For u = 1 To 5
            rs1.Columns.Add("c" & u, System.Type.GetType("System.String"))
            If u <= 3 Then rs2.Columns.Add("c" & u, System.Type.GetType("System.String"))
        Next
        ' The grids' windows are made before getdefault binds and titles them (Mono binds a grid again
        ' when its window is made, which would drop the titles).
        Dim h As IntPtr = t2c19.Handle
        h = t8c13.Handle
        getdefault()
        ' Calling both handlers directly applies the enabled state for the loaded values, since
        ' CheckedChanged is not raised when Checked is set to the value it already has.
        t3c12_CheckedChanged(sender, e)
        t4c24_CheckedChanged(sender, e)
    End Sub

    Private Sub frmset_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmwebcam.bb4.Image = frmwebcam.b4.Image
    End Sub

    ''' <summary>
    ''' The settings window stays centred on the screen, as the other dialogs open.
    ''' </summary>
    Private Sub frmset_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Normal Then Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' Saves settings.mul, shed.mul and ipcamera.mul, and the running program takes them.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The three files are written before frmwebcam.getset runs, so it reads the values just
        ' entered rather than the old ones.
        Savedata()
        Saverecord()
        Saverecord1()
        frmwebcam.getset()
        Me.Close()
    End Sub

    Private Sub t10c2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t10c2.Click
        ' Clicking t10c2 clears the other two, so at most one of the three stays checked after the
        ' click.
        t10c1.Checked = False
        t10c3.Checked = False
    End Sub

    Private Sub t3c12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3c12.CheckedChanged
        chlist.Enabled = t3c12.Checked
        Label75.Enabled = t3c12.Checked
        ' Unchecking t3c12 also clears every chlist item, so a disabled list keeps no checked
        ' entries.
        If t3c12.Checked = False Then
            For I = 0 To chlist.Items.Count - 1
                chlist.SetItemChecked(I, False)
            Next I
        End If
    End Sub

    Private Sub t4c24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c24.CheckedChanged
        chlist1.Enabled = t4c24.Checked
        Label79.Enabled = t4c24.Checked
        t4c25.Enabled = t4c24.Checked
        If t4c24.Checked = False Then
            For I = 0 To chlist1.Items.Count - 1
                chlist1.SetItemChecked(I, False)
            Next I
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Label82.Text = ComboBox1.Text
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Label83.Text = ComboBox2.Text
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        frmdevicefinder.Show()
    End Sub

    ''' <summary>
    ''' Adds a camera to the list that Save writes to ipcamera.mul. An address without a scheme
    ''' (as the camera search gives it) is taken as http.
    ''' </summary>
    Private Sub t2c18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c18.Click
        ' Only an empty link is rejected; a link of spaces passes.
        If t2c15.Text = "" Then
            MsgBox("Please enter camera link.", MsgBoxStyle.Critical, "Add IP Camera")
            t2c15.Focus()
            Exit Sub
        End If
        Dim r As DataRow = rs2.NewRow
        If InStr(t2c15.Text, "://") > 0 Then r("c1") = t2c15.Text Else r("c1") = "http://" & t2c15.Text
        r("c2") = t2c16.Text
        r("c3") = t2c17.Text
        rs2.Rows.Add(r)
        ' The grid is rebound after each add, and the titles and widths are set by index, which
        ' relies on rs2 keeping the column order c1, c2, c3.
        t2c19.DataSource = rs2
        t2c19.Columns(0).HeaderText = "Camera Link"
        t2c19.Columns(0).Width = 350
        t2c19.Columns(1).HeaderText = "User ID"
        t2c19.Columns(1).Width = 100
        t2c19.Columns(2).HeaderText = "Password"
        t2c19.Columns(2).Width = 100
        t2c15.Text = ""
        t2c16.Text = ""
        t2c17.Text = ""
    End Sub

    ''' <summary>
    ''' Export writes the saved settings file to a file the user picks; Import reads one back and
    ''' shows it (Save applies it).
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim fd As New SaveFileDialog
        fd.Filter = "Watchman settings (*.mul)|*.mul"
        fd.FileName = "settings.mul"
        If fd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' When no settings file exists yet, Savedata first writes the current form values, so Copy
        ' has a source; Copy overwrites the chosen target.
        If Not System.IO.File.Exists(Application.StartupPath & "\settings.mul") Then Savedata()
        System.IO.File.Copy(Application.StartupPath & "\settings.mul", fd.FileName, True)
        MsgBox("Settings exported successfully.", MsgBoxStyle.Information, "Export Settings")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim fd As New OpenFileDialog
        fd.Filter = "Watchman settings (*.mul)|*.mul"
        If fd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The imported file replaces settings.mul, and both tables are emptied before getdefault
        ' reloads from it.
        System.IO.File.Copy(fd.FileName, Application.StartupPath & "\settings.mul", True)
        rs1.Rows.Clear()
        rs2.Rows.Clear()
        getdefault()
        MsgBox("Settings imported successfully.", MsgBoxStyle.Information, "Import Settings")
    End Sub

    ''' <summary>
    ''' The verification panel f1: each Verify button opens it on its mobile number, Back closes it.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click
        ComboBox4.Items.Clear()
        ComboBox4.Items.AddRange(New Object() {t6c3.Text, t6c4.Text, t6c5.Text, t6c6.Text, t6c7.Text})
        ' The index comes from the clicked button's name: Mid("Button21", 7) gives "21", and 21 -
        ' 19 = 2, which selects t6c5's number. Button19 to Button23 map to indexes 0 to 4.
        ComboBox4.SelectedIndex = Val(Mid(sender.Name, 7)) - 19
        vnote1.Text = ""
        vnote2.Text = ""
        TextBox8.Text = ""
        f1.Dock = DockStyle.Fill
        f1.Visible = True
        f1.BringToFront()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        f1.Visible = False
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If dmv = True Then Exit Sub
        Dim rr As String
        vnote1.Text = "Please wait..."
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        ' If the first request returns an empty string, the second is skipped and the empty rr
        ' falls through to the connection error below.
        If rr <> "" Then rr = frmwebcam.getdatafrompage(rr & frmwebcam.ListBox4.Items(15).ToString & crk & "&mobileno=" & ComboBox4.Text)
        ' A reply without a comma counts as a connection error. Otherwise only the text before the
        ' first comma is checked: "valid,..." means verified, and any other text means not
        ' verified.
        If InStr(rr, ",") <= 0 Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            vnote1.Text = ""
            Exit Sub
        End If
        If Mid(rr, 1, InStr(rr, ",") - 1) = "valid" Then vnote1.Text = "Mobile number is verified." Else vnote1.Text = "Mobile number is not verified."
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If dmv = True Then Exit Sub
        ' The voucher code must be exactly 19 characters long and pass IsNumeric.
        If TextBox2.Text = "" Or Not IsNumeric(TextBox2.Text) Or Not Len(TextBox2.Text) = 19 Then
            MsgBox("Please enter proper voucher code.", MsgBoxStyle.Critical, "Recharge")
            TextBox2.Focus()
            Exit Sub
        End If
        Dim rr As String
        ' The button stays disabled for the duration of the blocking request and is enabled again
        ' after either outcome.
        Button10.Enabled = False
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr <> "" Then rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(12).ToString + encrypttext(crk) + "&vcode=" + encrypttext(TextBox2.Text))
        ' The length check keeps Mid from running on a shorter reply, and only a reply that begins
        ' with "Success" counts.
        If Len(rr) >= 7 AndAlso Mid(rr, 1, 7) = "Success" Then
            MsgBox("Recharge success.", MsgBoxStyle.Information, "Recharge")
        Else
            MsgBox("Recharge fail.", MsgBoxStyle.Critical, "Error")
        End If
        Button10.Enabled = True
    End Sub

    Private Sub t1c9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1c9.Click
        If dmv = True Then Exit Sub
        Dim rr As String
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        ' Any non-empty reply is taken as success; there is no check of its content.
        If rr <> "" Then rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(13).ToString + crk + "&port=" & t1c8.Value)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' The port is saved only after the server request returns a reply.
        Savedata()
        MsgBox("Mobile server port set successfully.")
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If dmv = True Then Exit Sub
        Dim rr As String
        port1 = t5c1.Value
        port2 = t1c8.Value
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        ' Both port values are sent in one request. Unlike t1c9, nothing is saved locally here.
        If rr <> "" Then rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(14).ToString + crk + "&port1=" & port1 & "&port2=" & port2)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        MsgBox("IP synchronized successfully.")
    End Sub
End Class
