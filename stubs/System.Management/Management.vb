' Stand-in for System.Management (WMI), the operating system's service, which throws
' NotImplementedException under Mono. It answers no instances, as a machine without WMI data does.
' Only the members that the program calls.
Namespace System.Management
    Public Class SelectQuery
        Public Sub New(ByVal className As String)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Public Sub New(ByVal queryString As String)
        End Sub

        Public Sub New(ByVal query As SelectQuery)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection()
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements Collections.IEnumerable

        Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return New ManagementObject() {}.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
