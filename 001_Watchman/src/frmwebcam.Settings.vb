' Loads the schedule and settings from two files in the startup folder, writes the settings back,
' and passes them to up to four camera monitors. shed.mul and settings.mul are kept encrypted on
' disk. Each reader decrypts the file in place, reads it line by line and encrypts it again, while
' Savedata writes plain text and then encrypts. settings.mul is positional, with one control value
' per line, so the write order in Savedata and the read order in getdefaultold must match line for
' line. getset copies control values into shared form fields, hands them to the monitors through
' campera, restarts the mobile server and starts or signals the video compressor.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports NAudio
Imports NAudio.Wave
Imports Microsoft.VisualBasic

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills rs1 and grid t8c13 from shed.mul, then restores the settings controls from
    ''' settings.mul. If settings.mul is missing, or any value fails to load, defaults are written
    ''' first and the read starts over.
    ''' </summary>
    Private Sub getdefaultold()
        If System.IO.File.Exists(Application.StartupPath & "\shed.mul") = True Then
            decrypt(Application.StartupPath & "\shed.mul")
            Dim _sr As System.IO.StreamReader
            _sr = New StreamReader(Application.StartupPath & "\shed.mul", False)
            rs1.Rows.Clear()
            ' Each line must hold at least five pipe-separated fields, which go into c1 through c5
            ' in order. Extra fields are ignored, and fewer fields throw an
            ' IndexOutOfRangeException that this method does not catch.
            Do While _sr.Peek <> -1
                Dim str() As String = Split(_sr.ReadLine, "|")
                Dim row As DataRow = rs1.NewRow
                row.Item("c1") = str(0)
                row.Item("c2") = str(1)
                row.Item("c3") = str(2)
                row.Item("c4") = str(3)
                row.Item("c5") = str(4)
                rs1.Rows.Add(row)
                ' The grid is bound and its headers and widths are set inside the loop, so they
                ' are applied once per row and not at all when the file has no lines.
                t8c13.DataSource = rs1
                t8c13.Columns.Item(0).HeaderText = "Sr. No."
                t8c13.Columns.Item(0).Width = 73
                t8c13.Columns.Item(1).HeaderText = "Action"
                t8c13.Columns.Item(1).Width = 225
                t8c13.Columns.Item(2).HeaderText = "Day"
                t8c13.Columns.Item(2).Width = 60
                t8c13.Columns.Item(3).HeaderText = "Time"
                t8c13.Columns.Item(3).Width = 85
                t8c13.Columns.Item(4).HeaderText = "Weekday"
                t8c13.Columns.Item(4).Width = 232
            Loop
            ' The reader is closed before encrypting so the file is no longer held open when
            ' encrypt rewrites it.
            _sr.Close()
            encrypt(Application.StartupPath & "\shed.mul")
        End If
        '''''''''''''''''''settings section''''''''''''''''''
        If System.IO.File.Exists(Application.StartupPath & "\settings.mul") = False Then
resetsettings:
            setalldefault()
            Savedata()
        End If
        decrypt(Application.StartupPath & "\settings.mul")
        Dim _sr1 As System.IO.StreamReader
        _sr1 = New StreamReader(Application.StartupPath & "\settings.mul", False)
        Try
            ' Lines are read strictly in the order Savedata writes them. A line that does not
            ' convert to Boolean or a number, or a number outside the control's range, throws and
            ' sends control to the Catch, which rewrites the defaults.
            t1c1.Checked = _sr1.ReadLine
            t1c2.Checked = _sr1.ReadLine
            t1c3.Text = _sr1.ReadLine
            t1c4.Checked = _sr1.ReadLine
            t1c5.Value = _sr1.ReadLine
            t1c6.Checked = _sr1.ReadLine
            t2c3.Value = _sr1.ReadLine
            t2c6.Value = _sr1.ReadLine
            t2c9.Value = _sr1.ReadLine
            t2c12.Value = _sr1.ReadLine

            ' The captions echo the four loaded speed values; for example, a value of 5 shows
            ' "Decrease camera speed (5)".
            t2c2.Text = "Decrease camera speed (" & t2c3.Value & ")"
            t2c5.Text = "Decrease camera speed (" & t2c6.Value & ")"
            t2c8.Text = "Decrease camera speed (" & t2c9.Value & ")"
            t2c11.Text = "Decrease camera speed (" & t2c12.Value & ")"

            t3c1.Value = _sr1.ReadLine
            t3c2.Text = _sr1.ReadLine
            t3c4.Value = _sr1.ReadLine
            t4c1.Checked = _sr1.ReadLine
            ' When t4c1 is loaded unchecked, t4c9 is checked, so one of the two ends up checked.
            If t4c1.Checked = False Then
                t4c9.Checked = True
            End If
            t4c2.Value = _sr1.ReadLine
            t4c3.Checked = _sr1.ReadLine
            t4c4.Text = _sr1.ReadLine
            t4c6.Value = _sr1.ReadLine
            t4c8.Value = _sr1.ReadLine
            t4c5.Text = "Area sensitivity (" & t4c6.Value & ")"
            t4c7.Text = "Color sensitivity (" & t4c8.Value & ")"

            t4c10.Value = _sr1.ReadLine
            t4c11.Checked = _sr1.ReadLine
            t4c12.Checked = _sr1.ReadLine
            t4c14.Value = _sr1.ReadLine
            t4c16.Value = _sr1.ReadLine
            t4c13.Text = "Area sensitivity (" & t4c14.Value & ")"
            t4c15.Text = "Color sensitivity (" & t4c16.Value & ")"

            t5c1.Value = _sr1.ReadLine
            t6c1.Text = _sr1.ReadLine
            t6c2.Text = _sr1.ReadLine
            ' This line holds t6c3 through t6c7 joined by commas. Each piece fills the first box
            ' that is still empty, then the five lines after it assign the same boxes directly.
            ' The file carries both forms, and both must be read to keep the later lines aligned.
            Dim str() As String = Split(_sr1.ReadLine, ",")
            For i = 0 To str.Length - 1
                If t6c3.Text = "" Then
                    t6c3.Text = str(i)
                ElseIf t6c4.Text = "" Then
                    t6c4.Text = str(i)
                ElseIf t6c5.Text = "" Then
                    t6c5.Text = str(i)
                ElseIf t6c6.Text = "" Then
                    t6c6.Text = str(i)
                ElseIf t6c7.Text = "" Then
                    t6c7.Text = str(i)
                End If
            Next
            t6c3.Text = _sr1.ReadLine
            t6c4.Text = _sr1.ReadLine
            t6c5.Text = _sr1.ReadLine
            t6c6.Text = _sr1.ReadLine
            t6c7.Text = _sr1.ReadLine
            t6c8.Text = _sr1.ReadLine
            t7c1.Checked = _sr1.ReadLine
            t7c2.Checked = _sr1.ReadLine
            t7c3.Text = _sr1.ReadLine
            t5c4.Text = _sr1.ReadLine
            t5c6.Value = _sr1.ReadLine
            t4c18.Value = _sr1.ReadLine
            t3c6.Checked = _sr1.ReadLine
            t3c7.Checked = _sr1.ReadLine
            t3c8.Checked = _sr1.ReadLine
            t3c9.Checked = _sr1.ReadLine
            t3c10.Checked = _sr1.ReadLine
            t5c8.Checked = _sr1.ReadLine
            t5c9.Checked = _sr1.ReadLine
            t5c10.Checked = _sr1.ReadLine
            t5c11.Checked = _sr1.ReadLine
            t5c12.Checked = _sr1.ReadLine
            t5c13.Text = _sr1.ReadLine
            t4c19.Checked = _sr1.ReadLine
            t4c20.Checked = _sr1.ReadLine
            t4c21.Checked = _sr1.ReadLine
            t4c22.Checked = _sr1.ReadLine
            t4c23.Checked = _sr1.ReadLine
            t8c15.Checked = _sr1.ReadLine
            t6c13.Checked = _sr1.ReadLine
            t6c14.Checked = _sr1.ReadLine
            t1c8.Value = _sr1.ReadLine
            t2c14.Text = _sr1.ReadLine
            t10c1.Checked = _sr1.ReadLine
            t3c11.Text = _sr1.ReadLine
            t3c12.Checked = _sr1.ReadLine
            t3c13.Text = _sr1.ReadLine
            t4c24.Checked = _sr1.ReadLine
            t4c25.Text = _sr1.ReadLine
            t3c14.Checked = _sr1.ReadLine
            t4c26.Checked = _sr1.ReadLine
            t10c3.Checked = _sr1.ReadLine

            ' Checked chlist items are stored as indices with a trailing comma; for example, items
            ' 0 and 2 give "0,2,", which splits into "0", "2" and "", and the empty piece is
            ' skipped. "none" or an empty line unchecks t3c12 instead. An index beyond the list
            ' throws, and the inner Catch stops there, keeping the items already checked.
            Dim str12 As String = _sr1.ReadLine
            If str12 = "none" Or str12 = "" Then
                t3c12.Checked = False
            Else
                Try
                    For i = 0 To chlist.Items.Count - 1
                        chlist.SetItemChecked(i, False)
                    Next
                    Dim iw() As String = Split(str12, ",")
                    For i = 0 To iw.Length - 1
                        If iw(i) <> "" Then
                            chlist.SetItemChecked(CInt(Val(iw(i))), True)
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If

            ' chlist1 uses the same format, and t4c24 is unchecked when nothing was saved for it.
            Dim str13 As String = _sr1.ReadLine
            If str13 = "none" Or str13 = "" Then
                t4c24.Checked = False
            Else
                Try
                    For i = 0 To chlist1.Items.Count - 1
                        chlist1.SetItemChecked(i, False)
                    Next
                    Dim iw() As String = Split(str13, ",")
                    For i = 0 To iw.Length - 1
                        If iw(i) <> "" Then
                            chlist1.SetItemChecked(CInt(Val(iw(i))), True)
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
            t3c15.Text = _sr1.ReadLine
            t6c17.Text = _sr1.ReadLine
            t3c16.Checked = _sr1.ReadLine
            t5c14.Text = _sr1.ReadLine
            ' The quality text sets the Timer3 interval in milliseconds to 300, 150 or 75, so Live
            ' ticks four times as often as Low. Any other text leaves the timer as it was. The
            ' timer is disabled around each change and then enabled again.
            If t2c14.Text = "Low (Minimum CPU Load)" Then
                Timer3.Enabled = False
                Timer3.Interval = 300
                Timer3.Enabled = True

            ElseIf t2c14.Text = "Medium (Normal CPU Load)" Then
                Timer3.Enabled = False
                Timer3.Interval = 150
                Timer3.Enabled = True

            ElseIf t2c14.Text = "Live (High CPU Load)" Then
                Timer3.Enabled = False
                Timer3.Interval = 75
                Timer3.Enabled = True
            End If

            ' The window title shows the chosen quality text in brackets.
            Me.Text = "Telderel Watchman 1.8.1 [" & t2c14.Text & "]"

            ' With t8c15 unchecked, both group boxes are disabled and frmshe is closed; otherwise
            ' frmshe is shown.
            If t8c15.Checked = False Then
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                frmshe.Close()
            Else
                frmshe.Show()
            End If

        Catch ex As Exception
            ' The reader is closed before the jump so that Savedata can reopen the same path for
            ' writing. The file is left decrypted here, and Savedata overwrites it and encrypts it
            ' again.
            _sr1.Close()
            GoTo resetsettings
        End Try
        ' The normal path re-encrypts the file only after the reader is closed.
        _sr1.Close()
        encrypt(Application.StartupPath & "\settings.mul")
    End Sub
    ''' <summary>
    ''' Overwrites settings.mul with every settings control in plain text, one value per line, and
    ''' then encrypts it. Booleans are written as True or False, which is the form the reader
    ''' converts back.
    ''' </summary>
    Private Sub Savedata()
        Dim _Sw1 As System.IO.StreamWriter
        _Sw1 = New StreamWriter(Application.StartupPath & "\settings.mul", False)
        _Sw1.WriteLine(t1c1.Checked)
        _Sw1.WriteLine(t1c2.Checked)
        _Sw1.WriteLine(t1c3.Text)
        _Sw1.WriteLine(t1c4.Checked)
        _Sw1.WriteLine(t1c5.Value)
        _Sw1.WriteLine(t1c6.Checked)
        _Sw1.WriteLine(t2c3.Value)
        _Sw1.WriteLine(t2c6.Value)
        _Sw1.WriteLine(t2c9.Value)
        _Sw1.WriteLine(t2c12.Value)
        _Sw1.WriteLine(t3c1.Value)
        _Sw1.WriteLine(t3c2.Text)
        _Sw1.WriteLine(t3c4.Value)
        _Sw1.WriteLine(t4c1.Checked)
        _Sw1.WriteLine(t4c2.Value)
        _Sw1.WriteLine(t4c3.Checked)
        _Sw1.WriteLine(t4c4.Text)
        _Sw1.WriteLine(t4c6.Value)
        _Sw1.WriteLine(t4c8.Value)
        _Sw1.WriteLine(t4c10.Value)
        _Sw1.WriteLine(t4c11.Checked)
        _Sw1.WriteLine(t4c12.Checked)
        _Sw1.WriteLine(t4c14.Value)
        _Sw1.WriteLine(t4c16.Value)
        _Sw1.WriteLine(t5c1.Value)
        _Sw1.WriteLine(t6c1.Text)
        _Sw1.WriteLine(t6c2.Text)
        ' The five boxes are written twice, once joined by commas and once one per line, matching
        ' both reads in getdefaultold.
        _Sw1.WriteLine(t6c3.Text & "," & t6c4.Text & "," & t6c5.Text & "," & t6c6.Text & "," & t6c7.Text)
        _Sw1.WriteLine(t6c3.Text)
        _Sw1.WriteLine(t6c4.Text)
        _Sw1.WriteLine(t6c5.Text)
        _Sw1.WriteLine(t6c6.Text)
        _Sw1.WriteLine(t6c7.Text)
        _Sw1.WriteLine(t6c8.Text)
        _Sw1.WriteLine(t7c1.Checked)
        _Sw1.WriteLine(t7c2.Checked)
        _Sw1.WriteLine(t7c3.Text)
        _Sw1.WriteLine(t5c4.Text)
        _Sw1.WriteLine(t5c6.Value)
        _Sw1.WriteLine(t4c18.Value)
        _Sw1.WriteLine(t3c6.Checked)
        _Sw1.WriteLine(t3c7.Checked)
        _Sw1.WriteLine(t3c8.Checked)
        _Sw1.WriteLine(t3c9.Checked)
        _Sw1.WriteLine(t3c10.Checked)
        _Sw1.WriteLine(t5c8.Checked)
        _Sw1.WriteLine(t5c9.Checked)
        _Sw1.WriteLine(t5c10.Checked)
        _Sw1.WriteLine(t5c11.Checked)
        _Sw1.WriteLine(t5c12.Checked)
        _Sw1.WriteLine(t5c13.Text)
        _Sw1.WriteLine(t4c19.Checked)
        _Sw1.WriteLine(t4c20.Checked)
        _Sw1.WriteLine(t4c21.Checked)
        _Sw1.WriteLine(t4c22.Checked)
        _Sw1.WriteLine(t4c23.Checked)
        _Sw1.WriteLine(t8c15.Checked)
        _Sw1.WriteLine(t6c13.Checked)
        _Sw1.WriteLine(t6c14.Checked)
        _Sw1.WriteLine(t1c8.Value)
        _Sw1.WriteLine(t2c14.Text)
        _Sw1.WriteLine(t10c1.Checked)
        _Sw1.WriteLine(t3c11.Text)
        _Sw1.WriteLine(t3c12.Checked)
        _Sw1.WriteLine(t3c13.Text)
        _Sw1.WriteLine(t4c24.Checked)
        _Sw1.WriteLine(t4c25.Text)
        _Sw1.WriteLine(t3c14.Checked)
        _Sw1.WriteLine(t4c26.Checked)
        _Sw1.WriteLine(t10c3.Checked)
        ' rv starts as Nothing, and joining Nothing with text gives just the text, so checked
        ' items 1 and 3 produce "1,3,". When nothing is checked, the literal "none" is written
        ' instead.
        Dim rv As String
        If chlist.CheckedItems.Count = 0 Then
            rv = "none"
        Else
            For i = 0 To chlist.Items.Count - 1
                If chlist.GetItemChecked(i) = True Then
                    rv = rv & i & ","
                End If
            Next
        End If
        _Sw1.WriteLine(rv)

        ' chlist1 is encoded the same way as chlist.
        Dim rv1 As String
        If chlist1.CheckedItems.Count = 0 Then
            rv1 = "none"
        Else
            For i = 0 To chlist1.Items.Count - 1
                If chlist1.GetItemChecked(i) = True Then
                    rv1 = rv1 & i & ","
                End If
            Next
        End If
        _Sw1.WriteLine(rv1)
        _Sw1.WriteLine(t3c15.Text)
        _Sw1.WriteLine(t6c17.Text)
        _Sw1.WriteLine(t3c16.Checked)
        _Sw1.WriteLine(t5c14.Text)
        _Sw1.WriteLine(t2c30.Checked)
        _Sw1.Close()
        ' Encryption runs after Close so that all written lines are flushed to the file first.
        encrypt(Application.StartupPath & "\settings.mul")
    End Sub
    ''' <summary>
    ''' Invokes the eight reset click handlers from t1c7 to t8c14. Both locals are never assigned,
    ''' so each handler receives Nothing as sender and as arguments and must accept that.
    ''' </summary>
    Private Sub setalldefault()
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
    ''' Reloads the settings through getdefault, then copies control values into the shared fields
    ''' used elsewhere and reconfigures the monitors and services. The order matters because the
    ''' fields and monitors must be set only after getdefault has filled the controls.
    ''' </summary>
    Public Sub getset()
        mcounter = 1
        getdefault()
        fps = Convert.ToInt32(t3c4.Value)
        recordingpath = t3c2.Text
        ' motionmode becomes "day" when t4c1 is checked and "night" otherwise.
        If t4c1.Checked = True Then
            motionmode = "day"
        Else
            motionmode = "night"
        End If
        restartmin = Convert.ToInt32(t4c2.Value)
        curmotioncam = t4c4.Text
        ax1 = t4c6.Value
        ax2 = t4c8.Value
        ax3 = t4c14.Value
        ax4 = t4c16.Value

        ' campera runs after the fields are set, so the monitors receive the freshly loaded
        ' control values.
        campera()
        sourcelist.Text = t3c13.Text
        ComboBox4.Text = t4c25.Text
        ' A running mobile server is stopped and mobileserverisstart is cleared before
        ' startmobileserver is called, so the server starts again with the current settings.
        If (mobileserver.running = True) Then
            mobileserver.stop()
            mobileserverisstart = ""
        End If

        startmobileserver()

        ' With t3c16 checked, VideoCompressor.exe is launched from the startup folder. Otherwise
        ' an empty close.txt is created or truncated there. Failures in either branch are ignored.
        If t3c16.Checked = True Then
            Try
                Process.Start(Application.StartupPath & IO.Path.DirectorySeparatorChar & "VideoCompressor.exe")
            Catch ex As Exception
            End Try
        Else
            Try
                Dim sw1 As IO.StreamWriter
                sw1 = New IO.StreamWriter(Application.StartupPath & "\close.txt", False)
                sw1.Close()
            Catch ex As Exception
            End Try
        End If
        ' recpath is assigned after startmobileserver has returned.
        mobileserver.recpath = t3c2.Text
    End Sub
    ''' <summary>
    ''' Pushes the current settings to as many monitors as ListBox1 has entries, capped at four.
    ''' Each monitor receives its own speed setting as getf, and tmpgetf is reset to 0. Errors are swallowed.
    ''' </summary>
    Private Sub campera()
        ' An mmint of 0 is replaced by 30 before any monitor is touched. The count checks use >=,
        ' so five or more entries still configure only four monitors. An exception while setting
        ' one monitor skips every monitor after it.
        Try
            If mmint = 0 Then
                mmint = 30
            End If
            If ListBox1.Items.Count >= 1 Then
                CamMonitor1.drv = dmv
                CamMonitor1.getf = t2c3.Value
                CamMonitor1.tmpgetf = 0
                CamMonitor1.jpgq = t3c11.Text
                CamMonitor1.recordonmotion = t3c14.Checked
                CamMonitor1.recordingresolution = t3c15.Text
                CamMonitor1.recpt = t3c2.Text

            End If
            If ListBox1.Items.Count >= 2 Then
                CamMonitor2.drv = dmv
                CamMonitor2.getf = t2c6.Value
                CamMonitor2.tmpgetf = 0
                CamMonitor2.jpgq = t3c11.Text
                CamMonitor2.recordonmotion = t3c14.Checked
                CamMonitor2.recordingresolution = t3c15.Text
                CamMonitor2.recpt = t3c2.Text
            End If
            If ListBox1.Items.Count >= 3 Then
                CamMonitor3.drv = dmv
                CamMonitor3.getf = t2c9.Value
                CamMonitor3.tmpgetf = 0
                CamMonitor3.jpgq = t3c11.Text
                CamMonitor3.recordonmotion = t3c14.Checked
                CamMonitor3.recordingresolution = t3c15.Text
                CamMonitor3.recpt = t3c2.Text
            End If
            If ListBox1.Items.Count >= 4 Then
                CamMonitor4.drv = dmv
                CamMonitor4.getf = t2c12.Value
                CamMonitor4.tmpgetf = 0
                CamMonitor4.jpgq = t3c11.Text
                CamMonitor4.recordonmotion = t3c14.Checked
                CamMonitor4.recordingresolution = t3c15.Text
                CamMonitor4.recpt = t3c2.Text
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Configures one monitor with the same values as campera(), using speed control t2c3, t2c6,
    ''' t2c9 or t2c12 for camera 1 to 4. Any other camno only applies the mmint default.
    ''' </summary>
    Private Sub campera(ByVal camno As Integer)
        Try
            If mmint = 0 Then
                mmint = 30
            End If
            If camno = 1 Then
                CamMonitor1.drv = dmv
                CamMonitor1.getf = t2c3.Value
                CamMonitor1.tmpgetf = 0
                CamMonitor1.jpgq = t3c11.Text
                CamMonitor1.recordonmotion = t3c14.Checked
                CamMonitor1.recordingresolution = t3c15.Text
                CamMonitor1.recpt = t3c2.Text
            ElseIf camno = 2 Then
                CamMonitor2.drv = dmv
                CamMonitor2.getf = t2c6.Value
                CamMonitor2.tmpgetf = 0
                CamMonitor2.jpgq = t3c11.Text
                CamMonitor2.recordonmotion = t3c14.Checked
                CamMonitor2.recordingresolution = t3c15.Text
                CamMonitor2.recpt = t3c2.Text
            ElseIf camno = 3 Then
                CamMonitor3.drv = dmv
                CamMonitor3.getf = t2c9.Value
                CamMonitor3.tmpgetf = 0
                CamMonitor3.jpgq = t3c11.Text
                CamMonitor3.recordonmotion = t3c14.Checked
                CamMonitor3.recordingresolution = t3c15.Text
                CamMonitor3.recpt = t3c2.Text
            ElseIf camno = 4 Then
                CamMonitor4.drv = dmv
                CamMonitor4.getf = t2c12.Value
                CamMonitor4.tmpgetf = 0
                CamMonitor4.jpgq = t3c11.Text
                CamMonitor4.recordonmotion = t3c14.Checked
                CamMonitor4.recordingresolution = t3c15.Text
                CamMonitor4.recpt = t3c2.Text
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets stoppreview on monitors 1 through N, where N is the number of ListBox1 entries. Counts
    ''' are matched exactly, so 0 entries or more than 4 change nothing, unlike campera, which uses
    ''' &gt;=.
    ''' </summary>
    Public Sub stoppreview()
        If ListBox1.Items.Count = 1 Then
            CamMonitor1.stoppreview = True
        ElseIf ListBox1.Items.Count = 2 Then
            CamMonitor1.stoppreview = True
            CamMonitor2.stoppreview = True
        ElseIf ListBox1.Items.Count = 3 Then
            CamMonitor1.stoppreview = True
            CamMonitor2.stoppreview = True
            CamMonitor3.stoppreview = True
        ElseIf ListBox1.Items.Count = 4 Then
            CamMonitor1.stoppreview = True
            CamMonitor2.stoppreview = True
            CamMonitor3.stoppreview = True
            CamMonitor4.stoppreview = True
        End If
    End Sub
    ''' <summary>
    ''' Clears stoppreview on the same monitors that stoppreview sets it on, using the same
    ''' exact-count rule.
    ''' </summary>
    Public Sub startpreview()
        If ListBox1.Items.Count = 1 Then
            CamMonitor1.stoppreview = False
        ElseIf ListBox1.Items.Count = 2 Then
            CamMonitor1.stoppreview = False
            CamMonitor2.stoppreview = False
        ElseIf ListBox1.Items.Count = 3 Then
            CamMonitor1.stoppreview = False
            CamMonitor2.stoppreview = False
            CamMonitor3.stoppreview = False
        ElseIf ListBox1.Items.Count = 4 Then
            CamMonitor1.stoppreview = False
            CamMonitor2.stoppreview = False
            CamMonitor3.stoppreview = False
            CamMonitor4.stoppreview = False
        End If
    End Sub
    Private Sub flushalldata()

    End Sub
End Class
