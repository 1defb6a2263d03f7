Imports System.Xml
Namespace UPnP_AV.ContentDirectory_v1
''' <summary>
''' Base of the ContentDirectory's containers and objects, made from its XML node.
''' </summary>
Public Class CD_Object
    Public Sub New(ByVal xmlNode As XmlNode)
    End Sub
End Class
End Namespace
