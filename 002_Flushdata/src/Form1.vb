' Runs a one-time cleanup of dated recording folders when the form loads, then ends the process.
' It decodes the settings file with decrypt, reads the keep count and the output root from it, and
' encodes the file again with encrypt on both the success and failure paths, so the file is only
' readable while this method runs. For the audio, CAM1, CAM2, CAM3 and CAM4 subfolders, it turns
' each folder name into a numeric key that sorts by date, sorts the keys, and deletes every folder
' beyond the newest keepcount.
Imports System.IO



Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A second process with the same name ends this one at once, so two copies never delete
        ' from the same folders at the same time.
        If Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then End 'check for running instances
        ' The handler finishes with End and never returns, so the form is never meant to be used;
        ' shrinking it keeps the brief window out of the way.
        Me.Width = 0
        Me.Height = 0

        Dim outputpath As String = ""

        Dim i As Integer = 0

        Dim day As String = Date.Today
        If Len(Date.Today.Day.ToString) = 1 Then
            day = "0" & Date.Today.Day
        Else
            day = Date.Today.Day
        End If
        If Len(Date.Today.Month.ToString) = 1 Then
            day = day & "-0" & Date.Today.Month
        Else
            day = day & "-" & Date.Today.Month
        End If
        day = day & "-" & Date.Today.Year

        day = day.Replace("/", "-")

        ' This is only a default: a successful settings read always replaces it with the twelfth
        ' line, and a failed read ends the program.
        If outputpath = "" Then
            outputpath = Application.StartupPath & "\Watchmanoutput"
        End If

        ' decrypt rewrites settings.mul in place as plain text, so it must run before the reader
        ' opens the file.
        decrypt(Application.StartupPath & "\settings.mul")
        Dim SR As New System.IO.StreamReader(Application.StartupPath & "\settings.mul", False)

        Dim settingsline As String

        Dim keepcount As Integer


        Try
            ' Lines one to ten are skipped; after the eleventh read, settingsline holds the keep
            ' count.
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            settingsline = SR.ReadLine
            ' Implicit conversion of the text. Non-numeric text throws, and the Catch stores the
            ' file encoded again and ends the program without deleting anything.
            keepcount = settingsline
            ' The twelfth line is taken as the output root folder.
            settingsline = SR.ReadLine
            outputpath = settingsline
        Catch ex As Exception
            ' The reader must be closed first, because encrypt deletes the file and copies a new
            ' one over it.
            SR.Close()
            encrypt(Application.StartupPath & "\settings.mul")
            End
        End Try
        SR.Close()
        encrypt(Application.StartupPath & "\settings.mul")

        ' Keys are 14-digit numbers (6 prefix digits and 8 name digits), which fit in a Long; the
        ' string built in Add is converted implicitly.
        Dim audiokeys As New List(Of Long)
        Dim audioname As String
        Dim audioprefix As String
        Dim camprefix As String
        Dim camname As String

        Dim camkeys As New List(Of Long)

        ' Unlike the other sections, these keys stay strings, so Sort compares text; for keys with
        ' the same number of digits, this gives the same order as numeric sorting.
        Dim cam3keys As New List(Of String)
        Dim cam3name As String
        Dim cam3prefix As String


        '##########################################################################
        If Directory.Exists(outputpath & "\audio") = True Then

            Dim s As String

            For Each s In Directory.GetDirectories(outputpath & "\audio")
                ' The folder name is taken without its path (LastIndexOf is zero-based, Mid is
                ' one-based, so +2 skips the backslash or slash) and its dashes are removed. Every folder
                ' name must reduce to digits, or the Long conversion in Add throws.
                audioname = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "")
                ' The year and month (characters 5 to 8, then 3 to 4) of the dashless name are
                ' put in front as a sort prefix, so the keys sort by date.
                ' Example: "05-03-2024" gives "05032024", the prefix "202403", and the key
                ' 20240305032024.
                audioprefix = Mid(audioname, 5) & Mid(audioname, 3, 2)
                audiokeys.Add(audioprefix & Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", ""))
            Next

            ' The sort is ascending, so the newest year and month end up at the highest indexes,
            ' where the loop below starts.
            audiokeys.Sort()


            ' The loop walks from the highest key down. i counts the keys already passed, so the
            ' first keepcount keys are kept and all later ones are deleted. When keepcount is 0,
            ' every folder is deleted.
            For i2 As Integer = audiokeys.Count - 1 To 0 Step -1

                If i >= keepcount Then

                    ' Each key that is dropped leads to a fresh scan of the folder. The dashless
                    ' name is matched, and the folder is deleted under its real dashed name.
                    For Each s In Directory.GetDirectories(outputpath & "\audio")
                        ' The last 8 characters of the key give back the dashless folder name.
                        ' Example: 20240305032024 gives "05032024".
                        If Mid(audiokeys.Item(i2), Len(audiokeys.Item(i2).ToString) - 7) = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "") Then
                            ' Delete errors are swallowed, so a locked or vanished folder stays
                            ' and the run simply moves on to the next key.
                            Try
                                Directory.Delete(outputpath & "\audio\" & Mid(s, s.LastIndexOfAny("\/") + 2), True)
                            Catch ex As Exception
                            End Try
                        End If
                    Next

                End If

                ' i grows on every key, whether or not it was deleted; this makes the kept folders
                ' exactly the first keepcount keys seen.
                i = i + 1

            Next
        End If
        '##########################################################################


        '##########################################################################
        If Directory.Exists(outputpath & "\CAM1") = True Then

            Dim s As String

            ' camkeys is shared by CAM1, CAM2 and CAM4, so a new list is made before each section;
            ' otherwise keys from the previous camera would be sorted and counted here too.
            camkeys = New List(Of Long)

            For Each s In Directory.GetDirectories(outputpath & "\CAM1")
                camname = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "")
                camprefix = Mid(camname, 5) & Mid(camname, 3, 2)
                camkeys.Add(camprefix & Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", ""))
            Next

            camkeys.Sort()
            ' The counter is reset so each folder keeps its own keepcount newest entries. Without
            ' the reset, this camera would go on counting from where the last section stopped.
            i = 0

            For i2 As Integer = camkeys.Count - 1 To 0 Step -1

                If i >= keepcount Then

                    For Each s In Directory.GetDirectories(outputpath & "\CAM1")
                        If Mid(camkeys.Item(i2), Len(camkeys.Item(i2).ToString) - 7) = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "") Then
                            Try
                                Directory.Delete(outputpath & "\CAM1\" & Mid(s, s.LastIndexOfAny("\/") + 2), True)
                            Catch ex As Exception
                            End Try
                        End If
                    Next

                End If

                i = i + 1

            Next
        End If
        '##########################################################################


        '##########################################################################
        If Directory.Exists(outputpath & "\CAM2") = True Then

            Dim s As String

            camkeys = New List(Of Long)

            For Each s In Directory.GetDirectories(outputpath & "\CAM2")
                camname = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "")
                camprefix = Mid(camname, 5) & Mid(camname, 3, 2)
                camkeys.Add(camprefix & Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", ""))
            Next

            camkeys.Sort()
            i = 0

            For i2 As Integer = camkeys.Count - 1 To 0 Step -1

                If i >= keepcount Then

                    For Each s In Directory.GetDirectories(outputpath & "\CAM2")
                        If Mid(camkeys.Item(i2), Len(camkeys.Item(i2).ToString) - 7) = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "") Then
                            Try
                                Directory.Delete(outputpath & "\CAM2\" & Mid(s, s.LastIndexOfAny("\/") + 2), True)
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                End If

                i = i + 1

            Next
        End If
        '##########################################################################


        '##########################################################################
        If Directory.Exists(outputpath & "\CAM3") = True Then

            ' cam3keys is used by this section only, so unlike camkeys it needs no new list.
            Dim s As String

            For Each s In Directory.GetDirectories(outputpath & "\CAM3")
                cam3name = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "")
                cam3prefix = Mid(cam3name, 5) & Mid(cam3name, 3, 2)
                cam3keys.Add(cam3prefix & Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", ""))
            Next

            cam3keys.Sort()
            i = 0

            For i2 As Integer = cam3keys.Count - 1 To 0 Step -1

                If i >= keepcount Then

                    For Each s In Directory.GetDirectories(outputpath & "\CAM3")
                        If Mid(cam3keys.Item(i2), Len(cam3keys.Item(i2).ToString) - 7) = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "") Then
                            Try
                                Directory.Delete(outputpath & "\CAM3\" & Mid(s, s.LastIndexOfAny("\/") + 2), True)
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                End If

                i = i + 1

            Next
        End If
        '##########################################################################


        '##########################################################################
        If Directory.Exists(outputpath & "\CAM4") = True Then

            Dim s As String

            camkeys = New List(Of Long)

            For Each s In Directory.GetDirectories(outputpath & "\CAM4")
                camname = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "")
                camprefix = Mid(camname, 5) & Mid(camname, 3, 2)
                camkeys.Add(camprefix & Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", ""))
            Next

            camkeys.Sort()
            i = 0

            For i2 As Integer = camkeys.Count - 1 To 0 Step -1

                If i >= keepcount Then

                    For Each s In Directory.GetDirectories(outputpath & "\CAM4")
                        If Mid(camkeys.Item(i2), Len(camkeys.Item(i2).ToString) - 7) = Replace(Mid(s, s.LastIndexOfAny("\/") + 2), "-", "") Then
                            Try
                                Directory.Delete(outputpath & "\CAM4\" & Mid(s, s.LastIndexOfAny("\/") + 2), True)
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                End If

                i = i + 1

            Next
        End If
        '##########################################################################

        End

    End Sub

    Private Sub encrypt(ByVal fnm As String)
        ' Appending the integer 1 gives a helper file next to the original, for example
        ' settings.mul1. The new content is written there and then swapped in.
        Dim SW As New System.IO.StreamWriter(fnm & 1, False)
        Dim SR As New System.IO.StreamReader(fnm, False)
        Dim zline As String
        Dim source_line As String
        Dim char1 As String
        Dim i As Integer
        ' Any error inside the loop jumps straight to the close-and-swap steps. A failure partway
        ' still replaces the original with the lines written so far.
        On Error GoTo exit1

        ' Peek returns -1 at end of stream, so every line, including an empty last one, is
        ' processed once.
        Do Until SR.Peek = -1
            source_line = SR.ReadLine
            For i = 1 To Len(source_line) Step 1
                char1 = Mid(source_line, i, 1) 'jeden Char holen
                ' Each character code is raised by 25 and then turned back into a character.
                ' Example: "5" (code 53) becomes code 78, "N"; decrypt subtracts the same 25 to
                ' restore it.
                char1 = Asc(char1) + 25 'verschlüsseln
                char1 = Chr(char1) 'neu aneinanderreihen
                ' zline starts as Nothing, and concatenation treats that as empty, so the first
                ' line needs no setup; the reset after each WriteLine keeps lines apart.
                zline = zline & char1
            Next i

            SW.WriteLine(zline) 'Zeile in neuer Datei speichern
            zline = ""
        Loop
exit1:
        SW.Close()
        SR.Close()
        ' The swap is made with delete, copy and delete. The original is gone before the copy, so
        ' the helper file is the only full copy until the copy completes.
        System.IO.File.Delete(fnm) 'bestehende Datei löschen
        System.IO.File.Copy(fnm & 1, fnm) 'neue Datei mit dem namen der alten speichern
        System.IO.File.Delete(fnm & 1) 'Hilfsdatei löschen
    End Sub

    ''' <summary>
    ''' decrypt is the exact mirror of encrypt, using the same helper file and swap, and must be
    ''' paired with it so the stored file stays shifted.
    ''' </summary>
    Private Sub decrypt(ByVal fnm As String)
        Dim SW As New System.IO.StreamWriter(fnm & 1, False)
        Dim SR As New System.IO.StreamReader(fnm, False)
        Dim zline As String
        Dim source_line As String
        Dim char1 As String
        Dim i As Integer
        On Error GoTo exit1

        Do Until SR.Peek = -1
            source_line = SR.ReadLine
            For i = 1 To Len(source_line) Step 1
                char1 = Mid(source_line, i, 1) 'jeden Char holen
                ' A character whose code is below 25 gives a negative value, so Chr raises an
                ' error. The handler then swaps in the lines decoded so far.
                char1 = Asc(char1) - 25 'entschlüsseln
                char1 = Chr(char1) 'neu aneinanderreihen
                zline = zline & char1
            Next i
            SW.WriteLine(zline) 'Zeile in neuer Datei speichern
            zline = ""
        Loop
exit1:
        SW.Close()
        SR.Close()
        System.IO.File.Delete(fnm) 'bestehende Datei löschen
        System.IO.File.Copy(fnm & 1, fnm) 'neue Datei mit dem namen der alten speichern
        System.IO.File.Delete(fnm & 1) 'Hilfsdatei löschen
    End Sub

End Class
