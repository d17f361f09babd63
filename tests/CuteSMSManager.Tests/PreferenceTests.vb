Imports System.IO
Imports Xunit

''' <summary>
''' Every test starts on the Preference tab.
''' </summary>
Public Class PreferenceTests
    Public Sub New()
        App.Start()
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPreference)
    End Sub

    <Fact>
    Public Sub PanelsFollowTheList()
        Run(Sub() Main.lstPreference.SelectedIndex = 1)
        ' List index 1 shows only the Outbox panel, and index 2 shows only the Database panel.
        Assert.Equal({False, True, False}, Run(Function() {Main.pnlGeneral.Visible, Main.pnlOutbox.Visible, Main.pnlDatabase.Visible}))
        Run(Sub() Main.lstPreference.SelectedIndex = 2)
        Assert.Equal({False, False, True}, Run(Function() {Main.pnlGeneral.Visible, Main.pnlOutbox.Visible, Main.pnlDatabase.Visible}))
    End Sub

    <Fact>
    Public Sub DeviceLabelOpensThePreferences()
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabCompose
                Main.lstPreference.SelectedIndex = 2
                ' Ports are listed from COM1, so index 4 is COM5, and the device label follows it.
                Main.cboPort.SelectedIndex = 4
            End Sub)
        Assert.Equal("COM5", Run(Function() Main.lblDevice.Text))
        Raise(Main.lblDevice, "Click")
        Assert.Same(Run(Function() Main.TabPreference), Run(Function() Main.TabControl1.SelectedTab))
        ' The label click opens the General panel even though index 2 was selected before.
        Assert.True(Run(Function() Main.pnlGeneral.Visible))
    End Sub

    <Fact>
    Public Sub SettingsAreCheckedSavedAndReadBack()
        ' An empty port is checked before anything else.
        Run(Sub() Main.cboPort.Text = "")
        Assert.Equal({"Please select the port..."}, Click(Main.btnSaveSettings))
        Run(Sub()
                Main.cboPort.Text = "COM2"
                Main.rbAccess.Checked = True
                ' With Access chosen, a folder that does not exist is refused.
                Main.txtDataPath.Text = "/no/such/folder"
            End Sub)
        Assert.Equal({"Data path not found...please select"}, Click(Main.btnSaveSettings))
        Run(Sub()
                Main.txtDataPath.Text = ProgramFolder
                Main.txtFooter.Text = "Thanks"
                Main.txtRetrySending.Text = "3"
                Main.txtPrefix.Text = "+91"
                Main.chkSaveSentMessage.Checked = True
            End Sub)
        Assert.Equal({"Save successfully..."}, Click(Main.btnSaveSettings))
        Assert.Equal("COM2", Setting("General", "Port"))
        ' The saved path gets a trailing backslash, both in the settings file and in the text box.
        Assert.Equal(ProgramFolder & "\", Setting("Database", "Path"))
        Run(Sub()
                Assert.Equal("3", Main.txtRetrySending.Text)
                Assert.True(Main.chkSaveSentMessage.Checked)
                Assert.Equal(ProgramFolder & "\", Main.txtDataPath.Text)
                ' The database connection is open again after the save, with State 1.
                Assert.Equal(1, Global.CuteSMSManager.Declarations.cnOpen.State)
                ' 160, less the footer and one more, less 20 in demo mode.
                Assert.Equal(133, Main.txtMessage.MaxLength)
                Main.txtFooter.Text = ""
                Main.txtPrefix.Text = ""
                Main.chkSaveSentMessage.Checked = False
            End Sub)
        Click(Main.btnSaveSettings)
        ' The second save, with the prefix empty, clears gAddPrefix.
        Assert.Equal("", Run(Function() Global.CuteSMSManager.Declarations.gAddPrefix))
    End Sub

    <Fact>
    Public Sub GridColumnWidthsAreSaved()
        Run(Sub() Main.grdOutbox.Columns(3).Width = 140)
        ' Resizing a column saves at once, as the column index and its width under the grid's
        ' name.
        Assert.Contains("3:140", Setting("DataGridView", "grdOutbox"))
    End Sub

    <Fact>
    Public Sub BrowsingForTheDataFolderCanBeCancelled()
        Run(Sub()
                Main.lstPreference.SelectedIndex = 2
                Main.txtDataPath.Text = "kept"
            End Sub)
        Dim title As String = Nothing
        ' The queued handler answers the folder dialog: it records the dialog's title and cancels,
        ' so the path must stay as it was.
        OnDialog.Enqueue(Sub(dialog)
                             title = dialog.Text
                             dialog.DialogResult = DialogResult.Cancel
                         End Sub)
        Click(Main.btnBrowse)
        Assert.NotNull(title)
        Assert.Equal("kept", Run(Function() Main.txtDataPath.Text))
    End Sub
End Class
