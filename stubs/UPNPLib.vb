' Stand-in for UPNPLib, Windows' UPnP device finder service. This network allows no multicast, so the search reads
' the UPnP device-description XML at each URL that the environment variable WATCHMAN_UPNP_DEVICES names (separated by
' ";"), and calls DeviceAdded for each device found there, then SearchComplete.
Imports System.Net
Imports System.Threading
Imports System.Xml

Namespace UPNPLib

    Public Interface IUPnPDevice
        ReadOnly Property Type() As String
        ReadOnly Property FriendlyName() As String
        ReadOnly Property ManufacturerName() As String
        ReadOnly Property ManufacturerURL() As String
        ReadOnly Property ModelName() As String
        ReadOnly Property ModelNumber() As String
        ReadOnly Property ModelURL() As String
        ReadOnly Property Description() As String
        ReadOnly Property PresentationURL() As String
    End Interface

    Public Interface UPnPDevice
        Inherits IUPnPDevice
    End Interface

    Public Interface IUPnPDeviceFinderCallback
        Function DeviceAdded(ByVal lFindData As Integer, ByVal pDevice As IUPnPDevice) As Integer
        Function DeviceRemoved(ByVal lFindData As Integer, ByVal bstrUDN As String) As Integer
        Function SearchComplete(ByVal lFindData As Integer) As Integer
    End Interface

    Public Class UPnPDevices
        Inherits List(Of UPnPDevice)
    End Class

    Public Interface UPnPDeviceFinder
        Function CreateAsyncFind(ByVal bstrTypeURI As String, ByVal dwFlags As Integer, ByVal punkDeviceFinderCallback As Object) As Integer
        Sub StartAsyncFind(ByVal lFindData As Integer)
    End Interface

    ''' <summary>A device read from its description XML.</summary>
    Friend Class DescribedDevice
        Implements UPnPDevice
        Private ReadOnly fields As New Dictionary(Of String, String)

        Public Sub New(ByVal device As XmlElement, ByVal baseUrl As String)
            For Each node As XmlNode In device.ChildNodes
                If TypeOf node Is XmlElement AndAlso Not node.HasChildNodes OrElse (node.ChildNodes.Count = 1 AndAlso TypeOf node.FirstChild Is XmlText) Then
                    fields(node.LocalName) = node.InnerText.Trim()
                End If
            Next
            If Field("presentationURL") <> "" AndAlso Not Field("presentationURL").Contains("://") Then
                fields("presentationURL") = New Uri(New Uri(baseUrl), Field("presentationURL")).ToString()
            End If
        End Sub

        Private Function Field(ByVal name As String) As String
            Dim v As String = Nothing
            If fields.TryGetValue(name, v) Then Return v
            Return ""
        End Function

        Public ReadOnly Property Type() As String Implements IUPnPDevice.Type
            Get
                Return Field("deviceType")
            End Get
        End Property
        Public ReadOnly Property FriendlyName() As String Implements IUPnPDevice.FriendlyName
            Get
                Return Field("friendlyName")
            End Get
        End Property
        Public ReadOnly Property ManufacturerName() As String Implements IUPnPDevice.ManufacturerName
            Get
                Return Field("manufacturer")
            End Get
        End Property
        Public ReadOnly Property ManufacturerURL() As String Implements IUPnPDevice.ManufacturerURL
            Get
                Return Field("manufacturerURL")
            End Get
        End Property
        Public ReadOnly Property ModelName() As String Implements IUPnPDevice.ModelName
            Get
                Return Field("modelName")
            End Get
        End Property
        Public ReadOnly Property ModelNumber() As String Implements IUPnPDevice.ModelNumber
            Get
                Return Field("modelNumber")
            End Get
        End Property
        Public ReadOnly Property ModelURL() As String Implements IUPnPDevice.ModelURL
            Get
                Return Field("modelURL")
            End Get
        End Property
        Public ReadOnly Property Description() As String Implements IUPnPDevice.Description
            Get
                Return Field("modelDescription")
            End Get
        End Property
        Public ReadOnly Property PresentationURL() As String Implements IUPnPDevice.PresentationURL
            Get
                Return Field("presentationURL")
            End Get
        End Property
    End Class

    Public Class UPnPDeviceFinderClass
        Implements UPnPDeviceFinder
        Private ReadOnly finds As New Dictionary(Of Integer, IUPnPDeviceFinderCallback)

        Public Function CreateAsyncFind(ByVal bstrTypeURI As String, ByVal dwFlags As Integer, ByVal punkDeviceFinderCallback As Object) As Integer Implements UPnPDeviceFinder.CreateAsyncFind
            Dim handle As Integer = finds.Count + 1
            finds(handle) = CType(punkDeviceFinderCallback, IUPnPDeviceFinderCallback)
            Return handle
        End Function

        ''' <summary>Runs the search after the caller returns, on its own (UI) thread when it has one.</summary>
        Public Sub StartAsyncFind(ByVal lFindData As Integer) Implements UPnPDeviceFinder.StartAsyncFind
            Dim callback As IUPnPDeviceFinderCallback = finds(lFindData)
            Dim context As SynchronizationContext = SynchronizationContext.Current
            Dim search As SendOrPostCallback = Sub(state) Find(lFindData, callback)
            If context IsNot Nothing Then
                context.Post(search, Nothing)
            Else
                ThreadPool.QueueUserWorkItem(Sub(state) search(state))
            End If
        End Sub

        Private Sub Find(ByVal lFindData As Integer, ByVal callback As IUPnPDeviceFinderCallback)
            For Each url As String In (Environment.GetEnvironmentVariable("WATCHMAN_UPNP_DEVICES") & "").Split(";"c)
                If url.Trim() = "" Then Continue For
                Try
                    Dim doc As New XmlDocument()
                    Using client As New WebClient()
                        doc.LoadXml(client.DownloadString(url.Trim()))
                    End Using
                    For Each device As XmlElement In doc.GetElementsByTagName("device")
                        callback.DeviceAdded(lFindData, New DescribedDevice(device, url.Trim()))
                    Next
                Catch ex As Exception
                End Try
            Next
            callback.SearchComplete(lFindData)
        End Sub
    End Class

End Namespace
