' Drives a phone or GSM modem on a serial port with AT commands: it opens the port from INI
' settings, queries device facts, sends SMS, and reads the phone book and the message list. Each
' exchange writes to the port and then spins on the caller's thread with Application.DoEvents.
' Meanwhile the SerialPort DataReceived handler, on its own thread, appends replies to
' gReceiveData and signals back through shared fields. Short commands go through sendIt, which
' waits for a matched reply or a time limit; the phone book and inbox reads use Waiting, which
' returns only after a long silence, with fRunFun telling the handler how to treat each chunk.
' GetManufacture sets the flag that makes SendSMS build a PDU instead of using text mode, and that
' PDU uses the centre number cached by GetSmsCenterNo, so both must run before such a send.
Imports System.Threading
''' <summary>
''' Holds one serial port and all exchange state in fields shared by the caller's waiting loops and
''' the receive handler, so overlapping operations on one instance would share gReceiveData, fRunFun
''' and doit.
''' </summary>
Public Class SMSClass
    ''' <summary>
    ''' mOK and mErr hold the success and error text of the command sendIt last sent; the receive
    ''' handler searches each incoming chunk for them.
    ''' </summary>
    Dim mOK
    Dim mErr
    ''' <summary>
    ''' Set by the receive handler to "OK", "ERR" or the raw chunk; SendSMS reads it after each
    ''' sendIt.
    ''' </summary>
    Dim mResult
    ''' <summary>
    ''' The flag sendIt loops on: the receive handler sets it True when a reply matches, and sendIt
    ''' sets it True itself on timeout.
    ''' </summary>
    Dim doit As Boolean
    ''' <summary>
    ''' flblnCount and fCheckCount form Waiting's idle counter; the receive handler clears both
    ''' whenever data arrives, so only silent ticks count.
    ''' </summary>
    Private flblnCount As Boolean
    Private fCheckCount As Integer
    Private fSystemTested As Boolean
    ''' <summary>
    ''' Accumulates raw replies; callers clear it before writing a command and parse it after the
    ''' wait.
    ''' </summary>
    Private gReceiveData As String
    ''' <summary>
    ''' Set by GetManufacture; while True, SendSMS sends in PDU mode.
    ''' </summary>
    Private blnSonyEricsson As Boolean = False
    ''' <summary>
    ''' WithEvents wires DataReceived to mscomm_DataReceived, which SerialPort raises on a secondary
    ''' thread, not the caller's.
    ''' </summary>
    Private WithEvents Mscomm As New IO.Ports.SerialPort

