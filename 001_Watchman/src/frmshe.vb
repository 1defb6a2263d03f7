''' <summary>
''' Hidden runner of the schedule (shed.mul): shown while the scheduler is active (t8c15).
''' </summary>
Public Class frmshe
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(False)
    End Sub
End Class
