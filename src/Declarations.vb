' Holds state shared across the program: title and version strings, the demo flag, data,
' settings-file and export paths, the single ADODB connection, the settings structure and the
' registry helper. gblnIsDemo starts True until registration code replaces it. DataItem pairs a
' name with a numeric value for list display.
Imports ADODB

Module Declarations
    Public pVersion As String = "2.2"
    Public proTitle As String = "Cute SMS Manager 2.2"
    Public pInternalVersion As Integer = 1
    Public gblnIsDemo As Boolean = True
    Public DemoMessage As String = "Cute sms manager"

    Public gDatapath As String
    Public gDatabaseFile As String
    ''' <summary>
    ''' Both paths are built from the executable's folder when the module first initialises, so they
    ''' do not depend on the working directory. The export path ends in a backslash so a file name
    ''' can be appended directly.
    ''' </summary>
    Public gINIFilePath As String = Application.StartupPath & "\cutesmsmanager.ini"
    Public GridFilePath As String
    Public gExcelFilePath As String = Application.StartupPath & "\"
    ''' <summary>
    ''' A single connection object is shared by every query in the program, and it is created here
    ''' but not opened.
    ''' </summary>
    Public cnOpen As New Connection

    Public blnGridResizeSave As Boolean = False

    Public gAddPrefix As String

    Public SMSSettings As Companydetail
    Public gFooter As String = ""
    Public gFooterLength As Integer = 0

    Public isDBConneted As Boolean
    Public isPortConneted As Boolean

    Public Enum DeleteType
        Outbox = 1
        SentItems = 2
    End Enum

    Public keyregister As New RegistryClass

    Public Structure Companydetail
        Dim SMSPort As Integer
        Dim SMSSettings As String
        Dim SMSAutoStart As Boolean
        Dim SMSRetry As Integer
        Dim SMSAutoRefresh As Integer
        Dim SMSAutoSend As Boolean
        Dim SMSAutoReceive As Boolean
        Dim SMSAutoReceiveMin As Integer
        Dim SMSDeleteMessage As Boolean
        Dim SMSReceiveNewMessage As Boolean
        Dim SMSPlaySound As Boolean

        Dim SMSDatabaseType As Integer
        Dim SMSDataPath As String
        Dim SMSServerName As String
        Dim SMSServerUser As String
        Dim SMSServerPassword As String
        Dim SMSServerPort As String
    End Structure


End Module

Public Class DataItem
    Public Data As Double
    Public Name As String

    Public Sub New(ByVal NameArgument As String, ByVal value As Double)
        Name = NameArgument
        Data = value
    End Sub

    ''' <summary>
    ''' ToString returns Name, so list controls display the name while the value stays available
    ''' through GetData.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function

    Public Function GetData() As Double
        Return Data
    End Function
End Class
