Imports System.Reflection

''' <summary>
''' The schedule run by frmshe on frmwebcam's grid, and the password asked on close (frmshkey).
''' </summary>
Public Class SchedulerTests
    ' As frmwebcam_Load makes rs1 and getdefault binds it to the grid t8c13 with the rows of shed.mul.
    Private Shared Function Scheduled(ByVal ParamArray row() As String) As Watchman.frmwebcam
        Dim f = Watchman.My.MyProject.Forms.frmwebcam
        Dim rs As DataTable = GetType(Watchman.frmwebcam).GetField("rs1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
        If rs.Columns.Count = 0 Then rs.Columns.AddRange({New DataColumn("c1"), New DataColumn("c2"), New DataColumn("c3"), New DataColumn("c4"), New DataColumn("c5")})
        rs.Rows.Clear()
        rs.Rows.Add(row)
        f.t8c13.DataSource = rs
        Return f
    End Function

    <Fact>
    Public Sub RowRunsItsActionAtItsTime()
        Dim f = Scheduled("1", "Start Broadcast", "Daily", "10:15:00 AM", "All Day")
        f.brdon = False
        Dim she As New Watchman.frmshe
        she.runrows(#12/14/2026 10:14:00 AM#)
        Assert.False(f.brdon)
        she.runrows(#12/14/2026 10:15:00 AM#)
        Assert.True(f.brdon)
        she.Dispose()
    End Sub

    <Fact>
    Public Sub WeeklyRowSkipsAnotherDay()
        Dim f = Scheduled("1", "Start Broadcast", "Weekly", "10:15:00 AM", "Tue,Sun")
        f.brdon = False
        Dim she As New Watchman.frmshe
        she.runrows(#12/14/2026 10:15:00 AM#) ' a Monday
        Assert.False(f.brdon)
        she.Dispose()
    End Sub

    <Fact>
    Public Sub CloseWithPasswordOnClosesOnlyWithTheRightPassword()
        Dim f = Watchman.My.MyProject.Forms.frmwebcam
        Assert.NotEqual(IntPtr.Zero, f.Handle)
        f.t7c2.Checked = True
        f.t7c3.Text = "secret"
        Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
        f.frmwebcam_FormClosing(f, e)
        Assert.True(e.Cancel)
        Dim k = Watchman.My.MyProject.Forms.frmshkey
        Assert.True(k.Visible)
        ' A close of frmwebcam is cancelled here, as disposing it ends the process.
        Dim closing As Boolean
        Dim cancel As FormClosingEventHandler = Sub(s, ce)
                                                    closing = Not ce.Cancel
                                                    ce.Cancel = True
                                                End Sub
        AddHandler f.FormClosing, cancel
        ' The "Wrong password." message box is closed as soon as it shows.
        Dim t As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms
                                   If m.Modal Then m.Close() : Exit For
                               Next
                           End Sub
        k.TextBox1.Text = "wrong"
        k.Button1.PerformClick()
        t.Dispose()
        Assert.False(closing)
        Assert.True(k.Visible)
        k.TextBox1.Text = "secret"
        k.Button1.PerformClick()
        RemoveHandler f.FormClosing, cancel
        Assert.True(closing)
    End Sub
End Class
