Imports Watchman.Audio

Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form


#Region "Sys functions"
   
    ''' <summary>
    ''' Runs on every window move; the body is empty, so moving does nothing.
    ''' </summary>
    Private Sub frmwebcam_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
    End Sub
   
#End Region


End Class