#Region "Public Variables"
    ''' <summary>
    ''' These back the public properties, but Connect overwrites fPortName and fBaudRate from the
    ''' INI file and sets fixed parity and stop bits, so the parity, handshake and stop-bit values
    ''' here are never applied to the port.
    ''' </summary>
    Private fPortName As String
    ''' <summary>
    ''' The number after "COM" in the port name, set by Connect and written into every PDU as
    ''' UserData.
    ''' </summary>
    Private gComport As Integer = 1
    Private fBaudRate As BaudRates = BaudRates.B9600
    Private fParitys As Paritys = Paritys.None
    Private fHandshakes As Handshakes = Handshakes.None
    Private fStopBit As StopBit = StopBit.One

    ''' <summary>
    ''' Filled by GetSmsCenterNo; ConvertToSonyEricsson swaps its digits into the PDU.
    ''' </summary>
    Private fSMSCentreNo As String
    Private flastErrorMessage As String
    ''' <summary>
    ''' Selects how the receive handler treats incoming data: "GETADDRESS", "GETINBOX", or empty for
    ''' sendIt-style replies. The readers reset it to empty when done or on error.
    ''' </summary>
    Private fRunFun As String
    ''' <summary>
    ''' Per-entry lists grown while reading; they are copied into fContactdetails and fInboxdetail
    ''' at the end of each read.
    ''' </summary>
    Private fContactNo() As String
    Private fContactName() As String
    ''' <summary>
    ''' Starts with bound 0, so ContactCount returns 0 until ReadPhoneBook runs.
    ''' </summary>
    Private fContactdetails(,) As String = New String(0, 0) {}
    Private fInboxNo() As String
    Private fInboxTime() As String
    Private fInboxDate() As String
    Private fInboxMsg() As String
    ''' <summary>
    ''' Only four cells per message are used: (p,0,0,0) number, (p,1,0,0) time, (p,0,1,0) date,
    ''' (p,0,0,1) text. The initial bound 0 makes InboxCount 0 before GetInbox.
    ''' </summary>
    Private fInboxdetail(,,,) As String = New String(0, 0, 0, 0) {}
    ''' <summary>
    ''' Shared with the receive handler: during the phone-book read flinti is the next index to
    ''' request and flintj is one past the last stored entry.
    ''' </summary>
    Private flinti As Integer
    Private flintj As Integer = 1
#End Region

    ''' <summary>
    ''' SendSMS, Connect, both readers, sendIt and the receive handler clear this at their start and
    ''' store Err.Description here on failure; the handler clears it for every chunk, so a message
    ''' can be wiped by later data.
    ''' </summary>
    Public Property GetLastError() As String
        Get
            Return flastErrorMessage
        End Get
        Set(ByVal value As String)
            flastErrorMessage = value
        End Set
    End Property

    ''' <summary>
    ''' Connect replaces this from the INI file, so a value set here before Connect is overwritten.
    ''' </summary>
    Public Property PortName() As String
        Get

            Return fPortName
        End Get
        Set(ByVal value As String)
            fPortName = value
        End Set
    End Property

    ''' <summary>
    ''' Connect also reads this from the INI file, overwriting any value set here.
    ''' </summary>
    Public Property BaudRate() As BaudRates
        Get
            Return fBaudRate
        End Get
        Set(ByVal value As BaudRates)
            fBaudRate = value
        End Set
    End Property

    ''' <summary>
    ''' Stored only; Connect does not apply handshaking, parity or stop bits from these properties.
    ''' </summary>
    Public Property Handshake() As Handshakes
        Get
            Return fHandshakes
        End Get
        Set(ByVal value As Handshakes)
            fHandshakes = value
        End Set
    End Property

    Public Property Parity() As Paritys
        Get
            Return fParitys
        End Get
        Set(ByVal value As Paritys)
            fParitys = value
        End Set
    End Property

    Public Property StopBits() As StopBit
        Get
            Return fStopBit
        End Get
        Set(ByVal value As StopBit)
            fStopBit = value
        End Set
    End Property

    ''' <summary>
    ''' Sends a bare AT and reports whether the device answered with either OK or ERROR within
    ''' sendIt's limit; the result is cached in fSystemTested.
    ''' </summary>
    Function TestSystem() As Boolean
        Try
            TestSystem = sendIt("AT", "OK", "ERROR", 1)
            fSystemTested = TestSystem

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : TestSystem" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' getDevType cuts the ATI reply down to one line, then CompMsg strips line breaks and the
    ''' result is upper-cased; a timeout gives "UnKnown".
    ''' </summary>
    Function GetMachineName() As String
        Try
            If fSystemTested = False Then
            End If
            gReceiveData = ""
            If sendIt("ATI", "OK", "ERROR", 1) Then
                Application.DoEvents()
                GetMachineName = UCase(CompMsg(getDevType(gReceiveData)))
            Else
                GetMachineName = "UnKnown"
            End If

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetMachineName" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Besides returning the upper-cased AT+CGMI reply, it sets blnSonyEricsson when the name
    ''' contains "SONY"; a failed query gives "UnKnown" and clears the flag, so a later call can
    ''' switch SendSMS back to text mode.
    ''' </summary>
    Function GetManufacture() As String
        Try
            gReceiveData = ""
            If sendIt("AT+CGMI", "OK", "ERROR", 1) Then
                Application.DoEvents()
                GetManufacture = UCase(CompMsg(ConvertManufacturerName(gReceiveData)))
            Else
                GetManufacture = "UnKnown"
            End If
            'Check Manufacturer is sony ericsson or not
            If InStr(GetManufacture, "SONY") > 0 Or InStr(GetManufacture, "sony") > 0 Then
                blnSonyEricsson = True
            Else
                blnSonyEricsson = False
            End If

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetManufacture" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Returns the text between the first pair of double quotes in the AT+COPS? reply: +COPS:
    ''' 0,0,"Name" gives Name.
    ''' </summary>
    Function GetServiceProvider() As String
        Try
            gReceiveData = ""
            If sendIt("AT+COPS?", "OK", "ERROR", 1) Then
                Application.DoEvents()
                Return CompMsg(getProvider(gReceiveData))
            Else
                Return "UnKnown"
            End If
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetServiceProvider" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Caches the result in fSMSCentreNo, "UnKnown" included, and ConvertToSonyEricsson then uses
    ''' that cached text as it is.
    ''' </summary>
    Function GetSmsCenterNo() As String
        Try
            gReceiveData = ""
            If sendIt("AT+CSCA?", "OK", "ERROR", 1) Then
                Application.DoEvents()
                GetSmsCenterNo = CompMsg(SMSCentreNumber(gReceiveData))
            Else
                GetSmsCenterNo = "UnKnown"
            End If
            fSMSCentreNo = GetSmsCenterNo

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetSmsCenterNo" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    Function GetBatteryLevel() As String
        Try
            gReceiveData = ""
            If sendIt("AT+CBC", "OK", "ERROR", 1) Then
                Application.DoEvents()
                ' Takes exactly two characters after the first comma: "+CBC: 0,85" gives "85%"; a
                ' one-digit level brings the following line break along, which CompMsg removes, so
                ' "0,7" then CR gives "7%".
                GetBatteryLevel = CompMsg(Mid(gReceiveData, InStr(gReceiveData, ",") + 1, 2)) + "%"
            Else
                GetBatteryLevel = "UnKnown"
            End If
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetBatteryLevel" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    Function GetSignalStrength() As String
        Try
            gReceiveData = ""
            If sendIt("AT+CSQ", "OK", "ERROR", 1) Then
                Application.DoEvents()
                ' The signal is the number before the comma of "+CSQ: 20,99", on a scale of 0 to
                ' 31 (the number after it is the bit error rate): 20 gives "64%".
                GetSignalStrength = Val(Mid(gReceiveData, InStr(gReceiveData, ":") + 1)) * 100 \ 31 & "%"
            Else
                GetSignalStrength = "UnKnown"
            End If

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetSignalStrength" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Drops the first six characters, then cuts after the first LF (or the first CR when there is
    ''' no LF), keeping that character for CompMsg to strip. Empty input returns an empty string.
    ''' </summary>
    Function getDevType(ByVal s)
        Try
            Dim r, l, d

            r = "" : l = 0
            If Len(s) > 0 Then
                r = Mid(s, 7)
                d = InStr(r, Chr(10))
                If d = 0 Then d = InStr(r, Chr(13))
                If d > 0 Then r = Mid(r, 1, d)
            End If
            getDevType = r
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : getDevType" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Removes every "OK" and all CR and LF, so the remaining reply lines run together into one
    ''' string.
    ''' </summary>
    Function ConvertManufacturerName(ByVal s)
        Try
            Dim d As Object
            If Len(s) > 0 Then
                d = Replace(s, "OK", "")
                d = Replace(d, Chr(13), "")
                d = Replace(d, Chr(10), "")
            End If
            ConvertManufacturerName = d
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : ConvertManufacturerName" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' When the reply has no quote InStr gives 0 and the whole reply is returned; with only one
    ''' quote, everything after it is returned.
    ''' </summary>
    Function getProvider(ByVal s)
        Try
            Dim l, r, d
            d = "" : l = 0
            If Len(s) > 0 Then
                l = InStr(s, Chr(34))
                d = Mid(s, l + 1)
                r = InStr(d, Chr(34))
                If r > 0 Then d = Mid(d, 1, r - 1)
            End If
            getProvider = d
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : getProvider" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Like getProvider, but starts two characters after the first quote, dropping the first
    ''' character of the number: "+123",145 gives 123.
    ''' </summary>
    Function SMSCentreNumber(ByVal s)
        Try
            Dim l, r, d
            d = "" : l = 0
            If Len(s) > 0 Then
                l = InStr(s, Chr(34))
                d = Mid(s, l + 2)
                r = InStr(d, Chr(34))
                If r > 0 Then d = Mid(d, 1, r - 1)
            End If
            SMSCentreNumber = d
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : SMSCentreNumber" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' GetInbox leaves one spare row past the last message, so with 3 messages this returns 3 and
    ''' rows 0 to 2 hold them; when nothing was parsed it returns 1.
    ''' </summary>
    Function InboxCount() As Integer
        'Gets the inbox count after reading inbox
        InboxCount = UBound(fInboxdetail, 1)
    End Function

    ''' <summary>
    ''' Returns the raw text gathered by the most recent exchange.
    ''' </summary>
    Function GetLastMessage() As String
        GetLastMessage = gReceiveData
    End Function
    ''' <summary>
    ''' ReadPhoneBook sizes the table one row past the lists' bound, so with two contacts this
    ''' returns 3 (rows 2 and 3 empty) and with none it returns 2.
    ''' </summary>
    Function ContactCount() As Integer
        ContactCount = UBound(fContactdetails, 1)
    End Function

    ''' <summary>
    ''' pDetail is used directly as the column: Contact.Name (0) reads the name, Contact.PhoneNo (1)
    ''' the number. Positions at or past ContactCount return an empty string; empty rows inside that
    ''' range return Nothing.
    ''' </summary>
    Function GetContactDetails(ByVal pPosition As Integer, ByVal pDetail As Contact) As String
        'Gets the Contract content stored in "fContactdetails" from specific Position and from specific Type of content (i.e. Name or No)
        Try
            Try
                If UBound(fContactdetails, 1) > pPosition Then
                    GetContactDetails = fContactdetails(pPosition, pDetail)
                Else
                    GetContactDetails = ""
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetContactDetails" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' The Inbox enum values are not used as indexes; each case picks one of the four used cells.
    ''' Positions at or past InboxCount return an empty string.
    ''' </summary>
    Function GetInboxDetails(ByVal pPosition As Integer, ByVal pType As Inbox) As String
        'Gets the Inbox content stored in "fInboxdetail" from specific Position and from specific Type of content (i.e. No, Message, Date or Time)
        Try
            Try
                If UBound(fInboxdetail, 1) > pPosition Then
                    Select Case pType
                        Case Inbox.PhoneNo
                            GetInboxDetails = fInboxdetail(pPosition, 0, 0, 0)
                        Case Inbox.MessageTime
                            GetInboxDetails = fInboxdetail(pPosition, 1, 0, 0)
                        Case Inbox.MessageDate
                            GetInboxDetails = fInboxdetail(pPosition, 0, 1, 0)
                        Case Inbox.Message
                            GetInboxDetails = fInboxdetail(pPosition, 0, 0, 1)
                    End Select
                Else
                    GetInboxDetails = ""
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : GetInboxDetails" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Sends any command with CR LF and returns what arrives before Waiting's idle stretch ends.
    ''' fRunFun is empty here, so the handler appends every chunk and may also set doit and mResult
    ''' against the last sendIt's strings.
    ''' </summary>
    Function ATCommand(ByVal pATCommand As String) As String
        Try
            gReceiveData = ""
            Mscomm.Write(pATCommand & Chr(13) & Chr(10))
            Waiting()
            Return gReceiveData

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : ATCommand" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    Function IsConnected() As Boolean
        If Mscomm.IsOpen = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Pending input and output are discarded before closing, so unread replies are lost.
    ''' </summary>
    Function CloseConnection() As Boolean
        Try
            If Mscomm.IsOpen = True Then
                Mscomm.DiscardInBuffer()
                Mscomm.DiscardOutBuffer()
                Mscomm.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : CloseConnection" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the final step's reply matched OK; device errors and timeouts give
    ''' False, and an exception gives False with the reason in flastErrorMessage. mResult is shared
    ''' with sendIt and cleared before each path so a previous value cannot satisfy the checks.
    ''' </summary>
    Function SendSMS(ByVal MobNo, ByVal Msg) As Boolean
        'Sends SMS to the mobile phone
        Try
            flastErrorMessage = ""
            'Port is closed then? Open!
            If Mscomm.IsOpen = False Then
                ' Connect's result is not checked; if the open fails, the writes below throw and
                ' the Catch records the error.
                Connect()
            End If

            Dim lnth As Integer
            If blnSonyEricsson Then
                ' Msg becomes the full PDU hex text and lnth receives the TPDU octet count that
                ' AT+CMGS needs in PDU mode.
                Msg = ConvertToSonyEricsson(Msg, MobNo, lnth)
            End If

            Application.DoEvents()

            ' This local shadows the class field that sendIt and the handler use; it holds only
            ' sendIt's return values.
            Dim doit As Boolean
            Dim doit1 As Boolean
            If blnSonyEricsson Then
                mResult = ""
                doit1 = sendIt("AT" & Chr(13) & Chr(10), "OK", "ERROR", 1)
                If doit1 Then
                    ' Switches to PDU mode; the text mode that Connect set is restored after the
                    ' send, below.
                    doit1 = sendIt("AT+CMGF=0" & Chr(13) & Chr(10), "OK", "ERROR", 1)
                    If doit1 Then
                        doit1 = sendIt("AT+CMGS=" & lnth & Chr(13) & Chr(10), ">", "ERROR", 1)
                        ' sendIt was given ">" as its success text, so the prompt matches the
                        ' handler's first branch and sets mResult to "OK".
                        If doit1 And mResult = "OK" Then
                            ' Chr(26), Ctrl-Z, ends the message body; the device then replies OK
                            ' or ERROR.
                            doit = sendIt(Msg & Chr(26), "OK", "ERROR", 1)
                        End If
                    End If
                End If
            Else
                mResult = ""
                ' In text mode the number is sent quoted; Connect has already selected text mode
                ' with AT+CMGF=1.
                doit = sendIt("AT+CMGS=" & Chr(34) & MobNo & Chr(34), ">", "ERROR", 1)
                ' The text follows only the prompt, which leaves mResult "OK"; an error leaves "ERR".
                If doit And mResult = "OK" Then
                    doit = sendIt(Msg & Chr(26), "OK", "ERROR", 1)
                End If
            End If
            Dim pos As Integer
            pos = InStr(mResult, "OK")
            ' doit is True for any matched reply, error text included, so the send succeeded only
            ' when the last step's reply was also the OK.
            If doit And pos > 0 Then
                SendSMS = True
            Else
                SendSMS = False
            End If
            ' Runs after success or failure but not after an exception, so an exception partway
            ' through leaves the device in PDU mode.
            If blnSonyEricsson Then sendIt("AT+CMGF=1" & Chr(13) & Chr(10), "OK", "ERROR", 1)

            Application.DoEvents()

        Catch ex As Exception
            flastErrorMessage = "Sending error : " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Requests entry 1 and lets the receive handler request each following entry; the read ends
    ''' when Waiting sees its idle stretch, and the collected lists are then copied into
    ''' fContactdetails with the name in column 0 and the number in column 1.
    ''' </summary>
    Sub ReadPhoneBook()
        'Reads the phonebook of mobile phone Search for "AT+CPBR=?" corresponding command for mobile phone
        Try
            gReceiveData = ""
            flastErrorMessage = ""
            fRunFun = "GETADDRESS"
            flinti = 1
            flintj = 1
            ' Two slots to start; the handler grows them with ReDim Preserve as entries arrive.
            ReDim fContactNo(1)
            ReDim fContactName(1)
            Mscomm.Write("at+cpbr=1" & Chr(13) & Chr(10))
            Waiting()

            ' One row past the lists' bound; ContactCount reports this bound.
            ReDim fContactdetails(UBound(fContactNo, 1) + 1, 1)
            ' flinti is reused as the loop variable here, after the handler has stopped using it
            ' as the request index.
            For flinti = 0 To fContactNo.Length - 1
                fContactdetails(flinti, 0) = fContactName(flinti)
                fContactdetails(flinti, 1) = fContactNo(flinti)
            Next
            fRunFun = ""
        Catch ex As Exception
            flastErrorMessage = Err.Description
            fRunFun = ""
        End Try
    End Sub

    ''' <summary>
    ''' Sends AT+CMGL "ALL", collects the whole listing in gReceiveData through the GETINBOX branch,
    ''' and parses it after Waiting returns. Each piece after a "CMGL" split is one listing entry;
    ''' entries whose text carries the marker strings below are joined into one message.
    ''' </summary>
    Sub GetInbox()
        'Reads the messages of the mobile phone Search for "AT+CMGL=?" corresponding command for mobile phone
        Try
            flastErrorMessage = ""
            Dim w1 As String
            Dim I As Integer
            Dim vMessage As String
            gReceiveData = ""
            fRunFun = "GETINBOX"
            flinti = 1
            flintj = 1
            ReDim fInboxNo(1)
            ReDim fInboxTime(1)
            ReDim fInboxDate(1)
            ReDim fInboxMsg(1)
            Mscomm.Write("at+cmgl=" & Chr(34) & "ALL" & Chr(34) & Chr(13) & Chr(10))
            Waiting()

            Dim vArr() As String
            ' Splitting on "CMGL" leaves the text before the first entry in vArr(0) and one entry
            ' per later piece, each starting with the rest of its header, such as ": 1,"REC
            ' READ",...".
            vArr = Split(gReceiveData, "CMGL")
            flintj = 0
            For flinti = 0 To UBound(vArr)
                Dim vArr1() As String
                vArr1 = Split(vArr(flinti), Chr(13))
                ' Needs at least three CR-separated pieces (header, text, rest) and six
                ' comma-separated fields; other pieces, such as the text before the first "CMGL",
                ' are skipped.
                If UBound(vArr1) > 1 Then
                    Dim vArr2() As String
                    vArr2 = Split(vArr(flinti), ",")
                    If UBound(vArr2) > 4 Then
                        ' The lists are grown one past flintj so the current row exists. They are
                        ' written on every accepted entry, but flintj moves only when a message is
                        ' committed, so a joined message keeps the number, date and time of its
                        ' last entry.
                        ReDim Preserve fInboxNo(flintj + 1)
                        ReDim Preserve fInboxTime(flintj + 1)
                        ReDim Preserve fInboxDate(flintj + 1)
                        ReDim Preserve fInboxMsg(flintj + 1)

                        ' For a header like : 1,"REC READ","+123","","dd/mm/yy,hh:mm:ss" field 2
                        ' is the number, field 4 the date and field 5, cut at the CR, the time,
                        ' because the timestamp's own comma splits it in two.
                        fInboxNo(flintj) = Replace(vArr2(2), Chr(34), "")

                        Dim vArr3() As String
                        vArr3 = Split(vArr2(5), Chr(13))

                        fInboxDate(flintj) = Replace(vArr2(4), Chr(34), "")
                        fInboxTime(flintj) = Replace(vArr3(0), Chr(34), "")

                        ' vArr1(1) is the line after the header, the first line of the text; later
                        ' lines of a multi-line message are not read.
                        w1 = vArr1(1)
                        w1 = Replace(w1, Chr(13) & Chr(10), "")
                        w1 = Replace(w1, Chr(13), "")
                        w1 = Replace(w1, Chr(10), "")

                        If InStr(w1, "?@o0! @") > 0 Then
                            w1 = w1
                        End If

                        If InStr(w1, "?@o@& @") > 0 Or InStr(w1, "?@o@  @") > 0 Or InStr(w1, "?@o0! @") > 0 Then
                            w1 = Replace(w1, "?@o@& @", "")
                            w1 = Replace(w1, "?@o@&?@", "")
                            w1 = Replace(w1, "?@o@  @", "")
                            w1 = Replace(w1, "?@o@ ?@", "")
                            w1 = Replace(w1, "?@o0! @", "")
                            w1 = Replace(w1, "?@o0!?@", "")

                            I = I + 1
                            vMessage = w1
                        ElseIf InStr(w1, "?@o@&?@") > 0 Or InStr(w1, "?@o@ ?@") > 0 Or InStr(w1, "?@o0!?@") > 0 Then
                            w1 = Replace(w1, "?@o@& @", "")
                            w1 = Replace(w1, "?@o@&?@", "")
                            w1 = Replace(w1, "?@o@  @", "")
                            w1 = Replace(w1, "?@o@ ?@", "")
                            w1 = Replace(w1, "?@o0! @", "")
                            w1 = Replace(w1, "?@o0!?@", "")

                            I = I + 1
                            vMessage = vMessage & w1
                        Else
                            If InStr(w1, "?@o@") > 0 Then
                            Else
                                vMessage = vMessage & w1
                                I = 0
                            End If
                        End If

                        ' Tested on the unstripped line, so an entry carrying one of the last
                        ' three markers ends the run and commits the joined text.
                        If InStr(vArr1(1), "?@o@&?@") > 0 Or InStr(vArr1(1), "?@o@ ?@") > 0 Or InStr(vArr1(1), "?@o0!?@") > 0 Then
                            I = 0
                        End If

                        ' Commit: the text goes into the current row, flintj moves on and vMessage
                        ' is cleared for the next message.
                        If I = 0 Then
                            fInboxMsg(flintj) = vMessage
                            flintj = flintj + 1
                            vMessage = ""
                        End If

                    End If
                End If
            Next
            ' One row for each index 0 to UBound(fInboxNo); InboxCount reports this bound.
            ReDim fInboxdetail(UBound(fInboxNo, 1), 1, 1, 1)
            For flinti = 0 To UBound(fInboxNo, 1)
                fInboxdetail(flinti, 0, 0, 0) = fInboxNo(flinti)
                fInboxdetail(flinti, 1, 0, 0) = fInboxTime(flinti)
                fInboxdetail(flinti, 0, 1, 0) = fInboxDate(flinti)
                fInboxdetail(flinti, 0, 0, 1) = fInboxMsg(flinti)
            Next

            fRunFun = ""

        Catch ex As Exception
            flastErrorMessage = Err.Description
            fRunFun = ""
        End Try
    End Sub

    ''' <summary>
    ''' Reads port and baud rate from the INI file, opens the port with 8 data bits, one stop bit,
    ''' no parity and 300 ms read and write timeouts, and sends AT and AT+CMGF=1 without waiting.
    ''' Returns True once those writes succeed; any exception returns False with the reason in
    ''' flastErrorMessage.
    ''' </summary>
    Function Connect() As Boolean
        'Connects the mobile phone from the application (Basically it initialize the contact to mobile phone in order to receive and send SMS to it)
        Try
            flastErrorMessage = ""
            ' The value is padded with spaces and cut at the first space, so anything after the
            ' port name is ignored: "COM3 x" gives "COM3". InStr is 1-based, so Substring keeps
            ' that space, which Trim removes.
            fPortName = ReadINI("General", "Port", gINIFilePath, "COM1") + "                                 "
            fPortName = Trim(fPortName.Substring(0, InStr(fPortName, " ")))
            ' The enum values equal the rates, so "9600" converts straight to BaudRates.B9600.
            fBaudRate = CInt(Val(ReadINI("General", "Baud", gINIFilePath, "9600")))
            fPortName = Trim(fPortName)
            Mscomm.PortName = fPortName
            ' Expects a name of the form COMn: "COM12" gives 12 and "COM" alone gives 0; a name
            ' shorter than three characters makes Substring throw into the Catch.
            gComport = Val(fPortName.Substring(3, Len(fPortName) - 3))
            ' A rate not listed leaves Mscomm.BaudRate at its current value, 9600 for a new
            ' SerialPort.
            Select Case fBaudRate
                Case BaudRates.B600
                    Mscomm.BaudRate = 600
                Case BaudRates.B1200
                    Mscomm.BaudRate = 1200
                Case BaudRates.B2400
                    Mscomm.BaudRate = 2400
                Case BaudRates.B4800
                    Mscomm.BaudRate = 4800
                Case BaudRates.B9600
                    Mscomm.BaudRate = 9600
                Case BaudRates.B19200
                    Mscomm.BaudRate = 19200
                Case BaudRates.B38400
                    Mscomm.BaudRate = 38400
                Case BaudRates.B57600
                    Mscomm.BaudRate = 57600
            End Select
            Mscomm.DataBits = 8
            Mscomm.StopBits = IO.Ports.StopBits.One
            Mscomm.Parity = IO.Ports.Parity.None
            Mscomm.ReadTimeout = 300
            Mscomm.WriteTimeout = 300
            ' ISO-8859-1 maps each character to one byte and back, so codes 0 to 255 pass through
            ' unchanged.
            Mscomm.Encoding = System.Text.Encoding.GetEncoding("iso-8859-1")
            Mscomm.Open()
            Mscomm.DtrEnable = True
            Mscomm.RtsEnable = True

            Mscomm.Write("AT" & Chr(13))
            Mscomm.Write("AT+CMGF=1" & Chr(13))
            Return True
        Catch ex As Exception
            Connect = False
            flastErrorMessage = "Connection Failed!!! " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Reads whatever is buffered, resets Waiting's idle counter, then dispatches on fRunFun. It
    ''' runs on the port's event thread while the caller spins in sendIt or Waiting, so all hand-off
    ''' goes through the shared fields.
    ''' </summary>
    Private Sub mscomm_DataReceived(ByVal sender As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs) Handles Mscomm.DataReceived
        Dim received As Object
        Dim gName As String
        Dim gMobNo As String
        Try
            flastErrorMessage = ""
            received = Mscomm.ReadExisting()
            flblnCount = False
            fCheckCount = 0

            ' mOK, mErr and ">" are searched for within this one chunk only.
            Select Case fRunFun
                Case "GETADDRESS"
                    Dim vArr As String()
                    ' A phone-book reply such as +CPBR: 1,"123",129,"Ann" splits on commas into
                    ' four or more fields: field 1 without quotes is the number and field 3
                    ' without quotes, plus a space, is the name.
                    vArr = Split(received, ",")
                    fCheckCount = 0
                    flblnCount = False
                    If UBound(vArr, 1) > 2 Then
                        fCheckCount = 0
                        Dim vArr1() As String
                        vArr1 = Split(vArr(1), Chr(34))
                        gMobNo = vArr1(1)
                        flblnCount = False
                        vArr1 = Split(vArr(3), Chr(34))
                        gName = vArr1(1) & " "
                        flblnCount = False
                        ' Also builds a "!//number!//name" trail in gReceiveData, which
                        ' ReadPhoneBook does not parse.
                        gReceiveData = gReceiveData & "!//" & gMobNo & "!//" & gName
                        flblnCount = False
                        fCheckCount = 0
                        ' Stored only when number or name is non-blank; gName always ends with a
                        ' space, hence the Trim.
                        If Trim(gMobNo) <> "" Or Trim(gName) <> "" Then
                            ' flintj is one past the last stored slot, so the array is grown to
                            ' bound flintj and the entry goes to flintj - 1.
                            ReDim Preserve fContactNo(flintj)
                            ReDim Preserve fContactName(flintj)
                            fContactNo(flintj - 1) = gMobNo
                            fContactName(flintj - 1) = gName
                            flintj = flintj + 1
                        End If
                        flblnCount = False
                        fCheckCount = 0
                        flinti = flinti + 1
                        ' Each accepted entry requests the next index, so the whole phone book is
                        ' read by this chain of events while ReadPhoneBook sits in Waiting.
                        ' ReadPhoneBook asks for index 1 with flinti = 1, so the requests run 1,
                        ' 2, 3 and so on.
                        Mscomm.Write("at+cpbr=" & flinti & " " & Chr(13) & Chr(10))
                    End If
                    ' A reply with ERROR and too few fields requests nothing more, which ends the
                    ' chain; Waiting then ends ReadPhoneBook after its idle stretch.
                    If InStr(received, "ERROR") <> 0 Then
                        flblnCount = False
                        fCheckCount = 0
                        Exit Sub
                    End If
                Case "GETINBOX"
                    ' The listing is only collected here; GetInbox parses it after Waiting
                    ' returns.
                    gReceiveData = gReceiveData & received
                ' Default branch, used whenever fRunFun is empty. Replies to Connect's unawaited
                ' commands also land here and are appended to gReceiveData, before doit is set:
                ' sendIt's callers read gReceiveData as soon as doit is True.
                Case Else
                    gReceiveData = gReceiveData & received
                    If InStr(received, mOK) > 0 Then
                        ' Each match sleeps 300 ms on the event thread before signalling, so
                        ' sendIt returns at least that long after the reply. mResult ends up as
                        ' "OK", "ERR", or the raw chunk, set before doit: SendSMS reads it as soon
                        ' as sendIt returns.
                        Thread.Sleep(300)
                        mResult = "OK"
                        doit = True
                    ElseIf InStr(received, mErr) > 0 Then
                        Thread.Sleep(300)
                        mResult = "ERR"
                        doit = True

                    ElseIf InStr(received, ">") > 0 Then
                        Thread.Sleep(300)
                        mResult = received
                        doit = True

                    Else
                        ' A chunk that matches nothing only records itself in mResult and leaves
                        ' doit False, so sendIt keeps waiting for the rest.
                        Thread.Sleep(300)
                        mResult = received
                    End If

            End Select


        Catch ex As Exception
            flastErrorMessage = Err.Description
        End Try
    End Sub

    ''' <summary>
    ''' Writes s with a CR, then spins with DoEvents until the handler sets doit or the limit
    ''' passes. The limit is 0.0001 × TOut in OLE date units, which are days: TOut = 1 gives 0.0001
    ''' × 86400 = 8.64 seconds. Returns True for any matched reply, ERROR included, and False on
    ''' timeout or exception.
    ''' </summary>
    Private Function sendIt(ByVal s, ByVal ok, ByVal eror, Optional ByVal TOut = 1) As Boolean
        'Function to send AT commands to mobile phone
        'PLEASE DO NOT CHANGE THE CODE OF THIS FUNCTION Makes error to the process of sending messages
        flastErrorMessage = ""
        Try
            ' Set before the write so the handler can match a reply that arrives at once.
            mOK = ok
            mErr = eror

            Mscomm.Write(s & Chr(13))

            Dim gStartTime As System.DateTime, gEndTime As System.DateTime
            Dim gWaitTime As Double
            Dim gTotalTime As Double
            gWaitTime = 0.0001 * TOut
            gTotalTime = 0
            ' Must be False on entering the loop; only the handler or the timeout below sets it
            ' True.
            doit = False
            Dim v

            v = ""

            gStartTime = Now

            Do While Not doit
                gEndTime = Now
                Application.DoEvents()
                ' ToOADate is in days, so the difference is compared with gWaitTime in days.
                gTotalTime = gEndTime.ToOADate - gStartTime.ToOADate
                If gTotalTime >= gWaitTime Then
                    ' On timeout doit is left True and the function returns False.
                    doit = True
                    sendIt = False
                    Exit Function
                End If
                Application.DoEvents()
            Loop
            sendIt = True
        Catch ex As Exception
            flastErrorMessage = Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Trims, removes all CR and LF, and maps a bare "ERROR" in any case to "Unknown", so the
    ''' getters do not return the device's error word.
    ''' </summary>
    Private Function CompMsg(ByVal pMsg As String) As String
        Try
            pMsg = Trim(pMsg)
            pMsg = Replace(pMsg, Chr(13) & Chr(10), "")
            pMsg = Replace(pMsg, Chr(13), "")
            pMsg = Replace(pMsg, Chr(10), "")
            CompMsg = pMsg

            If UCase(CompMsg) = "ERROR" Then CompMsg = "Unknown"

        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : CompMsg" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Loops in 130 ms ticks with DoEvents; each tick without incoming data adds one to fCheckCount
    ''' and any data resets it. It returns only after 151 silent ticks in a row, at least about 151
    ''' × 130 ms ≈ 19.6 seconds after the last chunk; there is no other exit.
    ''' </summary>
    Private Sub Waiting()
        fCheckCount = 0
        Dim flblnExit As Boolean = True

        While flblnExit
            flblnCount = True
            Application.DoEvents()
            Thread.Sleep(130)
            If flblnCount Then fCheckCount = fCheckCount + 1
            If fCheckCount > 150 Then Exit While
        End While
    End Sub

#Region "Sony ericson"
    ''' <summary>
    ''' Builds the PDU hex for AT+CMGS in PDU mode: service-centre part, then a TPDU of fixed type
    ''' and coding bytes, recipient length, type and swapped digits, UserData and the packed text.
    ''' Returns the hex string and passes the TPDU's octet count back through plnth; on exception it
    ''' returns Nothing with the reason in flastErrorMessage.
    ''' </summary>
    Private Function ConvertToSonyEricsson(ByVal pMsg As String, ByVal RecipientNo As String, ByRef plnth As Integer) As String
        flastErrorMessage = ""
        Try
            Dim PDUType As String
            Dim DCS As String
            Dim TON As String
            Dim RecipientType As String
            Dim SMSCentreNo As String

            Dim UDLGTH As String
            Dim UserData As String

            Dim TPDU As String

            Dim SMSLength As Integer
            PDUType = "31"
            DCS = "00"
            TON = "00"
            If Len(RecipientNo) < 12 Then
                RecipientType = "81"
            Else
                RecipientType = "91"
            End If
            ' fSMSCentreNo must already hold the number from GetSmsCenterNo; revnum swaps each
            ' digit pair: "1234" gives "2143".
            SMSCentreNo = revnum(fSMSCentreNo)
            RecipientNo = revnum(RecipientNo)

            If DCS = "08" Then
                pMsg = ConvToblinkhex(pMsg)
                UDLGTH = hex2(Len(pMsg) * 2)
            Else
                ' With 7-bit coding the length counts characters (septets), not the octets that
                ' they pack into: "hi" gives "02".
                UDLGTH = hex2(Len(pMsg))
                pMsg = ConvToHex(pMsg)
            End If


            ' gComport from Connect as two hex digits: COM3 gives "03".
            UserData = hex2(gComport)

            ' The address length counts digits, so the F that pads the swapped string is left out:
            ' "12345" becomes "2143F5" and is counted as 05.
            TPDU = PDUType & TON & hex2(Len(Replace(RecipientNo, "F", ""))) & RecipientType & RecipientNo & "00" & DCS & UserData & UDLGTH & pMsg
            ' plnth counts TPDU's octets only. AT+CMGS in PDU mode takes the length without the
            ' service-centre part, which is added after measuring. The "0791" prefix is fixed, not
            ' derived from fSMSCentreNo.
            SMSLength = Len(TPDU) / 2

            Dim PDUText As String
            PDUText = "0791" & SMSCentreNo & TPDU
            plnth = SMSLength
            Return PDUText
        Catch ex As Exception
            flastErrorMessage = Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Packs 7-bit codes into octets. Each character becomes 7 bits through binary; character x
    ''' gives its low bits to the octet before and keeps its high bits for the next, and every
    ''' eighth character fills the last octet of its group exactly. For "hi", h = 1101000 and i =
    ''' 1101001: the first octet is i's low bit before all of h, 11101000 = E8, and the leftover
    ''' 110100 = 34, giving "E834".
    ''' </summary>
    Function ConvToHex(ByVal pText As String)
        Try
            ' x runs from 1 to the text length, so text over 160 characters raises an index error,
            ' caught below; 160 characters pack to 160 × 7 / 8 = 140 octets, the top index of
            ' byte1.
            Dim nextvalue(160) As String
            Dim nextminusvalue(160) As String
            Dim byte1(140) As String
            Dim lenthvar As String
            Dim binarystr As String

            Dim x As Integer
            Dim minusvalue As Integer
            Dim numberofbyte0 As Integer = 0

            lenthvar = pText

            ' minusvalue runs 8, 7, down to 1 and then restarts at 8, so each group of eight
            ' characters repeats the same split pattern.
            minusvalue = 8

            For x = 1 To Len(lenthvar)
                If minusvalue = 0 Then
                    minusvalue = 8
                End If

                binarystr = binary(Asc(Mid(lenthvar, x, 1)))

                If minusvalue <= 8 Then
                    ' nextvalue(x) is the low bits of character x that go into the previous octet
                    ' (none when minusvalue is 8, since Mid starts past the 7-bit string);
                    ' nextminusvalue(x) is the high bits left for the next octet (none when
                    ' minusvalue is 1).
                    nextvalue(x) = Mid(binarystr, minusvalue, 7)
                    nextminusvalue(x) = Mid(binarystr, 1, minusvalue - 1)
                    minusvalue = minusvalue - 1
                End If
                binarystr = ""
            Next
            Dim ByteIndex As Integer = 0
            Dim cntfor As Integer
            ' The last character's leftover bits go into byte1(ByteIndex) without advancing ByteIndex.
            ' The output loop runs to ByteIndex inclusive to pick them up, and skips the slot when
            ' empty.
            For x = 0 To Len(lenthvar)
                If x <> Len(lenthvar) Then
                    ' Octet x puts character x+1's low bits in front of character x's high bits; x
                    ' = 0 finds both empty and is skipped.
                    If nextvalue(x + 1) & nextminusvalue(x) <> "" Then
                        byte1(ByteIndex) = nextvalue(x + 1) & nextminusvalue(x)
                        ByteIndex = ByteIndex + 1
                    End If
                Else
                    If nextminusvalue(x) <> "" Then
                        byte1(ByteIndex) = nextminusvalue(x)
                    End If
                End If
            Next x
            pText = ""
            For cntfor = 0 To ByteIndex
                If byte1(cntfor) <> "" Then
                    ' Hex1 turns each bit string into two hex digits; a shorter leftover string is
                    ' read as a smaller number.
                    pText = pText & Hex1(byte1(cntfor))
                End If
            Next
            ConvToHex = pText
            lenthvar = ""
            Exit Function
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : ConvToHex" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Writes each character as four hex digits, "00" then its code, with "|" written as 0001: "A|"
    ''' gives "00410001".
    ''' </summary>
    Function ConvToblinkhex(ByVal Text)
        Try
            Dim i As Integer
            Dim pdata As String, lenthdata As String
            lenthdata = Text
            Text = ""
            For i = 1 To Len(lenthdata)
                If Mid(lenthdata, i, 1) = Chr(124) Then
                    pdata = "01"
                Else
                    pdata = hex2(Asc(Mid(lenthdata, i, 1)))
                End If
                Text = Text & "00" & pdata

                pdata = ""
            Next
            ConvToblinkhex = Text
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : ConvToblinkhex" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Hex with a leading zero for one-digit values: 5 gives "05", 232 gives "E8"; 256 or more
    ''' comes out with three or more digits.
    ''' </summary>
    Function hex2(ByVal he)
        Try
            Dim tvariable As String
            tvariable = Hex(he)
            If Len(tvariable) = 1 Then tvariable = "0" & tvariable
            hex2 = tvariable
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : hex2" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Swaps each pair of characters and pads an odd length with F: "1234" gives "2143" and "123"
    ''' gives "21F3".
    ''' </summary>
    Function revnum(ByVal numb)
        Try
            Dim j As String
            Dim k As Integer, c As String, y As String
            k = 1
            revnum = ""
            While k <= Len(numb)
                j = Mid(numb, k, 2)
                c = Mid(j, 1, 1)
                y = Mid(j, 2, 1)
                If y = "" Then y = "F"
                revnum = revnum & y & c
                k = k + 2
            End While
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : revnum" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Reads y as a binary string from the right, doubling the weight each step; each character is
    ''' turned into a number by the multiplication. "11101000" gives 232 and so "E8".
    ''' </summary>
    Function Hex1(ByVal y)
        Try
            Dim st1 As String, i As Integer, m As Integer
            Dim L As Integer
            L = Len(y)
            st1 = ""
            m = 0
            i = 1
            While L > 0
                st1 = Mid(y, L, 1) * i
                L = L - 1
                i = i * 2
                m = m + st1
            End While
            Hex1 = hex2(m)
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : Hex1" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

    ''' <summary>
    ''' Works out all eight bits by subtracting 128, 64 and so on down to 1, but returns only the
    ''' low seven, b2 to b8, as a string of 0s and 1s: 104 ("h") gives "1101000", and a code of 200
    ''' gives the bits of 72.
    ''' </summary>
    Function binary(ByVal Ascii As Integer)
        Try
            Dim b1, b2, b3, b4, b5, b6, b7, b8 As Integer

            If Ascii < 128 Then
                b1 = 0
            Else
                b1 = 1
                Ascii = Ascii - 128
            End If
            If Ascii < 64 Then
                b2 = 0
            Else
                b2 = 1
                Ascii = Ascii - 64
            End If
            If Ascii < 32 Then
                b3 = 0
            Else
                b3 = 1
                Ascii = Ascii - 32
            End If
            If Ascii < 16 Then
                b4 = 0
            Else
                b4 = 1
                Ascii = Ascii - 16
            End If
            If Ascii < 8 Then
                b5 = 0
            Else
                b5 = 1
                Ascii = Ascii - 8
            End If
            If Ascii < 4 Then
                b6 = 0
            Else
                b6 = 1
                Ascii = Ascii - 4
            End If
            If Ascii < 2 Then
                b7 = 0
            Else
                b7 = 1
                Ascii = Ascii - 2
            End If
            If Ascii < 1 Then
                b8 = 0
            Else
                b8 = 1
            End If
            binary = b2 & b3 & b4 & b5 & b6 & b7 & b8
        Catch ex As Exception
            MessageBox.Show("Error Found..." + ControlChars.NewLine + "Error No : " & Err.Number & ControlChars.NewLine & "Description :" & Err.Description & ControlChars.NewLine & "" & ControlChars.NewLine & "Line no : " & Err.Erl & ControlChars.NewLine & "Procedure name : binary" & ControlChars.NewLine & "Module name : SMSClass", proTitle)
        End Try
    End Function

#End Region

#Region "Enumerations"
    ''' <summary>
    ''' Values equal the rates, so the INI number converts directly and Connect's Select maps each
    ''' one.
    ''' </summary>
    Public Enum BaudRates
        B600 = 600
        B1200 = 1200
        B2400 = 2400
        B4800 = 4800
        B9600 = 9600
        B19200 = 19200
        B38400 = 38400
        B57600 = 57600
    End Enum

    ''' <summary>
    ''' Stored by the Parity property only; Connect sets parity on the port directly.
    ''' </summary>
    Public Enum Paritys
        Even = 1
        Mark = 2
        None = 3
        Odd = 4
        [Space] = 5
    End Enum

    Public Enum Handshakes
        None = 1
        RequestToSend = 2
        RequestToSendXOnXOff = 3
        XOnXOff = 4
    End Enum

    Public Enum StopBit
        None = 0
        One = 1
        OnePointFive = 2
        Two = 3
    End Enum

    ''' <summary>
    ''' Values are the column indexes of fContactdetails.
    ''' </summary>
    Public Enum Contact
        Name = 0
        PhoneNo = 1

    End Enum

    ''' <summary>
    ''' Only selects a case in GetInboxDetails; the values are not array indexes.
    ''' </summary>
    Public Enum Inbox
        PhoneNo = 0
        Message = 1
        MessageDate = 2
        MessageTime = 3
    End Enum

#End Region
End Class
