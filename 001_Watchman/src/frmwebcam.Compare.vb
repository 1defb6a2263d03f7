' Detects motion by sampling pixels of two bitmaps and counting those whose colour changed by more
' than a slider-set distance. When enough pixels changed, it saves the second bitmap as a
' timestamped JPEG. Compare_Dot takes its sampling step from the radio buttons, and its thresholds
' from day or night values chosen by motionmode. A timer tick separately advances mcounter.
Imports System.Management
Imports System.IO
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports NAudio.Wave
Imports NAudio
Imports System.Net.Mail
Imports System.Net.Mime
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns False when motion is found or when no sampling step is selected. It returns True
    ''' when too few pixels changed or when any runtime error occurs. Both bitmaps are disposed on
    ''' every path except the early return.
    ''' </summary>
    Public Function Compare_Dot(ByVal img1 As Bitmap, ByVal img2 As Bitmap) As Boolean
        On Error GoTo b
        Dim r1 As Integer
        Dim b1 As Integer
        Dim g1 As Integer
        Dim r2 As Integer
        Dim b2 As Integer
        Dim g2 As Integer

        Dim img11 As Bitmap = img1
        Dim img22 As Bitmap = img2

        Dim increment As Integer = 24

        Dim color_var As Integer
        Dim tresh_hold_enable As Integer

        If RadioButton1.Checked Then
            increment = 2
        End If
        If RadioButton2.Checked Then
            increment = 4
        End If
        If RadioButton3.Checked Then
            increment = 8
        End If
        If RadioButton4.Checked Then
            increment = 12
        End If

        ' 24 remains only when no radio button is checked, so no comparison runs.
        If increment = 24 Then
            Return False
        End If
        ' The sliders are loaded from the day pair or the night pair before their text is read as
        ' numbers below.
        If motionmode = "day" Then

            AxSlider1.Text = ax1
            AxSlider2.Text = ax2
        Else
            AxSlider1.Text = ax3
            AxSlider2.Text = ax4

        End If


        ' Slider 1 times 5 is the colour-distance threshold; a slider value of 10 gives 50.
        color_var = (AxSlider1.Text * 5)
        tresh_hold_enable = (AxSlider2.Text + 1) / 16


        ''CHECKS COLORS

        Dim animal As Integer

        For x As Integer = 8 To img11.Width - 8 Step increment
            For y As Integer = 2 To img11.Height - 2 Step increment

                r1 = img22.GetPixel(x, y).R
                b1 = img22.GetPixel(x, y).B
                g1 = img22.GetPixel(x, y).G

                r2 = img11.GetPixel(x, y).R
                b2 = img11.GetPixel(x, y).B
                g2 = img11.GetPixel(x, y).G

                ' This is the Euclidean RGB distance, rounded to Integer. A change of (30,40,0)
                ' gives 50, which is not counted against a threshold of 50 because the test is
                ' strictly greater.
                Dim mdot As Integer = Math.Sqrt(((r1 - r2) * (r1 - r2) + (g1 - g2) * (g1 - g2) + (b1 - b2) * (b1 - b2)))

                If mdot - color_var > 0 Then
                    animal += 1
                End If
            Next
        Next

        ' With slider 2 at 4, more than 20 sampled pixels must change.
        If animal > Val(AxSlider2.Text) * 5 Then
            Dim filenm As String
            If Not Directory.Exists(recordingpath & "\motiondetection") Then
                Directory.CreateDirectory(recordingpath & "\motiondetection")
            End If
            Compare_Dot = False
            todayvidnm = Date.Today
            ' Day and month are zero-padded, so day 5 of month 3 gives "05-03" followed by the
            ' year; hour, minute and second are not padded.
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
            Dim hh As String = Now.Hour & "-" & Now.Minute & "-" & Now.Second & " " & Now.ToString("tt")
            filenm = todayvidnm & " " & hh

            img22.Save(Replace(recordingpath & "\motiondetection\" & filenm & ".jpg", "\", "/"))
            If img1 IsNot Nothing Then
                img1.Dispose()
            End If
            If img2 IsNot Nothing Then
                img2.Dispose()
            End If

            Exit Function
        End If
' Reached by falling through when too few pixels changed, or by any error through On Error.
b:
        Compare_Dot = True
        If img1 IsNot Nothing Then
            img1.Dispose()
        End If
        If img2 IsNot Nothing Then
            img2.Dispose()
        End If

    End Function
    Private Sub mintmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mintmr.Tick
        ' Counts timer ticks.
        mcounter += 1


    End Sub

End Class
