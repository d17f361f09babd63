' Stand-in for ADODB's Recordset (see Connection.vb): Open reads the whole result, as the static
' cursor that the program asks for. Only the members that the program calls.
Imports System.Collections.Generic

Public Class Recordset
    Private fNames As String()
    Private fRows As List(Of Object())
    Private fPosition As Integer

    Public Property CursorLocation() As CursorLocationEnum

    Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Connection, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
        ' CursorType, LockType and Options are ignored and every row is read at once, so
        ' RecordCount is the row count for any cursor, where ADO can give -1.
        ActiveConnection.Read(CStr(Source), fNames, fRows)
        fPosition = 0
    End Sub

    Public Sub Close()
        fRows = Nothing
    End Sub

    Public ReadOnly Property State() As ObjectStateEnum
        Get
            If fRows Is Nothing Then Return ObjectStateEnum.adStateClosed
            Return ObjectStateEnum.adStateOpen
        End Get
    End Property

    Public ReadOnly Property RecordCount() As Integer
        Get
            Return fRows.Count
        End Get
    End Property

    Public ReadOnly Property EOF() As Boolean
        Get
            Return fPosition >= fRows.Count
        End Get
    End Property

    ''' <summary>
    ''' Moving past the end raises no error here, unlike ADO, which raises one when EOF is already
    ''' True.
    ''' </summary>
    Public Sub MoveNext()
        fPosition += 1
    End Sub

    Public ReadOnly Property Fields() As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            Return Fields(Index)
        End Get
    End Property

    Friend ReadOnly Property Names() As String()
        Get
            Return fNames
        End Get
    End Property

    Friend ReadOnly Property Value(ByVal index As Integer) As Object
        Get
            Return fRows(fPosition)(index)
        End Get
    End Property
End Class

Public Class Fields
    Private ReadOnly fRecordset As Recordset

    Friend Sub New(ByVal recordset As Recordset)
        fRecordset = recordset
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return fRecordset.Names.Length
        End Get
    End Property

    ''' <summary>
    ''' By position, or by name without case.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                Dim position As Integer = Array.FindIndex(fRecordset.Names, Function(name) String.Equals(name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If position < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(Index))
                Return New Field(fRecordset, position)
            End If
            Return New Field(fRecordset, CInt(Index))
        End Get
    End Property
End Class

Public Class Field
    Private ReadOnly fRecordset As Recordset
    Private ReadOnly fIndex As Integer

    Friend Sub New(ByVal recordset As Recordset, ByVal index As Integer)
        fRecordset = recordset
        fIndex = index
    End Sub

    ''' <summary>
    ''' DBNull for NULL.
    ''' </summary>
    Public ReadOnly Property Value() As Object
        Get
            Return fRecordset.Value(fIndex)
        End Get
    End Property
End Class
