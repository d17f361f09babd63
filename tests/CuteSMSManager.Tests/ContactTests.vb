Imports Xunit

''' <summary>
''' Covers the Contacts page and its group panel, against a contact table reset before each fact.
''' </summary>
Public Class ContactTests
    Public Sub New()
        App.Start()
        Sql("delete from contact_table")
        Sql("delete from group_table where group_id > 1")
        Run(Sub()
                ' Empty Tags and a typed group name, followed by Show, Save and Close on the group
                ' panel, make the program itself add Friends. The fact below then finds Friends by
                ' name.
                Main.cboGroupFilter.Text = ""
                Main.txtContactNumber.Tag = ""
                Main.txtGroup.Tag = ""
                Main.txtGroup.Text = "Friends"
            End Sub)
        Click(Main.btnGroupShow)
        Click(Main.btnGroupSave)
        Click(Main.btnGroupClose)
        ' Friends gets its id from the program, so the insert looks the id up by name instead of
        ' hard-coding it.
        Sql("insert into contact_table(contact_number,contact_name,group_id) select '9876543210','Asha',group_id from group_table where group_name='Friends'")
        Click(Main.btnContactRefresh)
    End Sub

    Private Sub Enter(ByVal number As String, ByVal name As String, ByVal group As String)
        Run(Sub()
                Main.txtContactNumber.Text = number
                Main.txtContactName.Text = name
                Main.cboGroupSelect.Text = group
            End Sub)
    End Sub

    <Fact>
    Public Sub ContactsAreSavedEditedAndDeleted()
        Enter("9000000001", "Cara", "General")
        Assert.Empty(Click(Main.btnContactSave))
        ' Skip(2) leaves the number, name and group columns. Contains only needs Cara to appear
        ' somewhere among the other rows.
        Assert.Contains({"9000000001", "Cara", "General"}, Rows(Main.grdContactView).Select(Function(row) row.Skip(2).ToArray()))
        Run(Sub()
                ' The current cell is placed on the number column of Cara's row, so the
                ' double-click loads that contact into the entry fields.
                Dim row As Integer = Main.grdContactView.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "9000000001").Index
                Main.grdContactView.CurrentCell = Main.grdContactView(2, row)
            End Sub)
        Raise(Main.grdContactView, "DoubleClick")
        Assert.Equal("Cara", Run(Function() Main.txtContactName.Text))
        Run(Sub()
                Main.txtContactName.Text = "Carla"
                Main.cboGroupSelect.Text = "Friends"
            End Sub)
        ' Saving a contact loaded by double-click changes it in place. The query finds Carla in
        ' Friends, and the list at the next step still holds just two contacts.
        Click(Main.btnContactSave)
        Assert.Equal({CObj("Carla")}, Query("select contact_name from contact_table where contact_number='9000000001' and group_id=(select group_id from group_table where group_name='Friends')").ToArray())
        Assert.Equal({"9000000001 - Carla", "9876543210 - Asha"}, Run(Function() Main.lstAllNumber.Items.Cast(Of Object)().Select(Function(item) CStr(item)).OrderBy(Function(item) item).ToArray()))
        SelectRows(Main.grdContactView, 0)
        ' The first row's number is read before deleting, so the query afterwards can check that
        ' exactly that contact left the table.
        Dim deleted As String = Rows(Main.grdContactView)(0)(2)
        Assert.Equal({"Are you sure delete the selected contacts?"}, Click(Main.btnContactDelete, DialogResult.Yes))
        Assert.Empty(Query("select contact_id from contact_table where contact_number='" & deleted & "'"))
        Assert.Single(Rows(Main.grdContactView))
    End Sub

    <Fact>
    Public Sub DuplicateNumberIsRefused()
        Enter("9876543210", "Other", "General")
        ' The refusal names the contact that already has the number.
        Assert.Equal({"The contact number already exist..." & vbNewLine & "(9876543210 - Asha)"}, Click(Main.btnContactSave))
        ' Only Asha's row exists, so the refused save added nothing.
        Assert.Single(Query("select contact_id from contact_table"))
    End Sub

    <Fact>
    Public Sub ContactsAreFilteredByGroupAndSearched()
        Sql("insert into contact_table(contact_number,contact_name,group_id) values('9123456789','Ben',1)")
        Run(Sub() Main.cboGroupFilter.Text = "Friends")
        Click(Main.btnContactRefresh)
        ' Column 3 is the name. The Friends filter leaves out Ben, who is in group 1.
        Assert.Equal({"Asha"}, Rows(Main.grdContactView).Select(Function(row) row(3)))
        Run(Sub() Main.cboGroupFilter.Text = "")
        ' The answer is queued before the click, because Search asks for its text in an input box.
        ' The lowercase "ben" still finds Ben.
        Type("ben")
        Click(Main.btnContactSearch)
        Assert.Equal({"Ben"}, Rows(Main.grdContactView).Select(Function(row) row(3)))
    End Sub

    <Fact>
    Public Sub GroupsAreAddedRenamedAndDeleted()
        Click(Main.btnGroupShow)
        Run(Sub() Main.txtGroup.Text = "Family")
        Click(Main.btnGroupSave)
        Assert.Contains("Family", Run(Function() Main.lstGroup.Items.Cast(Of Object)().Select(Function(item) CStr(item)).ToList()))
        ' Selecting a list item copies its name into the text box. Saving then renames the group
        ' instead of adding one, so the filter shows Kin and no Family.
        Run(Sub() Main.lstGroup.SelectedItem = "Family")
        Assert.Equal("Family", Run(Function() Main.txtGroup.Text))
        Run(Sub() Main.txtGroup.Text = "Kin")
        Click(Main.btnGroupSave)
        Assert.Equal({"Friends", "General", "Kin"}, Run(Function() Main.cboGroupFilter.Items.Cast(Of Object)().Select(Function(item) CStr(item)).ToArray()))
        Run(Sub() Main.lstGroup.SelectedItem = "Kin")
        ' An unused group is deleted without any message box.
        Assert.Empty(Click(Main.btnGroupDelete))
        Assert.Empty(Query("select group_id from group_table where group_name='Kin'"))
    End Sub

    <Fact>
    Public Sub DefaultGroupAndGroupsInUseAreKept()
        Click(Main.btnGroupShow)
        Run(Sub() Main.lstGroup.SelectedItem = "General")
        ' General is refused as the default group, and Friends is refused because Asha uses it.
        Assert.Equal({"Can't delete..." & vbNewLine & "This is default group..."}, Click(Main.btnGroupDelete))
        Run(Sub() Main.lstGroup.SelectedItem = "Friends")
        Assert.Equal({"Can't delete..." & vbNewLine & "This is used in contact..."}, Click(Main.btnGroupDelete))
        ' Both refused groups are still there.
        Assert.Equal(2, Query("select group_id from group_table").Count)
    End Sub

    <Fact>
    Public Sub LongContactListIsPrintedOnMorePages()
        ' 79 inserted contacts plus Asha make 80 rows to print.
        For index As Integer = 1 To 79
            Sql("insert into contact_table(contact_number,contact_name,group_id) values('" & (9100000000L + index) & "','Name " & index & "',1)")
        Next
        Click(Main.btnContactRefresh)
        Dim seen As String() = Print(Main.btnContactPrint)
        ' Print gives the preview's company name, its second title line and its page count. The
        ' list's title is found in the second place.
        Assert.Equal("List of Contacts", seen(1))
        Assert.True(CInt(seen(2)) > 1)
    End Sub

    <Fact>
    Public Sub ContactsAreExported()
        Dim sheet As List(Of String()) = Export(Main.btnContactExport)
        ' The grid's new-entry row is written too, as an empty row.
        Assert.Equal({New String() {"S.No", "Phone Number", "Name", "Group"}, New String() {"1", "9876543210", "Asha", "Friends"}, New String() {"", "", "", ""}}, sheet)
    End Sub

    <Fact>
    Public Sub TypedGroupNameIsTheContactsGroup()
        ' The group is left blank so that the group must come from the typed text below.
        Enter("9000000002", "Dev", "")
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabContact
                ' General is selected and all its text is selected, so the typed "friends"
                ' replaces it. Leaving the combo then sets the group Friends, in its stored case.
                Main.cboGroupSelect.SelectedIndex = Main.cboGroupSelect.Items.IndexOf("General")
                Main.cboGroupSelect.SelectAll()
            End Sub)
        TypeKeys(Main.cboGroupSelect, "friends")
        Raise(Main.cboGroupSelect, "Leave")
        Assert.Empty(Click(Main.btnContactSave))
        Assert.Equal({CObj("Friends")}, Query("select group_name from contact_table c inner join group_table g on c.group_id=g.group_id where contact_number='9000000002'").ToArray())
    End Sub
End Class
