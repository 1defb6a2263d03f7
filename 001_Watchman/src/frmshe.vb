''' <summary>
''' Hidden runner of the schedule (shed.mul): shown while the scheduler is active (t8c15). Once a minute it does
''' the action of every row of frmwebcam's schedule grid whose time is this minute, on its days.
''' </summary>
Public Class frmshe
    Inherits System.Windows.Forms.Form

    Private components As New System.ComponentModel.Container()
    Private WithEvents Timer1 As New System.Windows.Forms.Timer(components)
    Private lastmin As String

    Public Sub New()
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(False)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        If Format(Now, "HH:mm") = lastmin Then Exit Sub
        lastmin = Format(Now, "HH:mm")
        runrows(Now)
    End Sub

    ''' <summary>
    ''' Rows: c2 action, c3 Daily or Weekly, c4 time, c5 "All Day" or "Mon,Tue,...".
    ''' </summary>
    Friend Sub runrows(ByVal tm As Date)
        Dim rs As DataTable = frmwebcam.t8c13.DataSource
        If rs Is Nothing Then Exit Sub
        For Each r As DataRow In rs.Select()
            If Format(CDate(r("c4")), "HH:mm") <> Format(tm, "HH:mm") Then Continue For
            If r("c3") = "Weekly" And InStr(r("c5"), tm.DayOfWeek.ToString.Substring(0, 3)) = 0 Then Continue For
            frmwebcam.shedaction(r("c2"))
        Next
    End Sub
End Class
