' Lets the user browse recorded audio as a two-level list: day folders under the recording root's
' audio subfolder, then the files inside one chosen day, opening a file with its associated
' program. On load, getset takes the root from frmwebcam's t3c2 text box and disables tab1 when
' the root or its audio folder is missing, which stops the listing. getAlldir and getAllfile
' refill flist and set filepath, which the double-click handler joins with the selected name. A
' leading "..." item marks that flist shows files rather than days. encrypt and decrypt rewrite a
' text file line by line with each character code shifted by 25.
Imports System.io
Partial Public Class frmaudplyr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' filepath holds the folder whose contents flist currently shows; getAlldir and getAllfile set
    ''' it, and the double-click handler reads it to build a full file path.
    ''' </summary>
    Dim recordingpath, filepath As String
    Friend WithEvents tab1 As System.Windows.Forms.Label
    Friend WithEvents flist As System.Windows.Forms.ListBox

    Private Sub frmaudplyr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getset()
        ' tab1 stays enabled only when getset found both the root and its audio folder, so the
        ' list is filled only in that case.
        If tab1.Enabled Then getAlldir(1)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab1.Click
        getAlldir(1)
    End Sub
    Private Sub getset()
        recordingpath = frmwebcam.t3c2.Text
        If Directory.Exists(recordingpath) = False Then
            disa(1)
            flist.Items.Add("File Not Found")
            flist.Enabled = False
        ElseIf Directory.Exists(recordingpath & "\audio") = False Then
            disa(1)
            flist.Items.Add("File Not Found")
            flist.Enabled = False
        End If
    End Sub
    Private Sub flist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flist.DoubleClick
        If flist.Items.Count <= 0 Then Exit Sub
        ' A first item of "..." means flist is showing one day's files; otherwise it shows day
        ' folders and the selection is a day name.
        If flist.Items(0) = "..." Then
            If flist.SelectedItem = "..." Then
                ' Choosing "..." returns to the day list, passing back the number kept in Tag.
                getAlldir(CType(flist.Tag, Integer))
            Else
                System.Diagnostics.Process.Start(filepath & "\" & flist.SelectedItem)
            End If
        Else
            getAllfile(CType(flist.Tag, Integer), CType(flist.SelectedItem, String))
        End If


    End Sub
    Private Function getAlldir(ByVal camno As Integer)
        Dim fil As String
        Dim rt As New List(Of Integer)
        Dim fno, i As Integer
        For Each x In Directory.GetDirectories(recordingpath & "\audio")
            ' A folder name such as "03-15-2024" loses its dashes and becomes the integer 3152024,
            ' dropping the leading zero. Mid is 1-based while LastIndexOfAny is 0-based, so adding
            ' 2 starts just after the separator.
            rt.Add(Replace(Mid(x, x.LastIndexOfAny("\/") + 2), "-", ""))
        Next
        rt.Sort(AddressOf cmpDay)
        fno = 0
        flist.Items.Clear()
        ' The list is sorted by date and read from the end, so the latest day is
        ' listed first.
        For i = rt.Count - 1 To 0 Step -1
            Dim rts As String = rt(i)
            ' Restores the zero lost in the integer conversion: 3152024 becomes "03152024", which
            ' the next lines rebuild as "03-15-2024".
            If Not Len(rts) = 8 Then
                rts = "0" & rt(i)
            End If
            fil = Mid(rts, 1, 2)
            fil = fil & "-"
            fil = fil & Mid(rts, 3, 2)
            fil = fil & "-"
            fil = fil & Mid(rts, 5)
            ' Day folders that hold no files are left out of the list.
            If Directory.GetFiles(recordingpath & "\audio\" & fil).Length > 0 Then
                flist.Items.Add(fil)
            End If
        Next
        flist.Tag = camno
        filepath = recordingpath & "\audio"
    End Function
    Friend Shared Function cmpDay(ByVal a As Integer, ByVal b As Integer) As Integer
        ' Reorders digits so the last four are most significant, then the middle pair, then the
        ' leading pair: 3152024 gives 2024*10000 + 15*100 + 3 = 20241503.
        Dim ka As Integer = (a Mod 10000) * 10000 + ((a \ 10000) Mod 100) * 100 + a \ 1000000
        Dim kb As Integer = (b Mod 10000) * 10000 + ((b \ 10000) Mod 100) * 100 + b \ 1000000
        Return ka.CompareTo(kb)
    End Function
    Private Function getAllfile(ByVal camno As Integer, ByVal dt As String)
        Dim fname As String
        Dim rt As New List(Of Integer)
        flist.Items.Clear()
        ' This "..." entry is the marker that the double-click handler tests to tell file mode
        ' from day mode.
        flist.Items.Add("...")
        For Each x In Directory.GetFiles(recordingpath & "\audio\" & dt)
            flist.Items.Add(Mid(x, x.LastIndexOfAny("\/") + 2))
        Next
        filepath = recordingpath & "\audio\" & dt
    End Function
    Private Function disa(ByVal tabno As Integer)
        If tabno = "1" Then
            tab1.Enabled = False : tab1.BackColor = Color.Silver
        End If
        
    End Function


    Private Sub encrypt(ByVal fnm As String)
        ' Output goes to a sibling file named with "1" appended, which afterwards replaces the
        ' original.
        Dim sw As New StreamWriter(fnm & 1, False)
        Dim str As StreamReader = New StreamReader(fnm, False)
        Dim x, sr, c As String
        ' Any error jumps to the cleanup, which still closes both streams and swaps the files.
        On Error GoTo n
        Do While str.Peek <> -1
            x = str.ReadLine()
            For i As Integer = 1 To Len(x)
                c = Mid(x, i, 1)
                ' Each character code is raised by 25; decrypt subtracts the same 25.
                c = Asc(c) + 25
                c = Chr(c)
                sr = sr & c
            Next
            sw.WriteLine(sr)
            sr = ""
        Loop
n:      sw.Close()
        str.Close()
        File.Delete(fnm)
        System.IO.File.Copy(fnm & 1, fnm)
        System.IO.File.Delete(fnm & 1)
    End Sub


    Private Sub decrypt(ByVal fnm As String)
        ' Mirrors encrypt with the opposite shift and the same temporary-file swap.
        Dim sw As New StreamWriter(fnm & 1, False)
        Dim str As StreamReader = New StreamReader(fnm, False)
        Dim x, sr, c As String
        On Error GoTo n
        Do While str.Peek <> -1
            x = str.ReadLine()
            For i As Integer = 1 To Len(x)
                c = Mid(x, i, 1)
                c = Asc(c) - 25
                c = Chr(c)
                sr = sr & c
            Next
            sw.WriteLine(sr)
            sr = ""
        Loop
n:      sw.Close()
        str.Close()
        File.Delete(fnm)
        System.IO.File.Copy(fnm & 1, fnm)
        System.IO.File.Delete(fnm & 1)
    End Sub

    Private Sub flist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flist.SelectedIndexChanged

    End Sub

    Structure wmireg
        ''' <summary>
        ''' VBFixedString fixes each field's length for record-style file I/O, 470 characters in
        ''' total.
        ''' </summary>
        <VBFixedString(20)> Public ff1 As String
        <VBFixedString(100)> Public ff2 As String
        <VBFixedString(100)> Public ff3 As String
        <VBFixedString(100)> Public ff4 As String
        <VBFixedString(100)> Public ff5 As String
        <VBFixedString(50)> Public ff6 As String
    End Structure
End Class
