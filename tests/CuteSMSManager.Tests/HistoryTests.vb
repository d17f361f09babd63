Imports Xunit

''' <summary>Sent items, deleted items and the statistics.</summary>
Public Class HistoryTests
    ''' <summary>
    ''' Each fact starts from two sent items and one deleted item, with an empty outbox.
    ''' </summary>
    Public Sub New()
        App.Start()
        Sql("delete from sent_table")
        Sql("delete from delete_table")
        Sql("delete from outbox_table")
        ' As SendingMessage writes a sent message.
        Sql("insert into sent_table(sent_date,sent_time,contact_number,contact_name,subject,message,status) values('14/12/2026','09:30:00','9123456789','Ben','','Old',0)")
        Sql("insert into sent_table(sent_date,sent_time,contact_number,contact_name,subject,message,status) values('16/12/2026','15:15:00','9876543210','Asha','Hi','New',0)")
        ' As DeleteRecord writes a deleted outbox message.
        Sql("insert into delete_table (compose_date,contact_number,contact_name,subject,message,status) values('15/12/2026 10:00:00',9000000009,'Dev','S','Gone',0)")
        Run(Sub()
                Main.txtSentFrom.Text = ""
                Main.txtSentTo.Text = ""
            End Sub)
        ' Both grids are loaded from the rows just written.
        Click(Main.btnSentItemRefresh)
        Click(Main.btnDeleteRefresh)
    End Sub

    <Fact>
    Public Sub SentItemsAreListedBetweenTypedDates()
        ' The newest item is listed first. Column 2 joins the date and the time.
        Assert.Equal({"16/12/2026 15:15:00", "14/12/2026 09:30:00"}, Rows(Main.grdSentItem).Select(Function(row) row(2)))
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabSentItems
                ' "15122026", typed without separators, is written out as 15/12/2026 on Leave.
                ' "16/12" is given the current year.
                Main.txtSentFrom.Text = "15122026"
                Main.txtSentTo.Text = "16/12"
            End Sub)
        Raise(Main.txtSentFrom, "Leave")
        Raise(Main.txtSentTo, "Leave")
        Assert.Equal("15/12/2026", Run(Function() Main.txtSentFrom.Text))
        Assert.Equal("16/12/" & Date.Today.Year, Run(Function() Main.txtSentTo.Text))
        Click(Main.btnSentItemRefresh)
        ' Only the 16th falls inside 15 to 16 December. The status column is shown empty for
        ' status 0.
        Assert.Equal({New String() {"1", "16/12/2026 15:15:00", "9876543210", "Asha", "Hi", "New", ""}}, Rows(Main.grdSentItem).Select(Function(row) row.Skip(1).ToArray()))
    End Sub

    <Fact>
    Public Sub SentItemIsDeletedToDeletedItems()
        ' Row 1 is the older item, "Old", because the grid lists the newest first.
        SelectRows(Main.grdSentItem, 1)
        Assert.Equal({"Are you sure delete the selected messages?"}, Click(Main.btnSentItemDelete, DialogResult.Yes))
        Assert.Equal({"New"}, Rows(Main.grdSentItem).Select(Function(row) row(6)))
        ' The moved item keeps its sent date as compose_date and is marked with status 1.
        Assert.Equal({CObj(New Date(2026, 12, 14))}, Query("select compose_date from delete_table where message='Old' and status=1").ToArray())
    End Sub

    <Fact>
    Public Sub SentItemIsSentAgain()
        ' An outbox that refuses the copy leaves the item where it was.
        Sql("create trigger outbox_full before insert on outbox_table begin select raise(abort, 'database full'); end")
        SelectRows(Main.grdSentItem, 0)
        Messages(Sub() Main.mnuResendSent.PerformClick(), DialogResult.Yes)
        Sql("drop trigger outbox_full")
        ' After the failed copy, both items stay in the grid and in the table.
        Assert.Equal({"New", "Old"}, Rows(Main.grdSentItem).Select(Function(row) row(6)))
        Assert.Equal(2, Query("select sno from sent_table").Count)
        ' With the trigger gone, the resend of row 0, "New", succeeds. It puts New into the outbox
        ' with retry 0 and leaves only Old in the sent table.
        SelectRows(Main.grdSentItem, 0)
        Assert.Equal({"Are you sure Re-send the selected messages?"}, Messages(Sub() Main.mnuResendSent.PerformClick(), DialogResult.Yes))
        Assert.Equal({CObj("New")}, Query("select message from outbox_table where contact_number='9876543210' and retry=0").ToArray())
        Assert.Equal({CObj("Old")}, Query("select message from sent_table").ToArray())
    End Sub

    <Fact>
    Public Sub DeletedItemsAreSentAgainDeletedAndEmptied()
        ' The deleted item shows its compose date as a day only, without the time.
        Assert.Equal({New String() {"1", "15/12/2026", "9000000009", "Dev", "S", "Gone"}}, Rows(Main.grdDelete).Select(Function(row) row.Skip(1).ToArray()))
        Sql("create trigger outbox_full before insert on outbox_table begin select raise(abort, 'database full'); end")
        SelectRows(Main.grdDelete, 0)
        ' The resend fails on the blocked outbox, so the item stays in the grid and in the table.
        Messages(Sub() Main.mnuResendDeleteTab.PerformClick(), DialogResult.Yes)
        Sql("drop trigger outbox_full")
        Assert.Single(Rows(Main.grdDelete))
        Assert.Single(Query("select sno from delete_table"))
        SelectRows(Main.grdDelete, 0)
        Assert.Equal({"Are you sure Re-send the selected messages?"}, Messages(Sub() Main.mnuResendDeleteTab.PerformClick(), DialogResult.Yes))
        Assert.Equal({CObj("Gone")}, Query("select message from outbox_table where contact_number='9000000009'").ToArray())
        Assert.Empty(Query("select sno from delete_table"))
        ' Two fresh rows give the permanent delete something to pick from: row 0 goes, and "Two"
        ' remains until Delete All empties the table and the grid.
        Sql("insert into delete_table (compose_date,contact_number,message,status) values('15/12/2026 10:00:00',9000000001,'One',0)")
        Sql("insert into delete_table (compose_date,contact_number,message,status) values('15/12/2026 10:00:00',9000000002,'Two',0)")
        Click(Main.btnDeleteRefresh)
        SelectRows(Main.grdDelete, 0)
        Assert.Equal({"Are you sure delete permanently the selected messages?"}, Click(Main.btnDeleteDelete, DialogResult.Yes))
        Assert.Equal({CObj("Two")}, Query("select message from delete_table").ToArray())
        Assert.Equal({"Are you sure delete all deleted messages permanently?"}, Click(Main.btnDeleteDeleteAll, DialogResult.Yes))
        Assert.Empty(Query("select sno from delete_table"))
        Assert.Empty(Rows(Main.grdDelete))
    End Sub

    <Fact>
    Public Sub SentAndDeletedItemsArePrintedAndExported()
        ' Each preview gives an empty company name, its list title, and one page for these few
        ' rows.
        Assert.Equal({"", "List of Sent Items", "1"}, Print(Main.btnSendItemPrint))
        Assert.Equal({"", "List of Delete Items", "1"}, Print(Main.btnDeletePrint))
        ' The first exported row holds the sent grid's headings. In the deleted items' export, row
        ' 1 is the single item.
        Assert.Equal({"S.No", "Date", "Phone Number", "Name", "Subject", "Message", "Status"}, Export(Main.btnSentItemExport)(0))
        Assert.Equal({"1", "15/12/2026", "9000000009", "Dev", "S", "Gone"}, Export(Main.btnDeleteExport)(1))
    End Sub

    <Fact>
    Public Sub StatisticsAreCountedOnEnteringTheirPage()
        ' The page counts rows when it is entered, so the counts are set before switching to it.
        ' Outbox 0, sent 2 and deleted 1 come from the tables, and the two history totals come
        ' from info_table.
        Sql("update info_table set sent_items=5, unsent_items=2, received_items=0")
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabStatistics)
        ' The labels are read on the window's thread, so the asserts run inside Run.
        Run(Sub()
                Assert.Equal("0", Main.lblOutboxMessages.Text)
                Assert.Equal("2", Main.lblTotalSentItems.Text)
                Assert.Equal("1", Main.lblTotalDeletedItems.Text)
                Assert.Equal("Total Sent Items (5)", Main.lblTotalSentItemsHis.Text)
                Assert.Equal("Total Unsend Items (2)", Main.lblTotalUnsendItems.Text)
            End Sub)
    End Sub
End Class
