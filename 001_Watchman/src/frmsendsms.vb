Public Class frmsendsms

    Private Sub frmsendsms_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub frmsendsms_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zero size keeps the form unseen while it sends and closes itself.
        Me.Width = 0
        Me.Height = 0
        If (IO.File.Exists(Application.StartupPath & "\settings.mul") = False) Then
            Me.Close()
            Exit Sub
        End If
        ' settings.mul is the encoded file of the settings (see frmwebcam.getdefault): decoded in
        ' place here and encoded again after reading. Lines 26 and 27 hold port and baud rate.
        frmwebcam.decrypt(Application.StartupPath & "\settings.mul")
        Dim sr As New IO.StreamReader(Application.StartupPath & "\settings.mul", False)
        ' Any read error, such as a missing line, jumps to err_. Later fields stay unset, but the
        ' reader is still closed and the messages still go out.
        On Error GoTo err_
        For j = 1 To 25
            sr.ReadLine()
        Next j
        t1.Text = sr.ReadLine
        t2.Text = sr.ReadLine
        ' Each entry goes into the first still-empty box from t3 to t7. Blank entries left by save
        ' add nothing, and later numbers move up. Example: "9876543210,,,1234567890," fills only
        ' t3 and t4.
        Dim str() As String = Split(sr.ReadLine, ",")
        For j = 0 To str.Length - 1
            If t3.Text = "" Then
                t3.Text = str(j)
            ElseIf t4.Text = "" Then
                t4.Text = str(j)
            ElseIf t5.Text = "" Then
                t5.Text = str(j)
            ElseIf t6.Text = "" Then
                t6.Text = str(j)
            ElseIf t7.Text = "" Then
                t7.Text = str(j)
            End If
        Next j
        ' Lines 29 to 33 then hold the five boxes one by one, and line 34 the text.
        t3.Text = sr.ReadLine
        t4.Text = sr.ReadLine
        t5.Text = sr.ReadLine
        t6.Text = sr.ReadLine
        t7.Text = sr.ReadLine
        t8.Text = sr.ReadLine
