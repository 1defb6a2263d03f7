Imports System.Management
Imports Microsoft.Win32

Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The fixed field lengths total 470 characters per record.
    ''' </summary>
    Public Structure wmireg
        <VBFixedString(20)> Public ff1 As String
        <VBFixedString(100)> Public ff2 As String
        <VBFixedString(100)> Public ff3 As String
        <VBFixedString(100)> Public ff4 As String
        <VBFixedString(100)> Public ff5 As String
        <VBFixedString(50)> Public ff6 As String
    End Structure

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        ' While dmv is True, this button does nothing.
        If dmv = True Then
            Exit Sub
        End If

        Dim dij As String
        dij = crk
        vnote2.Text = "Please wait..."
        ' The button stays disabled during the requests, and every return path below enables it
        ' again.
        Button18.Enabled = False

        Dim id As String
        ' The first request returns a base address, and the second request is built on it. An
        ' empty reply at either step counts as a connection failure.
        id = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If id = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            vnote2.Text = ""
            Button18.Enabled = True
            Exit Sub
        End If

        id = frmwebcam.getdatafrompage(id & frmwebcam.ListBox4.Items(16).ToString & dij & "&mobileno=" & ComboBox4.Text)
        If id = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            vnote2.Text = ""
            Button18.Enabled = True
            Exit Sub
        End If

        ' Without a comma, InStr returns 0 and Mid would be asked for length -1, which throws, so
        ' this check must stay before the status tests.
        If InStr(id, ",") <= 0 Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            vnote2.Text = ""
            Button18.Enabled = True
            Exit Sub
        End If

        ' The status is the text before the first comma, so a reply of "sent,123" yields "sent".
        If Mid(id, 1, InStr(id, ",") - 1) = "Fail" Then
            MsgBox("Invalid request.", MsgBoxStyle.Critical, "Error")
            vnote2.Text = ""
            Button18.Enabled = True
            Exit Sub
        End If

        If Mid(id, 1, InStr(id, ",") - 1) = "allsent" Then
            MsgBox("Already verified.", MsgBoxStyle.Critical, "Error")
            vnote2.Text = ""
            Button18.Enabled = True
            Exit Sub
        End If

        If Mid(id, 1, InStr(id, ",") - 1) = "sent" Then
            vnote2.Text = "Verification code successfully sent to your mobile no."
            Button18.Enabled = True
            Exit Sub
        Else
            vnote2.Text = ""
            Button18.Enabled = True
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        If dmv = True Then
            Exit Sub
        End If

        ' An empty code is rejected before any request is made.
        If TextBox8.Text = "" Then
            MsgBox("Invalid verification code.", MsgBoxStyle.Critical, "Invalid input")
            TextBox8.Focus()
            Exit Sub
        End If

        Dim sxd As String
        sxd = crk
        Button16.Enabled = False
        Dim id As String
        id = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If id = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Button16.Enabled = True
            Exit Sub
        End If

        id = frmwebcam.getdatafrompage(id & frmwebcam.ListBox4.Items(17).ToString & sxd & "&mobileno=" & ComboBox4.Text & "&vcode=" & TextBox8.Text)
        If id = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Button16.Enabled = True
            Exit Sub
        End If

        If InStr(id, ",") <= 0 Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Button16.Enabled = True
            Exit Sub
        End If


        If Mid(id, 1, InStr(id, ",") - 1) = "Fail" Then
            MsgBox("Invalid request.", MsgBoxStyle.Critical, "Error")
            Button16.Enabled = True
            Exit Sub
        End If

        If Mid(id, 1, InStr(id, ",") - 1) = "invalid" Then
            MsgBox("Invalid verification code.", MsgBoxStyle.Critical, "Error")
            Button16.Enabled = True
            Exit Sub
        End If

        If Mid(id, 1, InStr(id, ",") - 1) = "valid" Then
            MsgBox("Successfully verified your mobile number.", MsgBoxStyle.Information, "Verifi")
            Button16.Enabled = True
            Exit Sub
        Else
            Button16.Enabled = True
            TextBox8.Text = ""
        End If

    End Sub

    Private Sub t4c12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c12.CheckedChanged
        ' Unchecking t4c12 also unchecks t4c26, but checking it leaves t4c26 unchanged.
        If t4c12.Checked = False Then t4c26.Checked = False
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Try
            ' Any error opening the path or address, such as an empty or missing target, is caught
            ' and nothing is shown.
            System.Diagnostics.Process.Start(t3c2.Text)
        Catch ex As Exception

        End Try
    End Sub

End Class
