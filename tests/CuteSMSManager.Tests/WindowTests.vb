Imports System.Reflection
Imports Xunit

''' <summary>
''' Each test drives the one main window through Ui's helpers, which run the code on the forms
''' thread and collect the message boxes it opens.
''' </summary>
Public Class WindowTests
    Public Sub New()
        ' xUnit builds a new instance for every test, so this runs before each test.
        App.Start()
    End Sub

    <Fact>
    Public Sub PictureButtonsSwapTheirImagesOnHover()
        Raise(Main.PicClose, "MouseHover")
        ' Assert.Same compares references, so hover must hand over the very image object PicClose2
        ' holds.
        Assert.Same(Run(Function() Main.PicClose2.BackgroundImage), Run(Function() Main.PicClose.BackgroundImage))
        Raise(Main.PicClose, "MouseLeave")
        Assert.Same(Run(Function() Main.PicClose1.BackgroundImage), Run(Function() Main.PicClose.BackgroundImage))
        Raise(Main.picStart, "MouseHover")
        Assert.Same(Run(Function() Main.start2.BackgroundImage), Run(Function() Main.picStart.BackgroundImage))
    End Sub

    <Fact>
    Public Sub WindowKeepsItsSize()
        Run(Sub() Main.Size = New Drawing.Size(1000, 700))
        ' The window is asked for 1000 by 700 but must read back as 800 by 600.
        Assert.Equal(New Drawing.Size(800, 600), Run(Function() Main.Size))
    End Sub

    <Fact>
    Public Sub ClockShowsTheTime()
        Run(Sub() Main.lblDateTime.Text = "")
        ' Pumping the message loop lets the window's timer tick and refill the cleared label.
        Pump(1500)
        ' Both the previous and the current minute are accepted, since the minute can roll over
        ' between the tick and this read.
        Assert.Contains(Run(Function() Main.lblDateTime.Text), {Format(Now.AddMinutes(-1), "dd/MM/yyyy HH:mm"), Format(Now, "dd/MM/yyyy HH:mm")})
    End Sub

    <Fact>
    Public Sub ClosingAsksWhileSendingAndClosesAfterAConnectionAttempt()
        Dim sending As FieldInfo = GetType(Global.CuteSMSManager.CuteSMSManager).GetField("fblnIsStartSending", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The private flag is set by reflection on the forms thread, standing for a send in
        ' progress.
        Run(Sub() sending.SetValue(Main, True))
        ' The No queued for the question refuses the close, so the window must stay undisposed.
        Dim said As List(Of String) = Messages(Sub() Raise(Main.PicClose, "Click"), DialogResult.No)
        Assert.Equal({"The messages are sending..." & vbCrLf & "Stop it and close the application?"}, said)
        Assert.False(Run(Function() Main.IsDisposed))
        Run(Sub() sending.SetValue(Main, False))
        Click(Main.btnConnect)
        ' With the flag cleared after a connection attempt, closing must ask nothing.
        Assert.Empty(Messages(Sub() Raise(Main.PicClose, "Click")))
        Assert.False(Run(Function() Main.Visible))
        Assert.Null(Global.CuteSMSManager.Declarations.cnOpen)
    End Sub

    <Fact>
    Public Sub HelpNeedsItsFile()
        Assert.Equal({"Help file not found..."}, Messages(Sub() Raise(Main.picHelp, "Click")))
    End Sub

    <Fact>
    Public Sub RegisteringRefusesEmptyFieldsAndAWrongKey()
        Click(Main.btnCodeRegister)
        Assert.True(Run(Function() Main.pnlRegister.Visible))
        ' Fields are focused as clicks focus them.
        Run(Sub()
                Main.txtUserName.Select()
                Main.txtUserName.Text = ""
                Main.txtRegisterKey.Text = ""
            End Sub)
        Assert.Equal({"Register name,code or key empty..."}, Click(Main.btnRegister))
        Run(Sub()
                Main.txtUserName.Text = "Tester"
                Main.txtRegisterKey.Select()
                Main.txtRegisterKey.Text = "12345-12345-12345-12345"
            End Sub)
        ' Before the key is tried, the code shown for registering must match the registered code.
        Assert.Equal(Run(Function() Main.txtRegisteredCode.Text), Run(Function() Main.txtRegisterCode.Text))
        Assert.Equal({"Not a valid key..."}, Click(Main.btnRegister))
        Assert.True(Run(Function() Main.pnlRegister.Visible))
        ' The page entered again from another, as a click on the tabs does, hides the panel.
        Run(Sub()
                ' Leaving for another tab and returning makes the About page be entered again.
                Main.TabControl1.Select()
                Main.TabControl1.SelectedTab = Main.TabCompose
                Main.TabControl1.SelectedTab = Main.TabAbout
            End Sub)
        Assert.False(Run(Function() Main.pnlRegister.Visible))
        ' A wrong key must leave the program in demo mode.
        Assert.True(Global.CuteSMSManager.Declarations.gblnIsDemo)
        Assert.True(Run(Function() Main.lblDemoVersion.Visible))
    End Sub
End Class
