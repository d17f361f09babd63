Imports Xunit

''' <summary>
''' The phone jobs run here to their error paths: no serial port answers. Then the rules of the
''' replies and PDUs that they rest on.
''' </summary>
Public Class PhoneTests
    Public Sub New()
        App.Start()
    End Sub

    <Fact>
    Public Sub ConnectWithoutAPhoneFails()
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPreference
                Main.lstPreference.SelectedIndex = 0
                Main.lblManufacturer.Text = "old"
            End Sub)
        Dim said As List(Of String) = Click(Main.btnConnect)
        Assert.Single(said)
        Assert.StartsWith("Connection Failed!!! ", said(0))
        Assert.True(Run(Function() Main.picNotConnect.Visible And Not Main.picConnect.Visible))
        Assert.Equal("", Run(Function() Main.lblManufacturer.Text))
        Assert.Equal(16, Run(Function() Main.picTowerHide.Left))
    End Sub

    <Fact>
    Public Sub AutoConnectTriesTheLinkOnceAfterTheStart()
        Dim first As Integer = Said.Count
        Run(Sub()
                Main.chkAutoConnect.Checked = True
                Main.Timer1.Enabled = True
            End Sub)
        Pump(1500)
        Run(Sub() Main.chkAutoConnect.Checked = False)
        Assert.Single(Said.Skip(first))
        Assert.StartsWith("Connection Failed!!! ", Said.Last())
        Assert.False(Run(Function() Main.Timer1.Enabled))
    End Sub

    <Fact>
    Public Sub DisconnectClearsThePhoneLabels()
        Run(Sub()
                Main.lblBatteryLevel.Text = "85%"
                Main.picConnect.Visible = True
                Main.picNotConnect.Visible = False
            End Sub)
        Assert.Empty(Messages(Sub() Raise(Main.picConnect, "Click")))
        Assert.True(Run(Function() Main.picNotConnect.Visible And Not Main.picConnect.Visible))
        Assert.Equal("", Run(Function() Main.lblBatteryLevel.Text))
        Assert.Equal(16, Run(Function() Main.picBatteryHide.Left))
    End Sub

    <Fact>
    Public Sub SimImportNeedsAConnection()
        Assert.Equal({"There is no connection..."}, Click(Main.btnContactImportSim))
    End Sub

    <Fact>
    Public Sub PduHelpersFollowTheirExamples()
        Dim sms As New Global.CuteSMSManager.SMSClass
        Assert.Equal("E834", sms.ConvToHex("hi"))
        Assert.Equal("2143F5", sms.revnum("12345"))
        Assert.Equal("", sms.revnum(""))
        Assert.Equal("05", sms.hex2(5))
        Assert.Equal("12C", sms.hex2(300))
        Assert.Equal("E8", sms.Hex1("11101000"))
        Assert.Equal("1101000", sms.binary(104))
        Assert.Equal("1101000", sms.binary(232))
    End Sub

    <Fact>
    Public Sub RepliesAreParsed()
        Dim sms As New Global.CuteSMSManager.SMSClass
        Assert.Equal("Net", sms.getProvider("+COPS: 0,0,""Net"""))
        Assert.Equal("no quote", sms.getProvider("no quote"))
        Assert.Equal("1234567", sms.SMSCentreNumber("+CSCA: ""+1234567"",145"))
        Assert.Equal("Nokia 6310" & vbLf, sms.getDevType("+CGMM:Nokia 6310" & vbLf & "OK"))
        Assert.Equal("NIA", sms.ConvertManufacturerName("NOKIA" & vbCrLf & "OK"))
    End Sub
End Class
