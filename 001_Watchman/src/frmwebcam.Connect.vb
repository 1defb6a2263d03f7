' Connects the form's four display panels to video sources and starts a mobile server. connectcam
' stops any running monitors and enumerates the local DirectShow video input devices. It binds up
' to four of them, in device order, to Panel1 through Panel4 through CameraMonitor1 to
' CameraMonitor4, then fills the remaining slots with JPEG stream cameras read from ipcamera.mul,
' parsing each line with splitcameraline. ListBox1 and ListBox2 end up holding the numbers 1 to N
' for the N cameras connected, and that count decides which of li1 to li6 stay visible.
' startmobileserver does its setup only while mobileserverisstart is empty and marks it "start"
' afterwards, so later calls do nothing.
Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports VoiceRecorder.Audio
Imports NAudio.Wave
Imports NAudio.Mixer
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.IPAddress
Imports System.Drawing.drawing2d
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.ApplicationBlocks
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Each call rebuilds the camera list from scratch, so it can be called again to reconnect.
    ''' Slots are positional: local devices take slots 1 upward and IP cameras take the next free
    ''' slots. For example, with three webcams and two lines in ipcamera.mul, only the first line is
    ''' used, as camera 4.
    ''' </summary>
    Private Sub connectcam()


        ' Stays 0 unless an IP camera is placed; it then holds how many were placed, which is how
        ' many numbers get appended to the lists.
        Dim MapNo As Integer

        ' The four stops share one Try, so the first call that throws ends the block and the later
        ' stops are not made; calling a monitor that was never created throws this way. The
        ' exception is discarded.
        Try


            CamMonitor1.StopCapture()
            CamMonitor2.StopCapture()
            CamMonitor3.StopCapture()
            CamMonitor4.StopCapture()

        Catch ex As Exception

        End Try

        ' This runs before the list boxes are cleared below, so the count is the number of cameras
        ' set up by the previous call, and only those monitors have newframestat set to False.
        ' With an empty list, no monitor is touched.
        If ListBox1.Items.Count = 1 Then

            CamMonitor1.newframestat = False
        ElseIf ListBox1.Items.Count = 2 Then
            CamMonitor1.newframestat = False
            CamMonitor2.newframestat = False


        ElseIf ListBox1.Items.Count = 3 Then
            CamMonitor1.newframestat = False
            CamMonitor2.newframestat = False
            CamMonitor3.newframestat = False

        ElseIf ListBox1.Items.Count = 4 Then
            CamMonitor1.newframestat = False
            CamMonitor2.newframestat = False
            CamMonitor3.newframestat = False

            CamMonitor4.newframestat = False

        End If


        ' The monitors created below receive these panel references, so they must be assigned
        ' before any monitor is constructed.
        DisplayReference1 = Panel1
        DisplayReference2 = Panel2
        DisplayReference3 = Panel3
        DisplayReference4 = Panel4


        ' View state and tooltips are set to the same values on every reconnect, whatever the
        ' previous view was.
        viewstyle = 2
        currentviewcam = 1
        ToolTip1.SetToolTip(v1, "View All Camera")
        ToolTip1.SetToolTip(v2, "Zoom Camera 1")
        ToolTip1.SetToolTip(v3, "Zoom Camera 2")
        ToolTip1.SetToolTip(v4, "Zoom Camera 3")
        ToolTip1.SetToolTip(v5, "Zoom Camera 4")
        ToolTip1.SetToolTip(r1, "Refresh All Camera")

        Call clean()


        ' Both lists are emptied before renumbering; later code treats ListBox1.Items.Count as the
        ' number of connected cameras, so the two lists are always refilled together.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ' Devices are enumerated on each call, and their index order is what maps a device to
        ' Camera 1 to 4, so adding or removing a device between calls can shift the numbering.
        webcam = New  _
    FilterInfoCollection(FilterCategory.VideoInputDevice)

        ' i is a field rather than a local; the While loop below counts with it, and the For loop
        ' over MapNo reuses it.
        i = 0


        ' With no devices, none of these branches runs and no panel gets the webcam tag here.
        If webcam.Count = 1 Then

            ' Each device is opened by its moniker string, and the name passed to the monitor,
            ' "Camera" & n, carries the same number as its slot.
            vidcap1 = New VideoCaptureDevice(webcam.Item(0).MonikerString)
            CamMonitor1 = New CameraMonitor1(DisplayReference1, vidcap1, "Camera" & 1)
            Panel1.Tag = "webcam"
        ElseIf webcam.Count = 2 Then
            vidcap1 = New VideoCaptureDevice(webcam.Item(0).MonikerString)
            CamMonitor1 = New CameraMonitor1(DisplayReference1, vidcap1, "Camera" & 1)
            vidcap2 = New VideoCaptureDevice(webcam.Item(1).MonikerString)
            CamMonitor2 = New CameraMonitor2(DisplayReference2, vidcap2, "Camera" & 2)
            Panel1.Tag = "webcam"
            Panel2.Tag = "webcam"

        ElseIf webcam.Count = 3 Then
            vidcap1 = New VideoCaptureDevice(webcam.Item(0).MonikerString)
            vidcap2 = New VideoCaptureDevice(webcam.Item(1).MonikerString)
            vidcap3 = New VideoCaptureDevice(webcam.Item(2).MonikerString)

            CamMonitor1 = New CameraMonitor1(DisplayReference1, vidcap1, "Camera" & 1)
            CamMonitor2 = New CameraMonitor2(DisplayReference2, vidcap2, "Camera" & 2)
            CamMonitor3 = New CameraMonitor3(DisplayReference3, vidcap3, "Camera" & 3)
            Panel1.Tag = "webcam"
            Panel2.Tag = "webcam"
            Panel3.Tag = "webcam"
        ElseIf webcam.Count >= 4 Then
            vidcap1 = New VideoCaptureDevice(webcam.Item(0).MonikerString)
            vidcap2 = New VideoCaptureDevice(webcam.Item(1).MonikerString)
            vidcap3 = New VideoCaptureDevice(webcam.Item(2).MonikerString)
            vidcap4 = New VideoCaptureDevice(webcam.Item(3).MonikerString)

            CamMonitor1 = New CameraMonitor1(DisplayReference1, vidcap1, "Camera" & 1)
            CamMonitor2 = New CameraMonitor2(DisplayReference2, vidcap2, "Camera" & 2)
            CamMonitor3 = New CameraMonitor3(DisplayReference3, vidcap3, "Camera" & 3)
            CamMonitor4 = New CameraMonitor4(DisplayReference4, vidcap4, "Camera" & 4)
            Panel1.Tag = "webcam"
            Panel2.Tag = "webcam"
            Panel3.Tag = "webcam"
            Panel4.Tag = "webcam"


        End If


        ' If returns 1 or 0, which converts to True or False, so the loop runs while i is below
        ' both webcam.Count and 4. For example, two devices add 1 and 2 to each list, and six
        ' devices add 1 to 4.
        While If((i >= webcam.Count) OrElse (i >= 4), 0, 1)

            i = i + 1
            ListBox1.Items.Add(i)
            ListBox2.Items.Add(i)

        End While

        ' IP cameras are read only when local devices take fewer than four slots.
        If ListBox1.Items.Count < 4 Then
            If File.Exists(Application.StartupPath & "\ipcamera.mul") = True Then
                Dim encrypt_io As Integer
                encrypt_io = 0

                Dim lines As StreamReader
                lines = New StreamReader(Application.StartupPath & "\ipcamera.mul")

                ' Counts the lines of the file as it is on disk, before decrypt runs. Together
                ' with the number of free slots, this count decides how many IP camera lines are
                ' read.
                While Not (lines.ReadLine() Is Nothing)
                    encrypt_io = encrypt_io + 1
                End While
                lines.Close()

                ' A file with no lines is neither decrypted nor re-encrypted, MapNo stays 0, and
                ' no number is appended.
                If encrypt_io = 0 Then

                Else

                    ' The file is decrypted in place here and re-encrypted after the camera lines
                    ' are read. Any new exit between the two calls must also reach encrypt. An
                    ' exception thrown in between still re-encrypts the file before it propagates.
                    decrypt(Application.StartupPath & "\ipcamera.mul")
                    ' Every reader below sits in a Using block, so the file is closed again before
                    ' encrypt runs on it in the Finally.
                    Try

                        ' Each branch reads from the top of the file and assigns lines to the free
                        ' slots in order, so the first line always becomes the first camera after
                        ' the local ones. Lines beyond the free slots are never read.
                        If ListBox1.Items.Count = 0 Then
                            If encrypt_io = 1 Then

                                Using IpPortCam1 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam1 As String
                                    Dim splitStrcam1() As String
                                    Strcam1 = IpPortCam1.ReadLine
                                    splitStrcam1 = splitcameraline(Strcam1)

                                    ' Each line is url,login,password split on commas outside quotes. A
                                    ' line with fewer than three fields throws here.
                                    Dim AxisCamera1 As New AForge.Video.JPEGStream(splitStrcam1(0))
                                    AxisCamera1.Login = splitStrcam1(1)
                                    AxisCamera1.Password = splitStrcam1(2)
                                    ' CameraMonitor1 gets a JPEGStream here and a
                                    ' VideoCaptureDevice in the webcam path, so it accepts either
                                    ' as its source. Login and password are set on the stream
                                    ' before it is handed over.
                                    CamMonitor1 = New CameraMonitor1(DisplayReference1, AxisCamera1, "Camera" & 1)

                                End Using
                                ' MapNo counts the IP cameras placed by this branch, here one.
                                MapNo = 1
                            ElseIf encrypt_io = 2 Then

                                Using IpPortCam1 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam1 As String
                                    Dim splitStrcam1() As String
                                    Dim Strcam2 As String
                                    Dim splitStrcam2() As String
                                    Strcam1 = IpPortCam1.ReadLine
                                    splitStrcam1 = splitcameraline(Strcam1)

                                    Dim AxisCamera1 As New AForge.Video.JPEGStream(splitStrcam1(0))
                                    AxisCamera1.Login = splitStrcam1(1)
                                    AxisCamera1.Password = splitStrcam1(2)
                                    CamMonitor1 = New CameraMonitor1(DisplayReference1, AxisCamera1, "Camera" & 1)

                                    Strcam2 = IpPortCam1.ReadLine
                                    splitStrcam2 = splitcameraline(Strcam2)

                                    Dim AxisCamera2 As New AForge.Video.JPEGStream(splitStrcam2(0))
                                    AxisCamera2.Login = splitStrcam2(1)
                                    AxisCamera2.Password = splitStrcam2(2)
                                    CamMonitor2 = New CameraMonitor2(DisplayReference2, AxisCamera2, "Camera" & 2)

                                End Using
                                MapNo = 2
                            ElseIf encrypt_io = 3 Then

                                Using IpPortCam1 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam1 As String
                                    Dim splitStrcam1() As String
                                    Dim Strcam2 As String
                                    Dim splitStrcam2() As String
                                    Dim Strcam3 As String
                                    Dim splitStrcam3() As String
                                    Strcam1 = IpPortCam1.ReadLine
                                    splitStrcam1 = splitcameraline(Strcam1)

                                    Dim AxisCamera1 As New AForge.Video.JPEGStream(splitStrcam1(0))
                                    AxisCamera1.Login = splitStrcam1(1)
                                    AxisCamera1.Password = splitStrcam1(2)
                                    CamMonitor1 = New CameraMonitor1(DisplayReference1, AxisCamera1, "Camera" & 1)

                                    Strcam2 = IpPortCam1.ReadLine
                                    splitStrcam2 = splitcameraline(Strcam2)

                                    Dim AxisCamera2 As New AForge.Video.JPEGStream(splitStrcam2(0))
                                    AxisCamera2.Login = splitStrcam2(1)
                                    AxisCamera2.Password = splitStrcam2(2)
                                    CamMonitor2 = New CameraMonitor2(DisplayReference2, AxisCamera2, "Camera" & 2)


                                    Strcam3 = IpPortCam1.ReadLine
                                    splitStrcam3 = splitcameraline(Strcam3)

                                    Dim AxisCamera3 As New AForge.Video.JPEGStream(splitStrcam3(0))
                                    AxisCamera3.Login = splitStrcam3(1)
                                    AxisCamera3.Password = splitStrcam3(2)
                                    CamMonitor3 = New CameraMonitor3(DisplayReference3, AxisCamera3, "Camera" & 3)

                                End Using
                                MapNo = 3
                            ElseIf encrypt_io >= 4 Then
                                Using IpPortCam1 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam1 As String
                                    Dim splitStrcam1() As String
                                    Dim Strcam2 As String
                                    Dim splitStrcam2() As String
                                    Dim Strcam3 As String
                                    Dim splitStrcam3() As String
                                    Dim Strcam4 As String
                                    Dim splitStrcam4() As String

                                    Strcam1 = IpPortCam1.ReadLine
                                    splitStrcam1 = splitcameraline(Strcam1)

                                    Dim AxisCamera1 As New AForge.Video.JPEGStream(splitStrcam1(0))
                                    AxisCamera1.Login = splitStrcam1(1)
                                    AxisCamera1.Password = splitStrcam1(2)
                                    CamMonitor1 = New CameraMonitor1(DisplayReference1, AxisCamera1, "Camera" & 1)

                                    Strcam2 = IpPortCam1.ReadLine
                                    splitStrcam2 = splitcameraline(Strcam2)

                                    Dim AxisCamera2 As New AForge.Video.JPEGStream(splitStrcam2(0))
                                    AxisCamera2.Login = splitStrcam2(1)
                                    AxisCamera2.Password = splitStrcam2(2)
                                    CamMonitor2 = New CameraMonitor2(DisplayReference2, AxisCamera2, "Camera" & 2)


                                    Strcam3 = IpPortCam1.ReadLine
                                    splitStrcam3 = splitcameraline(Strcam3)

                                    Dim AxisCamera3 As New AForge.Video.JPEGStream(splitStrcam3(0))
                                    AxisCamera3.Login = splitStrcam3(1)
                                    AxisCamera3.Password = splitStrcam3(2)
                                    CamMonitor3 = New CameraMonitor3(DisplayReference3, AxisCamera3, "Camera" & 3)

                                    Strcam4 = IpPortCam1.ReadLine
                                    splitStrcam4 = splitcameraline(Strcam4)

                                    Dim AxisCamera4 As New AForge.Video.JPEGStream(splitStrcam4(0))
                                    AxisCamera4.Login = splitStrcam4(1)
                                    AxisCamera4.Password = splitStrcam4(2)
                                    CamMonitor4 = New CameraMonitor4(DisplayReference4, AxisCamera4, "Camera" & 4)
                                End Using
                                MapNo = 4
                            End If

                        ElseIf ListBox1.Items.Count = 1 Then

                            ' One local camera occupies slot 1, so the first file line goes to
                            ' slot 2, and at most three lines fit.
                            If encrypt_io = 1 Then
                                Using IpPortCam2 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam2 As String
                                    Dim splitStrcam2() As String
                                    Strcam2 = IpPortCam2.ReadLine
                                    splitStrcam2 = splitcameraline(Strcam2)

                                    Dim AxisCamera2 As New AForge.Video.JPEGStream(splitStrcam2(0))
                                    AxisCamera2.Login = splitStrcam2(1)
                                    AxisCamera2.Password = splitStrcam2(2)
                                    CamMonitor2 = New CameraMonitor2(DisplayReference2, AxisCamera2, "Camera" & 2)


                                End Using

                                MapNo = 1
                            ElseIf encrypt_io = 2 Then
                                Using IpPortCam2 As New StreamReader(Application.StartupPath & "\ipcamera.mul")


                                    Dim Strcam2 As String
                                    Dim splitStrcam2() As String
                                    Dim Strcam3 As String
                                    Dim splitStrcam3() As String
                                    Strcam2 = IpPortCam2.ReadLine
                                    splitStrcam2 = splitcameraline(Strcam2)

                                    Dim AxisCamera2 As New AForge.Video.JPEGStream(splitStrcam2(0))
                                    AxisCamera2.Login = splitStrcam2(1)
                                    AxisCamera2.Password = splitStrcam2(2)
                                    CamMonitor2 = New CameraMonitor2(DisplayReference2, AxisCamera2, "Camera" & 2)


                                    Strcam3 = IpPortCam2.ReadLine
                                    splitStrcam3 = splitcameraline(Strcam3)

                                    Dim AxisCamera3 As New AForge.Video.JPEGStream(splitStrcam3(0))
                                    AxisCamera3.Login = splitStrcam3(1)
                                    AxisCamera3.Password = splitStrcam3(2)
                                    CamMonitor3 = New CameraMonitor3(DisplayReference3, AxisCamera3, "Camera" & 3)

                                End Using

                                MapNo = 2

                            ElseIf encrypt_io >= 3 Then
                                Using IpPortCam2 As New StreamReader(Application.StartupPath & "\ipcamera.mul")


                                    Dim Strcam2 As String
                                    Dim splitStrcam2() As String
                                    Dim Strcam3 As String
                                    Dim splitStrcam3() As String
                                    Dim Strcam4 As String
                                    Dim splitStrcam4() As String
                                    Strcam2 = IpPortCam2.ReadLine
                                    splitStrcam2 = splitcameraline(Strcam2)

                                    Dim AxisCamera2 As New AForge.Video.JPEGStream(splitStrcam2(0))
                                    AxisCamera2.Login = splitStrcam2(1)
                                    AxisCamera2.Password = splitStrcam2(2)
                                    CamMonitor2 = New CameraMonitor2(DisplayReference2, AxisCamera2, "Camera" & 2)


                                    Strcam3 = IpPortCam2.ReadLine
                                    splitStrcam3 = splitcameraline(Strcam3)

                                    Dim AxisCamera3 As New AForge.Video.JPEGStream(splitStrcam3(0))
                                    AxisCamera3.Login = splitStrcam3(1)
                                    AxisCamera3.Password = splitStrcam3(2)
                                    CamMonitor3 = New CameraMonitor3(DisplayReference3, AxisCamera3, "Camera" & 3)

                                    Strcam4 = IpPortCam2.ReadLine
                                    splitStrcam4 = splitcameraline(Strcam4)

                                    Dim AxisCamera4 As New AForge.Video.JPEGStream(splitStrcam4(0))
                                    AxisCamera4.Login = splitStrcam4(1)
                                    AxisCamera4.Password = splitStrcam4(2)
                                    CamMonitor4 = New CameraMonitor4(DisplayReference4, AxisCamera4, "Camera" & 4)
                                End Using
                                MapNo = 3
                            End If

                        ElseIf ListBox1.Items.Count = 2 Then
                            ' Two local cameras leave slots 3 and 4 free; a single line fills only
                            ' slot 3.
                            If encrypt_io = 1 Then
                                Using IpPortCam3 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam3 As String
                                    Dim splitStrcam3() As String
                                    Strcam3 = IpPortCam3.ReadLine
                                    splitStrcam3 = splitcameraline(Strcam3)

                                    Dim AxisCamera3 As New AForge.Video.JPEGStream(splitStrcam3(0))
                                    AxisCamera3.Login = splitStrcam3(1)
                                    AxisCamera3.Password = splitStrcam3(2)
                                    CamMonitor3 = New CameraMonitor3(DisplayReference3, AxisCamera3, "Camera" & 3)

                                End Using

                                MapNo = 1
                            ElseIf encrypt_io >= 2 Then
                                Using IpPortCam3 As New StreamReader(Application.StartupPath & "\ipcamera.mul")


                                    Dim Strcam3 As String
                                    Dim splitStrcam3() As String
                                    Dim Strcam4 As String
                                    Dim splitStrcam4() As String


                                    Strcam3 = IpPortCam3.ReadLine
                                    splitStrcam3 = splitcameraline(Strcam3)

                                    Dim AxisCamera3 As New AForge.Video.JPEGStream(splitStrcam3(0))
                                    AxisCamera3.Login = splitStrcam3(1)
                                    AxisCamera3.Password = splitStrcam3(2)
                                    CamMonitor3 = New CameraMonitor3(DisplayReference3, AxisCamera3, "Camera" & 3)

                                    Strcam4 = IpPortCam3.ReadLine
                                    splitStrcam4 = splitcameraline(Strcam4)

                                    Dim AxisCamera4 As New AForge.Video.JPEGStream(splitStrcam4(0))
                                    AxisCamera4.Login = splitStrcam4(1)
                                    AxisCamera4.Password = splitStrcam4(2)
                                    CamMonitor4 = New CameraMonitor4(DisplayReference4, AxisCamera4, "Camera" & 4)
                                End Using
                                MapNo = 2
                            End If

                        ElseIf ListBox1.Items.Count = 3 Then
                            ' Only slot 4 is free, so any non-zero line count reads just the first
                            ' line.
                            If encrypt_io >= 1 Then
                                Using IpPortCam4 As New StreamReader(Application.StartupPath & "\ipcamera.mul")

                                    Dim Strcam4 As String
                                    Dim splitStrcam4() As String
                                    Strcam4 = IpPortCam4.ReadLine
                                    splitStrcam4 = splitcameraline(Strcam4)

                                    Dim AxisCamera4 As New AForge.Video.JPEGStream(splitStrcam4(0))
                                    AxisCamera4.Login = splitStrcam4(1)
                                    AxisCamera4.Password = splitStrcam4(2)
                                    CamMonitor4 = New CameraMonitor4(DisplayReference4, AxisCamera4, "Camera" & 4)

                                End Using
                                MapNo = 1
                            End If
                        End If
                    Finally
                        encrypt(Application.StartupPath & "\ipcamera.mul")
                    End Try
                    ' IP camera numbers are appended after the local webcam numbers and continue the
                    ' numbering. For example, two webcams plus two IP cameras give 1, 2, 3, 4. This
                    ' method reads only Items.Count, here 4. The loop also reuses the field i.
                    For i = 1 To MapNo

                        ' Each new number is the list's own count plus one, so both lists stay a
                        ' plain sequence 1 to N; when MapNo is 0, the loop does not run.
                        ListBox1.Items.Add(ListBox1.Items.Count + 1)
                        ListBox2.Items.Add(ListBox2.Items.Count + 1)

                    Next

                End If

            End If

        End If

        ' Only a panel whose tag is still empty becomes ip, so a panel with no camera at all is
        ' tagged ip as well. This method never sets a tag back to empty, so a webcam tag left by
        ' an earlier call stays.
        If Panel1.Tag = "" Then Panel1.Tag = "ip"
        If Panel2.Tag = "" Then Panel2.Tag = "ip"
        If Panel3.Tag = "" Then Panel3.Tag = "ip"
        If Panel4.Tag = "" Then Panel4.Tag = "ip"
        ' All six are shown first and then hidden according to the final camera count. One camera
        ' hides li2 to li6, two hide li4 and li5, three hide li5, and four or zero keep all six
        ' visible.
        li1.Visible = True
        li2.Visible = True
        li3.Visible = True
        li4.Visible = True
        li5.Visible = True
        li6.Visible = True
        If ListBox1.Items.Count = 1 Then

            li2.Visible = False
            li3.Visible = False
            li4.Visible = False
            li5.Visible = False
            li6.Visible = False
        ElseIf ListBox1.Items.Count = 2 Then
            li4.Visible = False
            li5.Visible = False
        ElseIf ListBox1.Items.Count = 3 Then
            li5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' One line of ipcamera.mul: link, user ID and password, each followed by ",". A field that
    ''' holds a comma or a quote is written in quotes (frmset.Saverecord1), with its quotes doubled.
    ''' </summary>
    Friend Shared Function splitcameraline(ByVal line As String) As String()
        ' TextFieldParser treats quoted fields as quoted by default, so a comma inside quotes
        ' stays in its field and a doubled quote becomes one quote. For example, cam,"a,b",pw,
        ' gives four fields: cam, a,b, pw and an empty one from the trailing comma. Callers use
        ' only the first three.
        Using parser As New FileIO.TextFieldParser(New StringReader(line))
            parser.SetDelimiters(",")
            ' Whitespace is kept, so a login or password with leading or trailing spaces comes
            ' back exactly as written.
            parser.TrimWhiteSpace = False
            Return parser.ReadFields()
        End Using
    End Function
    ''' <summary>
    ''' Starts mobileserver once. mobileserverisstart is the guard and is set only after start
    ''' returns, so if any step throws, the next call tries the whole setup again.
    ''' </summary>
    Private Sub startmobileserver()
        If mobileserverisstart = "" Then
            Dim ipPub As IPHostEntry
            Dim Name As String
            Dim port As Integer

            ' The port passed to start comes from t1c8; the local port set on mobileserver comes
            ' separately from t5c1.
            port = Convert.ToInt32(t1c8.Value)

            Dim result As String

            result = """" & Application.StartupPath & "\prt.exe"""
            result = result & " " & port


            ' The first address the resolver lists for this host name is taken as the local
            ' address, and Parse turns its text back into the IPAddress that start receives.
            ipPub = Dns.GetHostByName(Dns.GetHostName)
            Name = ipPub.AddressList.GetValue(0).ToString


            ' GetExternalIp is asked only while ExternalIpAddress is empty, so a value found once
            ' is reused on later starts. If the value is still empty afterwards, the local address
            ' is used instead.
            If ExternalIpAddress = "" Then
                ExternalIpAddress = GetExternalIp()
            End If
            Dim r As IPAddress = System.Net.IPAddress.Parse(Name)
            If ExternalIpAddress = "" Then
                ExternalIpAddress = r.ToString
            End If
            mobileserver.localport = t5c1.Value
            mobileserver.recpath = t3c2.Text
            mobileserver.start(r, port, 100, Application.StartupPath, ExternalIpAddress)

            ' broadcastcam and the guard are set only after start returns without throwing.
            broadcastcam = "allcam"
            mobileserverisstart = "start"
        End If
    End Sub

End Class
