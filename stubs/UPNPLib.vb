' Stand-in for UPNPLib, Windows' UPnP device finder service. This network allows no multicast, so the search reads
' the UPnP device-description XML at each URL that the environment variable WATCHMAN_UPNP_DEVICES names (separated by
' ";") on a worker thread, and calls DeviceAdded for each device of the searched type found there ("upnp:rootdevice":
' each description's root device), then SearchComplete, on the caller's (UI) thread when it has one.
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
            Dim urlBase As XmlNode = device.OwnerDocument.DocumentElement.Item("URLBase", device.NamespaceURI)
            If urlBase IsNot Nothing AndAlso urlBase.InnerText.Trim() <> "" Then baseUrl = urlBase.InnerText.Trim()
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
        Private ReadOnly finds As New Dictionary(Of Integer, KeyValuePair(Of String, IUPnPDeviceFinderCallback))

        Public Function CreateAsyncFind(ByVal bstrTypeURI As String, ByVal dwFlags As Integer, ByVal punkDeviceFinderCallback As Object) As Integer Implements UPnPDeviceFinder.CreateAsyncFind
            Dim handle As Integer = finds.Count + 1
            finds(handle) = New KeyValuePair(Of String, IUPnPDeviceFinderCallback)(bstrTypeURI, CType(punkDeviceFinderCallback, IUPnPDeviceFinderCallback))
            Return handle
        End Function

        Public Sub StartAsyncFind(ByVal lFindData As Integer) Implements UPnPDeviceFinder.StartAsyncFind
            Dim find As KeyValuePair(Of String, IUPnPDeviceFinderCallback) = finds(lFindData)
            Dim context As SynchronizationContext = SynchronizationContext.Current
            ThreadPool.QueueUserWorkItem(Sub(state) Search(lFindData, find.Key, find.Value, context))
        End Sub

        Private Sub Search(ByVal lFindData As Integer, ByVal typeUri As String, ByVal callback As IUPnPDeviceFinderCallback, ByVal context As SynchronizationContext)
            Dim found As New List(Of IUPnPDevice)
            For Each url As String In (Environment.GetEnvironmentVariable("WATCHMAN_UPNP_DEVICES") & "").Split(";"c)
                If url.Trim() = "" Then Continue For
                Try
                    Dim doc As New XmlDocument()
                    Using client As New WebClient()
                        doc.LoadXml(client.DownloadString(url.Trim()))
                    End Using
                    For Each device As XmlElement In doc.GetElementsByTagName("device", doc.DocumentElement.NamespaceURI)
                        Dim root As Boolean = device.ParentNode Is doc.DocumentElement
                        Dim described As New DescribedDevice(device, url.Trim())
                        If (typeUri = "upnp:rootdevice" AndAlso root) OrElse described.Type = typeUri Then found.Add(described)
                    Next
                Catch ex As Exception
                End Try
            Next
            Dim report As SendOrPostCallback = Sub(state)
                                                   For Each device As IUPnPDevice In found
                                                       callback.DeviceAdded(lFindData, device)
                                                   Next
                                                   ' The search is a single pass: SearchComplete ends
                                                   ' it and DeviceRemoved is never called. The Windows
                                                   ' finder, by contrast, keeps reporting devices that
                                                   ' join or leave until the find is cancelled.
                                                   callback.SearchComplete(lFindData)
                                               End Sub
            If context IsNot Nothing Then context.Post(report, Nothing) Else report(Nothing)
        End Sub
    End Class

End Namespace
