Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports Watchman.ManageVideo
Imports Watchman.NetworkPublic
Imports AForge.Vision.Motion
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports UPNPLib
Imports System.Runtime.InteropServices
Imports Watchman.pub
Imports NAudio
Imports NAudio.Wave.SampleProviders
Imports System.Management
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label97 As System.Windows.Forms.Label

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to frmset, unlike the Friend controls
    ''' above. Only code inside this class, including its other partial parts, can read or set them.
    ''' </summary>
    Dim wmi As wmireg
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. Len and the &amp; operator treat
    ''' Nothing as empty, but calling a String method such as Trim or Length on it throws
    ''' NullReferenceException.
    ''' </summary>
    Dim crk As String
    ''' <summary>
    ''' port1 and port2 also start as Nothing. Concatenating them is harmless before assignment, but
    ''' calling a method on them is not.
    ''' </summary>
    Dim port1 As String
    Dim port2 As String

    ''' <summary>
    ''' The settings files are encoded as frmwebcam encodes them.
    ''' </summary>
    Private Sub encrypt(ByVal fnm$)
        frmwebcam.encrypt(fnm)
    End Sub
    Private Sub decrypt(ByVal fnm$)
        frmwebcam.decrypt(fnm)
    End Sub
    ''' <summary>
    ''' Restores each tab's defaults through its reset handler, as frmwebcam.setalldefault does.
    ''' </summary>
    Private Sub setalldefault()
        Dim e As EventArgs
        Dim sender4 As Object
        t1c7_Click(sender4, e)
        t2c13_Click(sender4, e)
        t3c5_Click(sender4, e)
        t4c17_Click(sender4, e)
        t5c3_Click(sender4, e)
        t6c12_Click(sender4, e)
        t7c4_Click(sender4, e)
        t8c14_Click(sender4, e)
    End Sub
End Class
