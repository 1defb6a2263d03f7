Imports System.IO
Imports AForge.Video.FFMPEG
Imports AForge.Video
''' <summary>
''' Converts one numbered folder at a time in steps: a dorecord call either picks a folder and opens
''' its writer, or writes one image through countinueavi, so it must be called repeatedly until
''' folderfinish is True.
''' </summary>
Public Class mkavi
    Public foldertoconveravi As String
    Public activefolder As Boolean
    Public folderfinish As Boolean
    Public avibmp As Bitmap
    Private currentfolder As String
    Dim reader As New VideoFileReader()
    Dim aa As JPEGStream
    Dim writer1 As New VideoFileWriter
    Dim tmptotalimg As Integer ' Used to record the total image in folder, for initial counting frame rate
    Dim totalframe As Integer
    Dim currentframe As Integer
    Dim imglist As New List(Of Integer)    ' To record all images in order
    Dim unwritten As New List(Of String)   ' Images of the current folder whose frame could not be written
    ''' <summary>
    ''' Copies every frame of d:\1.avi into d:\2.avi at 640 x 480 and the same frame rate, stopping
    ''' once the reader closes at the end of the stream.
    ''' </summary>
    Public Function openaviforread()
        reader.Open("d:\1.avi")
        writer1.Open("d:\2.avi", 640, 480, reader.FrameRate)
        Do While 1
            If reader.IsOpen = False Then
                writer1.Close()
                Exit Do
            End If
            Dim tmppcb As Bitmap = reader.ReadVideoFrame()
            If tmppcb Is Nothing Then
                reader.Close()
            Else
                writer1.WriteVideoFrame(tmppcb)
            End If
        Loop

    End Function
    ''' <summary>
    ''' Leaves avibmp as Nothing and closes the reader at the end of the stream.
    ''' </summary>
    Public Function getframe()
        avibmp = reader.ReadVideoFrame()
        If avibmp Is Nothing Then
            reader.Close()
        End If
    End Function
    Public Function closeaviforread()
        reader.Close()
    End Function
    ''' <summary>
    ''' Call before dorecord; clearing currentfolder makes the next dorecord call rescan the
    ''' folders.
    ''' </summary>
    Public Function init(ByVal ftca As String, ByVal af As Boolean)
        folderfinish = False
        foldertoconveravi = ftca
        activefolder = af
        currentfolder = ""
    End Function
    Public Function dorecord()
        If foldertoconveravi = "" Then Exit Function
        ' The following part is to check if any failure in writing the avi file and the current folder is still in processing
        If currentfolder = "" Then
            '  If previous folder had process complete then start to check other folder
            Form1.chkfl()
            Dim folders() As String
            Try
                ' An unreadable root ends the call without setting folderfinish.
                folders = Directory.GetDirectories(foldertoconveravi)
            Catch ex As Exception
                Exit Function
            End Try

            Dim allfolder As New List(Of Integer)
            For i As Integer = 0 To folders.Length - 1
                ' Every subfolder name must be a whole number or CInt throws here. Mid is 1-based,
                ' so LastIndexOfAny + 2 starts just after the last backslash or slash.
                allfolder.Add(CInt(Mid(folders(i), folders(i).LastIndexOfAny("\/") + 2)))
            Next
            allfolder.Sort()
            Dim lastfolder As Integer
            If activefolder = True Then
                ' will skip the current running folder if the convertion includes active folder
                lastfolder = allfolder.Count - 2
            Else
                lastfolder = allfolder.Count - 1
            End If
            For k As Integer = 0 To lastfolder
                currentfolder = foldertoconveravi & "\" & allfolder(k)
                If ithasimage(currentfolder) Then
                    ' has image in the folder, then try to convert it
                    ' The following find out all image and sort according to number
                    Dim allimage() As String = Directory.GetFiles(currentfolder, "*.jpg")
                    imglist.Clear()
                    For p As Integer = 0 To allimage.Length - 1
                        Dim tmpname As String = Mid(allimage(p), allimage(p).LastIndexOfAny("\/") + 2)
                        ' Image names must start with a number followed by a dash; the number sets
                        ' the frame order.
                        tmpname = Mid(tmpname, 1, tmpname.IndexOf("-"))
                        imglist.Add(CInt(tmpname))
                    Next
                    imglist.Sort()
                    ' find out the frame rate for this convertion
                    Dim rframerate As Integer = calculateframerate(currentfolder)
                    ' getting the start time of the first image of this folder
                    Dim tmpimg() As String = Directory.GetFiles(currentfolder, imglist(0) & "-*.jpg")
                    Dim rpath As String = tmpimg(0)
                    rpath = Mid(tmpimg(0), tmpimg(0).LastIndexOfAny("\/") + 2)
                    rpath = Mid(rpath, rpath.IndexOf("-") + 2)
                    rpath = Replace(rpath, ".jpg", "")
                    Dim postrpath As String = rpath
                    ' getting the ending time of the last image of this folder
                    tmpimg = Directory.GetFiles(currentfolder, imglist(imglist.Count - 1) & "-*.jpg")
                    rpath = tmpimg(0)
                    rpath = Mid(tmpimg(0), tmpimg(0).LastIndexOfAny("\/") + 2)
                    rpath = Mid(rpath, rpath.IndexOf("-") + 2)
                    rpath = Replace(rpath, ".jpg", "")
                    ' The video is named after the first and last image times, e.g. "10-05-32-AM
                    ' to 10-59-58-AM.avi".
                    rpath = postrpath & " to " & rpath
                    ' getting the frame width and height
                    totalframe = imglist.Count
                    currentframe = 0
                    Dim framewidth As Integer
                    Dim frameheight As Integer
                    ' The size is that of the first image that can be read.
                    For Each number As Integer In imglist
                        Try
                            tmpimg = Directory.GetFiles(currentfolder, number & "-*.jpg")
                            Dim timg As Bitmap = Bitmap.FromFile(tmpimg(0).Replace("\", "/"))
                            framewidth = timg.Width
                            frameheight = timg.Height
                            timg.Dispose()
                            Exit For
                        Catch ex As Exception
                            ' Falls back to 640 x 480 when no image can be read.
                            framewidth = 640 ' Sets at default size to avoid the error when getting the image size
                            frameheight = 480
                        End Try
                    Next
                    ' Check if parts file exist
Checkpartagain:
                    Dim tmppart() As String = Directory.GetFiles(foldertoconveravi & "\" & allfolder(k) & "\", "*.avi")
                    If tmppart.Length > 0 Then

                        For x As Integer = 0 To tmppart.Length - 1
                            Try
                                reader.Open(tmppart(x))
                                If reader.FrameCount <= 0 Then
                                    ' Could be broken or still not finish
                                    If InStr(tmppart(x), "repaired") > 0 Then
                                        reader.Close()
                                        File.Delete(tmppart(x))
                                        GoTo Checkpartagain
                                    End If
                                    Dim partname As String = Mid(tmppart(x), tmppart(x).LastIndexOfAny("\/") + 2)
                                    Dim frcount As Integer = reader.FrameCount
                                    writer1.Open(foldertoconveravi & "\" & allfolder(k) & "\" & Replace(partname, ".avi", "repaired.avi"), reader.Width, reader.Height, reader.FrameRate)

                                    Do While 1
                                        If reader.IsOpen = False Then
                                            writer1.Close()
                                            File.Delete(tmppart(x))

                                            GoTo Checkpartagain
                                        End If
                                        Dim tmppcb As Bitmap = reader.ReadVideoFrame()
                                        If tmppcb Is Nothing Then
                                            reader.Close()
                                        Else
                                            writer1.WriteVideoFrame(tmppcb)
                                        End If
                                    Loop
                                End If
                                reader.Close()
                            Catch ex As Exception

                            End Try


                        Next
                    End If

                    ' Only the first folder with enough images is opened per call; its frames are
                    ' written on later calls.
                    openavi(foldertoconveravi & "\" & allfolder(k) & "\" & rpath & ".avi", rframerate, framewidth, frameheight)

                    Exit Function
                End If
            Next
            ' Set only when no folder past the skip has more than 25 images.
            folderfinish = True

        Else
            countinueavi()
        End If
    End Function
    Public Function countinueavi()
        ' to check whether all image in current folder is process
        If totalframe - 1 < currentframe Then
            ' all image in the folder is process, then try to delete them, except those whose frame was not written
            Dim allimage() As String = Directory.GetFiles(currentfolder, "*.jpg")
            For x As Integer = 0 To allimage.Length - 1
                Try
                    If Not unwritten.Contains(allimage(x)) Then File.Delete(allimage(x))
                Catch ex As Exception

                End Try

            Next
            unwritten.Clear()
            ' Cleared before closing so the next dorecord call scans the folders again.
            currentfolder = ""
            closeavi()
            ' reset flitter
            Form1.chkfl()
            Exit Function
        End If
        Dim tmpimg() As String
        Try
            tmpimg = Directory.GetFiles(currentfolder, imglist(currentframe) & "-*.jpg")
            ' A missing number is skipped.
            If tmpimg.Length <= 0 Then
                currentframe += 1
                Exit Function
            End If
            ' Continue add file in to avi
            Dim tmpname As String = Mid(tmpimg(0), tmpimg(0).LastIndexOfAny("\/") + 2)
            tmpname = Mid(tmpname, tmpname.IndexOf("-") + 2)
            tmpname = Replace(tmpname, ".jpg", "")
            tmpname = Replace(tmpname, "-", ":")
            tmpname = Replace(tmpname, ":PM", " PM")
            tmpname = Replace(tmpname, ":AM", " AM")

            ' The caption starts with the last two folder names of the root path, so that path
            ' needs at least two levels.
            Dim strarr() As String = currentfolder.Split("\"c, "/"c)
            Dim fname As String = strarr(strarr.Length - 2)
            tmpname = strarr(strarr.Length - 3) & " " & fname & " " & tmpname
            Dim timg As Bitmap = Bitmap.FromFile(Replace(tmpimg(0).Clone, "\", "/"))

            Dim g As Graphics = Graphics.FromImage(timg)
            ' A 360 x 30 half-transparent white band behind the caption keeps it readable.
            Dim bg As New Rectangle(0, 0, 360, 30)
            Dim tmpa As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
            g.FillRectangle(tmpa, bg)
            g.DrawString(tmpname, New Font("Verdana", 14, FontStyle.Bold), New SolidBrush(Color.Black), 2, 2)
            Try
                ' The source image is deleted only after its frame is written; a failed write
                ' leaves it on disk, also at the end of the folder, and moves on to the next image.
                ' An image whose frame is written but whose delete fails is deleted at the end.
                unwritten.Add(tmpimg(0))
                writer1.WriteVideoFrame(timg)
                unwritten.Remove(tmpimg(0))
                g.Dispose()
                tmpa.Dispose()
                timg.Dispose()
                File.Delete(tmpimg(0))

            Catch ex As Exception

            End Try

            currentframe += 1
        Catch ex As Exception
            ' GDI+ reports unreadable image files as "Out of memory."; that file is deleted, and
            ' the next call finds it gone and moves past its number. Any other error leaves
            ' currentframe unchanged, so the same image is retried.
            If ex.Message = "Out of memory." Then
                ' Delete the corrupted file
                Try
                    File.Delete(tmpimg(0))
                Catch
                End Try

            End If
        End Try



    End Function
    ''' <summary>
    ''' Folders with 25 or fewer images are not converted. Also stores the count in tmptotalimg.
    ''' </summary>
    Public Function ithasimage(ByVal folderpath As String) As Boolean
        Dim tbmp() As String
        tbmp = Directory.GetFiles(folderpath, "*.jpg")
        tmptotalimg = tbmp.Length
        If tbmp.Length > 25 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Expects imglist to be filled for this folder. The group key is the two characters after the
    ''' second-to-last dash, e.g. "32" in "7-10-05-32-AM.jpg". Images before the first key change
    ''' and the last unfinished group are not counted; the rate is the rounded average of the
    ''' complete groups, e.g. 60, 58 and 62 give 60.
    ''' </summary>
    Public Function calculateframerate(ByVal folderpath As String) As Integer
        If ithasimage(folderpath) Then
            Dim currentpmins As Integer = 0
            Dim lastfm As String = ""
            Dim sameminutescount As Integer = 0 ' use for count how many frame per minutes if all image is in same minutes
            Dim okaytocal As Boolean = False
            Dim totaltimegroup As Integer = 0
            Dim allframecuntkeeper() As Integer
            For x1 As Integer = 0 To imglist.Count - 1

                Dim timg() As String = Directory.GetFiles(folderpath, imglist(x1) & "-*.jpg")
                If timg.Length > 0 Then

                    If okaytocal = False Then
                        Dim currentpmins2 As String = timg(0).Substring(timg(0).LastIndexOfAny("\/"), timg(0).LastIndexOf("-") - timg(0).LastIndexOfAny("\/"))
                        currentpmins2 = Mid(currentpmins2, currentpmins2.LastIndexOf("-") + 2, 2)
                        If lastfm = "" Then
                            lastfm = currentpmins2
                        Else
                            If lastfm <> currentpmins2 Then
                                okaytocal = True
                                lastfm = currentpmins2
                                GoTo gogo2
                            End If
                        End If
                        GoTo donext
                    End If
gogo2:
                    Dim currentmins As String = timg(0).Substring(timg(0).LastIndexOfAny("\/"), timg(0).LastIndexOf("-") - timg(0).LastIndexOfAny("\/"))
                    currentmins = Mid(currentmins, currentmins.LastIndexOf("-") + 2, 2)
                    If lastfm <> currentmins Then
                        lastfm = currentmins
                        ReDim Preserve allframecuntkeeper(totaltimegroup)
                        allframecuntkeeper(totaltimegroup) = sameminutescount
                        sameminutescount = 1
                        Dim tmpfrcount As Integer = 0
                        For x As Integer = 0 To allframecuntkeeper.Length - 1
                            currentmins = allframecuntkeeper(x)
                            tmpfrcount += allframecuntkeeper(x)
                        Next
                        Try
                            tmpfrcount = Math.Round(tmpfrcount / totaltimegroup)

                        Catch ex As Exception

                        End Try
                        totaltimegroup += 1
                    Else
                        sameminutescount += 1
                    End If
                End If
donext:
            Next
            Dim framerate As Integer = 0
            ' No complete group was seen, so the whole image count is used as the rate.
            If totaltimegroup <= 0 Then
                framerate = imglist.Count
            Else
                For x As Integer = 0 To allframecuntkeeper.Length - 1
                    framerate += allframecuntkeeper(x)
                Next
                Try
                    framerate = Math.Round(framerate / totaltimegroup)

                Catch ex As Exception

                End Try

            End If

            ' Rates under 8 are raised to 12; 25 is returned when the folder has 25 or fewer
            ' images.
            If framerate < 8 Then framerate = 12
            Return framerate
        End If

        Return 25
    End Function

    Public Function openavi(ByVal rpath As String, ByVal framerate As Integer, ByVal framewidth As Integer, ByVal frameheight As Integer)
        writer1.Open(rpath, framewidth, frameheight, framerate)

    End Function
    ''' <summary>
    ''' Disposes the image it is given, so the caller must not use it afterwards.
    ''' </summary>
    Public Function addframe(newbmp As Image)
        Dim tmpbmp As Bitmap = CType(newbmp, Bitmap)
        writer1.WriteVideoFrame(tmpbmp)
        tmpbmp.Dispose()
    End Function
    Public Function closeavi()
        writer1.Close()
    End Function
End Class
