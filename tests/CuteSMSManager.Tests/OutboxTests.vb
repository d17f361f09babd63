Imports Xunit

''' <summary>
''' The constructor runs before every fact, so each test starts with exactly two outbox rows, an
''' empty deleted-items table and a freshly refreshed grid.
''' </summary>
Public Class OutboxTests
    Public Sub New()
        App.Start()
        Sql("delete from outbox_table")
        Sql("delete from delete_table")
        Sql("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('16/12/2026','9876543210','Asha','Hi','Hello',0)")
        ' This row is inserted second but is listed first in the grid and in the export, so the
        ' listing does not follow insertion order.
        Sql("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('15/12/2026','9123456789','Ben','','Bye',0)")
        Click(Main.btnOutboxRefresh)
    End Sub

    <Fact>
    Public Sub OutboxListsItsRowsAndDeletesToDeletedItems()
        ' Skip(1) drops the grid's first column; the eight that remain line up with the export
        ' header S.No, Date, Phone Number, Name, Subject, Message, Status, Retry.
        Assert.Equal({New String() {"1", "15/12/2026", "9123456789", "Ben", "", "Bye", "", "0"}, New String() {"2", "16/12/2026", "9876543210", "Asha", "Hi", "Hello", "", "0"}}, Rows(Main.grdOutbox).Select(Function(row) row.Skip(1).ToArray()))
        ' Row 0 is the 15/12 row. Deleting it removes it from outbox_table and copies it to
        ' delete_table with status 0 and its message prefixed "<<Delete from outbox>>".
        SelectRows(Main.grdOutbox, 0)
        Assert.Equal({"Are you sure delete the selected messages?"}, Click(Main.btnOutboxDelete, DialogResult.Yes))
        Assert.Equal({"9876543210"}, Rows(Main.grdOutbox).Select(Function(row) row(3)))
        Assert.Equal({CObj("9876543210")}, Query("select contact_number from outbox_table").ToArray())
        Assert.Equal({CObj("<<Delete from outbox>>Bye")}, Query("select message from delete_table where contact_number='9123456789' and status=0").ToArray())
        ' The text '15/12/2026' comes back from delete_table as 15 December, so the stored date is
        ' read day first.
        Assert.Equal({CObj(New Date(2026, 12, 15))}, Query("select compose_date from delete_table where contact_number='9123456789'").ToArray())
    End Sub

    <Fact>
    Public Sub OutboxIsPrinted()
        Assert.Equal({"", "List of Outbox Items", "1"}, Print(Main.btnOutboxPrint))
    End Sub

    <Fact>
    Public Sub OutboxIsExported()
        Dim sheet As List(Of String()) = Export(Main.btnOutboxExport)
        Assert.Equal({"S.No", "Date", "Phone Number", "Name", "Subject", "Message", "Status", "Retry"}, sheet(0))
        Assert.Equal({"1", "15/12/2026", "9123456789", "Ben", "", "Bye", "", "0"}, sheet(1))
        ' There are four rows: the header, the two messages and one more, like the empty last row
        ' that the template export ends with.
        Assert.Equal(4, sheet.Count)
    End Sub

    <Fact>
    Public Sub StartSendingWithoutAPhoneKeepsTheOutbox()
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabOutbox)
        ' With no phone on the port, Start shows no message box. The failure goes to lblMessage,
        ' and both outbox rows stay.
        Dim said As List(Of String) = Messages(Sub() Raise(Main.picStart, "Click"))
        Assert.Empty(said)
        Assert.StartsWith("Can't establised the connection...Connection Failed!!! ", Run(Function() Main.lblMessage.Text))
        Assert.True(Run(Function() Main.picStart.Visible And Not Main.picStop.Visible))
        Assert.Equal(2, Query("select sno from outbox_table").Count)
    End Sub
End Class
