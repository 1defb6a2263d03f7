Imports AForge
Imports AForge.Video
Imports AForge.Video.FFMPEG

Imports System.IO

Public Class Form1
    Private cam1sfolder() As String
    Private cam1curdir As Int32 = 0

    Private cam2sfolder() As String
    Private cam2curdir As Int32 = 0

    Private cam3sfolder() As String
    Private cam3curdir As Int32 = 0

    Private cam4sfolder() As String
    Private cam4curdir As Int32 = 0

    Dim clobj(4) As mkavi
    Dim sourcefolder As String

    Dim td As String

    Dim c1 As Boolean
    Dim c2 As Boolean
    Dim c3 As Boolean
    Dim c4 As Boolean

    ''' <summary>
    ''' Calls closeavi on all four mkavi objects inside one Try, so an exception from one object
    ''' skips the ones after it and is discarded.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            clobj(0).closeavi()
            clobj(1).closeavi()
            clobj(2).closeavi()
            clobj(3).closeavi()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same closing pass as Form1_Disposed when the form begins to close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            clobj(0).closeavi()
            clobj(1).closeavi()
            clobj(2).closeavi()
            clobj(3).closeavi()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Startup order matters: read the settings, create all four mkavi objects, pick each camera's
    ''' first folder, and only then enable Timer9, so every tick finds clobj(0) to clobj(3) already
    ''' set up.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero-size form placed at negative coordinates keeps the window out of view while the
        ' timer does the work.
        Me.Width = 0 : Me.Height = 0 : Me.Left = -200 : Me.Top = -200

        Try
            ' Removes any close.txt left over from an earlier run; otherwise chkfl would end this
            ' run on the first tick.
            System.IO.File.Delete(Application.StartupPath & "\close.txt")
        Catch ex As Exception

        End Try

        ' If another process with the same name is running, this instance ends at once, so only
        ' one copy processes the folders.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then

            End
        End If

        ' The settings file is decrypted in place, read as plain text, then encrypted again once
        ' the reader is closed.
        decrypt(Application.StartupPath & "\settings.mul")
        Dim objrd2 As New StreamReader(Application.StartupPath & "\settings.mul", False)

        Dim lnk As String
        Try
            ' The first ten lines are skipped; the eleventh becomes td and the twelfth becomes
            ' sourcefolder.
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            lnk = objrd2.ReadLine
            td = lnk
            lnk = objrd2.ReadLine

            sourcefolder = lnk
        Catch ex As Exception
            ' If reading fails, the file is closed and the program ends before the settings are
            ' encrypted again.
            objrd2.Close()
            End
        End Try
        ' The reader must be closed before encrypt runs, because encrypt deletes and replaces this
        ' same file.
        objrd2.Close()
        encrypt(Application.StartupPath & "\settings.mul")

        ' With the trailing separator added here, sourcefolder & "CAM1" forms the camera path. The
        ' first block in each selectfoldercam method adds its own "\" as well.
        sourcefolder = sourcefolder & "\"

        ' Each mkavi object must exist before its selectfoldercam call, because that call sets
        ' folderfinish or calls init on it.
        clobj(0) = New mkavi
        selectfoldercam1()

        clobj(1) = New mkavi
        selectfoldercam2()

        clobj(2) = New mkavi
        selectfoldercam3()

        clobj(3) = New mkavi
        selectfoldercam4()
        Timer9.Enabled = True
    End Sub

    ''' <summary>
    ''' Called on every Timer9 tick. If close.txt exists, it deletes the file, closes all four mkavi
    ''' objects and ends the process, so creating that file stops the program from outside.
    ''' </summary>
    Public Sub chkfl()
        If IO.File.Exists(Application.StartupPath & "\close.txt") Then
            Try
                IO.File.Delete(Application.StartupPath & "\close.txt")
                clobj(0).closeavi()
                clobj(1).closeavi()
                clobj(2).closeavi()
                clobj(3).closeavi()
            Catch ex As Exception

            End Try

            End
        End If
    End Sub

    ''' <summary>
    ''' Chooses the CAM1 folder at index cam1curdir. It sets clobj(0).folderfinish to True if that
    ''' folder is older than the newest td folders. Otherwise it calls clobj(0).init with the folder
    ''' and whether the folder is named after today's date. It is called at load and each time
    ''' Timer9_Tick advances cam1curdir.
    ''' </summary>
    Private Sub selectfoldercam1()
        ' Only the CAM1 selector repeats the close.txt check from chkfl. The selectors for cameras
        ' 2 to 4 do not.
        If IO.File.Exists(Application.StartupPath & "\close.txt") Then
            Try
                IO.File.Delete(Application.StartupPath & "\close.txt")
                clobj(0).closeavi()
                clobj(1).closeavi()
                clobj(2).closeavi()
                clobj(3).closeavi()
            Catch ex As Exception

            End Try

            End
        End If
        Dim todaypath As String = CStr(Date.Today)
        ' Builds today's date as dd-MM-yyyy with zero padding. For 5 March 2024 the result is
        ' "05-03-2024", the form the camera subfolders are expected to use.
        If Len(Date.Today.Day.ToString) = 1 Then
            todaypath = "0" & Date.Today.Day
        Else
            todaypath = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            todaypath = todaypath & "-0" & Date.Today.Month
        Else
            todaypath = todaypath & "-" & Date.Today.Month
        End If
        todaypath = todaypath & "-" & Date.Today.Year
        todaypath = todaypath.Replace("/", "-")

        Dim lfall As New List(Of Integer)

        ' Builds lfall, the dashless dates of every CAM1 subfolder beyond the newest td dates.
        ' Those folders count as outdated.
        If Directory.Exists(sourcefolder & "\CAM1") Then

            Dim lf As New List(Of Integer)


            Dim thefiles() As String

            thefiles = Directory.GetDirectories(sourcefolder & "\CAM1")
            For Each thefile As String In thefiles

                ' Mid is 1-based and LastIndexOfAny is 0-based, so +2 starts just after the last
                ' separator. "...\CAM1\05-03-2024" yields "05032024", which is stored as the
                ' integer 5032024. A subfolder name that is not digits and dashes makes this
                ' conversion throw.
                lf.Add(Replace(Mid(thefile, thefile.LastIndexOfAny("\/") + 2), "-", ""))

            Next
            ' bydate sorts by real date, so after sorting the last entry is the newest folder.
            lf.Sort(AddressOf bydate)
            Dim counter As Integer = 0
            Dim f As Integer
            ' Walks from newest to oldest, counting folders. With td = 3 and five dated folders,
            ' the three newest are kept out and the two oldest go into lfall.
            For f = lf.Count - 1 To 0 Step -1
                If counter >= CDbl(td) Then
                    Dim thefiles1() As String
                    thefiles1 = Directory.GetDirectories(sourcefolder & "\CAM1")
                    For Each thefile1 As String In thefiles1
                        ' Lists the directories again and adds lf(f) once for each folder whose
                        ' number matches.
                        If lf(f) = CDbl(Replace(Mid(thefile1, thefile1.LastIndexOfAny("\/") + 2), "-", "")) Then
                            lfall.Add(lf(f))
                        End If
                    Next

                End If
                counter = counter + 1
            Next
        End If

        ' cam1sfolder is refreshed on every call, so folders created since the last call are
        ' included. Directory.GetDirectories does not guarantee any order, so index positions need
        ' not follow dates.
        If Directory.Exists(sourcefolder & "CAM1") Then
            cam1sfolder = Directory.GetDirectories(sourcefolder & "CAM1")

            ' An index that has moved past the last folder wraps back to the first.
            If cam1curdir > cam1sfolder.Length - 1 Then
                cam1curdir = 0
            End If

            todaypath = CStr(Date.Today)
            If Len(Date.Today.Day.ToString) = 1 Then
                todaypath = "0" & Date.Today.Day
            Else
                todaypath = Date.Today.Day
            End If
            If Len(Date.Today.Month.ToString) = 1 Then
                todaypath = todaypath & "-0" & Date.Today.Month
            Else
                todaypath = todaypath & "-" & Date.Today.Month
            End If
            todaypath = todaypath & "-" & Date.Today.Year
            todaypath = todaypath.Replace("/", "-")

            Dim sptf() As String
            ' The last path segment is the folder's date name, for example "05-03-2024".
            sptf = cam1sfolder(cam1curdir).Split("\"c, "/"c)

            Dim leaveold As Boolean = False

            ' The selected folder's dashless name is compared with each outdated number. Visual
            ' Basic converts the string for the comparison, so "05032024" matches 5032024.
            If lfall.Count > 0 Then
                For leaveoldf As Int32 = 0 To lfall.Count - 1
                    If lfall(leaveoldf) = Replace(sptf(sptf.Length - 1), "-", "") Then
                        leaveold = True
                        clobj(0).folderfinish = True
                        Exit For
                    End If
                Next
            End If


            ' An outdated folder is only marked finished and never passed to init, so Timer9_Tick
            ' moves past it on its next check.
            If leaveold = False Then
                clobj(0).folderfinish = False
                ' The second init argument is True only when the folder is named after today's
                ' date.
                If sptf(sptf.Length - 1) = todaypath Then
                    clobj(0).init(cam1sfolder(cam1curdir), True)
                Else
                    clobj(0).init(cam1sfolder(cam1curdir), False)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like selectfoldercam1 for CAM2 and clobj(1), without the close.txt check.
    ''' </summary>
    Private Sub selectfoldercam2()
        Dim todaypath As String = CStr(Date.Today)
        If Len(Date.Today.Day.ToString) = 1 Then
            todaypath = "0" & Date.Today.Day
        Else
            todaypath = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            todaypath = todaypath & "-0" & Date.Today.Month
        Else
            todaypath = todaypath & "-" & Date.Today.Month
        End If
        todaypath = todaypath & "-" & Date.Today.Year
        todaypath = todaypath.Replace("/", "-")

        Dim lfall As New List(Of Integer)

        If Directory.Exists(sourcefolder & "\CAM2") Then

            Dim lf As New List(Of Integer)


            Dim thefiles() As String

            thefiles = Directory.GetDirectories(sourcefolder & "\CAM2")
            For Each thefile As String In thefiles

                lf.Add(Replace(Mid(thefile, thefile.LastIndexOfAny("\/") + 2), "-", ""))

            Next
            lf.Sort(AddressOf bydate)
            Dim counter As Integer = 0
            Dim f As Integer
            For f = lf.Count - 1 To 0 Step -1
                If counter >= CDbl(td) Then
                    Dim thefiles1() As String
                    thefiles1 = Directory.GetDirectories(sourcefolder & "\CAM2")
                    For Each thefile1 As String In thefiles1
                        If lf(f) = CDbl(Replace(Mid(thefile1, thefile1.LastIndexOfAny("\/") + 2), "-", "")) Then
                            lfall.Add(lf(f))
                        End If
                    Next

                End If
                counter = counter + 1
            Next
        End If

        If Directory.Exists(sourcefolder & "CAM2") Then
            cam2sfolder = Directory.GetDirectories(sourcefolder & "CAM2")

            If cam2curdir > cam2sfolder.Length - 1 Then
                cam2curdir = 0
            End If

            todaypath = CStr(Date.Today)
            If Len(Date.Today.Day.ToString) = 1 Then
                todaypath = "0" & Date.Today.Day
            Else
                todaypath = Date.Today.Day
            End If
            If Len(Date.Today.Month.ToString) = 1 Then
                todaypath = todaypath & "-0" & Date.Today.Month
            Else
                todaypath = todaypath & "-" & Date.Today.Month
            End If
            todaypath = todaypath & "-" & Date.Today.Year
            todaypath = todaypath.Replace("/", "-")

            Dim sptf() As String
            sptf = cam2sfolder(cam2curdir).Split("\"c, "/"c)

            Dim leaveold As Boolean = False

            If lfall.Count > 0 Then
                For leaveoldf As Int32 = 0 To lfall.Count - 1
                    If lfall(leaveoldf) = Replace(sptf(sptf.Length - 1), "-", "") Then
                        leaveold = True
                        clobj(1).folderfinish = True
                        Exit For
                    End If
                Next
            End If


            If leaveold = False Then
                clobj(1).folderfinish = False
                If sptf(sptf.Length - 1) = todaypath Then
                    clobj(1).init(cam2sfolder(cam2curdir), True)
                Else
                    clobj(1).init(cam2sfolder(cam2curdir), False)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like selectfoldercam1 for CAM3 and clobj(2), without the close.txt check.
    ''' </summary>
    Private Sub selectfoldercam3()
        Dim todaypath As String = CStr(Date.Today)
        If Len(Date.Today.Day.ToString) = 1 Then
            todaypath = "0" & Date.Today.Day
        Else
            todaypath = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            todaypath = todaypath & "-0" & Date.Today.Month
        Else
            todaypath = todaypath & "-" & Date.Today.Month
        End If
        todaypath = todaypath & "-" & Date.Today.Year
        todaypath = todaypath.Replace("/", "-")

        Dim lfall As New List(Of Integer)

        If Directory.Exists(sourcefolder & "\CAM3") Then

            Dim lf As New List(Of Integer)


            Dim thefiles() As String

            thefiles = Directory.GetDirectories(sourcefolder & "\CAM3")
            For Each thefile As String In thefiles

                lf.Add(Replace(Mid(thefile, thefile.LastIndexOfAny("\/") + 2), "-", ""))

            Next
            lf.Sort(AddressOf bydate)
            Dim counter As Integer = 0
            Dim f As Integer
            For f = lf.Count - 1 To 0 Step -1
                If counter >= CDbl(td) Then
                    Dim thefiles1() As String
                    thefiles1 = Directory.GetDirectories(sourcefolder & "\CAM3")
                    For Each thefile1 As String In thefiles1
                        If lf(f) = CDbl(Replace(Mid(thefile1, thefile1.LastIndexOfAny("\/") + 2), "-", "")) Then
                            lfall.Add(lf(f))
                        End If
                    Next

                End If
                counter = counter + 1
            Next
        End If

        If Directory.Exists(sourcefolder & "CAM3") Then
            cam3sfolder = Directory.GetDirectories(sourcefolder & "CAM3")

            If cam3curdir > cam3sfolder.Length - 1 Then
                cam3curdir = 0
            End If

            todaypath = CStr(Date.Today)
            If Len(Date.Today.Day.ToString) = 1 Then
                todaypath = "0" & Date.Today.Day
            Else
                todaypath = Date.Today.Day
            End If
            If Len(Date.Today.Month.ToString) = 1 Then
                todaypath = todaypath & "-0" & Date.Today.Month
            Else
                todaypath = todaypath & "-" & Date.Today.Month
            End If
            todaypath = todaypath & "-" & Date.Today.Year
            todaypath = todaypath.Replace("/", "-")

            Dim sptf() As String
            sptf = cam3sfolder(cam3curdir).Split("\"c, "/"c)

            Dim leaveold As Boolean = False

            If lfall.Count > 0 Then
                For leaveoldf As Int32 = 0 To lfall.Count - 1
                    If lfall(leaveoldf) = Replace(sptf(sptf.Length - 1), "-", "") Then
                        leaveold = True
                        clobj(2).folderfinish = True
                        Exit For
                    End If
                Next
            End If


            If leaveold = False Then
                clobj(2).folderfinish = False
                If sptf(sptf.Length - 1) = todaypath Then
                    clobj(2).init(cam3sfolder(cam3curdir), True)
                Else
                    clobj(2).init(cam3sfolder(cam3curdir), False)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like selectfoldercam1 for CAM4 and clobj(3), without the close.txt check.
    ''' </summary>
    Private Sub selectfoldercam4()
        Dim todaypath As String = CStr(Date.Today)
        If Len(Date.Today.Day.ToString) = 1 Then
            todaypath = "0" & Date.Today.Day
        Else
            todaypath = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            todaypath = todaypath & "-0" & Date.Today.Month
        Else
            todaypath = todaypath & "-" & Date.Today.Month
        End If
        todaypath = todaypath & "-" & Date.Today.Year
        todaypath = todaypath.Replace("/", "-")

        Dim lfall As New List(Of Integer)

        If Directory.Exists(sourcefolder & "\CAM4") Then

            Dim lf As New List(Of Integer)


            Dim thefiles() As String

            thefiles = Directory.GetDirectories(sourcefolder & "\CAM4")
            For Each thefile As String In thefiles

                lf.Add(Replace(Mid(thefile, thefile.LastIndexOfAny("\/") + 2), "-", ""))

            Next
            lf.Sort(AddressOf bydate)
            Dim counter As Integer = 0
            Dim f As Integer
            For f = lf.Count - 1 To 0 Step -1
                If counter >= CDbl(td) Then
                    Dim thefiles1() As String
                    thefiles1 = Directory.GetDirectories(sourcefolder & "\CAM4")
                    For Each thefile1 As String In thefiles1
                        If lf(f) = CDbl(Replace(Mid(thefile1, thefile1.LastIndexOfAny("\/") + 2), "-", "")) Then
                            lfall.Add(lf(f))
                        End If
                    Next

                End If
                counter = counter + 1
            Next
        End If

        If Directory.Exists(sourcefolder & "CAM4") Then
            cam4sfolder = Directory.GetDirectories(sourcefolder & "CAM4")

            If cam4curdir > cam4sfolder.Length - 1 Then
                cam4curdir = 0
            End If

            todaypath = CStr(Date.Today)
            If Len(Date.Today.Day.ToString) = 1 Then
                todaypath = "0" & Date.Today.Day
            Else
                todaypath = Date.Today.Day
            End If
            If Len(Date.Today.Month.ToString) = 1 Then
                todaypath = todaypath & "-0" & Date.Today.Month
            Else
                todaypath = todaypath & "-" & Date.Today.Month
            End If
            todaypath = todaypath & "-" & Date.Today.Year
            todaypath = todaypath.Replace("/", "-")

            Dim sptf() As String
            sptf = cam4sfolder(cam4curdir).Split("\"c, "/"c)

            Dim leaveold As Boolean = False

            If lfall.Count > 0 Then
                For leaveoldf As Int32 = 0 To lfall.Count - 1
                    If lfall(leaveoldf) = Replace(sptf(sptf.Length - 1), "-", "") Then
                        leaveold = True
                        clobj(3).folderfinish = True
                        Exit For
                    End If
                Next
            End If


            If leaveold = False Then
                clobj(3).folderfinish = False
                If sptf(sptf.Length - 1) = todaypath Then
                    clobj(3).init(cam4sfolder(cam4curdir), True)
                Else
                    clobj(3).init(cam4sfolder(cam4curdir), False)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the outdated-folder list for the camera folder camno ("cam1" to "cam4"). It
    ''' returns True when that camera's current folder is in the list. Timer9_Tick calls it for all
    ''' four cameras before letting that camera's mkavi record.
    ''' </summary>
    Private Function cam1leaveoutdatedfolder(ByVal camno As String) As Boolean
        Dim todaypath As String = CStr(Date.Today)
        If Len(Date.Today.Day.ToString) = 1 Then
            todaypath = "0" & Date.Today.Day
        Else
            todaypath = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            todaypath = todaypath & "-0" & Date.Today.Month
        Else
            todaypath = todaypath & "-" & Date.Today.Month
        End If
        todaypath = todaypath & "-" & Date.Today.Year
        todaypath = todaypath.Replace("/", "-")

        Dim lfall As New List(Of Integer)

        If Directory.Exists(sourcefolder & "\" & camno) Then

            Dim lf As New List(Of Integer)


            Dim thefiles() As String

            thefiles = Directory.GetDirectories(sourcefolder & "\" & camno)
            For Each thefile As String In thefiles

                lf.Add(Replace(Mid(thefile, thefile.LastIndexOfAny("\/") + 2), "-", ""))

            Next
            lf.Sort(AddressOf bydate)
            Dim counter As Integer = 0
            Dim f As Integer
            For f = lf.Count - 1 To 0 Step -1
                If counter >= CDbl(td) Then
                    Dim thefiles1() As String
                    thefiles1 = Directory.GetDirectories(sourcefolder & "\" & camno)
                    For Each thefile1 As String In thefiles1
                        If lf(f) = CDbl(Replace(Mid(thefile1, thefile1.LastIndexOfAny("\/") + 2), "-", "")) Then
                            lfall.Add(lf(f))
                        End If
                    Next

                End If
                counter = counter + 1
            Next
        End If

        Dim tocheckfolder As String
        ' A folder array that has not been filled, or an index past its end, throws here; the
        ' exception is caught and the function returns False, so the camera is not treated as
        ' outdated.
        If camno = "cam1" Then
            Try
                tocheckfolder = cam1sfolder(cam1curdir)
            Catch ex As Exception
                Return False
            End Try
        ElseIf camno = "cam2" Then
            Try
                tocheckfolder = cam2sfolder(cam2curdir)
            Catch ex As Exception
                Return False
            End Try
        ElseIf camno = "cam3" Then
            Try
                tocheckfolder = cam3sfolder(cam3curdir)
            Catch ex As Exception
                Return False
            End Try
        ElseIf camno = "cam4" Then
            Try
                tocheckfolder = cam4sfolder(cam4curdir)
            Catch ex As Exception
                Return False
            End Try
        End If

        Dim sptf() As String
        ' Only the last segment of the path is compared, as in the selectfoldercam methods.
        sptf = tocheckfolder.Split("\"c, "/"c)

        Dim leaveold As Boolean = False

        If lfall.Count > 0 Then
            For leaveoldf As Int32 = 0 To lfall.Count - 1
                If lfall(leaveoldf) = Replace(sptf(sptf.Length - 1), "-", "") Then

                    Return True
                End If
            Next
        End If


        Return False


    End Function

    ''' <summary>
    ''' Orders two date folder numbers ddMMyyyy (as the folder names without dashes) by date.
    ''' </summary>
    Private Shared Function bydate(ByVal a As Integer, ByVal b As Integer) As Integer
        ' Rearranges ddMMyyyy into yyyyMMdd before comparing. 25122023 becomes 2023*10000 + 12*100
        ' + 25 = 20231225, and 5032024 (from "05-03-2024") becomes 20240305, so the December 2023
        ' folder sorts first.
        Return ((a Mod 10000) * 10000 + (a \ 10000 Mod 100) * 100 + a \ 1000000).CompareTo((b Mod 10000) * 10000 + (b \ 10000 Mod 100) * 100 + b \ 1000000)
    End Function

    ''' <summary>
    ''' Steps one camera at a time, chosen by c1 to c4. If the current folder is outdated, it closes
    ''' that camera's mkavi and moves to that camera's next folder while staying on the same camera.
    ''' Otherwise it calls dorecord once. When the folder is finished or foldertoconveravi is empty,
    ''' it advances the folder and hands over to the next camera.
    ''' </summary>
    Private Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick
        ' The close.txt check runs first, so a stop request ends the process before any more
        ' recording work in this tick.
        chkfl()

        ' All four flags start False, so the first tick only reaches the reset below that sets c1.
        ' Recording begins on the second tick.
        If c1 = True Then
            If cam1leaveoutdatedfolder("cam1") = True Then
                Try
                    clobj(0).closeavi()
                Catch ex As Exception

                End Try
                ' Only c1 stays set, so the following tick checks camera 1's next folder again.
                c1 = True
                c2 = False
                c3 = False
                c4 = False
                cam1curdir = cam1curdir + 1
                selectfoldercam1()
            Else
                clobj(0).dorecord()
                ' Setting c2 here makes the c2 block below run in the same tick, so one tick can
                ' step several cameras in turn.
                If clobj(0).folderfinish = True Or clobj(0).foldertoconveravi = "" Then
                    c1 = False
                    c2 = True
                    cam1curdir = cam1curdir + 1
                    selectfoldercam1()
                End If
            End If
        End If

        If c2 = True Then
            If cam1leaveoutdatedfolder("cam2") = True Then
                Try
                    clobj(1).closeavi()
                Catch ex As Exception

                End Try
                c1 = False
                c2 = True
                c3 = False
                c4 = False
                cam2curdir = cam2curdir + 1
                selectfoldercam2()
            Else
                ' The same step as camera 1, handing over to camera 3 when this folder is done.
                clobj(1).dorecord()
                If clobj(1).folderfinish = True Or clobj(1).foldertoconveravi = "" Then
                    c2 = False
                    c3 = True
                    cam2curdir = cam2curdir + 1
                    selectfoldercam2()
                End If
            End If
        End If

        If c3 = True Then

            If cam1leaveoutdatedfolder("cam3") = True Then
                Try
                    clobj(2).closeavi()
                Catch ex As Exception

                End Try
                c1 = False
                c2 = False
                c3 = True
                c4 = False
                cam3curdir = cam3curdir + 1
                selectfoldercam3()
            Else

                ' The same step as camera 1, handing over to camera 4 when this folder is done.
                clobj(2).dorecord()
                If clobj(2).folderfinish = True Or clobj(2).foldertoconveravi = "" Then
                    c3 = False
                    c4 = True
                    cam3curdir = cam3curdir + 1
                    selectfoldercam3()
                End If
            End If
        End If
        If c4 = True Then

            If cam1leaveoutdatedfolder("cam4") = True Then
                Try
                    clobj(3).closeavi()
                Catch ex As Exception

                End Try
                c1 = False
                c2 = False
                c3 = False
                c4 = True
                cam4curdir = cam4curdir + 1
                selectfoldercam4()
            Else
                clobj(3).dorecord()
                If clobj(3).folderfinish = True Or clobj(3).foldertoconveravi = "" Then
                    ' Camera 4 sets no next flag; the check below starts the rotation again at
                    ' camera 1.
                    c4 = False
                    cam4curdir = cam4curdir + 1
                    selectfoldercam4()
                End If
            End If
        End If
        ' Reached after camera 4 hands over or on the very first tick. Without this, no camera
        ' would be selected again.
        If c1 = False And c2 = False And c3 = False And c4 = False Then
            c1 = True
        End If

        ' When all four objects report a finished folder or an empty foldertoconveravi, every
        ' folder index returns to 0. The next outdated check then looks at each camera's first
        ' listed folder.
        If (clobj(0).folderfinish = True Or clobj(0).foldertoconveravi = "") And (clobj(1).folderfinish = True Or clobj(1).foldertoconveravi = "") And (clobj(2).folderfinish = True Or clobj(2).foldertoconveravi = "") And (clobj(3).folderfinish = True Or clobj(3).foldertoconveravi = "") Then
            cam1curdir = 0
            cam2curdir = 0
            cam3curdir = 0
            cam4curdir = 0
        End If

    End Sub

    ''' <summary>
    ''' Steps all four cameras in a loop that has no exit, advancing a camera's folder whenever
    ''' folderfinish is set. It never returns, so any thread that runs it is occupied for good.
    ''' </summary>
    Private Sub ch()
Threadch:
        clobj(0).dorecord()
        If clobj(0).folderfinish = True Then
            cam1curdir = cam1curdir + 1
            selectfoldercam1()
        End If
        clobj(1).dorecord()
        If clobj(1).folderfinish = True Then
            cam2curdir = cam2curdir + 1
            selectfoldercam2()
        End If
        clobj(2).dorecord()
        If clobj(2).folderfinish = True Then
            cam3curdir = cam3curdir + 1
            selectfoldercam3()
        End If
        clobj(3).dorecord()
        If clobj(3).folderfinish = True Then
            cam4curdir = cam4curdir + 1
            selectfoldercam4()
        End If
        GoTo Threadch

    End Sub

    ''' <summary>
    ''' Shifts every character of every line up by 25 with Asc and Chr, for example "A" (65) becomes
    ''' "Z" (90). Each line is written to fnm &amp; 1 (fnm with "1" appended), then that temporary
    ''' file replaces fnm.
    ''' </summary>
    Private Sub encrypt(ByVal fnm As String)

        Dim objwr As New StreamWriter(fnm & 1, False)
        Dim objrd As New StreamReader(fnm, False)
        Dim temp As String
        Dim ln As String

        ' Any error jumps to ee, which still closes both streams and replaces fnm with whatever
        ' lines were written so far.
        On Error GoTo ee
        Do While objrd.Peek <> -1
            ln = objrd.ReadLine()
            Dim s As String
            Dim n As Int32
            For n = 1 To Len(ln)
                s = Mid(ln, n, 1)
                s = Asc(s) + 25
                s = Chr(s)
                temp = temp & s
            Next
            ' ReadLine strips the line break and WriteLine adds one, so line endings are never
            ' shifted. Clearing temp keeps each line separate.
            objwr.WriteLine(temp)
            temp = ""

        Loop
ee:
        objwr.Close()
        objrd.Close()
        ' The original is deleted, the temporary file is copied over it, and the temporary file is
        ' then deleted. Both streams must already be closed for this to work.
        Kill(fnm)
        FileCopy(fnm & 1, fnm)
        Kill(fnm & 1)

    End Sub
    ''' <summary>
    ''' Does the reverse of encrypt, shifting each character down by 25, so "Z" (90) returns to "A"
    ''' (65). It uses the same temporary file and the same replace steps.
    ''' </summary>
    Private Sub decrypt(ByVal fnm As String)
        Dim objwr As New StreamWriter(fnm & 1, False)
        Dim objrd As New StreamReader(fnm, False)
        Dim temp As String
        Dim ln As String

        On Error GoTo ee
        Do While objrd.Peek <> -1
            ln = objrd.ReadLine()
            Dim s As String
            Dim n As Int32
            For n = 1 To Len(ln)

                s = Mid(ln, n, 1)
                s = Asc(s) - 25
                s = Chr(s)
                temp = temp & s
            Next

            objwr.WriteLine(temp)
            temp = ""

        Loop
ee:
        objwr.Close()
        objrd.Close()
        ' As in encrypt, the shifted copy replaces the settings file, so Form1_Load can read it as
        ' plain lines.
        Kill(fnm)
        FileCopy(fnm & 1, fnm)
        Kill(fnm & 1)
    End Sub
End Class
