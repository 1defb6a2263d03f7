' Enforces a run window for the program, sends this instance's details to a remote page, and sets
' up the camera monitors on the form. updateipandport first compares the creation day of a marker
' file under the startup path with today's date. When the two fall outside the allowed window, it
' ends every process that shares this executable's name. It then builds a query URL from the
' stored key, the configured ports and a version tag, fetches it through getdatafrompage, and acts
' on markers in the reply. camset passes dmv and a frame rate to as many CamMonitor controls as
' ListBox1 has items.
Imports System.Net
Imports System.Net.Mail
Imports AForge.Video.FFMPEG
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Drawing.Drawing2D
Imports AForge
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form


    Private Sub updateipandport()
        ' When dmv is set and the marker file named by newdb.Items(5) is missing, the file is
        ' created holding "1"; its creation time then serves as the reference day on later calls.
        If dmv = True Then
            If IO.File.Exists(Application.StartupPath & newdb.Items(5)) = False Then
                Dim files As IO.StreamWriter
                files = New IO.StreamWriter(Application.StartupPath & newdb.Items(5), False)
                files.WriteLine("1")
                files.Close()
            Else
                Dim lastwrite As Date
                lastwrite = IO.File.GetCreationTime(Application.StartupPath & newdb.Items(5))
                Dim indianTime As New DateTime
                Dim istZone As TimeZoneInfo
                istZone = TimeZoneInfo.FindSystemTimeZoneById("India Standard Time")
                indianTime = TimeZoneInfo.ConvertTime(lastwrite, istZone)
                Dim nx As Date
                nx = Convert.ToDateTime(indianTime)
                Dim k As String
                ' k keeps yyyyMMdd of the creation time after conversion to India Standard Time;
                ' crntdbvl is its day (characters 7-8) and crntmon its month (characters 5-6).
                k = nx.ToString("yyyyMMddHHmmss")
                k = Mid(k, 1, 8)
                Dim crntdbvl As String, crntmon As String
                crntdbvl = Mid(k, Len(k) - 1)
                crntmon = Mid(k, 5, 2)
                Dim crntdte As String
                crntdte = Date.Today
                ' crntdte becomes today's local date as dd-MM-yyyy with a zero-padded day and
                ' month, so nwdte and nwmon can be read at the fixed positions 1-2 and 4-5.
                If Len(Date.Today.Day.ToString) = 1 Then
                    crntdte = "0" & Date.Today.Day
                Else
                    crntdte = Date.Today.Day
                End If
                If Len(Date.Today.Month.ToString) = 1 Then
                    crntdte = crntdte & "-0" & Date.Today.Month
                Else
                    crntdte = crntdte & "-" & Date.Today.Month
                End If
                crntdte = crntdte & "-" & Date.Today.Year
                crntdte = crntdte.Replace("/", "-")

                Dim nwdte As String, nwmon As String
                nwdte = Mid(crntdte, 1, 2)
                nwmon = Mid(crntdte, 4, 2)

                ' Together, the three checks let the process live only when today is in the same
                ' month as the stored day and 0 to 7 days after it. Example: stored day 10 and
                ' today 18 gives 18 > 17, so the processes are killed; today 17 passes.
                If Val(nwdte) < Val(crntdbvl) Then
                    For Each clProcess As Process In Process.GetProcesses
                        ' LastIndexOf is 0-based and Mid is 1-based, so adding 2 starts just after
                        ' the last "\" or "/". Every process with this executable's name is closed,
                        ' not only the current one.
                        If clProcess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            clProcess.Kill()
                        End If
                    Next
                End If
                If Val(nwmon) <> Val(crntmon) Then
                    For Each clProcess As Process In Process.GetProcesses
                        If clProcess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            clProcess.Kill()
                        End If
                    Next
                End If
                If Val(nwdte) > Val(crntdbvl) + 7 Then
                    For Each clProcess As Process In Process.GetProcesses
                        If clProcess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            clProcess.Kill()
                        End If
                    Next
                End If
            End If
        End If
        ' Timer3 and the form are disabled while the blocking web request runs and are re-enabled
        ' at the end; the early Exit Sub below returns before that point, leaving both disabled.
        Timer3.Enabled = False
        Me.Enabled = False
        If vlic = "" Then
            vlic = newdb.Items(6)
        End If
        Dim dbsn, ser As String
        dbsn = vlic
        If dmv = True Then
            ' Only the first three items of pg form the key, yet more than three items are
            ' required; otherwise the sub exits.
            If pg.Items.Count > 3 Then
                ser = pg.Items(0) & pg.Items(1) & pg.Items(2)
            Else
                Exit Sub
            End If
            ser = dmvsrk & ser
        Else
            ser = crk
        End If


        ' The request URL is dbsn, then ListBox4.Items(18), then ser, followed by both port values
        ' and a fixed version tag.
        Dim port1 As String = getdatafrompage(dbsn & ListBox4.Items(18).ToString() & ser & "&port1=" & t5c1.Value & "&port2=" & t1c8.Value & "&ver=1.8.1")
        ' An "updatepronew" marker anywhere in the reply writes update.txt holding "s"; any other
        ' reply removes that file, with delete errors ignored.
        If InStr(port1, "updatepronew") > 0 Then
            Dim fls As IO.StreamWriter
            fls = New IO.StreamWriter(Application.StartupPath & "\update.txt")
            fls.WriteLine("s")
            fls.Close()
        Else
            Try
                IO.File.Delete(Application.StartupPath & "\update.txt")
            Catch ex As Exception
            End Try

        End If
        If InStr(port1, "externalipaddress") > 0 Then
            ' Example: a reply "externalipaddressABC,rest" takes the text from the marker up to
            ' the first comma after it, and stripping the marker leaves "ABC"; with no comma the
            ' rest of the reply is kept. Without the marker, the field keeps its earlier value.
            Dim ipStart As Integer = InStr(port1, "externalipaddress")
            Dim ipEnd As Integer = InStr(ipStart, port1, ",")
            ExternalIpAddress = Mid(port1, ipStart, If(ipEnd > 0, ipEnd - ipStart, Len(port1)))
            ExternalIpAddress = Replace(ExternalIpAddress, "externalipaddress", "")
            ExternalIpAddress = Replace(ExternalIpAddress, ",", "")

        End If
        ' GetExternalIp is called only when neither this reply nor an earlier call supplied an
        ' address.
        If ExternalIpAddress = "" Then
            ExternalIpAddress = GetExternalIp()
        End If
        Dim ipaddress As String = ExternalIpAddress

        Me.Enabled = True
        Timer3.Enabled = True
        Timer2.Enabled = True
    End Sub
    ''' <summary>
    ''' Fetches the page at pagename synchronously and returns its whole body; any failure,
    ''' including a malformed URL, yields an empty string, which callers treat as a reply without
    ''' markers.
    ''' </summary>
    Function getdatafrompage(ByVal pagename As String) As String
        Try
            Dim request As WebRequest = WebRequest.Create(pagename)
            Using response As WebResponse = request.GetResponse()
                Dim dataStream As System.IO.Stream = response.GetResponseStream
                Using reader As New System.IO.StreamReader(dataStream)
                    getdatafrompage = reader.ReadToEnd
                End Using
            End Using
        Catch ex As Exception
            getdatafrompage = ""
        End Try
    End Function
    Private Sub camset()
        ' Only item counts 1 to 4 have an effect: the first N CamMonitor controls, where N is
        ' ListBox1's item count, get dmv as drv.
        If ListBox1.Items.Count = 1 Then CamMonitor1.drv = dmv
        If ListBox1.Items.Count = 2 Then
            CamMonitor1.drv = dmv
            CamMonitor2.drv = dmv
        End If
        If ListBox1.Items.Count = 3 Then
            CamMonitor1.drv = dmv
            CamMonitor2.drv = dmv
            CamMonitor3.drv = dmv
        End If
        If ListBox1.Items.Count = 4 Then
            CamMonitor1.drv = dmv
            CamMonitor2.drv = dmv
            CamMonitor3.drv = dmv
            CamMonitor4.drv = dmv
        End If
        ' An fps of 0 selects a default that drops as the camera count rises: 20 for one, 15 for
        ' two, and 10 for three or four. Any other fps is applied as given. Example: three items
        ' and fps 0 give CamMonitor1 to CamMonitor3 a rate of 10.
        If fps = 0 Then
            If ListBox1.Items.Count = 1 Then CamMonitor1.fps = 20
            If ListBox1.Items.Count = 2 Then
                CamMonitor1.fps = 15
                CamMonitor2.fps = 15
            End If
            If ListBox1.Items.Count = 3 Then
                CamMonitor1.fps = 10
                CamMonitor2.fps = 10
                CamMonitor3.fps = 10
            End If
            If ListBox1.Items.Count = 4 Then
                CamMonitor1.fps = 10
                CamMonitor2.fps = 10
                CamMonitor3.fps = 10
                CamMonitor4.fps = 10
            End If
        Else
            If ListBox1.Items.Count = 1 Then CamMonitor1.fps = fps
            If ListBox1.Items.Count = 2 Then
                CamMonitor1.fps = fps
                CamMonitor2.fps = fps
            End If
            If ListBox1.Items.Count = 3 Then
                CamMonitor1.fps = fps
                CamMonitor2.fps = fps
                CamMonitor3.fps = fps
            End If
            If ListBox1.Items.Count = 4 Then
                CamMonitor1.fps = fps
                CamMonitor2.fps = fps
                CamMonitor3.fps = fps
                CamMonitor4.fps = fps
            End If
        End If

    End Sub


End Class
