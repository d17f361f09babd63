Imports System.IO
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub FirstStartCreatesTheDataFileAndLoadsEverything()
        ' With again:=True, this is a first start without a data file: exactly one start message
        ' reports it, and data.mdb is created.
        App.Start(again:=True)
        Assert.Equal(1, StartMessages.Count)
        Assert.StartsWith("Data file not found", StartMessages(0))
        Assert.True(File.Exists(Path.Combine(ProgramFolder, "data.mdb")))
        Run(Sub()
                Assert.Equal("Cute SMS Manager 2.2", Main.Text)
                Assert.Equal("Version : 2.2", Main.lblVersion.Text)
                Assert.True(Main.lblDemoVersion.Visible)
                Assert.Equal(100, Main.cboPort.Items.Count)
                ' The port list runs from COM1 to COM100.
                Assert.Equal("COM100", Main.cboPort.Items(99))
                Assert.Equal("COM3", Main.cboPort.Text)
                Assert.Equal(1, Global.CuteSMSManager.Declarations.cnOpen.State)
                Assert.Equal(9, Main.TabControl1.TabPages.Count)
                ' The Inbox tab is taken out, leaving nine pages.
                Assert.DoesNotContain(Main.TabInbox, Main.TabControl1.TabPages.Cast(Of TabPage)())
                Assert.Equal({"General"}, Main.lstGroup.Items.Cast(Of Object)().Select(Function(item) CStr(item)).ToArray())
                Assert.Equal(150, Main.grdContactView.Columns(2).Width)
            End Sub)
        ' The version is stored as a Long with the value 1.
        Assert.Equal({CObj(1L)}, Query("select version from info_table").ToArray())
    End Sub
End Class