err_:
        sr.Close()
        frmwebcam.encrypt(Application.StartupPath & "\settings.mul")
        b2_Click(sender, e)
    End Sub

    Private Sub save()
        ' Only the lines that Load reads (26 to 34) change; the other settings stay as they are.
        frmwebcam.decrypt(Application.StartupPath & "\settings.mul")
        Dim sw() As String = IO.File.ReadAllLines(Application.StartupPath & "\settings.mul")
        sw(25) = t1.Text
        sw(26) = t2.Text
        sw(27) = t3.Text & "," & t4.Text & "," & t5.Text & "," & t6.Text & "," & t7.Text
        sw(28) = t3.Text
        sw(29) = t4.Text
        sw(30) = t5.Text
        sw(31) = t6.Text
        sw(32) = t7.Text
        sw(33) = t8.Text
        IO.File.WriteAllLines(Application.StartupPath & "\settings.mul", sw)
        frmwebcam.encrypt(Application.StartupPath & "\settings.mul")
        MsgBox("Settings saved successfully.", MsgBoxStyle.Information, "Save Settings")
    End Sub
    Private Sub b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b1.Click
        If Not IsNumeric(t2.Text) Then
            MsgBox("Please enter proper frequency value.", MsgBoxStyle.Critical, "Save Settings")
            t2.Focus()
            Exit Sub
        End If
        If t3.Text = "" And t4.Text = "" And t5.Text = "" And t6.Text = "" And t7.Text = "" Then
            MsgBox("Please enter any one mobile no.", MsgBoxStyle.Critical, "Save Settings")
            t3.Focus()
            Exit Sub
        End If
        If t3.Text <> "" Then
            If Not IsNumeric(t3.Text) Or Len(t3.Text) <> 10 Then
                MsgBox("Please enter proper mobile no.", MsgBoxStyle.Critical, "Save Settings")
                t3.Focus()
                Exit Sub
            End If
        End If
        If t4.Text <> "" Then
            If Not IsNumeric(t4.Text) Or Len(t4.Text) <> 10 Then
                MsgBox("Please enter proper mobile no.", MsgBoxStyle.Critical, "Save Settings")
                t4.Focus()
                Exit Sub
            End If
        End If
        If t5.Text <> "" Then
            If Not IsNumeric(t5.Text) Or Len(t5.Text) <> 10 Then
                MsgBox("Please enter proper mobile no.", MsgBoxStyle.Critical, "Save Settings")
                t5.Focus()
                Exit Sub
            End If
        End If
        If t6.Text <> "" Then
            If Not IsNumeric(t6.Text) Or Len(t6.Text) <> 10 Then
                MsgBox("Please enter proper mobile no.", MsgBoxStyle.Critical, "Save Settings")
                t6.Focus()
                Exit Sub
            End If
        End If
        If t7.Text <> "" Then
            If Not IsNumeric(t7.Text) Or Len(t7.Text) <> 10 Then
                MsgBox("Please enter proper mobile no.", MsgBoxStyle.Critical, "Save Settings")
                t7.Focus()
                Exit Sub
            End If
        End If
        save()
    End Sub

    Private Sub b3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b3.Click
        If t11.Text = "" Or Not IsNumeric(t11.Text) Or t11.Text = "0" Then
            MsgBox("Please enter proper minute.", MsgBoxStyle.Critical, "Save Settings")
            t11.Focus()
            Exit Sub
        End If
        save()
    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2.Click
        If t3.Text <> "" Then sendsms(t3.Text)
        If t4.Text <> "" Then sendsms(t4.Text)
        If t5.Text <> "" Then sendsms(t5.Text)
        If t6.Text <> "" Then sendsms(t6.Text)
        If t7.Text <> "" Then sendsms(t7.Text)
        Me.Close()
    End Sub

    Private Sub sendsms(ByVal mono As String)
        ' A failure after the port opens jumps to err_ and leaves the port open, so the next call
        ' closes it first.
        If (MSComm1.PortOpen) Then
            MSComm1.PortOpen = False
        End If
        On Error GoTo err_
        ' A failed conversion jumps to err_, and this number is skipped without notice.
        MSComm1.CommPort = CShort(t1.Text)
        ' Example: "9600,n,8,1" is 9600 bps, no parity, 8 data bits, 1 stop bit.
        MSComm1.Settings = t2.Text & ",n,8,1"
        MSComm1.InputLen = 0
        MSComm1.PortOpen = True
        sendtext(MSComm1, mono, t8.Text)
        MSComm1.PortOpen = False
err_:
    End Sub

    ''' <summary>
    ''' Sends text to mono through the modem on the open port, waiting for each of its answers, and
    ''' returns once the text has gone out. The settings' test SMS sends through it too.
    ''' </summary>
    Friend Shared Sub sendtext(ByVal port As AxMSCommLib.AxMSComm, ByVal mono As String, ByVal text As String)
        port.Output = "AT" & vbCrLf
        waitreply(port, "OK")
        port.Output = "AT+CMGF=1" & vbCrLf  'Sets the GSM Modem in Text Mode
        waitreply(port, "OK")
        port.Output = "AT+CMGS=""" & mono & """" & vbCrLf  'Enter the mobile no to which the message is sent
        waitreply(port, ">")
        ' Chr(26) is Ctrl+Z, which ends the text and sends the message.
        port.Output = text & Chr(26)
        Do While port.OutBufferCount > 0
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Reads the modem's answers until reply comes. An "ERROR", or no reply within ten seconds,
    ''' throws, so the caller's error handler ends the message.
    ''' </summary>
    Private Shared Sub waitreply(ByVal port As AxMSCommLib.AxMSComm, ByVal reply As String)
        Dim buf As String = ""
        Dim deadline As Date = Now.AddSeconds(10)
        Do
            Application.DoEvents()
            buf = buf & CStr(port.Input)
            If InStr(buf, reply) > 0 Then Exit Sub
        Loop Until InStr(buf, "ERROR") > 0 Or Now > deadline
        Throw New IO.IOException("The modem did not answer " & reply)
    End Sub
End Class
