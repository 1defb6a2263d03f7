Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports AForge
Imports AForge.Video
Imports AForge.Video.FFMPEG
Imports AForge.Video.DirectShow
Imports AForge.Video.DirectShow.Internals
Imports System.IO
Imports Microsoft.Win32
Imports System.Data

Imports System.IO.Ports
Imports System.Timers
Imports NAudio
Imports NAudio.Wave
Imports VoiceRecorder.Audio
Imports System.Windows
Imports System.Net.Sockets
Imports System.Runtime.InteropServices


Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    Private Sub frmwebcam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim a, key, cotnt As String
        ' A value of "1" marks every demo label with the dealer text.
        If dealercopy.Text = "1" Then
            lbdemo1.Text = "DEALER COPY"
            lbdemo2.Text = "DEALER COPY"
            lbdemo3.Text = "DEALER COPY"
            lbdemo4.Text = "DEALER COPY"
            Dim fx As Font = New Font("Calibri", 26, FontStyle.Bold)
            lbdemo1.Font = fx
            lbdemo2.Font = fx
            lbdemo3.Font = fx
            lbdemo4.Font = fx


            lb1demo1.Text = "DEALER COPY"
            lb1demo2.Text = "DEALER COPY"
            lb1demo3.Text = "DEALER COPY"
        End If

        ' Both lists get 1 to 50, and ComboBox4 starts at 1.
        For u = 1 To 50
            ComboBox4.Items.Add(u)
            t4c25.Items.Add(u)
        Next
        ComboBox4.SelectedIndex = 0
        getaudiodevice()

        For u = 0 To sourcelist.Items.Count - 1
            t3c13.Items.Add(sourcelist.Items(u))
        Next
        ' Selecting index 0 on an empty list would raise an error, hence the count test.
        If t3c13.Items.Count > 0 Then
            t3c13.SelectedIndex = 0
        End If
        ' These are five string columns, c1 to c5. Columns.Add raises on a duplicate name, so this
        ' must run only once for rs1.
        Dim col As DataColumn
        col = New DataColumn
        col.DataType = System.Type.GetType("System.String")
        col.ColumnName = "c1"
        rs1.Columns.Add(col)
        col = New DataColumn
        col.DataType = System.Type.GetType("System.String")
        col.ColumnName = "c2"
        rs1.Columns.Add(col)
        col = New DataColumn
        col.DataType = System.Type.GetType("System.String")
        col.ColumnName = "c3"
        rs1.Columns.Add(col)
        col = New DataColumn
        col.DataType = System.Type.GetType("System.String")
        col.ColumnName = "c4"
        rs1.Columns.Add(col)
        col = New DataColumn
        col.DataType = System.Type.GetType("System.String")
        col.ColumnName = "c5"
        rs1.Columns.Add(col)
        ToolTip1.SetToolTip(Me.Button6, "Zoom In")
        ToolTip1.SetToolTip(Me.Button7, "Zoom Out")

        frmshkey.Show()
        ' yg and pg are cleared first, because every later step reads them by fixed index.
        yg.Items.Clear()
        pg.Items.Clear()
        Dim cn, cf, ck, cr, cu, ct As String
        Dim cnf, clw As String
        Dim lr, wireg As String
        Dim add, add1, add2, add3, add4, add5, add6, add7, add8, add9, tadd4, ch, ch1, ival As String
        Dim j As Integer
        Dim arrpart1(18), arrpart2(18), arrpart3(18), arrpart4(18), arrpart5(18), arrpart6(18) As String
        Dim fno As Integer

        'get file number not being used 
        fno = FreeFile()
        ' If the first data file is absent, End stops the application at once. Paths here use "/"
        ' before the file name and "\" elsewhere; Windows treats both as separators, so they name
        ' the same files.
        If Not IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(0).ToString & "/" & dbl.Items(18).ToString) Then
            End
        End If
        'Open file for read purposes.
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(0).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))

        Do Until EOF(fno)

            'read line 
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        'close file.
        FileClose(fno)
        a = wmi.ff1
        ' Each character is shifted down by 54 code points until a "*" closes the segment; "f"
        ' (code 102) becomes "0". Text after the final "*" is dropped, and a field with no "*"
        ' leaves its entry unset.
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cf = Mid(a, i, 1)
                clw = Asc(cf) - 54
                key = key & Chr(clw)
            Else
                ' For the first file, every ff1 segment is also unpacked into yg: a 4-character
                ' prefix, then "c", "p" or "na" depending on whether that prefix equals dbl item
                ' 20 or 21, then the remainder. A segment of four characters or fewer logs Code:64
                ' and ends the program.
                arrpart1(0) = key
                If Len(arrpart1(0)) > 4 Then
                    yg.Items.Add(Mid(arrpart1(0), 1, 4))
                    If Mid(arrpart1(0), 1, 4) = dbl.Items(20) Then
                        yg.Items.Add("c")
                    ElseIf Mid(arrpart1(0), 1, 4) = dbl.Items(21) Then
                        yg.Items.Add("p")
                    Else
                        yg.Items.Add("na")
                    End If
                    yg.Items.Add(Mid(arrpart1(0), 5))
                Else
                    System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:64")
                    For Each P As Process In Process.GetProcesses()
                        ' LastIndexOf is zero-based and Mid is one-based, so adding 2 starts one
                        ' past the last "\" or "/". For "C:\a\w.exe" the index is 4, Mid starts at
                        ' 6, and the result is "w.exe". Every process with this executable's name
                        ' is killed, this one included, which is how each failed check ends the
                        ' program.
                        If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            P.Kill()
                        End If
                    Next
                End If
                key = ""
            End If
        Next i
        key = ""

        ' ff2 keeps only its last segment, held in yg.Tag for the executable size check.
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cotnt = Mid(a, i, 1)
                cnf = Asc(cotnt) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(0) = key

                yg.Tag = arrpart2(0)
                key = ""
            End If
        Next i

        key = ""
        a = wmi.ff3
        'make string from file upto li char "*"
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(0) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(0) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(0) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(0) = key
                key = ""
            End If
        Next i

        ' Every process whose name exactly matches an entry in procn is killed. The comparison is
        ' case-sensitive, and process names carry no ".exe". This sweep is repeated between steps
        ' throughout Load.
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        ' The remaining files are read the same way. The index into dbl is also the slot written
        ' in each arrpart array.
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(1).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(1) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(1) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(1) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(1) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(1) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(1) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(2).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(2) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(2) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(2) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(2) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(2) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(2) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(3).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(3) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(3).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(3) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(3) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(4).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(4) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(4) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(4) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(4) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(4) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(4) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        For q = 5 To 8
            fno = FreeFile()
            FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(q).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            Do Until EOF(fno)
                FileGet(fno, wmi, 27)
                Exit Do
            Loop
            FileClose(fno)
            key = ""
            a = wmi.ff1
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cn = Mid(a, i, 1)
                    cnf = Asc(cn) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart1(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff2
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    ck = Mid(a, i, 1)
                    cnf = Asc(ck) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart2(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff3
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cr = Mid(a, i, 1)
                    cnf = Asc(cr) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart3(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff4
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    ct = Mid(a, i, 1)
                    cnf = Asc(ct) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart4(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff5
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cu = Mid(a, i, 1)
                    cnf = Asc(cu) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart5(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff6
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cn = Mid(a, i, 1)
                    cnf = Asc(cn) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart6(q) = key
                    key = ""
                End If
            Next i

        Next
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(9).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(9) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(9) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(9) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(9) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(9) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(9) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        fno = FreeFile()
        FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(10).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
        Do Until EOF(fno)
            FileGet(fno, wmi, 27)
            Exit Do
        Loop
        FileClose(fno)
        key = ""
        a = wmi.ff1
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart1(10) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff2
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ck = Mid(a, i, 1)
                cnf = Asc(ck) - 54
                key = key & Chr(cnf)
            Else
                arrpart2(10) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff3
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cr = Mid(a, i, 1)
                cnf = Asc(cr) - 54
                key = key & Chr(cnf)
            Else
                arrpart3(10) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff4
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                ct = Mid(a, i, 1)
                cnf = Asc(ct) - 54
                key = key & Chr(cnf)
            Else
                arrpart4(10) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff5
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cu = Mid(a, i, 1)
                cnf = Asc(cu) - 54
                key = key & Chr(cnf)
            Else
                arrpart5(10) = key
                key = ""
            End If
        Next i
        key = ""
        a = wmi.ff6
        For i = 1 To Len(a)
            If Mid(a, i, 1) <> "*" Then
                cn = Mid(a, i, 1)
                cnf = Asc(cn) - 54
                key = key & Chr(cnf)
            Else
                arrpart6(10) = key
                key = ""
            End If
        Next i

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        For q = 11 To 17
            fno = FreeFile()
            FileOpen(fno, System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(q).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            Do Until EOF(fno)
                FileGet(fno, wmi, 27)
                Exit Do
            Loop
            FileClose(fno)
            key = ""
            a = wmi.ff1
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cn = Mid(a, i, 1)
                    cnf = Asc(cn) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart1(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff2
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    ck = Mid(a, i, 1)
                    cnf = Asc(ck) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart2(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff3
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cr = Mid(a, i, 1)
                    cnf = Asc(cr) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart3(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff4
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    ct = Mid(a, i, 1)
                    cnf = Asc(ct) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart4(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff5
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cu = Mid(a, i, 1)
                    cnf = Asc(cu) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart5(q) = key
                    key = ""
                End If
            Next i
            key = ""
            a = wmi.ff6
            For i = 1 To Len(a)
                If Mid(a, i, 1) <> "*" Then
                    cn = Mid(a, i, 1)
                    cnf = Asc(cn) - 54
                    key = key & Chr(cnf)
                Else
                    arrpart6(q) = key
                    key = ""
                End If
            Next i

        Next
        ' All six fields of files 1 to 17 must equal those of file 0. Any difference logs a code
        ' and ends the program, so all eighteen files have to be changed together.
        For k = 1 To 17
            If arrpart1(0) <> arrpart1(k) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:934")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        Next
        For k = 1 To 17
            If arrpart2(0) <> arrpart2(k) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:945")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        Next
        For k = 1 To 17
            If arrpart3(0) <> arrpart3(k) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:956")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next

            End If
        Next
        For k = 1 To 17
            If arrpart4(0) <> arrpart4(k) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:967")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        Next
        For k = 1 To 17
            If arrpart5(0) <> arrpart5(k) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:978")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        Next
        For k = 1 To 17
            If arrpart6(0) <> arrpart6(k) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:989")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        Next
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        ' yg must hold at least the prefix, mode and remainder before yg.Items(2) is read below.
        If yg.Items.Count < 3 Then
            System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:1009")
            For Each P As Process In Process.GetProcesses()
                If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                    P.Kill()
                End If
            Next
        End If
        ' The executable's write time is converted from local time to India Standard Time and
        ' formatted as a 14-digit stamp, so the expected value in yg(2) does not depend on the
        ' machine's time zone. FindSystemTimeZoneById throws if that zone is not registered.
        Dim lastwritetime As Date
        Dim newlastwritetime As String
        'Get last write time for the executable of the application
        lastwritetime = IO.File.GetLastWriteTime(System.Windows.Forms.Application.ExecutablePath)
        Dim timezone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("India Standard Time")
        Dim dt_local As Date = lastwritetime
        Dim dt_converted As Date = TimeZoneInfo.ConvertTime(dt_local, timezone)
        Dim convertedTozonedatetime As Date = Convert.ToDateTime(dt_converted)

        newlastwritetime = convertedTozonedatetime.ToString("yyyyMMddHHmmss") 'This is new time
        If newlastwritetime <> yg.Items(2) Then
            ' A difference only in the last two digits, the seconds, is tolerated. The log entry
            ' shows the computed stamp and the expected one separated by "000".
            If Mid(newlastwritetime, 1, Len(newlastwritetime) - 2) <> Mid(yg.Items(2), 1, Len(yg.Items(2)) - 2) Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now.ToString & "Code:1025" & newlastwritetime & "000" & yg.Items(2))
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        End If
        For q = 0 To 17
            ' Each data file's write time must equal the executable's exactly, in local time with
            ' no tolerance, so touching either one stops the program.
            If System.IO.File.GetLastWriteTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(q).ToString & "\" & dbl.Items(18).ToString) <> lastwritetime Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:1035")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next
            End If
        Next
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        ' Only the files named by dbl item 19 get fresh timestamps. Stamping the item 18 files
        ' here would fail the write-time comparison on the next start.
        For i = 0 To 17
            System.IO.File.SetLastWriteTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(i).ToString & "\" & dbl.Items(19).ToString, Now)
            System.IO.File.SetLastAccessTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(i).ToString & "\" & dbl.Items(19).ToString, Now)
            System.IO.File.SetCreationTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(i).ToString & "\" & dbl.Items(19).ToString, Now)
        Next
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next

        ' fio.Length is compared with the string in yg.Tag; VB converts between them for the
        ' comparison.
        Dim fio As FileInfo = New FileInfo(System.Windows.Forms.Application.ExecutablePath)
        ' ff2 must hold the executable's size in bytes, so any build that changes its length stops
        ' the program here.
        If fio.Length <> yg.Tag Then
            System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:1074")
            For Each P As Process In Process.GetProcesses()
                If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                    P.Kill()
                End If
            Next
        End If
        ' In "c" mode, yg(3) and yg(4) get the two WMI query values with spaces removed, with "0"
        ' standing for empty. The first query keeps its last row's value; the second keeps the
        ' first row that reads without an error.
        If yg.Items(1) = "c" Then
            Dim moSearcher As New System.Management.ManagementObjectSearcher(dbl.Items(22).ToString)
            Dim moReturn As System.Management.ManagementObjectCollection = moSearcher.Get()
            Dim moItem As System.Management.ManagementObject
            For Each moItem In moReturn
                wireg = moItem(dbl.Items(23).ToString)
            Next
            moSearcher.Dispose()
            moSearcher = Nothing
            moItem.Dispose()
            moItem = Nothing
            If wireg = "" Then
                wireg = "0"
            End If
            wireg = Replace(wireg, " ", "")
            yg.Items.Add(wireg)
            Dim consearch1 As New System.Management.ManagementObjectSearcher(dbl.Items(24).ToString)
            Dim mo As System.Management.ManagementObject
            Dim wireg2 As String
            For Each mo In consearch1.Get()
                Try
                    wireg2 = mo(dbl.Items(25).ToString).ToString
                    Exit For
                Catch ex As Exception
                    wireg2 = ""
                End Try
            Next
            If wireg2 = "" Then
                wireg2 = "0"
            End If
            wireg2 = Replace(wireg2, " ", "")
            yg.Items.Add(wireg2)
            ' When both values are "0", a local disk's volume serial is added as yg(5). Drive
            ' letters are walked in order, and the last local disk seen before the first drive of
            ' another type is chosen. Otherwise yg(5) is "0".
            If wireg = "0" And wireg2 = "0" Then
                Dim newitem As String
                Dim DriveType() As String = New String() {"Unknown", "NoRootDirectory", "RemoveableDisk", "LocalDisk", "NetworkDrive", "CompactDisk", "RamDisk"}
                Dim AllDrives As String() = Environment.GetLogicalDrives()
                Dim itemdrive As String
                For Each itemdrive In AllDrives
                    Dim disk As System.Management.ManagementObject = New System.Management.ManagementObject("Win32_LogicalDisk='" & itemdrive.Substring(0, 2) & "'")
                    ' DriveType comes back as a number and is used as an index into the names
                    ' above; 3 is a local disk.
                    If DriveType(disk("DriveType").ToString) = "LocalDisk" Then
                        newitem = itemdrive.ToString
                    Else
                        Exit For
                    End If
                Next
                DriveType = New String() {"Unknown", "NoRootDirectory", "RemoveableDisk", "LocalDisk", "NetworkDrive", "CompactDisk", "RamDisk"}
                AllDrives = Environment.GetLogicalDrives()
                For Each itemdrive In AllDrives
                    Dim disk As System.Management.ManagementObject = New System.Management.ManagementObject("Win32_LogicalDisk='" & itemdrive.Substring(0, 2) & "'")

                    If itemdrive.ToString = newitem Then
                        For Each prop As System.Management.PropertyData In disk.Properties
                            If Not prop.Value Is Nothing Then
                                If prop.Name = "VolumeSerialNumber" Then
                                    yg.Items.Add(prop.Value.ToString())
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                Next
            Else
                yg.Items.Add("0")
            End If
            For Each P As Process In Process.GetProcesses()
                For o = 0 To procn.Items.Count - 1
                    If P.ProcessName = procn.Items(o) Then
                        P.Kill()
                    End If
                Next
            Next
        ElseIf yg.Items(1) = "p" Then
            ' In "p" mode the first ready removable drive is used. If there is none, the program
            ' logs Code:1174 and ends.
            drf.Items.Clear()
            For Each usbDrive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives
                If usbDrive.IsReady Then
                    If usbDrive.DriveType = IO.DriveType.Removable Then
                        drf.Items.Add(usbDrive.Name)
                    End If
                End If
            Next
            If drf.Items.Count <= 0 Then
                System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:1174")
                For Each P As Process In Process.GetProcesses()
                    If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        P.Kill()
                    End If
                Next

            Else
                drf.SelectedIndex = 0
            End If

            ' drf.Text is a drive root such as "E:\"; its trailing backslash is trimmed to form
            ' the WMI key.
            Dim usbInfo = drf.Text
            Dim ModelNumber As String = ""

            For Each partition As System.Management.ManagementObject In New System.Management.ManagementObject("Win32_LogicalDisk.DeviceID='" + usbInfo.TrimEnd("\"c) + "'").GetRelated("Win32_DiskPartition")

                For Each drive As System.Management.ManagementObject In partition.GetRelated("Win32_DiskDrive")

                    Dim classInstance As System.Management.ManagementClass = New System.Management.ManagementClass("Win32_DiskDrive")

                    For Each driveinstance As System.Management.ManagementObject In classInstance.GetInstances()

                        If driveinstance("DeviceID").ToString = drive("DeviceID").ToString Then
                            Dim PNPDI As String = driveinstance("PnPDeviceID").ToString
                            ' A drive whose PnP id does not start with USBSTOR raises an exception
                            ' out of Load. Otherwise the id is split on "\" and "&", and its
                            ' second-to-last part becomes yg(5), with yg(3) and yg(4) fixed at
                            ' "0".
                            If Not PNPDI.StartsWith("USBSTOR") Then
                                Throw New ApplicationException(usbInfo + " doesn't appear to be USB Device")
                            End If
                            Dim diparts As String() = PNPDI.Split("\&".ToCharArray())
                            'usually model and serial number are in 2nd last part

                            ModelNumber = diparts(diparts.Length - 2)
                        End If

                    Next

                Next
            Next
            yg.Items.Add("0")
            yg.Items.Add("0")
            yg.Items.Add(ModelNumber)
        Else


            ' Any mode other than "c" or "p", including "na", ends the program.
            System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:1211")
            For Each P As Process In Process.GetProcesses()
                If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                    P.Kill()
                End If
            Next
        End If
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        pg.Items.Clear()
        ' The prefix must be exactly four characters, because pg(0) interleaves them with flags.
        If Len(yg.Items(0)) <> 4 Then
            System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\log.txt", Now & "Code:1229")

            For Each P As Process In Process.GetProcesses()
                If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                    P.Kill()
                End If
            Next
        End If
        ' pg(0) is eight characters: prefix 1, a mode digit (1 for "c", 2 otherwise), prefix 2, a
        ' flag for yg(3), prefix 3, a flag for yg(4), prefix 4, a flag for yg(5). Each flag is 0
        ' when its value is "0". Prefix "ABCD" in "c" mode with only yg(3) set gives "A1B1C0D0".
        pg.Items.Add(Mid(yg.Items(0), 1, 1))
        If yg.Items.Count < 3 Then
            For Each P As Process In Process.GetProcesses()
                If P.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                    P.Kill()
                End If
            Next
        End If
        If yg.Items(1) = "c" Then
            pg.Items(0) = pg.Items(0) & 1
        Else
            pg.Items(0) = pg.Items(0) & 2
        End If

        pg.Items(0) = pg.Items(0) & Mid(yg.Items(0), 2, 1)
        If yg.Items(3) = "0" Then
            pg.Items(0) = pg.Items(0) & 0
        Else
            pg.Items(0) = pg.Items(0) & 1
        End If
        pg.Items(0) = pg.Items(0) & Mid(yg.Items(0), 3, 1)
        If yg.Items(4) = "0" Then
            pg.Items(0) = pg.Items(0) & 0
        Else
            pg.Items(0) = pg.Items(0) & 1
        End If
        pg.Items(0) = pg.Items(0) & Mid(yg.Items(0), 4, 1)
        If yg.Items(5) = "0" Then
            pg.Items(0) = pg.Items(0) & 0
        Else
            pg.Items(0) = pg.Items(0) & 1
        End If
        ' The identity string is yg(5) when yg(3) and yg(4) are both "0". Otherwise it is
        ' whichever of the two is non-zero, or both joined. The same selection is made again for
        ' pg(2) and must stay identical.
        Dim odn As String
        add = ""
        If yg.Items(3) = "0" And yg.Items(4) = "0" Then
            odn = yg.Items(5)
        ElseIf yg.Items(3) = "0" And yg.Items(4) <> "0" Then
            odn = yg.Items(4)
        ElseIf yg.Items(3) <> "0" And yg.Items(4) = "0" Then
            odn = yg.Items(3)
        ElseIf yg.Items(3) <> "0" And yg.Items(4) <> "0" Then
            odn = yg.Items(3) & yg.Items(4)
        End If
        ' Non-digit characters are replaced by their character code, so "A7" becomes "657".
        For i = 1 To Len(odn)
            ch = Mid(odn, i, 1)
            If IsNumeric(ch) = False Then
                ch = Asc(ch)
            End If
            add = add & ch
        Next
        odn = add
        add = ""
        ' Each digit is paired with the digit at position Len - i, and the last digit with the
        ' first. The sum plus 2 is appended as decimal text, so one digit can become two. For
        ' "657": 6+5+2=13, 5+6+2=13, 7+6+2=15, giving "131315".
        For i = 1 To Len(odn)
            ch = Mid(odn, i, 1)
            If i = Len(odn) Then
                ch1 = Mid(odn, 1, 1)
            Else
                ch1 = Mid(odn, Len(odn) - i, 1)
            End If
            add = add & Val(ch) + Val(ch1) + 2
        Next
        odn = add
        ' add1 starts empty and Val of an empty value is 0, so this is the plain digit sum,
        ' prefixed to the string. For "131315" the sum is 14, giving "14131315".
        For i = 1 To Len(odn)
            ch = Mid(odn, i, 1)
            add1 = Val(add1) + Val(ch)
        Next
        add = add1 & add
        ' Each of these two steps prefixes the digit sum once while the string is under 16
        ' characters. Continuing the example, "14131315" sums to 19, giving "1914131315"; that
        ' sums to 29, giving "291914131315".
        If Len(add) < 16 Then
            odn = add
            For i = 1 To Len(odn)
                ch = Mid(odn, i, 1)
                add3 = Val(add3) + Val(ch)
            Next
            add = add3 & add
        End If
        If Len(add) < 16 Then
            odn = add
            For i = 1 To Len(odn)
                ch = Mid(odn, i, 1)
                add6 = Val(add6) + Val(ch)
            Next
            add = add6 & add
        End If
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        ' add7 is never reset inside this loop, so each pass prefixes the running total, not the
        ' new digit sum. From "291914131315" the first pass gives 40 and "40291914131315". The
        ' second gives 40+44=84 and "8440291914131315", which reaches 16 digits and becomes pg(1).
        Do Until Len(add) >= 16
            odn = add
            For i = 1 To Len(odn)
                ch = Mid(odn, i, 1)
                add7 = Val(add7) + Val(ch)
            Next
            add = add7 & add
        Loop
        add = Mid(add, 1, 16)
        pg.Items.Add(add)
        add4 = ""
        If yg.Items(3) = "0" And yg.Items(4) = "0" Then
            add2 = yg.Items(5)
        ElseIf yg.Items(3) = "0" And yg.Items(4) <> "0" Then
            add2 = yg.Items(4)
        ElseIf yg.Items(3) <> "0" And yg.Items(4) = "0" Then
            add2 = yg.Items(3)
        ElseIf yg.Items(3) <> "0" And yg.Items(4) <> "0" Then
            add2 = yg.Items(3) & yg.Items(4)
        End If
        For i = 1 To Len(add2)
            ch = Mid(add2, i, 1)
            If IsNumeric(ch) = False Then
                ch = Asc(ch)
            End If
            add4 = add4 & ch
        Next
        add2 = add4
        add4 = ""
        ' This is the same pairing as for pg(1), but adding 5 instead of 2. For "657" it gives
        ' "161618"; the digit sum 23 is then prefixed, giving "23161618".
        For i = 1 To Len(add2)
            ch = Mid(add2, i, 1)
            If i = Len(add2) Then
                ch1 = Mid(add2, 1, 1)
            Else
                ch1 = Mid(add2, Len(add2) - i, 1)
            End If
            add4 = add4 & Val(ch) + Val(ch1) + 5
        Next
        add2 = add4
        For i = 1 To Len(add2)
            ch = Mid(add2, i, 1)
            tadd4 = Val(tadd4) + Val(ch)
        Next
        add4 = tadd4 & add4
        ' Exit Do makes each of these two loops run at most once. Continuing the example, 28 gives
        ' "2823161618", then 38 gives "382823161618", which is already 12 long.
        Do Until Len(add4) >= 12
            add2 = add4
            For i = 1 To Len(add2)
                ch = Mid(add2, i, 1)
                add8 = Val(add8) + Val(ch)
            Next
            add4 = add8 & add4
            Exit Do
        Loop
        Do Until Len(add4) >= 12
            add2 = add4
            For i = 1 To Len(add2)
                ch = Mid(add2, i, 1)
                add5 = Val(add5) + Val(ch)
            Next
            add4 = add5 & add4
            Exit Do
        Loop

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        ' Like add7, add9 keeps its running total across passes. The result is cut to 12 digits
        ' for pg(2).
        Do Until Len(add4) >= 12
            add2 = add4
            For i = 1 To Len(add2)
                ch = Mid(add2, i, 1)
                add9 = Val(add9) + Val(ch)
            Next
            add4 = add9 & add4
        Loop
        add4 = Mid(add4, 1, 12)
        pg.Items.Add(add4)
        ' Four two-digit chunks of pg(0) become letters. Val stops at the first non-digit, so "A1"
        ' counts as 0 and "1B" as 1. Values 58 to 64 gain 12, other values below 65 gain 65, and
        ' results 91 to 96 gain 15, so every chunk ends up as a letter. For example, 30 becomes
        ' 95, then 110, "n", upper-cased to "N"; 60 becomes 125? No: 60 falls in 58 to 64, so it
        ' becomes 72, "H".
        j = 1
        For k = 1 To 4
            ch = Mid(pg.Items(0), j, 2)
            j = j + 2
            If Val(ch) > 57 And Val(ch) < 65 Then
                ch = Val(ch) + 12
            ElseIf Val(ch) < 65 Then
                ch = Val(ch) + 65

            End If
            If Val(ch) > 90 And Val(ch) < 97 Then
                ch = Val(ch) + 15

            End If
            lr = lr & Chr(Val(ch))
        Next
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        pg.Items.Add(lr.ToUpper)
        j = 1
        lr = ""
        ' pg(1) holds 16 digits and gives 8 letters; pg(2) below holds 12 digits and gives 6.
        ' Changing either length changes how many chunks must be read.
        For k = 1 To 8
            ch = Mid(pg.Items(1), j, 2)
            j = j + 2
            If Val(ch) > 57 And Val(ch) < 65 Then
                ch = Val(ch) + 12
            ElseIf Val(ch) < 65 Then
                ch = Val(ch) + 65

            End If
            If Val(ch) > 90 And Val(ch) < 97 Then
                ch = Val(ch) + 15

            End If
            lr = lr & Chr(Val(ch))
        Next
        pg.Items.Add(lr.ToUpper)
        j = 1
        lr = ""
        For k = 1 To 6
            ch = Mid(pg.Items(2), j, 2)
            j = j + 2
            If Val(ch) > 57 And Val(ch) < 65 Then
                ch = Val(ch) + 12
            ElseIf Val(ch) < 65 Then
                ch = Val(ch) + 65

            End If
            If Val(ch) > 90 And Val(ch) < 97 Then
                ch = Val(ch) + 15

            End If
            lr = lr & Chr(Val(ch))
        Next
        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        pg.Items.Add(lr.ToUpper)
        ' The third letter is replaced by its lower-case character code plus 50, which is always
        ' three digits (a gives 147, z gives 172). pg(3) grows from 4 to 6 characters.
        ival = ""
        ch = ""
        ch = pg.Items(3)
        ival = Mid(ch, 3, 1)
        ival = ival.ToLower
        ival = Asc(ival)
        pg.Items(3) = Mid(ch, 1, 2)
        pg.Items(3) = pg.Items(3) & (Val(ival) + 50)
        pg.Items(3) = pg.Items(3) & Mid(ch, 4, 1)

        ival = ""
        ch = ""
        ch = pg.Items(4)
        ival = Mid(ch, 3, 1)
        ival = ival.ToLower
        ival = Asc(ival)
        pg.Items(4) = Mid(ch, 1, 2)
        pg.Items(4) = pg.Items(4) & (Val(ival) + 50)
        pg.Items(4) = pg.Items(4) & Mid(ch, 4)
        ' This second replacement reads position 9 of the already expanded string, which is the
        ' original seventh letter. pg(4) ends up 12 characters long: 8 letters plus two
        ' three-digit groups.
        ival = ""
        ch = ""
        ch = pg.Items(4)
        ival = Mid(ch, 9, 1)
        ival = ival.ToLower
        ival = Asc(ival)
        pg.Items(4) = Mid(ch, 1, 8)
        pg.Items(4) = pg.Items(4) & (Val(ival) + 50)
        pg.Items(4) = pg.Items(4) & Mid(ch, 10)
        ' pg(5) grows from 6 to 8 characters the same way.
        ival = ""
        ch = ""
        ch = pg.Items(5)
        ival = Mid(ch, 3, 1)
        ival = ival.ToLower
        ival = Asc(ival)
        pg.Items(5) = Mid(ch, 1, 2)
        pg.Items(5) = pg.Items(5) & (Val(ival) + 50)
        pg.Items(5) = pg.Items(5) & Mid(ch, 4)

        For Each P As Process In Process.GetProcesses()
            For o = 0 To procn.Items.Count - 1
                If P.ProcessName = procn.Items(o) Then
                    P.Kill()
                End If
            Next
        Next
        ' pg(6) is 26 characters taken from fixed positions of pg(3) (6 long), pg(4) (12 long) and
        ' pg(5) (8 long). No position here may exceed those lengths, and the order must match the
        ' characters compared against the data files below.
        pg.Items.Add(Mid(pg.Items(5), 7, 1))
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 2, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 3, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(3), 4, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 11, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 6, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(3), 3, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(3), 6, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 8, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(3), 1, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 5, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 1, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 4, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 1, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(3), 4, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 6, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 12, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 4, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 9, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 10, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 8, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(5), 3, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(3), 1, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 5, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 2, 1)
        pg.Items(6) = pg.Items(6) & Mid(pg.Items(4), 7, 1)
        Dim fseq(52), fseq1(52) As String


        Dim fr As String
        ' Each fseq(k) for k from 0 to 25 is one character near the end of one data file, and
        ' fseq1(k) is character k+1 of pg(6); the pairs are compared below. The files must hold at
        ' least four characters, because Mid raises an error when its start falls below 1.
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(7) & "\" & dbl.Items(18).ToString)
        fseq(0) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(0) = Mid(fr, 1, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(4) & "\" & dbl.Items(18).ToString)
        fseq(1) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(1) = Mid(fr, 2, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(8) & "\" & dbl.Items(18).ToString)
        fseq(2) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(2) = Mid(fr, 3, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(5) & "\" & dbl.Items(18).ToString)
        fseq(3) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(3) = Mid(fr, 4, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
        fseq(4) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(4) = Mid(fr, 5, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
        fseq(5) = Mid(fr, Len(fr) - 2, 1)
        fr = pg.Items(6)
        fseq1(5) = Mid(fr, 6, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(2).ToString & "\" & dbl.Items(18).ToString)
        fseq(6) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(6) = Mid(fr, 7, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(14).ToString & "\" & dbl.Items(18).ToString)
        fseq(7) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(7) = Mid(fr, 8, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
        fseq(8) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(8) = Mid(fr, 9, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(10).ToString & "\" & dbl.Items(18).ToString)
        fseq(9) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(9) = Mid(fr, 10, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(1).ToString & "\" & dbl.Items(18).ToString)
        fseq(10) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(10) = Mid(fr, 11, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
        fseq(11) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(11) = Mid(fr, 12, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
        fseq(12) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(12) = Mid(fr, 13, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(12).ToString & "\" & dbl.Items(18).ToString)
        fseq(13) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(13) = Mid(fr, 14, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(9).ToString & "\" & dbl.Items(18).ToString)
        fseq(14) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(14) = Mid(fr, 15, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(15).ToString & "\" & dbl.Items(18).ToString)
        fseq(15) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(15) = Mid(fr, 16, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(6).ToString & "\" & dbl.Items(18).ToString)
        fseq(16) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(16) = Mid(fr, 17, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(16).ToString & "\" & dbl.Items(18).ToString)
        fseq(17) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(17) = Mid(fr, 18, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
        fseq(18) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(18) = Mid(fr, 19, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
        fseq(19) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(19) = Mid(fr, 20, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
        fseq(20) = Mid(fr, Len(fr) - 1, 1)
        fr = pg.Items(6)
        fseq1(20) = Mid(fr, 21, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
        fseq(21) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(21) = Mid(fr, 22, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
        fseq(22) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(22) = Mid(fr, 23, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
        fseq(23) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(23) = Mid(fr, 24, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
        fseq(24) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        fseq1(24) = Mid(fr, 25, 1)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
        fseq(25) = Mid(fr, Len(fr), 1)
        fr = pg.Items(6)
        ' Mid with no length takes the rest of the string. Because pg(6) is 26 long, that is the
        ' single last character.
        fseq1(25) = Mid(fr, 26)
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(7).ToString & "\" & dbl.Items(18).ToString)
        fseq(26) = Mid(fr, Len(fr) - 1)


        ' Any mismatch overwrites fseq1(0) with "111". That is three characters and can never
        ' equal a single character, so once set the flag holds through all later comparisons.
        If fseq1(0) <> fseq(0) Then
            fseq1(0) = "111"
        End If

        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(4).ToString & "\" & dbl.Items(18).ToString)
        fseq(27) = Mid(fr, Len(fr) - 1)

        If fseq1(1) <> fseq(1) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
        fseq(28) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(2) <> fseq(2) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
        fseq(29) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(3) <> fseq(3) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
        fseq(30) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(4) <> fseq(4) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
        fseq(31) = Mid(fr, Len(fr) - 3, 1)
        If fseq1(5) <> fseq(5) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(2).ToString & "\" & dbl.Items(18).ToString)
        fseq(32) = Mid(fr, Len(fr) - 1)
        If fseq1(6) <> fseq(6) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(14).ToString & "\" & dbl.Items(18).ToString)
        fseq(33) = Mid(fr, Len(fr) - 1)
        If fseq1(7) <> fseq(7) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
        fseq(34) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(8) <> fseq(8) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(10).ToString & "\" & dbl.Items(18).ToString)
        fseq(35) = Mid(fr, Len(fr) - 1)
        If fseq1(9) <> fseq(9) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(1).ToString & "\" & dbl.Items(18).ToString)
        fseq(36) = Mid(fr, Len(fr) - 1)
        If fseq1(10) <> fseq(10) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
        fseq(37) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(11) <> fseq(11) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
        fseq(38) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(12) <> fseq(12) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(12).ToString & "\" & dbl.Items(18).ToString)
        fseq(39) = Mid(fr, Len(fr) - 1)
        If fseq1(13) <> fseq(13) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(9).ToString & "\" & dbl.Items(18).ToString)
        fseq(40) = Mid(fr, Len(fr) - 1)
        If fseq1(14) <> fseq(14) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(15).ToString & "\" & dbl.Items(18).ToString)
        fseq(41) = Mid(fr, Len(fr) - 1)
        If fseq1(15) <> fseq(15) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(6).ToString & "\" & dbl.Items(18).ToString)
        fseq(42) = Mid(fr, Len(fr) - 1)
        If fseq1(16) <> fseq(16) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(16).ToString & "\" & dbl.Items(18).ToString)
        fseq(43) = Mid(fr, Len(fr) - 1)
        If fseq1(17) <> fseq(17) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
        fseq(44) = Mid(fr, Len(fr) - 1)
        If fseq1(18) <> fseq(18) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
        fseq(45) = Mid(fr, Len(fr) - 1)
        If fseq1(19) <> fseq(19) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
        fseq(46) = Mid(fr, Len(fr) - 2, 1)
        If fseq1(20) <> fseq(20) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
        fseq(47) = Mid(fr, Len(fr) - 1)
        If fseq1(21) <> fseq(21) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
        fseq(48) = Mid(fr, Len(fr) - 1)
        If fseq1(22) <> fseq(22) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
        fseq(49) = Mid(fr, Len(fr) - 1)
        If fseq1(23) <> fseq(23) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
        fseq(50) = Mid(fr, Len(fr) - 1)
        If fseq1(24) <> fseq(24) Then
            fseq1(0) = "111"
        End If
        fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
        fseq(51) = Mid(fr, Len(fr) - 1)
        If fseq1(25) <> fseq(25) Then
            fseq1(0) = "111"
        End If

        If fseq1(0) = "111" Then
            ' On a mismatch, every data file not already ending in "0" gets a "0" appended. Its
            ' three timestamps are then put back to the executable's write time, because the
            ' equality check on write times runs again at the next start.
            For o = 0 To 17
                fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString)
                If Mid(fr, Len(fr), 1) <> "0" Then
                    System.IO.File.AppendAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString, "0")
                    System.IO.File.SetLastWriteTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString, lastwritetime)
                    System.IO.File.SetLastAccessTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString, lastwritetime)
                    System.IO.File.SetCreationTime(System.Windows.Forms.Application.StartupPath & "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString, lastwritetime)
                End If
            Next
        End If
        ' If every character matched, any data file not ending in "0" sets dmv to False. Otherwise
        ' dmv is left as it was.
        If fseq1(0) <> "111" Then
            For o = 0 To 17
                fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString)

                If Mid(fr, Len(fr), 1) <> "0" Then
                    dmv = False
                End If
            Next


        End If
        ' LastIndexOf is zero-based and Mid is one-based, so this takes the character just before
        ' the last "^". For "ab^c" LastIndexOf is 2 and Mid returns "b". Every data file must
        ' contain a "^" that is not its first character, or Mid raises an error.
        If fseq1(0) <> "111" Then
            crk = ""
            For o = 0 To 17
                fr = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath + "\" & dbl.Items(o).ToString & "\" & dbl.Items(18).ToString)
                crk = crk & Mid(fr, fr.LastIndexOf("^"), 1)

            Next
        End If
        ' dmv chooses between starting gendmsre with tmrmcnt and storing crk in dmvsrk.
        If dmv = True Then
            gendmsre()
            tmrmcnt.Enabled = True
        Else
            dmvsrk = crk
        End If
        connectcam()
        ' With no camera found the message is shown, but loading continues.
        If ListBox1.Items.Count <= 0 Then
            MsgBox("Device not found.", MsgBoxStyle.Critical, "Device not found")

        End If
        Me.CenterToScreen()
        a = ""
        Try
            Dim SR As New System.IO.StreamReader(System.Windows.Forms.Application.StartupPath + "\vset.mul", False)
            a = SR.ReadLine()
            SR.Close()
        Catch ex As Exception

        End Try
        getset()
        ' The layout is restored from the first line of vset.mul, and a missing or unreadable file
        ' counts as "v1". A view needing more cameras than were found falls back to the single
        ' view of camera 1. An unknown value leaves viewstyle as it was.
        If a = "" Or a = "v1" Then
            viewstyle = 1
            currentviewcam = 1
            li1.LinkColor = Color.Red
            li2.LinkColor = Color.White
            li3.LinkColor = Color.White
            li4.LinkColor = Color.White
            li5.LinkColor = Color.White
        ElseIf a = "v2" Then
            If ListBox1.Items.Count >= 2 Then
                viewstyle = 2
                currentviewcam = 1
                li1.LinkColor = Color.White
                li2.LinkColor = Color.Red
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
            Else
                viewstyle = 1
                currentviewcam = 1
                li1.LinkColor = Color.Red
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
            End If
        ElseIf a = "v3" Then
            If ListBox1.Items.Count >= 2 Then
                viewstyle = 2
                currentviewcam = 2
                li1.LinkColor = Color.White
                li2.LinkColor = Color.White
                li3.LinkColor = Color.Red
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
            Else
                viewstyle = 1
                currentviewcam = 1
                li1.LinkColor = Color.Red
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
            End If
        ElseIf a = "v4" Then
            If ListBox1.Items.Count >= 3 Then
                viewstyle = 2
                currentviewcam = 3
                li1.LinkColor = Color.White
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.Red
                li5.LinkColor = Color.White
            Else
                viewstyle = 1
                currentviewcam = 1
                li1.LinkColor = Color.Red
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
            End If
        ElseIf a = "v5" Then
            If ListBox1.Items.Count >= 4 Then
                viewstyle = 2
                currentviewcam = 4
                li1.LinkColor = Color.White
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.Red
            Else
                viewstyle = 1
                currentviewcam = 1
                li1.LinkColor = Color.Red
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White

            End If
        ElseIf a = "v6" Then
            ' Only exactly one camera gives the single view here. With none or several, cycling
            ' starts, converting t1c5 seconds to milliseconds.
            If ListBox1.Items.Count = 1 Then
                viewstyle = 1
                currentviewcam = 1
                li1.LinkColor = Color.Red
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
                li6.Visible = False
            Else
                viewstyle = 2
                currentviewcam = 1
                li1.LinkColor = Color.White
                li2.LinkColor = Color.White
                li3.LinkColor = Color.White
                li4.LinkColor = Color.White
                li5.LinkColor = Color.White
                li6.LinkColor = Color.Red
                cyclecamera.Interval = (t1c5.Value * 1000)
                cyclecamera.Enabled = True
            End If
        End If
        adjus()
        camset()

        If dmv = False Then
        Else
            bb8.Enabled = False


        End If
        setscreenposition()
        ' index.html is overwritten on every start with this single line.
        Dim SR1 As New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath + "\index.html", False)
        SR1.WriteLine("watchman:true")
        SR1.Close()
        Dim port1, port2 As Integer
        Dim cpath As String
        port1 = t1c8.Value
        port2 = t5c1.Value
        ' The path is quoted so a startup folder containing spaces still works, and only port1 is
        ' passed. Shell style 2 starts prt.exe minimized with focus and returns without waiting.
        cpath = Chr(34) & System.Windows.Forms.Application.StartupPath & IO.Path.DirectorySeparatorChar & "prt.exe" & Chr(34)
        cpath = cpath & " " & port1

        cpath = Chr(34) & System.Windows.Forms.Application.StartupPath & IO.Path.DirectorySeparatorChar & "prt.exe" & Chr(34)
        cpath = cpath & " " & port1
        Shell(cpath, 2)

        startmobileserver()
        adjuscaption()
        updateipandport()
        flusholderdata()
    End Sub
End Class
