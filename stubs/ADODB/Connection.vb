' Stand-in for ADODB's Connection, a COM library that this machine does not have. A connection
' through the Access driver (DBQ=<file>) hands the program's SQL to SQLite through Mono.Data.Sqlite;
' one to an Excel workbook (Data Source=<file>; Excel in Extended Properties) reads its sheets with
' ExcelDataReader. Only the members that the program calls.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader
Imports Mono.Data.Sqlite

Public Class Connection
    Private fDatabase As SqliteConnection
    Private fWorkbook As String

    Public ReadOnly Property State() As ObjectStateEnum
        Get
            If fDatabase Is Nothing And fWorkbook Is Nothing Then Return ObjectStateEnum.adStateClosed
            Return ObjectStateEnum.adStateOpen
        End Get
    End Property

    Public Sub Open(ByVal ConnectionString As String)
        Dim database As String = Setting(ConnectionString, "DBQ")
        Dim file As String = If(database, Setting(ConnectionString, "Data Source"))
        If file Is Nothing OrElse Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & file & "'.", file)
        If database Is Nothing Then
            fWorkbook = file
        Else
            fDatabase = New SqliteConnection("Data Source=" & file)
            fDatabase.Open()
        End If
    End Sub

    Public Sub Execute(ByVal CommandText As String)
        ' Jet reads "delete * from t" as "delete from t".
        CommandText = Regex.Replace(CommandText, "^\s*delete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
        Using command As New SqliteCommand(CommandText, fDatabase)
            command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Close()
        If fDatabase IsNot Nothing Then fDatabase.Close()
        fDatabase = Nothing
        fWorkbook = Nothing
    End Sub

    ''' <summary>
    ''' Reads the whole result of a query into names and rows. Columns declared OLEDATE hold Access's
    ''' day numbers (days since 30/12/1899) and come back as Date.
    ''' </summary>
    Friend Sub Read(ByVal source As String, ByRef names As String(), ByRef rows As List(Of Object()))
        rows = New List(Of Object())
        If fWorkbook IsNot Nothing Then
            names = ReadSheet(source, rows)
            Return
        End If
        Using command As New SqliteCommand(source, fDatabase), reader As SqliteDataReader = command.ExecuteReader()
            names = New String(reader.FieldCount - 1) {}
            For index As Integer = 0 To names.Length - 1
                names(index) = reader.GetName(index)
            Next
            Do While reader.Read()
                Dim row(names.Length - 1) As Object
                reader.GetValues(row)
                For index As Integer = 0 To row.Length - 1
                    If Not IsDBNull(row(index)) AndAlso String.Equals(reader.GetDataTypeName(index), "OLEDATE", StringComparison.OrdinalIgnoreCase) Then
                        row(index) = Date.FromOADate(Convert.ToDouble(row(index)))
                    End If
                Next
                rows.Add(row)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Answers "Select * from [Sheet$A1:Z10]" as Jet does with HDR=NO: the rows of that sheet within
    ''' the range, columns A to Z as fields F1 to F26 by position, empty cells as DBNull.
    ''' </summary>
    Private Function ReadSheet(ByVal source As String, ByVal rows As List(Of Object())) As String()
        Dim range As Match = Regex.Match(source, "\[(?<sheet>.+)\$A(?<first>-?\d+):Z(?<last>\d+)\]", RegexOptions.IgnoreCase)
        If Not range.Success Then Throw New ArgumentException("Not a sheet range: " & source)
        Dim names(25) As String
        For index As Integer = 0 To 25
            names(index) = "F" & (index + 1)
        Next
        Using stream As FileStream = IO.File.Open(fWorkbook, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
            Do
                If String.Equals(reader.Name, range.Groups("sheet").Value, StringComparison.OrdinalIgnoreCase) Then
                    Dim rowNumber As Integer = 0
                    Do While reader.Read()
                        rowNumber += 1
                        If rowNumber >= CInt(range.Groups("first").Value) And rowNumber <= CInt(range.Groups("last").Value) Then
                            Dim row(25) As Object
                            For index As Integer = 0 To 25
                                row(index) = If(index < reader.FieldCount, reader.GetValue(index), Nothing)
                                If row(index) Is Nothing Then row(index) = DBNull.Value
                            Next
                            rows.Add(row)
                        End If
                    Loop
                    Return names
                End If
            Loop While reader.NextResult()
        End Using
        Throw New ArgumentException("The sheet '" & range.Groups("sheet").Value & "' is not in the workbook.")
    End Function

    ''' <summary>
    ''' A value of the connection string, with the program's backslashes turned into this machine's
    ''' separator; Nothing when the string does not name it.
    ''' </summary>
    Private Shared Function Setting(ByVal connectionString As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(connectionString, "(^|;)\s*" & name & "\s*=(?<value>[^;]*)", RegexOptions.IgnoreCase)
        If Not found.Success Then Return Nothing
        Return found.Groups("value").Value.Trim().Replace("\"c, Path.DirectorySeparatorChar)
    End Function
End Class
