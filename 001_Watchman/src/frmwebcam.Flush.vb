' Prunes old recordings. Under the recording folder, the audio, CAM1, CAM2, CAM3 and CAM4
' subfolders each hold date-named folders, and only the newest few in each are kept. When dmv is
' False, the work is first handed to an external Flushdata.exe, and pruning runs here only if that
' launch throws. daynumber turns each folder name into a sortable yyyyMMdd number, which both the
' sort and the matching delete rely on. The number of days kept comes from t3c1, or is fixed at 3
' when dmv is True.
Imports System.IO

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    Private Sub flusholderdata()
        If dmv = False Then
            Try
                ' A successful launch returns at once without waiting for Flushdata.exe; only an
                ' exception, such as a missing file, lets the method go on to prune here.
                Process.Start(Application.StartupPath & IO.Path.DirectorySeparatorChar & "Flushdata.exe")
                Exit Sub
            Catch ex As Exception
            End Try
        End If

        ' Builds today's date as dd-MM-yyyy with zero padding. For 5 March 2024 it gives "05",
        ' then "05-03", then "05-03-2024"; the first assignment is overwritten at once.
        todayvidnm = Date.Today
        If Len(Date.Today.Day.ToString) = 1 Then
            todayvidnm = "0" & Date.Today.Day
        Else
            todayvidnm = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            todayvidnm = todayvidnm & "-0" & Date.Today.Month
        Else
            todayvidnm = todayvidnm & "-" & Date.Today.Month
        End If
        todayvidnm = todayvidnm & "-" & Date.Today.Year
        todayvidnm = todayvidnm.Replace("/", "-")
        ' An empty setting falls back to a Watchmanoutput folder beside the executable.
        If recordingpath = "" Then
            recordingpath = Application.StartupPath & "\Watchmanoutput"
        End If
        If Not Directory.Exists(recordingpath) Then
            Try
                Directory.CreateDirectory(recordingpath)
            Catch exp As Exception
                ' If the configured folder cannot be created, the default path replaces it, is
                ' shown in t3c2 and is saved through Savedata for later runs; a failure creating
                ' the default is not caught and propagates.
                recordingpath = Application.StartupPath & "\Watchmanoutput"
                t3c2.Text = recordingpath
                Call Savedata()
                Directory.CreateDirectory(recordingpath)
            End Try
        End If

        Dim z As Integer = 0
        Dim flusholdvalue As Integer
        ' Val converts the control value into how many of the newest date folders survive in each
        ' subfolder; 0 or less makes every date folder eligible for deletion.
        flusholdvalue = Val(t3c1.Value)
        If dmv = True Then
            flusholdvalue = 3
        End If

        ' Each subfolder is pruned only if it exists; a missing one is skipped without error.
        If Directory.Exists(recordingpath & "\audio") Then
            Dim lst As List(Of Integer) = New List(Of Integer)()
            For Each fileName In Directory.GetDirectories(recordingpath & "\audio")
                ' The folder name dd-MM-yyyy becomes the number yyyyMMdd, so the numbers sort by
                ' date: "05-03-2024" becomes 20240305. A name that is not all digits and dashes
                ' throws here.
                lst.Add(daynumber(fileName))
            Next

            ' The ascending sort puts the newest date last, so the walk below starts at the last
            ' index and counts the folders passed in z.
            lst.Sort()
            i = lst.Count - 1

            While i >= 0
                ' With five date folders and flusholdvalue 3, indexes 4, 3 and 2 pass with z at 0,
                ' 1 and 2 and are kept; indexes 1 and 0 reach z 3 and 4 and are deleted.
                If z >= flusholdvalue Then
                    ' The list holds only numbers, not paths, so the directory is listed again and
                    ' every folder whose name yields lst(i) is deleted with its contents.
                    For Each fileName In Directory.GetDirectories(recordingpath & "\audio")
                        If lst(i) = daynumber(fileName) Then
                            ' LastIndexOfAny is 0-based and Mid is 1-based, so adding 2 starts Mid
                            ' just after the last separator.
                            Directory.Delete(recordingpath & "\audio" & "\" & Mid(fileName, fileName.LastIndexOfAny("\/") + 2), True)
                        End If
                    Next
                End If
                z = z + 1
                i = i - 1
            End While
        End If

        If Directory.Exists(recordingpath & "\CAM1") Then
            Dim lst As List(Of Integer) = New List(Of Integer)()
            For Each fileName In Directory.GetDirectories(recordingpath & "\CAM1")
                lst.Add(daynumber(fileName))
            Next

            lst.Sort()
            ' z must restart at 0 so that each subfolder keeps its own flusholdvalue newest days,
            ' independent of audio.
            z = 0
            i = lst.Count - 1

            While i >= 0
                If z >= flusholdvalue Then
                    For Each fileName In Directory.GetDirectories(recordingpath & "\CAM1")
                        If lst(i) = daynumber(fileName) Then
                            Directory.Delete(recordingpath & "\CAM1" & "\" & Mid(fileName, fileName.LastIndexOfAny("\/") + 2), True)
                        End If
                    Next
                End If
                z = z + 1
                i = i - 1
            End While
        End If

        If Directory.Exists(recordingpath & "\CAM2") Then
            Dim lst As List(Of Integer) = New List(Of Integer)()
            For Each fileName In Directory.GetDirectories(recordingpath & "\CAM2")
                lst.Add(daynumber(fileName))
            Next

            lst.Sort()
            z = 0
            i = lst.Count - 1
            While i >= 0
                If z >= flusholdvalue Then
                    For Each fileName In Directory.GetDirectories(recordingpath & "\CAM2")
                        If lst(i) = daynumber(fileName) Then
                            Directory.Delete(recordingpath & "\CAM2" & "\" & Mid(fileName, fileName.LastIndexOfAny("\/") + 2), True)
                        End If
                    Next
                End If
                z = z + 1
                i = i - 1
            End While
        End If

        If Directory.Exists(recordingpath & "\CAM3") Then

            Dim lst As List(Of Integer) = New List(Of Integer)()
            For Each fileName In Directory.GetDirectories(recordingpath & "\CAM3")
                lst.Add(daynumber(fileName))

            Next

            lst.Sort()
            z = 0
            i = lst.Count - 1
            While i >= 0
                If z >= flusholdvalue Then
                    For Each fileName In Directory.GetDirectories(recordingpath & "\CAM3")
                        If lst(i) = daynumber(fileName) Then
                            Directory.Delete(recordingpath & "\CAM3" & "\" & Mid(fileName, fileName.LastIndexOfAny("\/") + 2), True)
                        End If
                    Next
                End If
                z = z + 1
                i = i - 1
            End While
        End If

        If Directory.Exists(recordingpath & "\CAM4") Then

            Dim lst As List(Of Integer) = New List(Of Integer)()
            For Each fileName In Directory.GetDirectories(recordingpath & "\CAM4")
                lst.Add(daynumber(fileName))

            Next

            lst.Sort()
            z = 0
            i = lst.Count - 1
            While i >= 0
                If z >= flusholdvalue Then
                    For Each fileName In Directory.GetDirectories(recordingpath & "\CAM4")
                        If lst(i) = daynumber(fileName) Then
                            Directory.Delete(recordingpath & "\CAM4" & "\" & Mid(fileName, fileName.LastIndexOfAny("\/") + 2), True)
                        End If
                    Next
                End If
                z = z + 1
                i = i - 1
            End While
        End If

    End Sub

    ''' <summary>
    ''' The date folder name dd-MM-yyyy at the end of a path (after its last "\" or "/") as the
    ''' number yyyyMMdd.
    ''' </summary>
    Private Function daynumber(ByVal fileName As String) As Integer
        Dim d As String = Replace(Mid(fileName, fileName.LastIndexOfAny("\/") + 2), "-", "")
        ' The digits are reordered as year, month and day, and the joined string converts
        ' implicitly to the Integer result.
        Return Mid(d, 5) & Mid(d, 3, 2) & Mid(d, 1, 2)
    End Function

End Class
