' Declares part of a Windows Forms class: designer-style control fields plus the form-wide state
' that the rest of the class shares. Camera state is kept as four parallel numbered sets: a
' VideoCaptureDevice, a camera monitor, a PictureBox reference, a recording path and file name,
' and a start time for each camera. Code that works on camera n must therefore use the matching
' numbered field of every set. Audio state holds NAudio capture, playback and WAV-writing objects,
' alongside a separate recorder and player that each have their own byte buffer. No field here has
' an initializer, so each holds its type's default until other code in the class assigns it.
Imports Microsoft.VisualBasic
Imports System
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Threading
Imports AForge.Vision.Motion
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports System.Management
Imports VoiceRecorder.Audio
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports AForge.Video.FFMPEG
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Collections.Generic
Imports NAudio.Wave


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that Handles clauses in the class can attach handlers to
    ''' their events.
    ''' </summary>
    Friend WithEvents lbcam1a As System.Windows.Forms.Label
    Friend WithEvents lbrec2 As System.Windows.Forms.Label
    Friend WithEvents lbrec4 As System.Windows.Forms.Label
    Friend WithEvents lbrec3 As System.Windows.Forms.Label
    Friend WithEvents lbrec1 As System.Windows.Forms.Label
    Friend WithEvents lb1rec1 As System.Windows.Forms.Label
    Friend WithEvents lb1rec3 As System.Windows.Forms.Label
    Friend WithEvents lb1rec2 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents t10c1 As System.Windows.Forms.CheckBox
    Friend WithEvents t10c2 As System.Windows.Forms.Button
    Friend WithEvents t3c11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents sourcelist As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents t3c12 As System.Windows.Forms.CheckBox
    Friend WithEvents t3c13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents t4c25 As System.Windows.Forms.ComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents t4c24 As System.Windows.Forms.CheckBox
    Friend WithEvents t3c14 As System.Windows.Forms.CheckBox
    Friend WithEvents t4c26 As System.Windows.Forms.CheckBox
    Friend WithEvents t10c3 As System.Windows.Forms.CheckBox
    Friend WithEvents chlist As System.Windows.Forms.CheckedListBox
    Friend WithEvents chlist1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents t3c15 As System.Windows.Forms.ComboBox
    Friend WithEvents dealercopy As System.Windows.Forms.Label
    Friend WithEvents t6c17 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are Windows Forms timers, which raise Tick on the UI thread, so their handlers can
    ''' read and change controls without Invoke.
    ''' </summary>
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents t3c16 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents brdtmr As System.Windows.Forms.Timer
    Friend WithEvents t5c14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents t2c30 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These NAudio objects are Nothing until they are created, so any call on them must come after
    ''' that creation.
    ''' </summary>
    Dim sourceStream As NAudio.Wave.WaveIn
    Dim waveOut As NAudio.Wave.DirectSoundOut
    Dim waveWriter As NAudio.Wave.WaveFileWriter
    ''' <summary>
    ''' This second audio path, built from WaveInRecorder and WaveOutPlayer, is separate from the
    ''' NAudio objects above, and each side works through its own byte array.
    ''' </summary>
    Dim _recorder As WaveInRecorder
    Private _recorderBuffer As Byte()
    Private _player As WaveOutPlayer
    Private _playerBuffer As Byte()
    Private _stream As FifoStream
    Private _waveFormat As WaveFormat
    Private _audioFrame As AudioFrame


    ''' <summary>
    ''' These are public, so other classes can reach them; index n lines up with CamMonitor n,
    ''' DisplayReference n, camNrecpath, camNrecfnm and camNsttime.
    ''' </summary>
    Public vidcap1 As VideoCaptureDevice
    Public vidcap2 As VideoCaptureDevice
    Public vidcap3 As VideoCaptureDevice
    Public vidcap4 As VideoCaptureDevice
    Private i As Integer
    Private wmi As wmireg
    Friend crk As String
    Public dmvsrk As String
    Public CamMonitor1 As CameraMonitor1
    Public CamMonitor2 As CameraMonitor2
    Public CamMonitor3 As CameraMonitor3
    Public CamMonitor4 As CameraMonitor4
    Private DisplayReference1 As PictureBox
    Private DisplayReference2 As PictureBox
    Private DisplayReference3 As PictureBox
    Private DisplayReference4 As PictureBox
    ''' <summary>
    ''' This is AForge's list of DirectShow video input devices; a VideoCaptureDevice is built from
    ''' the moniker string of one entry.
    ''' </summary>
    Dim webcam As FilterInfoCollection
    Dim mobileserverisstart As String
    Dim broadcastcam As String
    Private playbackpath As String
    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until it is assigned or ReDim'd, and
    ''' indexing it earlier throws NullReferenceException.
    ''' </summary>
    Private playbackavilist() As String
    Dim ExternalIpAddress As String

    Dim imgcnt As Double
    Dim imgtmpcnt As Double
    Dim mmint As Integer
    Dim mcounter As Integer
    Dim enccdkey As String
    Private recordingpath As String
    Private wawidth As Double
    Private waheight As Double
    Private todayvidnm As String
    Private cam1recpath As String
    Private cam1recfnm As String
    Private cam2recpath As String
    Private cam2recfnm As String
    Private cam3recpath As String
    Private cam3recfnm As String
    Private cam4recpath As String
    Private cam4recfnm As String
    Private viewstyle As Integer
    Private currentviewcam As Integer
    Private doorbell As Boolean
    Private siren As Boolean
    Private ax1 As Integer
    Private ax2 As Integer
    Private ax3 As Integer
    Private ax4 As Integer
    Private motionmode As String
    Private restartmin As Integer
    Private rsmcnt As Integer
    Private curmotioncam As String
    Private sendsms As Boolean
    Private motonoff As String
    Private imp As String
    ''' <summary>
    ''' A DateTime defaults to DateTime.MinValue, so subtracting an unset start time from Now gives
    ''' a span of roughly two thousand years rather than zero.
    ''' </summary>
    Private cam1sttime As DateTime
    Private cam2sttime As DateTime
    Private cam3sttime As DateTime
    Private cam4sttime As DateTime
    ''' <summary>
    ''' A Bitmap holds unmanaged GDI+ memory that is released only on Dispose or finalization;
    ''' brdimg is public, so code outside the form can read or replace it.
    ''' </summary>
    Public brdimg As Bitmap
    Private mkimg As Bitmap
    Private mkimg1 As Bitmap
    Private firstjpg As Bitmap
    Private lastjpg As Bitmap
    Private rec As Integer
    Private autoclick As Boolean
    Private vlic As String
    Private photochangecnt As Integer
    Private calhour As Integer
    Private calhrmin As Integer


    Private picwidth As Double
    Private picheight As Double
    ''' <summary>
    ''' These arrays are Nothing until they are sized, so code must ReDim or assign them before
    ''' indexing, as with playbackavilist.
    ''' </summary>
    Private soundobj() As SoundRecord
    Private sounddetobj() As SoundRecord
    Private recaud() As AudioRecorder
    Private recauddet() As AudioRecorder
    Private actr As Boolean
    Private actm As Boolean
    Private actb As Boolean


    Private fivemotion As Integer
    Private camref As Integer
    Private camreccnt As Integer
    Private dvrspccounter As Integer

End Class
