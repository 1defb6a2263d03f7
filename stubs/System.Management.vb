' Stand-in for System.Management (WMI), which throws under Mono: answers the queries the licence check makes.
Namespace System.Management

    Public Class PropertyData
        Public Name As String
        Public Value As Object
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Public ReadOnly Properties As New List(Of PropertyData)

        Public Sub New()
        End Sub

        Public Sub New(ByVal path As String)
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For Each p As PropertyData In Properties
                    If p.Name = name Then Return p.Value
                Next
                Return Nothing
            End Get
        End Property

        Public Function GetRelated(ByVal relatedClass As String) As ManagementObjectCollection
            Return New ManagementObjectCollection()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Public Sub New(ByVal queryString As String)
        End Sub
        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection()
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementClass
        Public Sub New(ByVal path As String)
        End Sub
        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection()
        End Function
    End Class

End Namespace
