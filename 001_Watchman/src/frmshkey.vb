''' <summary>
''' Asks for the password (t7c3) before the program closes when "password for close" (t7c2) is on. It is made at
''' start and stays out of sight until sh() asks.
''' </summary>
Public Class frmshkey
    Private asking As Boolean

    Public Sub sh()
        asking = True
        TextBox1.Text = ""
        Me.Show()
        Me.Activate()
    End Sub

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(value And asking)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text <> frmwebcam.t7c3.Text Then
            MsgBox("Wrong password.")
            Exit Sub
        End If
        asking = False
        Me.Hide()
        frmwebcam.t7c2.Checked = False
        frmwebcam.Close()
    End Sub
End Class
