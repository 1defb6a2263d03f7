Imports System.IO
Partial Public Class frmplyr
    Inherits System.Windows.Forms.Form

    Private Sub frmplyr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call getset()
        If tab1.Enabled Then Call getAlldir(1)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab1.Click

        Call acord(1)
        Call getAlldir(1)

    End Sub
    ''' <summary>
    ''' Stacks the four tabs and places the list just below the chosen tab, with 5 pixels of space
    ''' around it. Tabs after the chosen one move below the list.
    ''' </summary>
    Private Function acord(ByVal curtab As Integer)
        If curtab = 1 Then
            flist.Top = tab1.Top + tab1.Height + 5
            tab2.Top = flist.Top + flist.Height + 5
            tab3.Top = tab2.Top + tab2.Height
            tab4.Top = tab3.Top + tab3.Height
        ElseIf curtab = 2 Then
            tab2.Top = tab1.Top + tab1.Height
            flist.Top = tab2.Top + tab2.Height + 5
            tab3.Top = flist.Top + flist.Height + 5
            tab4.Top = tab3.Top + tab3.Height
        ElseIf curtab = 3 Then
            tab2.Top = tab1.Top + tab1.Height
            tab3.Top = tab2.Top + tab2.Height
            flist.Top = tab3.Top + tab3.Height + 5
            tab4.Top = flist.Top + flist.Height + 5
        ElseIf curtab = 4 Then
            tab2.Top = tab1.Top + tab1.Height
            tab3.Top = tab2.Top + tab2.Height
            tab4.Top = tab3.Top + tab3.Height
            flist.Top = tab4.Top + tab4.Height + 5
        End If
    End Function

    Private Sub tab2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab2.Click

        Call acord(2)
        Call getAlldir(2)

    End Sub

    Private Sub tab3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab3.Click
        Call acord(3)
        Call getAlldir(3)


    End Sub

    Private Sub tab4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab4.Click

        Call acord(4)
        Call getAlldir(4)

    End Sub
    Private Sub getset()
        recordingpath = frmwebcam.t3c2.Text
        If Not Directory.Exists(recordingpath) Then
            Call disa(1)
            Call disa(2)
            Call disa(3)
            Call disa(4)
            flist.Items.Add("File Not Found")
            flist.Enabled = False
        End If

        ' Without cam1, every tab and the list are disabled. A missing cam2 to cam4 only disables
        ' that one tab.
        If Not Directory.Exists(recordingpath + "\CAM1") Then
            Call disa(1)
            Call disa(2)
            Call disa(3)
            Call disa(4)
            flist.Items.Add("File Not Found")
            flist.Enabled = False
        End If
        If Not Directory.Exists(recordingpath + "\CAM2") Then
            Call disa(2)
        End If
        If Not Directory.Exists(recordingpath + "\CAM3") Then
            Call disa(3)
        End If
        If Not Directory.Exists(recordingpath + "\CAM4") Then
            Call disa(4)
        End If
    End Sub

    Private Sub flist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flist.DoubleClick
        ' Nothing opens when the list is empty or no item is selected.
        If flist.Items.Count <= 0 Then
            Exit Sub
        End If
        If flist.Text = "" Then
            Exit Sub
        End If

        playvideo.playfilepath = filepath + "\" & flist.SelectedItem
        playvideo.camerano = flist.Tag
        playvideo.curdate = flist.Text
        playvideo.dmv = frmwebcam.dmv
        playvideo.Show()
    End Sub

    Private Function getAlldir(ByVal camno As Integer)
        Dim dirlist As New List(Of Integer)

        For Each fn As String In Directory.GetDirectories(recordingpath + "\CAM" & camno)
            ' Mid is 1-based while LastIndexOf is 0-based, so +2 starts just after the last
            ' backslash. Dashes are stripped and the rest is stored as an Integer, so folder names
            ' must hold only digits and dashes.
            dirlist.Add(Replace(Mid(fn, fn.LastIndexOfAny("\/") + 2), "-", ""))
        Next
        dirlist.Sort(AddressOf frmaudplyr.cmpDay)
        Dim i As Integer = 0

        flist.Items.Clear()
        Dim f As String
        ' The list was sorted by date and is walked backwards, so the latest day is shown first.
        For q = dirlist.Count - 1 To 0 Step -1
            f = dirlist.Item(q)
            ' Storing the name as a number drops a leading zero, so "05-12-2023" becomes 5122023.
            ' One "0" restores the eight digits before the dashes go back in.
            If Not Len(f) = 8 Then
                f = "0" & dirlist.Item(q)
            End If
            Dim t As String = Mid(f, 1, 2)
            t = t + "-"
            t = t + Mid(f, 3, 2)
            t = t + "-"
            t = t + Mid(f, 5)
            ' A date folder with no subfolders is left out of the list.
            If Directory.GetDirectories(recordingpath & "\CAM" & camno & "\" & t).Length > 0 Then
                flist.Items.Add(t)
            End If
        Next
        ' The camera number is kept on the list so a double-click can pass it to the player.
        flist.Tag = camno
        filepath = recordingpath + "\CAM" & camno

    End Function
    Private Function getAllfile(ByVal camno As Integer, ByVal dt As String)
        Dim fulist As New List(Of Integer)
        flist.Items.Clear()
        ' "..." is always the first entry, ahead of the files.
        flist.Items.Add("...")
        For Each fn As String In Directory.GetFiles(recordingpath & "\CAM" & camno & "\" & dt)
            flist.Items.Add(Mid(fn, fn.LastIndexOfAny("\/") + 2))
        Next
        filepath = recordingpath & "\CAM" & camno & "\" & dt
    End Function
    Private Function disa(ByVal tabno As Integer)
        ' Numbers other than 1 to 4 change nothing.
        If tabno = "1" Then
            tab1.Enabled = False
            tab1.BackColor = Color.Silver
        ElseIf tabno = "2" Then
            tab2.Enabled = False
            tab2.BackColor = Color.Silver
        ElseIf tabno = "3" Then
            tab3.Enabled = False
            tab3.BackColor = Color.Silver
        ElseIf tabno = "4" Then
            tab4.Enabled = False
            tab4.BackColor = Color.Silver
        End If
    End Function
    Private Sub encrypt(ByVal fnm As String)
        ' Output goes to a copy named with a trailing 1, and that copy later replaces the
        ' original.
        Dim w As New IO.StreamWriter(fnm & 1, False)
        Dim r As New IO.StreamReader(fnm, False)

        Dim LineIn, TextIn, TextOut As String
        On Error GoTo efin
        ' Every character moves up 25 codes, so "A" (65) becomes "Z" (90). Decrypt moves each one
        ' back down by 25.
        While r.Peek <> -1
            'read in text line from file
            LineIn = r.ReadLine
            'loop through each character in string
            For index As Integer = 1 To Len(LineIn)
                'get single character
                TextIn = Mid(LineIn, index, 1)

                'convert character to ASCII code
                TextIn = Asc(TextIn)

                'increment the ASCII code
                TextIn = TextIn + 25

                'convert the ASCII code back to a character
                TextIn = Chr(TextIn)

                'add the character to the output string
                TextOut = TextOut & TextIn
            Next index

            'write the result out to file
            w.WriteLine(TextOut)

            'clear the output string
            TextOut = ""
        End While
' Both the normal end of the loop and an error after On Error arrive here. Only a finished copy
' replaces the original; after an error the original stays.
efin:   'close the file
        w.Close()
        r.Close()
        If Err.Number <> 0 Then Exit Sub
        File.Delete(fnm)
        File.Copy(fnm & 1, fnm)
        File.Delete(fnm & 1)
    End Sub
    Private Sub decrypt(ByVal fnm As String)
        Dim w As New IO.StreamWriter(fnm & 1, False)
        Dim r As New IO.StreamReader(fnm, False)

        Dim LineIn, TextIn, TextOut As String
        On Error GoTo efin
        While r.Peek <> -1
            'read in text line from file
            LineIn = r.ReadLine

            'loop through each character in string
            For index As Integer = 1 To Len(LineIn)
                'get single character
                TextIn = Mid(LineIn, index, 1)

                'convert character to ASCII code
                TextIn = Asc(TextIn)

                'decrement the ASCII code
                TextIn = TextIn - 25

                'convert the ASCII code back to a character
                TextIn = Chr(TextIn)

                'add the character to the output string
                TextOut = TextOut & TextIn
            Next index

            'write the result out to file
            w.WriteLine(TextOut)

            'clear the output string
            TextOut = ""
        End While
efin:   'close the file
        w.Close()
        r.Close()
        If Err.Number <> 0 Then Exit Sub
        File.Delete(fnm)
        File.Copy(fnm & 1, fnm)
        File.Delete(fnm & 1)
    End Sub

    Private Sub flist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles flist.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' VBFixedString fixes each field's length for fixed-width file records at 20, 100, 100, 100,
    ''' 100 and 50 characters.
    ''' </summary>
    Structure wmireg
        <VBFixedString(20)> Public ff1 As String
        <VBFixedString(100)> Public ff2 As String
        <VBFixedString(100)> Public ff3 As String
        <VBFixedString(100)> Public ff4 As String
        <VBFixedString(100)> Public ff5 As String
        <VBFixedString(50)> Public ff6 As String
    End Structure
End Class
