Namespace ExcelSDK
    ''' <summary>
    ''' Writes a worksheet as a BIFF .xls file: a BOF record, one LABEL record a cell and an EOF
    ''' record. Each record starts with its type and its length, as 16-bit little-endian words.
    ''' </summary>
    Public Class ExcelWriter
        Private ReadOnly fWriter As System.IO.BinaryWriter

        Public Sub New(ByVal pStream As System.IO.Stream)
            fWriter = New System.IO.BinaryWriter(pStream)
        End Sub

        Public Sub BeginWrite()
            ' BOF: version 0, a worksheet (&H10).
            WriteWords(&H809, 8, 0, &H10, 0, 0)
        End Sub

        Public Sub WriteCell(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pValue As String)
            Dim bytes As Byte() = System.Text.Encoding.GetEncoding(1252).GetBytes(pValue & "")
            ' LABEL: row, column, format 0, then the text's length and its bytes.
            WriteWords(&H204, 8 + bytes.Length, pRow, pColumn, 0, bytes.Length)
            fWriter.Write(bytes)
        End Sub

        Public Sub EndWrite()
            WriteWords(&HA, 0)
            fWriter.Flush()
        End Sub

        Private Sub WriteWords(ByVal ParamArray pWords As Integer())
            For Each word As Integer In pWords
                fWriter.Write(CUShort(word))
            Next
        End Sub
    End Class
End Namespace
