Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    Private Sub t3c3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3c3.Click
        Dim fd As New FolderBrowserDialog
        fd.ShowDialog()
        If fd.SelectedPath = "" Then Exit Sub
        t3c2.Text = fd.SelectedPath
    End Sub
    Private Sub t5c2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t5c2.Click
        If dmv = True Then Exit Sub
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        t5c2.Enabled = False
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(6).ToString + srk + "&port=" & t5c1.Value)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Savedata()
        MsgBox("New port generated successfully.")
    End Sub
    Private Sub t6c11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t6c11.Click
        If t6c3.Text = "" Or t6c8.Text = "" Then
            MsgBox("Please enter proper mobile no. or sms", MsgBoxStyle.Critical, "Send Test SMS")
            t6c3.Focus()
            Exit Sub
        ElseIf Not IsNumeric(t6c3.Text) Or Not Len(t6c3.Text) = 10 Then
            MsgBox("Please enter proper mobile no.", MsgBoxStyle.Critical, "Send Test SMS")
            t6c3.Focus()
            Exit Sub
        End If
        Try
            MSComm1.CommPort = CShort(t6c1.Text)
            MSComm1.Settings = t6c2.Text + ",n,8,1"
            MSComm1.InputLen = 0
            MSComm1.PortOpen = True
            frmsendsms.sendtext(MSComm1, t6c3.Text, t6c8.Text)
            MSComm1.PortOpen = False
            MsgBox("SMS sent successfully.", MsgBoxStyle.Information, "Send Test SMS")
        Catch ex As Exception
            MsgBox("SMS sending failed.Please check proper sms settings.", MsgBoxStyle.Critical, "Send Test SMS")
        End Try
    End Sub
    Private Sub t2c1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c1.Click
        Try
            frmwebcam.camera1propertypage()
        Catch ex As Exception
            MsgBox("Camera property not found.", MsgBoxStyle.Critical, "Camera Property")
        End Try
    End Sub
    Private Sub t2c4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c4.Click
        Try
            frmwebcam.camera2propertypage()
        Catch ex As Exception
            MsgBox("Camera property not found.", MsgBoxStyle.Critical, "Camera Property")
        End Try
    End Sub
    Private Sub t2c7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c7.Click
        Try
            frmwebcam.camera3propertypage()
        Catch ex As Exception
            MsgBox("Camera property not found.", MsgBoxStyle.Critical, "Camera Property")
        End Try
    End Sub
    Private Sub t2c10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c10.Click
        Try
            frmwebcam.camera4propertypage()
        Catch ex As Exception
            MsgBox("Camera property not found.", MsgBoxStyle.Critical, "Camera Property")
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub t5c4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t5c4.SelectedIndexChanged
        If t5c4.Text = "All" Then
            t5c5.Visible = False
            t5c6.Visible = False
            t5c7.Visible = False
        Else
            t5c5.Visible = False
            t5c6.Visible = False
            t5c7.Visible = False
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        If dmv = True Then
            If pg.Items.Count > 3 Then
                srk = pg.Items(0) & pg.Items(1) & pg.Items(2)
                srk = frmwebcam.dmvsrk & srk
            Else
                Exit Sub
            End If
        End If
        Button3.Enabled = False
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(8).ToString + srk)
        If rr = "" Or rr = "fail" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If Len(rr) > 10 Then t5c13.Text = "Your internet broadcast will be expired on " + Mid(rr, 1, 10)
        Savedata()
    End Sub
    Private Sub t8c3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t8c3.CheckedChanged
        If t8c3.Checked = True Then
            t8c5.Checked = False
            t8c6.Checked = False
            t8c7.Checked = False
            t8c8.Checked = False
            t8c9.Checked = False
            t8c10.Checked = False
            t8c11.Checked = False
            t8c5.Enabled = False
            t8c6.Enabled = False
            t8c7.Enabled = False
            t8c8.Enabled = False
            t8c9.Enabled = False
            t8c10.Enabled = False
            t8c11.Enabled = False
        End If
    End Sub
    Private Sub t8c4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t8c4.CheckedChanged
        If t8c4.Checked = True Then
            t8c5.Checked = False
            t8c6.Checked = False
            t8c7.Checked = False
            t8c8.Checked = False
            t8c9.Checked = False
            t8c10.Checked = False
            t8c11.Checked = False
            t8c5.Enabled = True
            t8c6.Enabled = True
            t8c7.Enabled = True
            t8c8.Enabled = True
            t8c9.Enabled = True
            t8c10.Enabled = True
            t8c11.Enabled = True
        End If
    End Sub
    Private Sub t8c12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t8c12.Click
        Dim i As Integer
        Dim r As DataRow
        Dim rt As String
        If t8c4.Checked = True Then
            If t8c5.Checked = False And t8c6.Checked = False And t8c7.Checked = False And t8c8.Checked = False And t8c9.Checked = False And t8c10.Checked = False And t8c11.Checked = False Then
                t8c5.Checked = True
                t8c6.Checked = True
                t8c7.Checked = True
                t8c8.Checked = True
                t8c9.Checked = True
                t8c10.Checked = True
                t8c11.Checked = True
            End If
        End If
        r = rs1.NewRow
        If rs1.Rows.Count <= 0 Then
            i = 1
        Else
            i = CInt(Val(rs1.Rows(rs1.Rows.Count - 1)(0).ToString) + 1)
        End If
        r("c1") = i
        r("c2") = t8c1.Text
        If t8c3.Checked = True Then r("c3") = "Daily" Else r("c3") = "Weekly"
        r("c4") = t8c2.Text
        If t8c3.Checked = True Then
            r("c5") = "All Day"
        Else
            If t8c5.Checked = True Then rt += "Mon,"
            If t8c6.Checked = True Then rt += "Tue,"
            If t8c7.Checked = True Then rt += "Wed,"
            If t8c8.Checked = True Then rt += "Thu,"
            If t8c9.Checked = True Then rt += "Fri,"
            If t8c10.Checked = True Then rt += "Sat,"
            If t8c11.Checked = True Then rt += "Sun"
            r("c5") = rt
        End If
        rs1.Rows.Add(r)
        t8c13.DataSource = rs1
        t8c13.Columns(0).HeaderText = "Sr. No."
        t8c13.Columns(0).Width = 73
        t8c13.Columns(1).HeaderText = "Action"
        t8c13.Columns(1).Width = 225
        t8c13.Columns(2).HeaderText = "Day"
        t8c13.Columns(2).Width = 60
        t8c13.Columns(3).HeaderText = "Time"
        t8c13.Columns(3).Width = 85
        t8c13.Columns(4).HeaderText = "Weekday"
        t8c13.Columns(4).Width = 232

    End Sub
    Private Sub t8c14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t8c14.Click
        t8c1.SelectedIndex = 0
        t8c3.Checked = True
        t8c4.Checked = False
        t8c5.Checked = False
        t8c6.Checked = False
        t8c7.Checked = False
        t8c8.Checked = False
        t8c9.Checked = False
        t8c10.Checked = False
        t8c11.Checked = False
        t8c5.Enabled = False
        t8c6.Enabled = False
        t8c7.Enabled = False
        t8c8.Enabled = False
        t8c9.Enabled = False
        t8c10.Enabled = False
        t8c11.Enabled = False
        t8c15.Checked = False
    End Sub
    Private Sub t8c13_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t8c13.DoubleClick
        If rs1.Rows.Count <= 0 Then Exit Sub
        If MsgBox("Are you sure to delete record?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmation") = MsgBoxResult.Yes Then
            rs1.Rows(t8c13.CurrentRow.Index).Delete()
            t8c13.DataSource = rs1
            t8c13.Columns(0).HeaderText = "Sr. No."
            t8c13.Columns(0).Width = 73
            t8c13.Columns(1).HeaderText = "Action"
            t8c13.Columns(1).Width = 225
            t8c13.Columns(2).HeaderText = "Day"
            t8c13.Columns(2).Width = 60
            t8c13.Columns(3).HeaderText = "Time"
            t8c13.Columns(3).Width = 85
            t8c13.Columns(4).HeaderText = "Weekday"
            t8c13.Columns(4).Width = 232
        End If
    End Sub
    Private Sub t2c19_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c19.DoubleClick
        If rs2.Rows.Count <= 0 Then Exit Sub
        If MsgBox("Are you sure to delete record?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmation") = MsgBoxResult.Yes Then
            rs2.Rows(t2c19.CurrentRow.Index).Delete()
            t2c19.DataSource = rs2
            t2c19.Columns(0).HeaderText = "Camera Link"
            t2c19.Columns(0).Width = 350
            t2c19.Columns(1).HeaderText = "User ID"
            t2c19.Columns(1).Width = 100
            t2c19.Columns(2).HeaderText = "Password"
            t2c19.Columns(2).Width = 100
        End If
    End Sub
    Private Sub t8c15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t8c15.CheckedChanged
        If t8c15.Checked = False Then
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
        Else
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
        End If
    End Sub
    Private Sub t6c13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t6c13.CheckedChanged
        If t6c13.Checked = True Then t6c14.Checked = False
    End Sub
    Private Sub t6c14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t6c14.CheckedChanged
        If t6c14.Checked = True Then t6c13.Checked = False
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If dmv = True Then Exit Sub
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        t6c15.Text = "Please Wait..."
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(9).ToString + srk + "&st=dt")
        If rr = "" Or rr = "fail" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If Len(rr) > 10 Then
            t6c15.Text = "Expire on " & Mid(rr, 1, 10)
        Else
            t6c15.Text = "Fail"
        End If
        Savedata()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If dmv = True Then Exit Sub
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        t6c16.Text = "Please wait..."
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(9).ToString + srk + "&st=bal")
        If rr = "" Or rr = "fail" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If Len(rr) > 4 Then
            If InStr(rr, ",") > 0 Then t6c16.Text = "Total remaining sms/call :" + Mid(rr, 1, InStr(rr, ",") - 1) Else t6c16.Text = "Fail"
        Else
            t6c16.Text = "Fail"
        End If
        Savedata()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        If dmv = True Then
            If pg.Items.Count > 3 Then
                srk = pg.Items(0) & pg.Items(1) & pg.Items(2)
                srk = frmwebcam.dmvsrk & srk
            Else
                Exit Sub
            End If
        End If
        Label57.Text = "Please wait..."
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(8).ToString + srk)
        If rr = "" Or rr = "fail" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If Len(rr) > 10 Then Label57.Text = "Your internet broadcast will be expired on  " + Mid(rr, 1, 10)
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If dmv = True Then Exit Sub
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        Label58.Text = "Please wait..."
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(9).ToString + srk + "&st=dt")
        If rr = "" Or rr = "fail" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If Len(rr) > 10 Then
            Label58.Text = "Expire on " & Mid(rr, 1, 10)
        Else
            Label58.Text = "Fail"
        End If
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If dmv = True Then Exit Sub
        Dim srk As String
        Dim rt, rr As String
        srk = crk
        Label59.Text = "Please wait..."
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(9).ToString + srk + "&st=bal")
        If rr = "" Or rr = "fail" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If Len(rr) > 4 Then
            If InStr(rr, ",") > 0 Then Label59.Text = "Total remaining sms/call " + Mid(rr, 1, InStr(rr, ",") - 1) Else Label59.Text = "Fail"
        Else
            Label59.Text = "Fail"
        End If
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TextBox1.Text = "" Or Not IsNumeric(TextBox1.Text) Or Not Len(TextBox1.Text) = 20 Then
            MsgBox("Please enter proper voucher code.", MsgBoxStyle.Critical, "Recharge")
            TextBox1.Focus()
            Exit Sub
        End If
        Dim srk As String
        Dim rt, rr, rs As String
        Button7.Text = "Please wait..."
        Button7.Enabled = False
        srk = crk
        rr = frmwebcam.getdatafrompage(frmwebcam.ListBox4.Items(1).ToString)
        If rr = "" Then
            MsgBox("Internet connection error.", MsgBoxStyle.Critical, "Error")
            Button7.Text = "Recharge"
            Button7.Enabled = True
            Exit Sub
        End If
        srk = encrypttext(srk)
        rs = encrypttext(TextBox1.Text)
        rr = frmwebcam.getdatafrompage(rr + frmwebcam.ListBox4.Items(11).ToString + srk + "&vcode=" + rs)
        If rr = "" Then
            MsgBox("Recharge fail.", MsgBoxStyle.Critical, "Error")
            Button7.Text = "Recharge"
            Button7.Enabled = True
            Exit Sub
        ElseIf Len(rr) >= 4 Then
            If Mid(rr, 1, 4) = "Fail" Then
                MsgBox("Recharge fail.", MsgBoxStyle.Critical, "Error")
                Button7.Text = "Recharge"
                Button7.Enabled = True
                Exit Sub
            End If
        End If
        If Len(rr) > 7 Then
            If Mid(rr, 1, 7) = "Success" Then MsgBox("Recharge success.", MsgBoxStyle.Information, "Recharge")
        End If
        Button7.Text = "Recharge"
        Button7.Enabled = True
    End Sub
    Function encrypttext(ByVal text As String) As String
        Dim str, str1 As String
        Dim i As Integer
        str = text
        For i = 1 To Len(text)
            str1 = Mid(str, i, 1)
            str1 = Asc(str1) + 25
            str1 = Chr(str1)
            encrypttext = encrypttext + str1
        Next
    End Function
End Class
