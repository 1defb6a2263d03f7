' Holds the webcam form's shared state: audio capture format defaults, playback bookkeeping, zoom
' settings, and the flags for recording, broadcasting and pop-ups that other parts of the form
' read and set. The constructor builds the designer controls, and Dispose releases the designer's
' component container before the base form cleans up.
Imports System.Net.Sockets
Imports System.IO.Compression
Imports System.Management
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Sql
Imports System.Data.SqlClient
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Threading.Thread

Imports System.ComponentModel
Imports System.Drawing.Design

Imports AForge.Video
Imports AForge.Video.DirectShow

Imports AForge.Vision.Motion

Imports AForge.Video.FFMPEG


Imports NAudio
Imports NAudio.CoreAudioApi
Imports NAudio.SoundFont
Imports NAudio.Wave
Imports NAudio.Wave.Compression
Imports VoiceRecorder.Audio
Imports VoiceRecorder.Audio.IAudioSource

Imports NAudio.Wave.SampleProviders
Imports NAudio.Wave.WaveFormatExtensible


Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private _audioSamplesPerSecond As Integer = 44100
    ''' <summary>
    ''' With 16-bit samples on 2 channels, each PCM sample frame takes 4 bytes at the 44100 Hz rate.
    ''' </summary>
    Private _audioFrameSize As Integer = 16384
    Private _audioBitsPerSample As Byte = 16
    Private _audioChannels As Byte = 2
    Private _isPlayer As Boolean = False
    Private _isTest As Boolean = False
    Dim rs1 As DataTable = New DataTable()
    ''' <summary>
    ''' Visual Basic converts the integer 1 to True and 0 to False, so these flags start as shown.
    ''' </summary>
    Public dmv As Boolean = 1
    Dim mobileserver As httpserver = New httpserver()
    Dim playbackimglist As List(Of Integer) = New List(Of Integer)
    Dim playbackimgcnt As Integer = 0
    Dim reader As AForge.Video.FFMPEG.VideoFileReader = New VideoFileReader
    Dim ZOOMFACTOR As Double = 1.25
    Dim MINMAX As Integer = 5
    Dim broadcaston As Boolean = 0
    Dim cdkey As String = ""
    Dim tmpimg As Integer = 1
    Public get1copy As Boolean = 1
    Public popupshow As Boolean = 0
    Dim videoServer1 As VideoServer = New VideoServer()
    Dim firsttimebrd As Integer = 0
    Dim dmocnt As Integer = 1
    Dim curphotoind As Integer = 0
    Dim fps As Integer = 0
    Public recordingon As Boolean = 0
    Public brdon As Boolean = 0
    Public updateproduct As Boolean = 0

    ''' <summary>
    ''' InitializeComponent must run first so the form's controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container can be Nothing when the designer created no components,
            ' hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
