Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Imports System.IO
''' <summary>
''' Listens on one TCP port and spawns a thread per connection. Each connection carries exactly one
''' request and gets one response. File paths with a known extension are served from contentPath.
''' Extensionless paths are treated as command names: they set newmessage, may regenerate index.html
''' in the startup folder, and get a camera image or an index.html back.
''' </summary>
Public Class httpserver
    ''' <summary>
    ''' Overwritten on every extensionless request with the path minus all backslashes, or with
    ''' "startbroadcast" for startbroadcastallcam. It is written from the per-connection threads.
    ''' </summary>
    Public newmessage As String
    Public localport As String
    ''' <summary>
    ''' Root of the playback lookup. The code expects folders laid out as
    ''' recpath\CAMn\dd-mm-yyyy\&lt;entry&gt;, and each &lt;entry&gt; subfolder becomes one
    ''' selectable item.
    ''' </summary>
    Public recpath As String
    ''' <summary>
    ''' Raw image bytes returned for /cam1 to /cam4. They are always labelled image/png by
    ''' handleTheRequest, whatever format the bytes are actually in.
    ''' </summary>
    Public cam1bmp As Byte()
    Public cam2bmp As Byte()
    Public cam3bmp As Byte()
    Public cam4bmp As Byte()

    ''' <summary>
    ''' Set by start and cleared by stop. The accept loop in abc1 keeps running only while this is
    ''' True.
    ''' </summary>
    Public running As Boolean = False
    ''' <summary>
    ''' Port passed to start. It is embedded, together with externalip, in the image URLs of every
    ''' generated page.
    ''' </summary>
    Public sameport As Integer
    ''' <summary>
    ''' How many of the four image slots the all-camera page refreshes: slots 1 through totcam get a
    ''' src. With 0, none are refreshed, and values above 4 behave like 4.
    ''' </summary>
    Public totcam As Integer
    Public b64cam1 As String
    Public b64cam2 As String
    Public b64cam3 As String
    Public b64cam4 As String
    ''' <summary>
    ''' Milliseconds, applied to both send and receive on the listening socket and on every accepted
    ''' client socket.
    ''' </summary>
    Dim timeout As Integer = 8000
    ''' <summary>
    ''' Used both to decode the incoming request bytes and to encode the response header and string
    ''' bodies.
    ''' </summary>
    Dim charEncoder As Encoding = Encoding.UTF8
    Dim serverSocket As Socket
    Dim contentPath As String
    Dim locip As String
    ''' <summary>
    ''' Host written into generated pages for the camera image URLs. Browsers therefore fetch images
    ''' from this address, not from whatever host served the page.
    ''' </summary>
    Dim externalip As String
    ''' <summary>
    ''' Extension-to-MIME map for files served from disk. Lookup uses the dictionary's default
    ''' case-sensitive comparer, so "logo.PNG" is not found and gets a 404.
    ''' </summary>
    Dim extensions As New Dictionary(Of String, String)() From {
        {"htm", "text/html"},
        {"html", "text/html"},
        {"xml", "text/xml"},
        {"txt", "text/plain"},
        {"css", "text/css"},
        {"png", "image/png"},
        {"gif", "image/gif"},
        {"jpg", "image/jpg"},
        {"jpeg", "image/jpeg"},
        {"zip", "application/zip"}}

    ''' <summary>
    ''' Returns False without side effects if already running, or if creating, binding or listening
    ''' throws (for example, the port is taken). On success it stores the settings and starts the
    ''' accept thread. maxNOfCon is the listen backlog.
    ''' </summary>
    Public Function start(ByVal ipAddress As IPAddress, ByVal port As Integer, ByVal maxNOfCon As Integer, ByVal contentPath As String, ByVal exip As String) As Boolean
        If running Then Return False
        locip = ipAddress.ToString
        externalip = exip
        Try
            ' InterNetwork means IPv4 only. An IPv6 ipAddress makes Bind throw, so start returns
            ' False.
            serverSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            serverSocket.Bind(New IPEndPoint(ipAddress, port))
            serverSocket.Listen(maxNOfCon)
            serverSocket.ReceiveTimeout = timeout
            serverSocket.SendTimeout = timeout
            ' Must be True before the accept thread starts, otherwise abc1's While loop would exit
            ' immediately.
            running = True
            ' Me. is needed because the parameter has the same name as the field.
            Me.contentPath = contentPath
            sameport = port

        Catch
            Return False
        End Try

        ' The accept loop runs on its own thread so start can return at once. A Thread is a
        ' foreground thread by default, so it keeps the process alive until stop ends the loop.
        Dim serverThread As New Threading.Thread(AddressOf abc1)
        serverThread.Start()

        Return True
    End Function

    ''' <summary>
    ''' Clears running first, then closes the socket. Closing makes the blocked Accept in abc1
    ''' throw; the loop swallows that, re-checks running and exits. Calling stop when not running
    ''' does nothing.
    ''' </summary>
    Public Sub [stop]()
        If Not running Then Return
        running = False

        Try
            serverSocket.Close()

        Catch
        End Try

        serverSocket = Nothing
    End Sub
    Public Sub abc1()


        ' Any Accept failure is swallowed so one bad connection does not end the loop. The loop
        ' stops only when running becomes False.
        While running
            Try
                Dim clientSocket = serverSocket.Accept()
                ' clientSocket is declared inside the loop body, so each lambda captures its own
                ' socket rather than a shared variable.
                Dim clientThread As New Threading.Thread(Sub() Me.abc(clientSocket))
                clientThread.Start()
            Catch ex As Exception

            End Try

        End While
    End Sub


    ''' <summary>
    ''' Entry point of each connection thread. The normal path closes the socket inside
    ''' sendResponse. Only when handling throws (a malformed request, a missing file, an index out
    ''' of range) is the socket closed here, without sending anything.
    ''' </summary>
    Public Sub abc(ByVal clientSocket As Socket)
        clientSocket.ReceiveTimeout = timeout
        clientSocket.SendTimeout = timeout

        Try
            handleTheRequest(clientSocket)

        Catch
            Try
                clientSocket.Close()
            Catch
            End Try
        End Try
    End Sub

    Private Sub handleTheRequest(ByVal clientSocket As Socket)
        ' A single Receive of up to 10240 bytes. A request that is longer, or that arrives in
        ' several packets, is parsed from whatever came in the first read.
        Dim receivedBytes(10239) As Byte
        Dim numOfBytesReceived As Integer
        ' If the client sends nothing and closes, this returns 0 and strReceived is empty.
        ' IndexOf(" ") is then -1, Substring throws, and abc closes the socket.
        numOfBytesReceived = clientSocket.Receive(receivedBytes)

        Dim strReceived As String = charEncoder.GetString(receivedBytes, 0, numOfBytesReceived)

        'get first line
        Dim requestMethod As String = strReceived.Substring(0, strReceived.IndexOf(" "))
        ' Example: for "GET /cam1 HTTP/1.1", requestMethod is "GET" and startPos is 0+3+1=4.
        ' LastIndexOf("HTTP") returns 10, so length is 10-4-1=5 and the URI is "/cam1". The search
        ' for "HTTP" covers the whole received text, not just the first line.
        Dim startPos As Integer = strReceived.IndexOf(requestMethod) + requestMethod.Length + 1
        Dim length As Integer = strReceived.LastIndexOf("HTTP") - startPos - 1
        Dim requestUriString = strReceived.Substring(startPos, length)

        ' The request line is parsed before this check. Methods other than GET and POST get a 501,
        ' and POST is handled exactly like GET.
        If Not {"GET", "POST"}.Contains(requestMethod) Then
            notImplemented(clientSocket)
            Return
        End If

        Dim requestUri As String
        ' Drops any query string: "/cam1?t=5" becomes "/cam1".
        requestUri = requestUriString.Split("?"c)(0)

        ' Example: "/img/logo.png" becomes "\img\logo.png". "/../x.png" becomes "\..\x.png" and
        ' then "\x.png".
        requestUri = requestUri.Replace("/", "\").Replace("\..", "")
        ' dotPosition is the index just after the last dot, or 0 when there is none. A dot
        ' anywhere in the path counts, including in a folder name. For "\img\logo.png" the last
        ' dot is at 9, so the extension is "png".
        Dim dotPosition As Integer = requestUri.LastIndexOf("."c) + 1
        If dotPosition > 0 Then
            length = requestUri.Length - dotPosition
            Dim extension As String = requestUri.Substring(dotPosition, length)

            If extensions.ContainsKey(extension) Then
                ' The file is sent only if its fully resolved path lies under contentPath and it
                ' exists. Anything else with a mapped extension gets a 404.
                If isInsideContent(contentPath + requestUri) AndAlso File.Exists(contentPath + requestUri) Then
                    sendOkResponse(clientSocket, File.ReadAllBytes(contentPath + requestUri), extensions(extension))

                Else
                    notFound(clientSocket)
                End If
            Else
                notFound(clientSocket)
            End If
        Else
            ' Commands are compared after removing every backslash, so "/cam1", "/cam1/" and
            ' "/c/am1" all match "cam1".
            If Replace(requestUri, "\", "") = "startbroadcastallcam" Then
                newmessage = "startbroadcast"
            Else
                newmessage = Replace(requestUri, "\", "")
            End If
            ' An index.html inside a folder named by the request path takes precedence over every
            ' command response below.
            If File.Exists(contentPath + requestUri + "index.html") Then

                sendOkResponse(clientSocket, File.ReadAllBytes(contentPath + requestUri + "\index.html"), "text/html")
            Else
                If Replace(requestUri, "\", "") = "startbroadcastallcam" Then
                    ' The all-camera request is remapped to "allcam" so writefileasrequest
                    ' generates the grid page. Any other name is passed as is, and names it does
                    ' not recognise (including cam1 to cam4) leave index.html untouched.
                    writefileasrequest("allcam")
                Else
                    writefileasrequest(Replace(requestUri, "\", ""))
                End If

                ' The four camera names return the current byte arrays directly instead of a page.
                ' They still went through writefileasrequest above, which does nothing for them.
                If Replace(requestUri, "\", "") = "cam1" Then

                    sendOkResponse(clientSocket, cam1bmp, "image/png")
                ElseIf Replace(requestUri, "\", "") = "cam2" Then

                    sendOkResponse(clientSocket, cam2bmp, "image/png")
                ElseIf Replace(requestUri, "\", "") = "cam3" Then

                    sendOkResponse(clientSocket, cam3bmp, "image/png")
                ElseIf Replace(requestUri, "\", "") = "cam4" Then

                    sendOkResponse(clientSocket, cam4bmp, "image/png")


                Else
                    ' Every other extensionless request gets contentPath\index.html. When
                    ' contentPath is the startup folder, that is the page writefileasrequest just
                    ' wrote.
                    sendOkResponse(clientSocket, File.ReadAllBytes(contentPath + "\index.html"), "text/html")
                End If
            End If

        End If
    End Sub
    Private Function isInsideContent(ByVal requestedPath As String) As Boolean
        Try
            Dim basePath As String = Path.GetFullPath(contentPath + "\")
            Dim fullPath As String = Path.GetFullPath(requestedPath)
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shared helper with no instance state. It encodes the bitmap in its own RawFormat into memory
    ''' and returns the bytes.
    ''' </summary>
    Public Shared Function ConvertToByteArray(value As Bitmap) As Byte()
        Using memoryStream As MemoryStream = New MemoryStream()
            value.Save(memoryStream, value.RawFormat)
            Return memoryStream.ToArray()
        End Using
    End Function
    ''' <summary>
    ''' Writes Application.StartupPath\index.html, overwriting it, according to the command name.
    ''' Control commands write a marker line, "allcam" writes the grid page, zoomcamN writes a
    ''' single-camera page, and names starting with "playback" write the recording browser. Each
    ''' branch writes the same file.
    ''' </summary>
    Private Sub writefileasrequest(ByVal req As String)
        ' All six control commands get the same one-line body "watchman:true" as their page.
        If req = "startrecording" Or req = "stoprecording" Or req = "startmotion" Or req = "stopmotion" Or req = "startbroadcast" Or req = "stopbroadcast" Then
            Dim sw As New StreamWriter(Application.StartupPath + "\index.html", False)
            sw.WriteLine("watchman:true")
            sw.Close()
        ElseIf req = "allcam" Then
            Dim sw As New StreamWriter(Application.StartupPath + "\index.html", False)
            Dim str As String = "<html><head>"
            str = str + "<script>"
            str = str + "function redirectpg(pgnm) { str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str='http://'+str+'/'+pgnm;window.location = str; }"
            ' Every 500 ms, myTimer reassigns each image's src, making the browser request the
            ' camera URL again.
            str = str + "var mytm;function settm() {var myVar = setInterval(function () { myTimer() }, 500);}"
            str = str + "function myTimer() {"
            ' All four table cells are always emitted, but only slots 1 to totcam get a src
            ' assignment. The remaining images keep src=''.
            If totcam >= 1 Then
                str = str + "document.getElementById('camera1').setAttribute('src', 'http://" + externalip + ":" & sameport & "/cam1');"
            End If
            If totcam >= 2 Then
                str = str + "document.getElementById('camera2').setAttribute('src', 'http://" + externalip + ":" & sameport & "/cam2');"
            End If
            If totcam >= 3 Then
                str = str + "document.getElementById('camera3').setAttribute('src', 'http://" + externalip + ":" & sameport & "/cam3');"
            End If
            If totcam >= 4 Then
                str = str + "document.getElementById('camera4').setAttribute('src', 'http://" + externalip + ":" & sameport & "/cam4');"
            End If
            str = str + "}</script>"
            str = str + "<style>.caption{position:absolute;z-index:0;background-color:White;font-family:calibri;font-weight:bold;padding:2px 2px 2px 2px;opacity:0.8;filter:alpha(opacity=80);font-size:10px;}</style>"
            str = str + "</head>"
            str = str + "<body style='margin:0px 0px 0px 0px;' onload='settm()'>"
            str = str + "<table border=1 style='border:1px solid black'>"
            str = str + "<tr><td><div class='caption'>Cam 1</div><img onclick=" + Chr(34) + " redirectpg('zoomcam1') " + Chr(34) + " title='Click to zoom camera 1' style='cursor:pointer;' src='' id='camera1' /></td>"
            str = str + "<td><div class='caption'>Cam 2</div><img onclick=" + Chr(34) + " redirectpg('zoomcam2') " + Chr(34) + " title='Click to zoom camera 2' style='cursor:pointer;' src='' id='camera2' /></td></tr>"
            str = str + "<tr><td><div class='caption'>Cam 3</div><img onclick=" + Chr(34) + " redirectpg('zoomcam3') " + Chr(34) + " title='Click to zoom camera 3' style='cursor:pointer;' src='' id='camera3' /></td>"
            str = str + "<td><div class='caption'>Cam 4</div><img onclick=" + Chr(34) + " redirectpg('zoomcam4') " + Chr(34) + " title='Click to zoom camera 4' style='cursor:pointer;' src='' id='camera4' /></td></tr>"
            str = str + "</table></body></html>"
            sw.WriteLine(str)
            sw.Close()
        ElseIf req = "zoomcam1" Then
            ' The zoom pages live under labels after the final Exit Sub. VB labels are
            ' case-insensitive, so GoTo L1 reaches l1.
            GoTo L1
        ElseIf req = "zoomcam2" Then
            GoTo L2
        ElseIf req = "zoomcam3" Then
            GoTo L3
        ElseIf req = "zoomcam4" Then
            GoTo l4
        ElseIf Mid(req, 1, 8) = "playback" Then
            If req = "playback" Then
                Dim sw As New StreamWriter(Application.StartupPath + "\index.html", False)
                Dim str As String = "<html><head><script>"
                ' Joins the three selected texts into "playback-<cam>-<day>-<month>" and navigates
                ' there, which lands in the listing branch below.
                str = str + "function play() { var str1; var e = document.getElementById('se1'); var str = e.options[e.selectedIndex].text; str1 = str + '-'; e = document.getElementById('se2'); str = e.options[e.selectedIndex].text; str1 = str1 + str + '-'; e = document.getElementById('se3'); str = e.options[e.selectedIndex].text; str1 = str1 + str; str1 = 'playback-' + str1; str = window.document.URL; str = str.replace('http://', ''); str = str.substr(0, str.indexOf('/')); str = 'http://' + str + '/' + str1;window.location=str; }"
                str = str + "</script>"
                str = str + "</head><body style='font-family:Calibri;'><table><tr>"
                str = str + "<td>Select Cam <br/><select id='se1'><option>Cam1</option><option>Cam2</option><option>Cam3</option><option>Cam4</option></select></td>"
                str = str + "<td>Day<br /><select id='se2'>"
                str = str + "<option>01</option><option>02</option><option>03</option><option>04</option><option>05</option>"
                str = str + "<option>06</option><option>07</option><option>08</option><option>09</option><option>10</option>"
                str = str + "<option>11</option><option>12</option><option>13</option><option>14</option><option>15</option>"
                str = str + "<option>16</option><option>17</option><option>18</option><option>19</option><option>20</option>"
                str = str + "<option>21</option><option>22</option><option>23</option><option>24</option><option>25</option>"
                str = str + "<option>26</option><option>27</option><option>28</option><option>29</option><option>30</option>"
                str = str + "<option>31</option></select></td>"
                str = str + "<td>Month<br /><select id='se3'>"
                str = str + "<option>01</option><option>02</option><option>03</option><option>04</option><option>05</option>"
                str = str + "<option>06</option><option>07</option><option>08</option><option>09</option><option>10</option>"
                str = str + "<option>11</option><option>12</option></select></td>"
                str = str + "<td valign='bottom'><input type='button' name='b1' id='b1' value='Get files' onclick='play();' /></td>"
                str = str + "</tr></table></body></html>"
                sw.WriteLine(str)
                sw.Close()
            Else
                ' Example: "playback-Cam2-05-03" splits into 4 parts: playback, Cam2, 05, 03.
                ' Picking an entry adds a fifth part. Fewer than four parts makes the idx(2) or
                ' idx(3) reads below throw, which abc handles by closing the socket.
                Dim idx() As String = Split(req, "-")
                Dim tot As Integer = idx.Length
                ' Exactly four parts produce the listing page. Any other count goes to the else
                ' branch, which also reads idx(4), the selected entry.
                If tot = 4 Then
                    'camera day month
                    If Directory.Exists(recpath + "\" + idx(1).ToUpper + "\" + idx(2) + "-" + idx(3) + "-" & System.DateTime.Today.Year) Then
                        ' Subdirectories, not files, are listed. Each becomes one option in the
                        ' entry selector.
                        Dim dds() As String = Directory.GetDirectories(recpath + "\" + idx(1).ToUpper + "\" + idx(2) + "-" + idx(3) + "-" & System.DateTime.Today.Year)
                        ' An existing but empty day folder falls through to the "Recording not
                        ' found" page below.
                        If dds.Length > 0 Then
                            Dim str As String = ""
                            Dim sw As New StreamWriter(Application.StartupPath + "\index.html", False)
                            str = "<html><head><script>"
                            str = str + "function play() { var str1; var e = document.getElementById('se1'); var str = e.options[e.selectedIndex].text; str1 = str + '-'; e = document.getElementById('se2'); str = e.options[e.selectedIndex].text; str1 = str1 + str + '-'; e = document.getElementById('se3'); str = e.options[e.selectedIndex].text; str1 = str1 + str; str1 = 'playback-' + str1; str = window.document.URL; str = str.replace('http://', ''); str = str.substr(0, str.indexOf('/')); str = 'http://' + str + '/' + str1;window.location=str; }"
                            ' Same as play(), plus the selected entry from se4 as a fourth
                            ' dash-separated part.
                            str = str + "function play1() {var str1;var e = document.getElementById('se1');var str = e.options[e.selectedIndex].text;str1 = str + '-';e = document.getElementById('se2');str = e.options[e.selectedIndex].text;str1 = str1 + str + '-';e = document.getElementById('se3');str = e.options[e.selectedIndex].text;str1 = str1 + str + '-';e = document.getElementById('se4');str = e.options[e.selectedIndex].text;str1 = str1 + str;str1 = 'playback-' + str1;str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str = 'http://' + str + '/' + str1;window.location = str;}"
                            str = str + "</script>"
                            str = str + "</head><body style='font-family:Calibri;'><table><tr>"
                            str = str + "<td>Select Cam <br/><select id='se1'>"
                            For i As Integer = 1 To 4
                                Dim ss As String = "Cam" & i
                                ' The match is exact and case-sensitive. "cam2" in the URL finds
                                ' the CAM2 folder but leaves no camera option preselected.
                                If ss = idx(1) Then
                                    str = str + "<option selected>" + ss + "</option>"
                                Else
                                    str = str + "<option>" + ss + "</option>"
                                End If
                            Next
                            str = str + "</select></td>"
                            str = str + "<td>Day<br /><select id='se2'>"
                            For i As Integer = 1 To 31
                                ' Implicit integer-to-string conversion. Single digits are then
                                ' padded, 5 becoming "05", to match the two-digit day in the URL.
                                Dim ss As String = i
                                If Len(ss) = 1 Then
                                    ss = "0" & i
                                End If
                                If ss = idx(2) Then
                                    str = str + "<option selected>" + ss + "</option>"
                                Else
                                    str = str + "<option>" + ss + "</option>"
                                End If
                            Next
                            str = str + "</select></td>"
                            str = str + "<td>Month<br /><select id='se3'>"
                            For i As Integer = 1 To 12
                                Dim ss As String = i
                                If Len(ss) = 1 Then
                                    ss = "0" & i
                                End If
                                If ss = idx(3) Then
                                    str = str + "<option selected>" + ss + "</option>"
                                Else
                                    str = str + "<option>" + ss + "</option>"
                                End If
                            Next
                            str = str + "</select></td>"
                            str = str + "<td valign='bottom'><input type='button' name='b1' id='b1' value='Get files' onclick='play();' /></td>"
                            str = str + "</tr>"
                            str = str + "<tr><td colspan='4'>Select file</td></tr>"
                            str = str + "<tr><td colspan='4'><select id='se4'>"
                            For i As Integer = 0 To dds.Length - 1
                                ' LastIndexOfAny gives the 0-based index of the last separator,
                                ' and Mid is 1-based, so +2 starts just after it. Example:
                                ' "C:\a\1230" has its last "\" at 4, and Mid from 6 yields "1230".
                                str = str + "<option>" + Mid(dds(i), dds(i).LastIndexOfAny("\/") + 2) + "</option>"
                            Next
                            str = str + "</select><input type='button' name='b2' id='b2' value='Play' onclick='play1();' /></td></tr>"
                            str = str + "</table></body></html>"

                            sw.WriteLine(str)
                            sw.Close()
                            ' Leaves before the "Recording not found" page below, which would
                            ' otherwise overwrite this listing.
                            Exit Sub
                        End If
                    End If
                    ' Reached when the day folder is missing or empty. It rebuilds the form with
                    ' the requested camera, day and month preselected and adds a "Recording not
                    ' found" row.
                    Dim swn As New StreamWriter(Application.StartupPath + "\index.html", False)
                    Dim strn As String = "<html><head><script>"
                    strn = strn + "function play() { var str1; var e = document.getElementById('se1'); var str = e.options[e.selectedIndex].text; str1 = str + '-'; e = document.getElementById('se2'); str = e.options[e.selectedIndex].text; str1 = str1 + str + '-'; e = document.getElementById('se3'); str = e.options[e.selectedIndex].text; str1 = str1 + str; str1 = 'playback-' + str1; str = window.document.URL; str = str.replace('http://', ''); str = str.substr(0, str.indexOf('/')); str = 'http://' + str + '/' + str1;window.location=str; }"
                    strn = strn + "</script></head><body style='font-family:Calibri;'><table><tr>"
                    strn = strn + "<td>Select Cam <br/><select id='se1'>"
                    For i As Integer = 1 To 4
                        Dim ss As String = "Cam" & i
                        If ss = idx(1) Then
                            strn = strn + "<option selected>" + ss + "</option>"
                        Else
                            strn = strn + "<option>" + ss + "</option>"
                        End If
                    Next
                    strn = strn + "</select></td>"
                    strn = strn + "<td>Day<br /><select id='se2'>"
                    For i As Integer = 1 To 31
                        Dim ss As String = i
                        If Len(ss) = 1 Then
                            ss = "0" & i
                        End If
                        If ss = idx(2) Then
                            strn = strn + "<option selected>" + ss + "</option>"
                        Else
                            strn = strn + "<option>" + ss + "</option>"
                        End If
                    Next
                    strn = strn + "</select></td>"
                    strn = strn + "<td>Month<br /><select id='se3'>"
                    For i As Integer = 1 To 12
                        Dim ss As String = i
                        If Len(ss) = 1 Then
                            ss = "0" & i
                        End If
                        If ss = idx(3) Then
                            strn = strn + "<option selected>" + ss + "</option>"
                        Else
                            strn = strn + "<option>" + ss + "</option>"
                        End If
                    Next
                    strn = strn + "</select></td>"
                    strn = strn + "<td valign='bottom'><input type='button' name='b1' id='b1' value='Get files' onclick='play();' /></td>"
                    strn = strn + "</tr>"
                    strn = strn + "<tr><td colspan='4'>Recording not found</td></tr>"
                    'send not found
                    strn = strn + "</table></body></html>"
                    swn.WriteLine(strn)
                    swn.Close()

                Else
                    'camera day month hh:mm
                    If Directory.Exists(recpath + "\" + idx(1).ToUpper + "\" + idx(2) + "-" + idx(3) + "-" & System.DateTime.Today.Year) Then
                        Dim dds() As String = Directory.GetDirectories(recpath + "\" + idx(1).ToUpper + "\" + idx(2) + "-" + idx(3) + "-" & System.DateTime.Today.Year)
                        If dds.Length > 0 Then
                            Dim sw As New StreamWriter(Application.StartupPath + "\index.html", False)
                            ' Page for a chosen entry: the same selectors as the listing, plus an
                            ' image that refreshes itself.
                            Dim str As String = "<html><meta name='viewport' content='width=device-width, minimum-scale=1.0, maximum-scale=1.0' /><head><script>"
                            str = str + "function play() { var str1; var e = document.getElementById('se1'); var str = e.options[e.selectedIndex].text; str1 = str + '-'; e = document.getElementById('se2'); str = e.options[e.selectedIndex].text; str1 = str1 + str + '-'; e = document.getElementById('se3'); str = e.options[e.selectedIndex].text; str1 = str1 + str; str1 = 'playback-' + str1; str = window.document.URL; str = str.replace('http://', ''); str = str.substr(0, str.indexOf('/')); str = 'http://' + str + '/' + str1;window.location=str; }"
                            str = str + "function play1() {var str1;var e = document.getElementById('se1');var str = e.options[e.selectedIndex].text;str1 = str + '-';e = document.getElementById('se2');str = e.options[e.selectedIndex].text;str1 = str1 + str + '-';e = document.getElementById('se3');str = e.options[e.selectedIndex].text;str1 = str1 + str + '-';e = document.getElementById('se4');str = e.options[e.selectedIndex].text;str1 = str1 + str;str1 = 'playback-' + str1;str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str = 'http://' + str + '/' + str1;window.location = str;}"
                            ' The timer always requests /cam1 from externalip:sameport, whatever
                            ' camera or entry is selected.
                            str = str + "var mytm;function settm() { var myVar = setInterval(function () { myTimer() }, 500);}function myTimer() {document.getElementById('camera1').setAttribute('src', 'http://" + externalip + ":" & sameport & "/cam1');}"
                            str = str + "</script>"
                            str = str + ""
                            str = str + "</head><body style='font-family:Calibri;margin:0px 0px 0px 0px;' onload='settm()'><table><tr>"
                            str = str + "<td>Select Cam <br/><select id='se1'>"
                            For i As Integer = 1 To 4
                                Dim ss As String = "Cam" & i
                                If ss = idx(1) Then
                                    str = str + "<option selected>" + ss + "</option>"
                                Else
                                    str = str + "<option>" + ss + "</option>"
                                End If
                            Next
                            str = str + "</select></td>"
                            str = str + "<td>Day<br /><select id='se2'>"
                            For i As Integer = 1 To 31
                                Dim ss As String = i
                                If Len(ss) = 1 Then
                                    ss = "0" & i
                                End If
                                If ss = idx(2) Then
                                    str = str + "<option selected>" + ss + "</option>"
                                Else
                                    str = str + "<option>" + ss + "</option>"
                                End If
                            Next
                            str = str + "</select></td>"
                            str = str + "<td>Month<br /><select id='se3'>"
                            For i As Integer = 1 To 12
                                Dim ss As String = i
                                If Len(ss) = 1 Then
                                    ss = "0" & i
                                End If
                                If ss = idx(3) Then
                                    str = str + "<option selected>" + ss + "</option>"
                                Else
                                    str = str + "<option>" + ss + "</option>"
                                End If
                            Next
                            str = str + "</select></td>"
                            str = str + "<td valign='bottom'><input type='button' name='b1' id='b1' value='Get files' onclick='play();' /></td>"
                            str = str + "</tr>"
                            str = str + "<tr><td colspan='4'>Select file</td></tr>"
                            str = str + "<tr><td colspan='4'><select id='se4'>"
                            For i As Integer = 0 To dds.Length - 1
                                ' idx(4) is used only to mark the matching entry as selected in
                                ' the list.
                                If idx(4) = Mid(dds(i), dds(i).LastIndexOfAny("\/") + 2) Then
                                    str = str + "<option selected>" + Mid(dds(i), dds(i).LastIndexOfAny("\/") + 2) + "</option>"
                                Else
                                    str = str + "<option>" + Mid(dds(i), dds(i).LastIndexOfAny("\/") + 2) + "</option>"
                                End If

                            Next
                            str = str + "</select><input type='button' name='b2' id='b2' value='Play' onclick='play1();' /></td></tr>"
                            ' The single image uses id camera1, which is the element the timer
                            ' above updates.
                            str = str + "<tr><td colspan='4'><table border='1' style='border:1px solid black'><tr><td><img style='max-width:100%' id='camera1' /></td></tr></table></td></tr>"
                            str = str + "</table></body></html>"
                            sw.WriteLine(str)
                            sw.Close()
                            Exit Sub
                        End If
                    End If
                    ' Not-found fallback for the five-part case, identical to the four-part one.
                    Dim swn As New StreamWriter(Application.StartupPath + "\index.html", False)
                    Dim strn As String = "<html><head><script>"
                    strn = strn + "function play() { var str1; var e = document.getElementById('se1'); var str = e.options[e.selectedIndex].text; str1 = str + '-'; e = document.getElementById('se2'); str = e.options[e.selectedIndex].text; str1 = str1 + str + '-'; e = document.getElementById('se3'); str = e.options[e.selectedIndex].text; str1 = str1 + str; str1 = 'playback-' + str1; str = window.document.URL; str = str.replace('http://', ''); str = str.substr(0, str.indexOf('/')); str = 'http://' + str + '/' + str1;window.location=str; }"
                    strn = strn + "</script></head><body style='font-family:Calibri;'><table><tr>"
                    strn = strn + "<td>Select Cam <br/><select id='se1'>"
                    For i As Integer = 1 To 4
                        Dim ss As String = "Cam" & i
                        If ss = idx(1) Then
                            strn = strn + "<option selected>" + ss + "</option>"
                        Else
                            strn = strn + "<option>" + ss + "</option>"
                        End If
                    Next
                    strn = strn + "</select></td>"
                    strn = strn + "<td>Day<br /><select id='se2'>"
                    For i As Integer = 1 To 31
                        Dim ss As String = i
                        If Len(ss) = 1 Then
                            ss = "0" & i
                        End If
                        If ss = idx(2) Then
                            strn = strn + "<option selected>" + ss + "</option>"
                        Else
                            strn = strn + "<option>" + ss + "</option>"
                        End If
                    Next
                    strn = strn + "</select></td>"
                    strn = strn + "<td>Month<br /><select id='se3'>"
                    For i As Integer = 1 To 12
                        Dim ss As String = i
                        If Len(ss) = 1 Then
                            ss = "0" & i
                        End If
                        If ss = idx(3) Then
                            strn = strn + "<option selected>" + ss + "</option>"
                        Else
                            strn = strn + "<option>" + ss + "</option>"
                        End If
                    Next
                    strn = strn + "</select></td>"
                    strn = strn + "<td valign='bottom'><input type='button' name='b1' id='b1' value='Get files' onclick='play();' /></td>"
                    strn = strn + "</tr>"
                    strn = strn + "<tr><td colspan='4'>Recording not found</td></tr>"
                    'send not found
                    strn = strn + "</table></body></html>"
                    swn.WriteLine(strn)
                    swn.Close()
                End If
            End If
        End If
        ' Keeps the non-zoom branches from falling through into the labelled zoom blocks.
        Exit Sub
' The four zoom blocks are the same except for the camera name. Each shows one image with id
' camera1, refreshed every 500 ms, and clicking it returns to the allcam grid.
l1:
        Dim clcam As String = "cam1"
        Dim sw1 As New StreamWriter(Application.StartupPath + "\index.html", False)
        Dim str1 As String = "<html><head>"
        str1 = str1 + "<script>"
        str1 = str1 + "function redirectpg(pgnm) { str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str='http://'+str+'/'+pgnm;window.location = str; }"
        str1 = str1 + "var mytm;function settm() {var myVar = setInterval(function () { myTimer() }, 500);}"
        str1 = str1 + "function myTimer() { document.getElementById('camera1').setAttribute('src', 'http://" + externalip + ":" & sameport & "/" + clcam + "');"
        str1 = str1 + "}</script>"
        str1 = str1 + "<style>.caption{position:absolute;z-index:0;background-color:White;font-family:calibri;font-weight:bold;padding:2px 2px 2px 2px;opacity:0.8;filter:alpha(opacity=80);font-size:10px;}</style>"
        str1 = str1 + "</head>"
        str1 = str1 + "<body style='margin:0px 0px 0px 0px;' onload='settm()'>"
        str1 = str1 + "<table border=1 style='border:1px solid black'>"
        ' The caption shows the name uppercased ("CAM1"). The onclick wraps redirectpg in Chr(34)
        ' double quotes because the argument already uses single quotes.
        str1 = str1 + "<tr><td><div class='caption'>" + clcam.ToUpper + "</div><img onclick=" + Chr(34) + " redirectpg('allcam') " + Chr(34) + " title='Click to view all camera' style='cursor:pointer;' src='' id='camera1' /></td></tr>"
        str1 = str1 + "</table></body></html>"
        sw1.WriteLine(str1)
        sw1.Close()
        Exit Sub
' Same page as l1, for cam2.
L2:
        Dim clcam1 As String = "cam2"
        Dim sw11 As New StreamWriter(Application.StartupPath + "\index.html", False)
        Dim str11 As String = "<html><head>"
        str11 = str11 + "<script>"
        str11 = str11 + "function redirectpg(pgnm) { str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str='http://'+str+'/'+pgnm;window.location = str; }"
        str11 = str11 + "var mytm;function settm() {var myVar = setInterval(function () { myTimer() }, 500);}"
        str11 = str11 + "function myTimer() { document.getElementById('camera1').setAttribute('src', 'http://" + externalip + ":" & sameport & "/" + clcam1 + "');"
        str11 = str11 + "}</script>"
        str11 = str11 + "<style>.caption{position:absolute;z-index:0;background-color:White;font-family:calibri;font-weight:bold;padding:2px 2px 2px 2px;opacity:0.8;filter:alpha(opacity=80);font-size:10px;}</style>"
        str11 = str11 + "</head>"
        str11 = str11 + "<body style='margin:0px 0px 0px 0px;' onload='settm()'>"
        str11 = str11 + "<table border=1 style='border:1px solid black'>"
        str11 = str11 + "<tr><td><div class='caption'>" + clcam1.ToUpper + "</div><img onclick=" + Chr(34) + " redirectpg('allcam') " + Chr(34) + " title='Click to view all camera' style='cursor:pointer;' src='' id='camera1' /></td></tr>"
        str11 = str11 + "</table></body></html>"
        sw11.WriteLine(str11)
        sw11.Close()
        Exit Sub
' Same page as l1, for cam3.
L3:
        Dim clcam2 As String = "cam3"
        Dim sw12 As New StreamWriter(Application.StartupPath + "\index.html", False)
        Dim str12 As String = "<html><head>"
        str12 = str12 + "<script>"
        str12 = str12 + "function redirectpg(pgnm) { str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str='http://'+str+'/'+pgnm;window.location = str; }"
        str12 = str12 + "var mytm;function settm() {var myVar = setInterval(function () { myTimer() }, 500);}"
        str12 = str12 + "function myTimer() { document.getElementById('camera1').setAttribute('src', 'http://" + externalip + ":" & sameport & "/" + clcam2 + "');"
        str12 = str12 + "}</script>"
        str12 = str12 + "<style>.caption{position:absolute;z-index:0;background-color:White;font-family:calibri;font-weight:bold;padding:2px 2px 2px 2px;opacity:0.8;filter:alpha(opacity=80);font-size:10px;}</style>"
        str12 = str12 + "</head>"
        str12 = str12 + "<body style='margin:0px 0px 0px 0px;' onload='settm()'>"
        str12 = str12 + "<table border=1 style='border:1px solid black'>"
        str12 = str12 + "<tr><td><div class='caption'>" + clcam2.ToUpper + "</div><img onclick=" + Chr(34) + " redirectpg('allcam') " + Chr(34) + " title='Click to view all camera' style='cursor:pointer;' src='' id='camera1' /></td></tr>"
        str12 = str12 + "</table></body></html>"
        sw12.WriteLine(str12)
        sw12.Close()
        Exit Sub
' Same page as l1, for cam4.
l4:
        Dim clcam3 As String = "cam4"
        Dim sw13 As New StreamWriter(Application.StartupPath + "\index.html", False)
        Dim str13 As String = "<html><head>"
        str13 = str13 + "<script>"
        str13 = str13 + "function redirectpg(pgnm) { str = window.document.URL;str = str.replace('http://', '');str = str.substr(0, str.indexOf('/'));str='http://'+str+'/'+pgnm;window.location = str; }"
        str13 = str13 + "var mytm;function settm() {var myVar = setInterval(function () { myTimer() }, 500);}"
        str13 = str13 + "function myTimer() { document.getElementById('camera1').setAttribute('src', 'http://" + externalip + ":" & sameport & "/" + clcam3 + "');"
        str13 = str13 + "}</script>"
        str13 = str13 + "<style>.caption{position:absolute;z-index:0;background-color:White;font-family:calibri;font-weight:bold;padding:2px 2px 2px 2px;opacity:0.8;filter:alpha(opacity=80);font-size:10px;}</style>"
        str13 = str13 + "</head>"
        str13 = str13 + "<body style='margin:0px 0px 0px 0px;' onload='settm()'>"
        str13 = str13 + "<table border=1 style='border:1px solid black'>"
        str13 = str13 + "<tr><td><div class='caption'>" + clcam3.ToUpper + "</div><img onclick=" + Chr(34) + " redirectpg('allcam') " + Chr(34) + " title='Click to view all camera' style='cursor:pointer;' src='' id='camera1' /></td></tr>"
        str13 = str13 + "</table></body></html>"
        sw13.WriteLine(str13)
        sw13.Close()
        Exit Sub
    End Sub


    Private Sub notImplemented(ByVal clientSocket As Socket)
        ' The status text goes into the status line and the HTML body is UTF-8 encoded. As with
        ' every response, the socket is then closed.
        sendResponse(clientSocket, "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""></head><body><h2>Mini Web Server</h2><div>501 - Method Not Implemented</div></body></html>", "501 Not Implemented", "text/html")
    End Sub

    Private Sub notFound(ByVal clientSocket As Socket)
        sendResponse(clientSocket, "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""></head><body><h2>Mini Web Server</h2><div>404 - Not Found</div></body></html>", "404 Not Found", "text/html")
    End Sub

    Private Sub sendOkResponse(ByVal clientSocket As Socket, ByVal bContent As Byte(), ByVal contentType As String)
        sendResponse(clientSocket, bContent, "200 OK", contentType)
    End Sub

    ''' <summary>
    ''' Encodes the body as UTF-8 first, so the Content-Length computed by the byte overload counts
    ''' bytes, not characters.
    ''' </summary>
    Private Sub sendResponse(ByVal clientSocket As Socket, ByVal strContent As String, ByVal responseCode As String, ByVal contentType As String)
        Dim bContent As Byte() = charEncoder.GetBytes(strContent)
        sendResponse(clientSocket, bContent, responseCode, contentType)
    End Sub

    ''' <summary>
    ''' Writes the status line and headers, the body, then closes the socket, so each connection
    ''' carries exactly one exchange. Send or close failures are swallowed.
    ''' </summary>
    Private Sub sendResponse(ByVal clientSocket As Socket, ByVal bContent As Byte(), ByVal responseCode As String, ByVal contentType As String)
        Try
            ' Each header line ends in CR LF, and the extra CR LF after Content-Type is the blank
            ' line that ends the header block.
            Dim bHeader As Byte() = charEncoder.GetBytes(
                           "HTTP/1.1 " + responseCode + vbCr & vbLf &
                           "Server: Mini Web Server" & vbCr & vbLf &
                           "Content-Length: " + bContent.Length.ToString() + vbCr & vbLf &
                           "Connection: close" & vbCr & vbLf &
                           "Content-Type: " + contentType + vbCr & vbLf & vbCr & vbLf)

            clientSocket.Send(bHeader)
            clientSocket.Send(bContent)
            ' The normal place a client connection is closed. abc closes it only when handling
            ' threw earlier.
            clientSocket.Close()

        Catch
        End Try
    End Sub
End Class
