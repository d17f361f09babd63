' Stand-in for the serial port and the GSM phone on it: Mono on Linux never raises DataReceived and
' cannot open a pseudo-terminal as a port, and no phone is attached here. The phone is described by
' phone.ini beside the program (Application.StartupPath), in the program's INI form:
'   [Phone]      Port, Manufacturer, Provider, SMSCentre, and Battery and Signal as the two
'                numbers that +CBC and +CSQ answer (0,85)
'   [PhoneBook]  1=number,name  2=number,name ...
'   [Sent]       written by the phone: 1=number,text ... for each message that it sent
' Open fails as a missing port does unless that file names the port. Each command written, ended by
' CR, is answered once the program has written nothing for 250 ms, as a phone answers a burst of
' commands: the replies wait for ReadExisting, and DataReceived is raised on the port's own thread.
' The text after AT+CMGS (in PDU mode, its length and the PDU) is ended by Ctrl-Z. Only the members
' that the program calls.
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Namespace IO.Ports
    Public Enum StopBits
        One = 1
    End Enum

    Public Enum Parity
        None = 0
    End Enum

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class SerialPort
        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Public Property PortName As String
        Public Property BaudRate As Integer
        Public Property DataBits As Integer
        Public Property StopBits As StopBits
        Public Property Parity As Parity
        Public Property ReadTimeout As Integer
        Public Property WriteTimeout As Integer
        Public Property Encoding As Encoding
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean

        Private Shared ReadOnly Property PhoneFile As String = Path.Combine(Application.StartupPath, "phone.ini")
        Private ReadOnly fLock As New Object
        ' What the program wrote that the phone has not answered yet, and the replies not read yet.
        Private ReadOnly fWritten As New StringBuilder
        Private ReadOnly fReplies As New StringBuilder
        Private fLastWrite As Date
        Private fEventThread As Thread
        ' What followed AT+CMGS=, while the phone takes the message's text.
        Private fRecipient As String

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fEventThread IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If Not String.Equals(Value("Phone", "Port"), PortName, StringComparison.OrdinalIgnoreCase) Then Throw New IOException("No such file or directory")
            fRecipient = Nothing
            fEventThread = New Thread(AddressOf Answer) With {.IsBackground = True}
            fEventThread.Start()
        End Sub

        Public Sub Close()
            fEventThread = Nothing
        End Sub

        Public Sub Write(ByVal text As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock fLock
                fWritten.Append(text)
                fLastWrite = Now
            End SyncLock
        End Sub

        Public Function ReadExisting() As String
            SyncLock fLock
                ReadExisting = fReplies.ToString()
                fReplies.Length = 0
            End SyncLock
        End Function

        Public Sub DiscardInBuffer()
            SyncLock fLock
                fReplies.Length = 0
            End SyncLock
        End Sub

        Public Sub DiscardOutBuffer()
            SyncLock fLock
                fWritten.Length = 0
            End SyncLock
        End Sub

        ' The port's event thread, until the port is closed.
        Private Sub Answer()
            Do While fEventThread Is Thread.CurrentThread
                Thread.Sleep(50)
                Dim replies As String = ""
                SyncLock fLock
                    If Now >= fLastWrite.AddMilliseconds(250) Then replies = Answers()
                    fReplies.Append(replies)
                End SyncLock
                If replies <> "" Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs())
            Loop
        End Sub

        ' Answers each whole command, and a message's whole text; an unfinished one waits.
        Private Function Answers() As String
            Dim written As String = fWritten.ToString()
            Answers = ""
            Do
                Dim ending As Integer = written.IndexOf(If(fRecipient Is Nothing, ControlChars.Cr, Chr(26)))
                If ending < 0 Then Exit Do
                Dim part As String = written.Substring(0, ending).Trim(ControlChars.Cr, ControlChars.Lf, " "c)
                written = written.Substring(ending + 1)
                Answers &= If(fRecipient Is Nothing, Command(part), Send(part))
            Loop
            fWritten.Length = 0
            fWritten.Append(written)
        End Function

        Private Function Command(ByVal line As String) As String
            Dim upper As String = line.ToUpperInvariant()
            Select Case True
                Case line = ""
                    Return ""
                Case upper = "AT", upper = "AT+CMGF=0", upper = "AT+CMGF=1"
                    Return Ok("")
                Case upper = "ATI", upper = "AT+CGMI"
                    Return Ok(Value("Phone", "Manufacturer"))
                Case upper = "AT+COPS?"
                    Return Ok("+COPS: 0,0,""" & Value("Phone", "Provider") & """")
                Case upper = "AT+CSCA?"
                    Return Ok("+CSCA: """ & Value("Phone", "SMSCentre") & """,145")
                Case upper = "AT+CBC"
                    Return Ok("+CBC: " & Value("Phone", "Battery"))
                Case upper = "AT+CSQ"
                    Return Ok("+CSQ: " & Value("Phone", "Signal"))
                Case upper.StartsWith("AT+CMGS=")
                    fRecipient = line.Substring(8).Trim(""""c)
                    Return vbCrLf & "> "
                Case upper.StartsWith("AT+CPBR=")
                    Dim entry() As String = Split(Value("PhoneBook", line.Substring(8)), ",", 2)
                    If UBound(entry) = 1 Then Return Ok("+CPBR: " & line.Substring(8) & ",""" & entry(0) & """,129,""" & entry(1) & """")
            End Select
            Return vbCrLf & "ERROR" & vbCrLf
        End Function

        ' The phone sends the message and keeps it in its sent list.
        Private Function Send(ByVal text As String) As String
            Dim number As Integer = 1
            Do While Value("Sent", CStr(number)) <> ""
                number += 1
            Loop
            WritePrivateProfileString("Sent", CStr(number), fRecipient & "," & text, PhoneFile)
            fRecipient = Nothing
            Return Ok("+CMGS: " & number)
        End Function

        Private Shared Function Ok(ByVal reply As String) As String
            If reply = "" Then Return vbCrLf & "OK" & vbCrLf
            Return vbCrLf & reply & vbCrLf & vbCrLf & "OK" & vbCrLf
        End Function

        Private Shared Function Value(ByVal section As String, ByVal key As String) As String
            Dim text As New StringBuilder(1000)
            GetPrivateProfileString(section, key, "", text, 1000, PhoneFile)
            Return text.ToString()
        End Function
    End Class
End Namespace
