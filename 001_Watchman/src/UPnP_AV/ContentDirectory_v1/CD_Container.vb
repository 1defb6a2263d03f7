' Reads a ContentDirectory container from its XML element. The base CD_Object constructor handles
' the shared fields first. The searchable and childcount attributes are then matched by
' lower-cased name and exposed as read-only properties.
Imports System.Xml
Namespace UPnP_AV.ContentDirectory_v1
''' <summary>
''' Container of other containers and objects
''' </summary>
Public Class CD_Container
    Inherits CD_Object
    Private _ChildCound As Integer = 0
    Private _Searchable As Boolean = False

    Public Sub New(ByVal xmlNode As XmlNode)
        MyBase.New(xmlNode)
        ' If an attribute is absent, its default stays: zero children and not searchable. A value
        ' that CBool or CInt cannot convert throws out of the constructor.
        For Each att As XmlAttribute In xmlNode.Attributes
            Select Case att.Name.ToLower()
                Case "searchable"
                    _Searchable = CBool(att.Value)
                Case "childcount"
                    _ChildCound = CInt(att.Value)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Number of child containers and objects
    ''' </summary>
    Public ReadOnly Property ChildCount() As Integer
        Get
            Return _ChildCound
        End Get
    End Property

    Public ReadOnly Property Searchable() As Boolean
        Get
            Return _Searchable
        End Get
    End Property

End Class
End Namespace
