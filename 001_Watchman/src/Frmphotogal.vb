' Lists the JPEG snapshots in the motiondetection folder under the path in frmwebcam.t3c2 as a
' grid of serial number, date and time, and previews the selected one. Listing splits each file
' name on spaces into date and time cells. Selection joins those cells again with a space and
' ".jpg" to find the file, so the cells must rebuild the name exactly. The load and both buttons
' fill the same table, and the preview's Tag carries the chosen path to the double-click handler.
Imports System.IO
Public Class Frmphotogal
    Dim rs1 As New DataTable
    Dim rs2 As New DataTable
    Private Sub Frmphotogal_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed

        ' When this form goes away, frmwebcam's bb9 picture takes the image in its b9 picture.
        frmwebcam.bb9.Image = frmwebcam.b9.Image


    End Sub

    Private Sub Frmphotogal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = 379
        Me.Width = 650
        Me.CenterToScreen()
        ' Columns are added as c1, c2, c3, and the grid code and selection handlers address them
        ' by position 0, 1 and 2.
        Dim rc1 As New DataColumn
        rc1.DataType = Type.GetType("System.Int32")
        rc1.ColumnName = "c1"
        rs1.Columns.Add(rc1)

        rc1 = New DataColumn
        rc1.DataType = Type.GetType("System.String")
        rc1.ColumnName = "c2"
        rs1.Columns.Add(rc1)
        rc1 = New DataColumn
        rc1.DataType = Type.GetType("System.String")
        rc1.ColumnName = "c3"
        rs1.Columns.Add(rc1)

        ' Directory.GetFiles throws on a missing folder, so it is created here; the buttons list
        ' it without this check.
        If Directory.Exists(frmwebcam.t3c2.Text & "\motiondetection") = False Then
            Directory.CreateDirectory(frmwebcam.t3c2.Text & "\motiondetection")
        End If

        Dim filenames() As String = Directory.GetFiles(frmwebcam.t3c2.Text & "\motiondetection", "*.jpg")
        For i As Integer = 0 To filenames.Count - 1
            ' LastIndexOfAny gives a zero-based index and Mid counts from one, so adding 2 starts
            ' just after the last slash: for "C:\w\a b c.jpg" the backslash is at 4 and Mid from 6
            ' gives "a b c.jpg".
            filenames(i) = Mid(filenames(i), filenames(i).LastIndexOfAny("\/") + 2)
            Dim spname() As String = Split(filenames(i), " ")
            If spname.Length > 0 Then
                Dim row1 As DataRow = rs1.NewRow
                row1("c1") = i + 1
                row1("c2") = spname(0)
                Dim s As String
                Try
                    ' For "a b c.jpg" the row gets "a" as date and "b c" as time; a name with
                    ' fewer parts raises here, the error is ignored and the row is still added.
                    s = spname(1) : s = s & " " : s = s & Replace(spname(2), ".jpg", "")
                Catch ex As Exception

                End Try

                row1("c3") = s
                rs1.Rows.Add(row1)
            End If


        Next

        ' Headers and widths are set after binding because the data source generates the grid
        ' columns.
        dg.DataSource = rs1
        dg.Columns(0).HeaderText = "Sr. No." : dg.Columns(0).Width = 73
        dg.Columns(1).HeaderText = "Date" : dg.Columns(1).Width = 90
        dg.Columns(2).HeaderText = "Time" : dg.Columns(2).Width = 80


    End Sub

    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick
        Try
            ' Only the path given to Image.FromFile gets forward slashes; the Tag keeps
            ' backslashes. Any failure, such as no current row or no such file, leaves the preview
            ' unchanged.
            PictureBox2.BackgroundImage = Image.FromFile(Replace(frmwebcam.t3c2.Text & "\motiondetection\" & dg.Rows(dg.CurrentRow.Index).Cells(1).Value & " " & dg.Rows(dg.CurrentRow.Index).Cells(2).Value & ".jpg", "\", "/"))
            PictureBox2.Tag = (frmwebcam.t3c2.Text & "\motiondetection\" & dg.Rows(dg.CurrentRow.Index).Cells(1).Value & " " & dg.Rows(dg.CurrentRow.Index).Cells(2).Value & ".jpg")
        Catch ex As Exception

        End Try

    End Sub
    


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        rs1.Rows.Clear()
        Dim filenames() As String = Directory.GetFiles(frmwebcam.t3c2.Text & "\motiondetection", "*.jpg")
        Dim row1 As DataRow
        For i As Integer = 0 To filenames.Count - 1

            filenames(i) = Mid(filenames(i), filenames(i).LastIndexOfAny("\/") + 2)

            Dim spname() As String = Split(filenames(i), " ")
            ' The picked date becomes day-month-year with day and month padded to two digits, so
            ' the seventh of March gives "07-03-" then the year.
            Dim d As DateTime = t8c2.Value
            Dim F As String = Date.Today
            If Len(d.Day.ToString()) = 1 Then
                F = "0" & d.Day
            Else
                F = d.Day

            End If
            If Len(d.Month.ToString()) = 1 Then
                F = F & "-" & "0" & d.Month
            Else
                F = F & "-" & d.Month
            End If
            F = F & "-" & d.Year

            F = F.Replace("/", "-")


            ' The serial number stays the file's position in the whole folder, so filtered rows
            ' can jump, say from 3 to 6.
            If spname(0) = F Then
                row1 = rs1.NewRow
                row1("c1") = i + 1
                row1("c2") = spname(0)
                ' Keeps only the first two characters of the third part. The rebuilt path finds
                ' the file only when that part is two characters followed by ".jpg". A name with
                ' fewer than three parts is still listed, as in the full list, here without a time.
                Try
                    row1("c3") = spname(1) & " " & Mid(spname(2), 1, 2)
                Catch ex As Exception

                End Try
                rs1.Rows.Add(row1)
            End If
        Next
        dg.DataSource = rs1
        dg.Columns(0).HeaderText = "Sr. No." : dg.Columns(0).Width = 73
        dg.Columns(1).HeaderText = "Date" : dg.Columns(1).Width = 90
        dg.Columns(2).HeaderText = "Time" : dg.Columns(2).Width = 80
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        rs1.Rows.Clear()
        ' "*jpg" has no dot, so it also matches names ending in jpg without one; otherwise this
        ' repeats the load's full listing.
        Dim filenames() As String = Directory.GetFiles(frmwebcam.t3c2.Text & "\motiondetection", "*jpg")
        For i As Integer = 0 To filenames.Count - 1
            filenames(i) = Mid(filenames(i), filenames(i).LastIndexOfAny("\/") + 2)
            Dim spname() As String = Split(filenames(i), " ")
            If spname.Length > 0 Then
                Dim row1 As DataRow = rs1.NewRow
                row1("c1") = i + 1
                row1("c2") = spname(0)
                Dim s As String
                Try
                    s = spname(1) : s = s & " " : s = s & Replace(spname(2), ".jpg", "")
                Catch ex As Exception

                End Try

                row1("c3") = s
                rs1.Rows.Add(row1)
            End If

        Next
        dg.DataSource = rs1
        dg.Columns(0).HeaderText = "Sr. No." : dg.Columns(0).Width = 73
        dg.Columns(1).HeaderText = "Date" : dg.Columns(1).Width = 90
        dg.Columns(2).HeaderText = "Time" : dg.Columns(2).Width = 80
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        Try
            ' Process.Start opens the selected file in its associated program; with no Tag set the
            ' error is ignored.
            Process.Start(PictureBox2.Tag)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick

    End Sub

    Private Sub dg_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.SelectionChanged
        Try
            ' Same as the cell click, so keyboard moves and refills also update the preview.
            PictureBox2.BackgroundImage = Image.FromFile(Replace(frmwebcam.t3c2.Text & "\motiondetection\" & dg.Rows(dg.CurrentRow.Index).Cells(1).Value & " " & dg.Rows(dg.CurrentRow.Index).Cells(2).Value & ".jpg", "\", "/"))
            PictureBox2.Tag = (frmwebcam.t3c2.Text & "\motiondetection\" & dg.Rows(dg.CurrentRow.Index).Cells(1).Value & " " & dg.Rows(dg.CurrentRow.Index).Cells(2).Value & ".jpg")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Try
            ' Opens the snapshot folder itself through the shell.
            Process.Start(frmwebcam.t3c2.Text & "\motiondetection\")
        Catch ex As Exception

        End Try

    End Sub
End Class
