' Resets, loads and saves the values of the settings form. Each Defaults button puts one tab's
' controls back to fixed values. The Scroll handlers keep each slider's label in step with its
' slider. getdefault fills the schedule grid from shed.mul and the camera grid from ipcamera.mul,
' then reads settings.mul one line per control. Savedata writes those same controls in the same
' order, so the two lists must always change together. Each file is decrypted in place before it
' is read and encrypted again afterwards, and the save routines write plain text and then encrypt
' it.
Imports System.IO
Imports System.Management
Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    Private Sub t2c3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c3.Scroll
        ' The label shows the slider's current value, so moving this slider to 4 gives "Decrease
        ' camera speed (4)". The other Scroll handlers below follow the same pattern for their own
        ' slider and label pair.
        t2c2.Text = "Decrease camera speed (" & t2c3.Value & ")"
    End Sub

    Private Sub t2c6_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c6.Scroll
        t2c5.Text = "Decrease camera speed (" & t2c6.Value & ")"
    End Sub

    Private Sub t2c9_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c9.Scroll
        t2c8.Text = "Decrease camera speed (" & t2c9.Value & ")"
    End Sub

    Private Sub t2c12_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c12.Scroll
        t2c11.Text = "Decrease camera speed (" & t2c12.Value & ")"
    End Sub

    Private Sub t4c6_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c6.Scroll
        t4c5.Text = "Area sensitivity (" & t4c6.Value & ")"
    End Sub

    Private Sub t4c8_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c8.Scroll
        t4c7.Text = "Color sensitivity (" & t4c8.Value & ")"
    End Sub

    Private Sub t4c14_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c14.Scroll
        t4c13.Text = "Area sensitivity (" & t4c14.Value & ")"
    End Sub

    Private Sub t4c16_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c16.Scroll
        t4c15.Text = "Color sensitivity (" & t4c16.Value & ")"
    End Sub

    ''' <summary>
    ''' Puts the first tab's controls back to fixed values, including 30 for t1c5 and 8082 for t1c8.
    ''' </summary>
    Private Sub t1c7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1c7.Click
        t1c1.Checked = False
        t1c2.Checked = True
        t1c3.Text = "Normal Mode"
        t1c4.Checked = False
        t1c5.Value = 30
        t1c6.Checked = False
        t1c8.Value = "8082"
    End Sub

    ''' <summary>
    ''' Setting a TrackBar's Value in code does not raise Scroll, so the four labels are written
    ''' here directly rather than left to the Scroll handlers.
    ''' </summary>
    Private Sub t2c13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c13.Click
        t2c2.Text = "Decrease camera speed (0)"

        t2c5.Text = "Decrease camera speed (0)"

        t2c8.Text = "Decrease camera speed (0)"

        t2c11.Text = "Decrease camera speed (0)"

        t2c3.Value = 0

        t2c6.Value = 0

        t2c9.Value = 0

        t2c12.Value = 0
        t2c14.Text = "Live (High CPU Load)"
        t2c30.Checked = False
    End Sub

    ''' <summary>
    ''' Resets the recording tab and points the output path at a Watchmanoutput folder beside the
    ''' executable. The folder is created if it is missing, so the default path exists once this
    ''' returns.
    ''' </summary>
    Private Sub t3c5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3c5.Click
        t3c1.Value = 30
        t3c2.Text = (Application.StartupPath & "\Watchmanoutput")
        If Not Directory.Exists(Application.StartupPath & "\Watchmanoutput") Then
            Directory.CreateDirectory(Application.StartupPath & "\Watchmanoutput")
        End If
        t3c4.Value = 25
        t3c6.Checked = True
        t3c7.Checked = False
        t3c8.Checked = False
        t3c9.Checked = False
        t3c10.Checked = False
        t3c11.Text = "Original"
        t3c12.Checked = False
        ' Setting SelectedIndex to 0 on an empty list would throw, so the first item is chosen
        ' only when there is one.
        If t3c13.Items.Count > 0 Then t3c13.SelectedIndex = 0
        t3c14.Checked = False
        Dim I As Integer
        ' Clears every check in chlist. Savedata will then write "none" for this list.
        For I = 0 To chlist.Items.Count - 1
            chlist.SetItemChecked(I, False)
        Next I
        t3c15.Text = "320 X 240"
        t3c16.Checked = False
    End Sub

    Private Sub t4c17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4c17.Click
        t4c1.Checked = True
        t4c2.Value = 30
        t4c3.Checked = True
        t4c4.Text = "Camera 1"
        t4c6.Value = 20
        t4c8.Value = 20
        t4c10.Value = 30
        t4c11.Checked = True
        t4c12.Checked = False
        t4c14.Value = 11
        t4c16.Value = 11
        t4c5.Text = "Area sensitivity (" & t4c6.Value & ")"
        t4c7.Text = "Color sensitivity (" & t4c8.Value & ")"
        t4c13.Text = "Area sensitivity (" & t4c14.Value & ")"
        t4c15.Text = "Color sensitivity (" & t4c16.Value & ")"
        t4c18.Value = 12
        t4c19.Checked = True
        t4c20.Checked = False
        t4c21.Checked = False
        t4c22.Checked = False
        t4c23.Checked = False
        t4c24.Checked = False
        ' An Integer is assigned to Text, and VB converts it to the string "10".
        t4c25.Text = 10
        t4c26.Checked = False
        Dim I As Integer
        For I = 0 To chlist1.Items.Count - 1
            chlist1.SetItemChecked(I, False)
        Next I
    End Sub

    ''' <summary>
    ''' Resets the streaming tab to port 8080, the "All" choice and a rate of 30.
    ''' </summary>
    Private Sub t5c3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t5c3.Click
        t5c1.Value = 8080
        t5c4.Text = "All"
        t5c6.Value = 30
        ' Calls the t5c4 selection handler directly, after t5c4 and t5c6 are set, so it runs
        ' against the reset values. It receives the button's sender and event arguments.
        t5c4_SelectedIndexChanged(sender, e)
        t5c8.Checked = True
        t5c14.Text = "320 X 240"
    End Sub

    Private Sub t6c12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t6c12.Click
        ' Resets the alert tab. The number 1 becomes the text "1", and t6c4 to t6c7, t6c9 and
        ' t6c10 are emptied.
        t6c1.Text = 1
        t6c2.Text = "9600"
        t6c3.Text = "9999999999"
        t6c4.Text = ""
        t6c5.Text = ""
        t6c6.Text = ""
        t6c7.Text = ""
        t6c8.Text = "Alert... motion has been detected."
        t6c9.Text = ""
        t6c10.Text = ""
        t6c13.Checked = True
    End Sub

    ''' <summary>
    ''' Acts only when neither t7c1 nor t7c2 is checked, and then clears t7c3. If either box is
    ''' checked, nothing changes.
    ''' </summary>
    Private Sub t7c4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t7c4.Click
        If t7c1.Checked = True Or t7c2.Checked = True Then
            'do nothing
        Else
            t7c1.Checked = False
            t7c2.Checked = False
            t7c3.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Loads all saved state into the form. The schedule and camera lists are read only if their
    ''' files exist. settings.mul is created from defaults first if it is missing, so the final read
    ''' always has a file to open.
    ''' </summary>
    Private Sub getdefault()
        If System.IO.File.Exists(Application.StartupPath & "\shed.mul") Then
            decrypt(Application.StartupPath & "\shed.mul")

            ' Each shed.mul line is written by Saverecord with a "|" after every field. A
            ' five-field row therefore splits into six parts, of which the first five are used.
            Dim b1 As New System.IO.StreamReader(Application.StartupPath & "\shed.mul", False)
            Dim ab() As String
            Dim newr1 As DataRow
            Do While b1.Peek <> -1
                ab = Split(b1.ReadLine, "|")
                newr1 = rs1.NewRow
                newr1.Item("c1") = ab(0)
                newr1.Item("c2") = ab(1)
                newr1.Item("c3") = ab(2)
                newr1.Item("c4") = ab(3)
                newr1.Item("c5") = ab(4)
                rs1.Rows.Add(newr1)
                ' The grid is bound and its five columns are labelled inside the loop, once per
                ' row. If the file is empty, this code never binds t8c13.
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
            Loop
            b1.Close()
            encrypt(Application.StartupPath & "\shed.mul")
        End If

        If System.IO.File.Exists(Application.StartupPath & "\ipcamera.mul") Then
            decrypt(Application.StartupPath & "\ipcamera.mul")


            ' The file has been decrypted in place on the line above. It is encrypted again only
            ' after the reader is closed at 213.
            Dim b2 As New System.IO.StreamReader(Application.StartupPath & "\ipcamera.mul", False)
            Dim ab() As String
            Dim newr1 As DataRow
            Do While b2.Peek <> -1
                ' Fields are split on "," outside quotes, as Saverecord1 writes them.
                ab = frmwebcam.splitcameraline(b2.ReadLine)
                ' Only the first three parsed fields go into the camera row. The extra empty part
                ' left by the trailing comma is ignored.
                newr1 = rs2.NewRow
                newr1.Item("c1") = ab(0)
                newr1.Item("c2") = ab(1)
                newr1.Item("c3") = ab(2)
                rs2.Rows.Add(newr1)
                t2c19.DataSource = rs2
                t2c19.Columns(0).HeaderText = "Camera Link"
                t2c19.Columns(0).Width = 350
                t2c19.Columns(1).HeaderText = "User ID"
                t2c19.Columns(1).Width = 100
                t2c19.Columns(2).HeaderText = "Password"
                t2c19.Columns(2).Width = 100
            Loop
            b2.Close()
            encrypt(Application.StartupPath & "\ipcamera.mul")
        End If
        ' Writing the defaults first means the decrypt and read below always find a file. Savedata
        ' also encrypts it, which matches the decrypt that follows.
        If Not System.IO.File.Exists(Application.StartupPath & "\settings.mul") Then
            setalldefault()
            Savedata()
        End If

        decrypt(Application.StartupPath & "\settings.mul")

        Dim b As New System.IO.StreamReader(Application.StartupPath & "\settings.mul", False)
        Dim ac() As String
        ' Each ReadLine fills the control named in the matching position of Savedata. If a line is
        ' missing or fails to convert, the catch ends the reads there, and every later control
        ' keeps its current value.
        Try
            t1c1.Checked = b.ReadLine
            t1c2.Checked = b.ReadLine
            t1c3.Text = b.ReadLine
            t1c4.Checked = b.ReadLine
            t1c5.Value = b.ReadLine
            t1c6.Checked = b.ReadLine

            t2c3.Value = b.ReadLine
            t2c6.Value = b.ReadLine
            t2c9.Value = b.ReadLine
            t2c12.Value = b.ReadLine
            ' Values set in code raise no Scroll event, so the slider labels are rebuilt from what
            ' was just read.
            t2c2.Text = "Decrease camera speed (" & t2c3.Value & ")"
            t2c5.Text = "Decrease camera speed (" & t2c6.Value & ")"
            t2c8.Text = "Decrease camera speed (" & t2c9.Value & ")"
            t2c11.Text = "Decrease camera speed (" & t2c12.Value & ")"


            t3c1.Value = b.ReadLine
            t3c2.Text = b.ReadLine
            t3c4.Value = b.ReadLine

            t4c1.Checked = b.ReadLine
            ' t4c9 is not stored in the file. It is checked whenever t4c1 reads back False.
            If t4c1.Checked = False Then t4c9.Checked = True
            t4c2.Value = b.ReadLine
            t4c3.Checked = b.ReadLine
            t4c4.Text = b.ReadLine
            t4c6.Value = b.ReadLine
            t4c8.Value = b.ReadLine
            t4c5.Text = "Area sensitivity (" & t4c6.Value & ")"
            t4c7.Text = "Color sensitivity (" & t4c8.Value & ")"

            t4c10.Value = b.ReadLine
            t4c11.Checked = b.ReadLine
            t4c12.Checked = b.ReadLine
            t4c14.Value = b.ReadLine
            t4c16.Value = b.ReadLine
            t4c13.Text = "Area sensitivity (" & t4c14.Value & ")"
            t4c15.Text = "Color sensitivity (" & t4c16.Value & ")"
            t5c1.Value = b.ReadLine
            t6c1.Text = b.ReadLine
            t6c2.Text = b.ReadLine
            ' Reads the comma-joined line that Savedata writes from t6c3 to t6c7. Each part fills
            ' the first of those boxes that is still empty. The next five reads then set the same
            ' five boxes from their own lines.
            Dim cs() As String = Split(b.ReadLine, ",")
            Dim I As Integer
            For I = 0 To cs.Length - 1
                If t6c3.Text = "" Then
                    t6c3.Text = cs(I)
                ElseIf t6c4.Text = "" Then
                    t6c4.Text = cs(I)
                ElseIf t6c5.Text = "" Then
                    t6c5.Text = cs(I)
                ElseIf t6c6.Text = "" Then
                    t6c6.Text = cs(I)
                ElseIf t6c7.Text = "" Then
                    t6c7.Text = cs(I)
                End If
            Next I

            t6c3.Text = b.ReadLine
            t6c4.Text = b.ReadLine
            t6c5.Text = b.ReadLine
            t6c6.Text = b.ReadLine
            t6c7.Text = b.ReadLine
            t6c8.Text = b.ReadLine

            t7c1.Checked = b.ReadLine
            t7c2.Checked = b.ReadLine
            t7c3.Text = b.ReadLine

            t5c4.Text = b.ReadLine
            t5c6.Value = b.ReadLine

            t4c18.Value = b.ReadLine
            t3c6.Checked = b.ReadLine
            t3c7.Checked = b.ReadLine
            t3c8.Checked = b.ReadLine
            t3c9.Checked = b.ReadLine
            t3c10.Checked = b.ReadLine

            t5c8.Checked = b.ReadLine
            t5c9.Checked = b.ReadLine
            t5c10.Checked = b.ReadLine
            t5c11.Checked = b.ReadLine
            t5c12.Checked = b.ReadLine
            t5c13.Text = b.ReadLine
            t4c19.Checked = b.ReadLine
            t4c20.Checked = b.ReadLine
            t4c21.Checked = b.ReadLine
            t4c22.Checked = b.ReadLine
            t4c23.Checked = b.ReadLine
            t8c15.Checked = b.ReadLine

            t6c13.Checked = b.ReadLine
            t6c14.Checked = b.ReadLine

            t1c8.Value = b.ReadLine
            t2c14.Text = b.ReadLine
            t10c1.Checked = b.ReadLine
            t3c11.Text = b.ReadLine
            t3c12.Checked = b.ReadLine
            t3c13.Text = b.ReadLine
            t4c24.Checked = b.ReadLine
            t4c25.Text = b.ReadLine
            t3c14.Checked = b.ReadLine
            t4c26.Checked = b.ReadLine
            ' GroupBox1 and GroupBox2 are disabled when t8c15 reads back unchecked. Nothing here
            ' enables them when it is checked.
            If t8c15.Checked = False Then
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
            End If
            t10c3.Checked = b.ReadLine
            ' Holds the indexes of the checked chlist items. Savedata writes "0,2," when items 0
            ' and 2 are checked, and "none" when no item is checked. The trailing comma leaves an
            ' empty part, which is skipped.
            Dim cs1 As String = b.ReadLine
            If cs1 = "none" Or cs1 = "" Then
                t3c12.Checked = False
            Else
                Try
                    Dim cs2() As String
                    Dim J As Integer
                    For J = 0 To chlist.Items.Count - 1
                        ' All checks are cleared first, so only the indexes in the file end up
                        ' checked.
                        chlist.SetItemChecked(J, False)
                    Next J
                    cs2 = Split(cs1, ",")
                    For J = 0 To cs2.Length - 1
                        If Not cs2(J) = "" Then
                            ' Val turns the text into a number. An index beyond the list throws,
                            ' and the inner catch then stops marking without ending the outer
                            ' read.
                            chlist.SetItemChecked(Val(cs2(J)), True)
                        End If
                    Next J
                Catch ex As Exception

                End Try
            End If
            ' The same index format as above, this time for chlist1. An empty or "none" line
            ' unchecks t4c24.
            Dim cs3 As String = b.ReadLine()
            If cs3 = "none" Or cs3 = "" Then
                t4c24.Checked = False
            Else
                Try
                    Dim cs4() As String
                    Dim J As Integer
                    For J = 0 To chlist1.Items.Count - 1
                        chlist1.SetItemChecked(J, False)
                    Next J
                    cs4 = Split(cs3, ",")
                    For J = 0 To cs4.Length - 1
                        If Not cs4(J) = "" Then
                            chlist1.SetItemChecked(Val(cs4(J)), True)
                        End If
                    Next J
                Catch ex As Exception

                End Try
            End If
            t3c15.Text = b.ReadLine

            t6c17.Text = b.ReadLine
            t3c16.Checked = b.ReadLine
            t5c14.Text = b.ReadLine
            t2c30.Checked = b.ReadLine
        Catch ex As Exception

        End Try
        ' The reader must be closed before encrypt rewrites the file at the same path.
        b.Close()
        encrypt(Application.StartupPath & "\settings.mul")
    End Sub
    ''' <summary>
    ''' Writes one line per control, in exactly the order getdefault reads them. A new setting must
    ''' be added at the same position in both routines, or every later value shifts by one line. The
    ''' plain text written here is encrypted once the writer closes.
    ''' </summary>
    Private Sub Savedata()
        Dim st As String
        Dim st1 As String
        Dim st2 As String
        Dim a As New System.IO.StreamWriter(Application.StartupPath & "\settings.mul", False)
        a.WriteLine(t1c1.Checked)
        a.WriteLine(t1c2.Checked)
        a.WriteLine(t1c3.Text)
        a.WriteLine(t1c4.Checked)
        a.WriteLine(t1c5.Value)
        a.WriteLine(t1c6.Checked)
        a.WriteLine(t2c3.Value)
        a.WriteLine(t2c6.Value)
        a.WriteLine(t2c9.Value)
        a.WriteLine(t2c12.Value)

        a.WriteLine(t3c1.Value)
        a.WriteLine(t3c2.Text)

        a.WriteLine(t3c4.Value)

        a.WriteLine(t4c1.Checked)
        a.WriteLine(t4c2.Value)
        a.WriteLine(t4c3.Checked)
        a.WriteLine(t4c4.Text)
        a.WriteLine(t4c6.Value)
        a.WriteLine(t4c8.Value)

        a.WriteLine(t4c10.Value)
        a.WriteLine(t4c11.Checked)
        a.WriteLine(t4c12.Checked)
        a.WriteLine(t4c14.Value)
        a.WriteLine(t4c16.Value)

        a.WriteLine(t5c1.Value)
        a.WriteLine(t6c1.Text)
        a.WriteLine(t6c2.Text)
        ' The five t6 boxes are written twice: first joined by commas on one line, then once each
        ' on the next five lines. getdefault reads both forms, so both must stay.
        a.WriteLine(t6c3.Text & "," & t6c4.Text & "," & t6c5.Text & "," & t6c6.Text & "," & t6c7.Text)
        a.WriteLine(t6c3.Text)
        a.WriteLine(t6c4.Text)
        a.WriteLine(t6c5.Text)
        a.WriteLine(t6c6.Text)
        a.WriteLine(t6c7.Text)
        a.WriteLine(t6c8.Text)

        a.WriteLine(t7c1.Checked)
        a.WriteLine(t7c2.Checked)
        a.WriteLine(t7c3.Text)

        a.WriteLine(t5c4.Text)
        a.WriteLine(t5c6.Value)
        a.WriteLine(t4c18.Value)
        a.WriteLine(t3c6.Checked)
        a.WriteLine(t3c7.Checked)
        a.WriteLine(t3c8.Checked)
        a.WriteLine(t3c9.Checked)
        a.WriteLine(t3c10.Checked)


        a.WriteLine(t5c8.Checked)
        a.WriteLine(t5c9.Checked)
        a.WriteLine(t5c10.Checked)
        a.WriteLine(t5c11.Checked)
        a.WriteLine(t5c12.Checked)
        a.WriteLine(t5c13.Text)
        a.WriteLine(t4c19.Checked)
        a.WriteLine(t4c20.Checked)
        a.WriteLine(t4c21.Checked)
        a.WriteLine(t4c22.Checked)
        a.WriteLine(t4c23.Checked)
        a.WriteLine(t8c15.Checked)
        a.WriteLine(t6c13.Checked)
        a.WriteLine(t6c14.Checked)

        a.WriteLine(t1c8.Value)
        a.WriteLine(t2c14.Text)
        a.WriteLine(t10c1.Checked)
        a.WriteLine(t3c11.Text)
        a.WriteLine(t3c12.Checked)
        a.WriteLine(t3c13.Text)
        a.WriteLine(t4c24.Checked)
        a.WriteLine(t4c25.Text)
        a.WriteLine(t3c14.Checked)
        a.WriteLine(t4c26.Checked)
        a.WriteLine(t10c3.Checked)
        Dim I As Integer
        ' st starts as Nothing, and & treats that as an empty string. With items 1 and 3 checked,
        ' the loop builds "1,3,".
        If chlist.CheckedItems.Count = 0 Then
            st = "none"
        Else
            For I = 0 To chlist.Items.Count - 1
                If chlist.GetItemChecked(I) = True Then
                    st = st & I & ","
                End If
            Next I
        End If

        ' The chlist index line sits just after t10c3. getdefault reads it at the same position.
        a.WriteLine(st)
        If chlist1.CheckedItems.Count = 0 Then
            st1 = "none"
        Else
            For I = 0 To chlist1.Items.Count - 1
                If chlist1.GetItemChecked(I) = True Then
                    st1 = st1 & I & ","
                End If
            Next I
        End If

        a.WriteLine(st1)
        a.WriteLine(t3c15.Text)

        a.WriteLine(t6c17.Text)
        a.WriteLine(t3c16.Checked)
        a.WriteLine(t5c14.Text)
        a.WriteLine(t2c30.Checked)
        ' Closing flushes the plain text to disk before encrypt rewrites the file.
        a.Close()
        encrypt(Application.StartupPath & "\settings.mul")
    End Sub
    ''' <summary>
    ''' Writes each schedule row as its fields, each followed by "|". Row by row, this is the layout
    ''' getdefault splits back into five columns.
    ''' </summary>
    Private Sub Saverecord()
        Dim st As String
        Dim a As New System.IO.StreamWriter(Application.StartupPath & "\shed.mul", False)
        For i = 0 To rs1.Rows.Count - 1
            For j = 0 To rs1.Columns.Count - 1
                st = st & rs1.Rows(i).Item(j) & "|"
            Next j
            a.WriteLine(st)
            ' st is cleared after each row so that rows do not run together.
            st = ""
        Next i
        a.Close()
        encrypt(Application.StartupPath & "\shed.mul")
    End Sub
    ''' <summary>
    ''' Writes the camera grid to ipcamera.mul in the layout that frmwebcam.splitcameraline reads
    ''' back.
    ''' </summary>
    Private Sub Saverecord1()
        Dim st As String
        Dim a As New System.IO.StreamWriter(Application.StartupPath & "\ipcamera.mul", False)
        For i = 0 To rs2.Rows.Count - 1
            For j = 0 To rs2.Columns.Count - 1
                ' Each field is followed by ",". A three-column row therefore splits into four
                ' parts on load, and only the first three are read. A field with a comma or a
                ' quote is put in quotes, its quotes doubled, so that it reads back whole.
                Dim field As String = rs2.Rows(i).Item(j).ToString()
                ' For example, the field ab"c contains a quote. It is written as "ab""c" and read
                ' back as ab"c.
                If InStr(field, ",") > 0 Or InStr(field, """") > 0 Then field = """" & Replace(field, """", """""") & """"
                st = st & field & ","
            Next j
            a.WriteLine(st)
            st = ""
        Next i
        a.Close()
        encrypt(Application.StartupPath & "\ipcamera.mul")
    End Sub
End Class
