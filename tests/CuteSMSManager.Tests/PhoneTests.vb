Imports System.IO
Imports Xunit

''' <summary>
''' The phone jobs through the serial port's stand-in, with a phone on COM3 described by the phone
''' file beside the program; then the rules of the replies and PDUs that they rest on.
''' </summary>
Public Class PhoneTests
    Implements IDisposable

    ''' <summary>
    ''' Dispose deletes this file, so tests in other classes find no phone on COM3.
    ''' </summary>
    Private ReadOnly fPhoneFile As String = Path.Combine(ProgramFolder, "phone.ini")

    Public Sub New()
        App.Start()
        ' On connect, the labels show the second Battery number as 85%. They show the signal as 20
        ' × 100 / 31 = 64.5, displayed as 64%, so the fraction is dropped.
        File.WriteAllLines(fPhoneFile, {"[Phone]", "Port=COM3", "Manufacturer=Siemens", "Provider=Net", "SMSCentre=+447785016005", "Battery=0,85", "Signal=20,45", "[PhoneBook]", "1=9000000001,Asha", "2=9000000002,Ben"})
        Run(Sub() Main.cboPort.Text = "COM3")
        ' The combo box and the settings file both name COM3, so the Connect button and the Start
        ' and timer paths all reach the same port.
        Global.CuteSMSManager.Functions.WriteINI("General", "Port", "COM3", Global.CuteSMSManager.Declarations.gINIFilePath)
        Sql("delete from outbox_table")
        Sql("delete from sent_table")
        Sql("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('16/12/2026','9876543210','Asha','Hi','Hello',0)")
        ' Both rows share a date, and they reach the phone in insertion order, Hello then Bye.
        Sql("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('16/12/2026','9123456789','Ben','','Bye',0)")
    End Sub

    ''' <summary>Disconnects and takes the phone away, as the other tests expect.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clicking the connected picture disconnects, as ConnectShowsThePhoneAndDisconnectClearsIt
        ' checks. Deleting the file afterwards leaves no phone for the next test.
        Raise(Main.picConnect, "Click")
        File.Delete(fPhoneFile)
    End Sub

    Private Function Labels() As String()
        ' The labels come in the order manufacturer, provider, SMS centre, battery, signal. They
        ' are read on the forms' thread through Run.
        Return Run(Function() {Main.lblManufacturer.Text, Main.lblServiceProvider.Text, Main.lblSMSCenter.Text, Main.lblBatteryLevel.Text, Main.lblSignalStrength.Text})
    End Function

    ''' <summary>The phone's sent list, as the stand-in keeps it.</summary>
    Private Function PhoneSent() As String()
        ' Keys 1 to 3 of the [Sent] section. A key that was never written reads as "", which is
        ' how the tests count how many messages reached the phone.
        Return {"1", "2", "3"}.Select(Function(key) Global.CuteSMSManager.Functions.ReadINI("Sent", key, fPhoneFile)).ToArray()
    End Function

    <Fact>
    Public Sub ConnectWithoutAPhoneOnThePortFails()
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPreference
                Main.lstPreference.SelectedIndex = 0
                ' COM1 has no phone, so this connect must fail. The stale "old" label checks that
                ' a failed connect clears what an earlier one showed.
                Main.cboPort.Text = "COM1"
                Main.lblManufacturer.Text = "old"
            End Sub)
        Dim said As List(Of String) = Click(Main.btnConnect)
        Assert.Single(said)
        Assert.StartsWith("Connection Failed!!! ", said(0))
        Assert.True(Run(Function() Main.picNotConnect.Visible And Not Main.picConnect.Visible))
        Assert.Equal("", Run(Function() Main.lblManufacturer.Text))
        ' The tower-hide picture returns to 16, the same position it takes after a disconnect.
        Assert.Equal(16, Run(Function() Main.picTowerHide.Left))
    End Sub

    <Fact>
    Public Sub ConnectShowsThePhoneAndDisconnectClearsIt()
        Run(Sub() Main.lstPreference.SelectedIndex = 0)
        ' A successful connect shows no message box. The manufacturer comes back upper-cased, and
        ' the SMS centre loses its plus sign.
        Assert.Empty(Click(Main.btnConnect))
        ' The signal is the first number of +CSQ, 20 of 31.
        Assert.Equal({"SIEMENS", "Net", "447785016005", "85%", "64%"}, Labels())
        Assert.True(Run(Function() Main.picConnect.Visible And Not Main.picNotConnect.Visible))
        ' With 64% signal and 85% battery, the hide pictures stand at 44 and 52, against 16 when
        ' disconnected.
        Assert.Equal({44, 52}, Run(Function() {Main.picTowerHide.Left, Main.picBatteryHide.Left}))
        Assert.Empty(Messages(Sub() Raise(Main.picConnect, "Click")))
        ' Disconnecting empties all five labels.
        Assert.Equal({"", "", "", "", ""}, Labels())
        Assert.True(Run(Function() Main.picNotConnect.Visible And Not Main.picConnect.Visible))
        Assert.Equal({16, 16}, Run(Function() {Main.picTowerHide.Left, Main.picBatteryHide.Left}))
    End Sub

    <Fact>
    Public Sub AutoConnectAtTheStartThenSendsWhenSet()
        Run(Sub()
                Main.chkAutoConnect.Checked = True
                Main.chkAutoSending.Checked = True
                ' With both boxes ticked, the timer's tick both connects and sends the outbox.
                Main.Timer1.Enabled = True
            End Sub)
        ' The tick connects and sends on the forms' thread, answering the pumping in between.
        Dim deadline As Date = Now.AddSeconds(20)
        ' Pumping in 100 ms steps lets the tick run. The 20-second deadline turns a stalled run
        ' into a failed assert instead of a hang.
        Do
            Pump(100)
        Loop Until Query("select sno from outbox_table").Count = 0 OrElse Now > deadline
        Run(Sub()
                Main.chkAutoConnect.Checked = False
                Main.chkAutoSending.Checked = False
            End Sub)
        Assert.Equal("SIEMENS", Labels()(0))
        Assert.Empty(Query("select sno from outbox_table"))
        ' The timer ends up disabled once it has connected and sent.
        Assert.False(Run(Function() Main.Timer1.Enabled))
    End Sub

    <Fact>
    Public Sub StartSendsTheOutboxThroughThePhone()
        ' The counter is read first because only two of the three queued rows are sent, so it must
        ' rise by exactly 2.
        Dim sent As Object = Query("select sent_items from info_table")(0)
        ' With retries on, a row without a message, which can never be sent, goes to the deleted
        ' items; the watchdog stops a run that would not end.
        Sql("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('16/12/2026','9000000099','Dev','','',0)")
        ' Retry is turned on in the settings file for this run only and written back to 0 once the
        ' run is over.
        Global.CuteSMSManager.Functions.WriteINI("Outbox", "Retry", "1", Global.CuteSMSManager.Declarations.gINIFilePath)
        Dim watchdog As Timer = Nothing
        Run(Sub()
                Main.chkSaveSentMessage.Checked = True
                Main.TabControl1.SelectedTab = Main.TabOutbox
                ' Raising Start returns only when the run ends, so this 30-second timer clicks
                ' Stop to make sure the call comes back.
                watchdog = New Timer With {.Interval = 30000}
                AddHandler watchdog.Tick, Sub() Raise(Main.picStop, "Click")
                watchdog.Start()
            End Sub)
        Dim started As Date = Now
        Assert.Empty(Messages(Sub() Raise(Main.picStart, "Click")))
        Run(Sub()
                watchdog.Dispose()
                Main.chkSaveSentMessage.Checked = False
            End Sub)
        Global.CuteSMSManager.Functions.WriteINI("Outbox", "Retry", "0", Global.CuteSMSManager.Declarations.gINIFilePath)
        Assert.Empty(Query("select sno from outbox_table"))
        ' The unsendable row reaches delete_table with its empty message and without the "<<Delete
        ' from outbox>>" prefix that a user delete adds.
        Assert.Equal({CObj("")}, Query("select message from delete_table where contact_number='9000000099'").ToArray())
        ' sent_table keeps the message as typed, while the phone receives it with "-Cute sms
        ' manager" appended after the number and a comma.
        Assert.Equal({CObj("Hello"), "Bye"}, Query("select message from sent_table order by sno").ToArray())
        ' Kept at the hour it was sent, in the afternoon too.
        Assert.InRange(CDate(Query("select sent_time from sent_table order by sno")(0)).TimeOfDay.TotalMinutes, started.TimeOfDay.TotalMinutes - 1, Now.TimeOfDay.TotalMinutes + 1)
        ' The third key is empty, so the empty-message row never reached the phone.
        Assert.Equal({"9876543210,Hello-Cute sms manager", "9123456789,Bye-Cute sms manager", ""}, PhoneSent())
        Assert.Equal(CLng(sent) + 2, CLng(Query("select sent_items from info_table")(0)))
        ' Once the run ends, Start is visible again and Stop is hidden.
        Assert.True(Run(Function() Main.picStart.Visible And Not Main.picStop.Visible))
    End Sub

    <Fact>
    Public Sub ASonyEricssonIsSentAPdu()
        ' Only the manufacturer in the phone file changes, and that alone makes the send go out as
        ' a PDU.
        Global.CuteSMSManager.Functions.WriteINI("Phone", "Manufacturer", "Sony Ericsson", fPhoneFile)
        Sql("delete from outbox_table")
        ' The 11-digit number has an odd length, so revnum must pad it with F.
        Sql("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('16/12/2026','98765432101','Asha','','Hello',0)")
        Run(Sub() Main.lstPreference.SelectedIndex = 0)
        Click(Main.btnConnect)
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabOutbox)
        Raise(Main.picStart, "Click")
        Dim pdu As String = PhoneSent()(0)
        ' A Siemens again, for the tests that connect through Start alone.
        Global.CuteSMSManager.Functions.WriteINI("Phone", "Manufacturer", "Siemens", fPhoneFile)
        Click(Main.btnConnect)
        Assert.Empty(Query("select sno from outbox_table"))
        Dim sms As New Global.CuteSMSManager.SMSClass
        ' The address length counts the 11 digits, not the F that pads them, and the text's length
        ' counts its 22 characters, not the 20 octets that they pack into.
        Assert.Contains("0B81" & sms.revnum("98765432101"), pdu)
        Assert.EndsWith("16" & sms.ConvToHex("Hello-Cute sms manager"), pdu)
    End Sub

    <Fact>
    Public Sub StopEndsTheRunAfterTheMessageBeingSent()
        Dim stopWhileSending As EventHandler = Nothing
        ' The handler runs on the forms' thread as a TextChanged handler. It ignores empty
        ' progress texts and removes itself on the first non-empty one, so Stop is raised once,
        ' while the first message is being sent.
        stopWhileSending = Sub(sender, e)
                               If Main.lblSendingprogress.Text = "" Then Exit Sub
                               RemoveHandler Main.lblSendingprogress.TextChanged, stopWhileSending
                               Raise(Main.picStop, "Click")
                           End Sub
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabOutbox
                AddHandler Main.lblSendingprogress.TextChanged, stopWhileSending
            End Sub)
        Raise(Main.picStart, "Click")
        Assert.Equal("Abort by user...", Run(Function() Main.lblMessage.Text))
        ' Stop takes effect only after the message in progress, so the first message is sent and
        ' the second stays in the outbox.
        Assert.Equal({CObj("9123456789")}, Query("select contact_number from outbox_table").ToArray())
        Assert.Equal({"9876543210,Hello-Cute sms manager", "", ""}, PhoneSent())
    End Sub

    <Fact>
    Public Sub SimPhoneBookIsImportedIntoTheFirstGroup()
        Sql("delete from contact_table")
        ' The import reads from the phone, so the test connects first.
        Click(Main.btnConnect)
        Assert.Equal({"Phone book contacts reading will take time..." & vbNewLine & "Do you want to continue?"}, Click(Main.btnContactImportSim, DialogResult.Yes))
        ' The contacts land in group_id 1 in phone-book order, keeping the numbers from the phone
        ' file.
        Assert.Equal({CObj("9000000001"), "9000000002"}, Query("select contact_number from contact_table where group_id=1 order by contact_id").ToArray())
        ' Column 3 of the contact grid holds the name.
        Assert.Equal({"Asha", "Ben"}, Rows(Main.grdContactView).Select(Function(row) row(3)))
    End Sub

    <Fact>
    Public Sub APhoneBookReadOnAClosedPortLeavesTheRepliesWorking()
        Dim sms As New Global.CuteSMSManager.SMSClass
        ' ReadPhoneBook runs before Connect, while the port is still closed. The sequence then
        ' checks that a later reply is still parsed, all on the forms' thread.
        Assert.Equal("SIEMENS", Run(Function()
                                        sms.ReadPhoneBook()
                                        sms.Connect()
                                        Dim maker As String = sms.GetManufacture()
                                        sms.CloseConnection()
                                        Return maker
                                    End Function))
    End Sub

    <Fact>
    Public Sub PduHelpersFollowTheirExamples()
        Dim sms As New Global.CuteSMSManager.SMSClass
        ' 'h' is 1101000 and 'i' is 1101001. The first octet is i's low bit over h's seven bits, 1
        ' 1101000 = E8, and the second is i shifted right, 0110100 = 34.
        Assert.Equal("E834", sms.ConvToHex("hi"))
        ' The pairs 12 34 5F become 21 43 F5, and an empty number stays empty.
        Assert.Equal("2143F5", sms.revnum("12345"))
        Assert.Equal("", sms.revnum(""))
        Assert.Equal("05", sms.hex2(5))
        ' hex2 pads to at least two digits but never cuts: 300 is 12C.
        Assert.Equal("12C", sms.hex2(300))
        ' Hex1 reads the bit string as a byte: 11101000 is 232, which is E8.
        Assert.Equal("E8", sms.Hex1("11101000"))
        Assert.Equal("1101000", sms.binary(104))
        ' 232 is 128 + 104, so binary keeps only the low seven bits and gives the same result as
        ' for 104.
        Assert.Equal("1101000", sms.binary(232))
    End Sub

    <Fact>
    Public Sub RepliesAreParsed()
        Dim sms As New Global.CuteSMSManager.SMSClass
        ' getProvider takes the text between the quotes, and it returns a reply that has no quote
        ' as it is.
        Assert.Equal("Net", sms.getProvider("+COPS: 0,0,""Net"""))
        Assert.Equal("no quote", sms.getProvider("no quote"))
        ' SMSCentreNumber drops the plus sign and everything after the closing quote.
        Assert.Equal("1234567", sms.SMSCentreNumber("+CSCA: ""+1234567"",145"))
        ' getDevType keeps the text after the colon up to and including the line feed, and drops
        ' the OK.
        Assert.Equal("Nokia 6310" & vbLf, sms.getDevType("+CGMM:Nokia 6310" & vbLf & "OK"))
        Assert.Equal("NIA", sms.ConvertManufacturerName("NOKIA" & vbCrLf & "OK"))
    End Sub
End Class
