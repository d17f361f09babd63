Imports Xunit

''' <summary>
''' Drives the Compose page of the one running window. xUnit makes a new instance for each fact, so
''' the constructor's reset runs before every fact. Because of that, no fact depends on rows or text
''' left behind by another.
''' </summary>
Public Class ComposeTests
    Public Sub New()
        ' Start keeps the window that is already open and visible, and starts the program again
        ' only if a fact closed it. Either way, the tables below need to be emptied again.
        App.Start()
        ' Deleting only ids above 1 keeps group 1. The contact tests show that this group is the
        ' default, General. Friends is then given the fixed id 2, so Asha (group 2) and Ben (group
        ' 1) fall into different groups.
        Sql("delete from contact_table")
        Sql("delete from group_table where group_id > 1")
        Sql("insert into group_table(group_id,group_name) values(2,'Friends')")
        Sql("insert into contact_table(contact_number,contact_name,group_id) values('9876543210','Asha',2)")
        Sql("insert into contact_table(contact_number,contact_name,group_id) values('9123456789','Ben',1)")
        ' Each of these fields keeps whatever the previous fact left in it, so all of them are put
        ' back to the single-number mode and blank text.
        Run(Sub()
                Main.grdCompose.Rows.Clear()
                Main.rbtnSingle.Checked = True
                Main.txtSubject.Text = ""
                Main.txtMessage.Text = ""
                Main.pnlRandomNumbers.Visible = False
            End Sub)
        ' Refresh reloads the contacts just inserted by SQL into the page's number lists, which
        ' the facts below pick from and complete against.
        Click(Main.btnContactRefresh)
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabCompose)
    End Sub

    ''' <summary>
    ''' Sets both boxes in one call on the window's thread. Many facts pass "" as the subject to
    ''' check that an empty subject is kept as empty.
    ''' </summary>
    Private Sub Compose(ByVal subject As String, ByVal message As String)
        Run(Sub()
                Main.txtSubject.Text = subject
                Main.txtMessage.Text = message
            End Sub)
    End Sub

    <Fact>
    Public Sub SingleNumberIsComposedWithTheContactsName()
        Run(Sub() Main.rbtnSingle.Checked = True)
        Run(Sub() Main.cboToNumber.Text = "9876543210")
        Compose("Hi", "Hello")
        ' The counter pairs 140 with the message's length: "Hello" has 5 characters, which gives
        ' "(140 of 5)".
        Assert.Equal("(140 of 5)", Run(Function() Main.lblCharCount.Text))
        Click(Main.btnAddMessage)
        ' The columns are serial, number, name, subject and message. The name Asha is looked up
        ' from the typed number, and after Add the message box is emptied for the next message.
        Assert.Equal({New String() {"1", "9876543210", "Asha", "Hi", "Hello"}}, Rows(Main.grdCompose))
        Assert.Equal("", Run(Function() Main.txtMessage.Text))
    End Sub

    <Fact>
    Public Sub TypedNumberCompletesToTheContactOrStaysAsTyped()
        Run(Sub() Main.cboToNumber.Text = "")
        ' The typing goes key by key. The full number 9876543210 matches a contact and stays as it
        ' is; the prefix 98760 matches no one, and the test checks that it is not changed.
        TypeKeys(Main.cboToNumber, "9876543210")
        Assert.Equal("9876543210", Run(Function() Main.cboToNumber.Text))
        Compose("", "Hello")
        Click(Main.btnAddMessage)
        Assert.Equal({New String() {"1", "9876543210", "Asha", "", "Hello"}}, Rows(Main.grdCompose))
        Run(Sub() Main.cboToNumber.Text = "")
        TypeKeys(Main.cboToNumber, "98760")
        Assert.Equal("98760", Run(Function() Main.cboToNumber.Text))
    End Sub

    <Fact>
    Public Sub EachModeRefusesWhatItCannotCompose()
        ' The empty message is reported first, before any number is checked. The nine-digit
        ' 987654321 is then refused, Selected mode refuses because nothing is checked, and Group
        ' mode refuses because no group is chosen.
        Assert.Equal({"Empty message..."}, Click(Main.btnAddMessage))
        Compose("", "Hello")
        Run(Sub() Main.cboToNumber.Text = "987654321")
        Assert.Equal({"Not a valid number..."}, Click(Main.btnAddMessage))
        Run(Sub() Main.rbtnSelected.Checked = True)
        Assert.Equal({"Select the number..."}, Click(Main.btnAddMessage))
        Run(Sub() Main.rbtnGroup.Checked = True)
        Assert.Equal({"Select the group..."}, Click(Main.btnAddMessage))
        ' None of the refusals may leave a row behind.
        Assert.Empty(Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub CheckedContactsAndGroupsAreComposed()
        Run(Sub() Main.rbtnSelected.Checked = True)
        ' Selected mode swaps the typed-number combo for the checked list of all contacts.
        Assert.True(Run(Function() Main.lstAllNumber.Visible And Not Main.cboToNumber.Visible))
        Click(Main.btnSelectAll)
        Assert.Equal(2, Run(Function() Main.lstAllNumber.CheckedItems.Count))
        Click(Main.btnRemoveAll)
        Assert.Equal(0, Run(Function() Main.lstAllNumber.CheckedItems.Count))
        ' The list's items read "number - name", so the item is found by that exact text.
        Run(Sub() Main.lstAllNumber.SetItemChecked(Main.lstAllNumber.Items.IndexOf("9123456789 - Ben"), True))
        Compose("", "One")
        Click(Main.btnAddMessage)
        Run(Sub()
                Main.rbtnGroup.Checked = True
                Main.cboGroup.Text = "Friends"
            End Sub)
        Compose("S", "Two")
        Click(Main.btnAddMessage)
        ' Group Friends expands to its one member, Asha. The serial keeps counting, so she gets 2
        ' after Ben's 1.
        Assert.Equal({New String() {"1", "9123456789", "Ben", "", "One"}, New String() {"2", "9876543210", "Asha", "S", "Two"}}, Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub RandomNumbersAreAnalyzedAndComposed()
        Run(Sub()
                Main.rbtnRandom.Checked = True
                Main.txtStartingNumber.Text = "98"
                Main.txtNoofDigit.Text = "5"
                Main.txtIncrementBy.Text = "1"
                Main.txtMaximumNumber.Text = "3"
                Main.cboCollection.Text = "General"
            End Sub)
        ' Starting at 98 with 5 digits and a step of 1, Analyze lists 98001, 98002 and 98003, and
        ' the maximum of 3 stops it there. Each number is in column 1 of the random grid.
        Click(Main.btnAnalize)
        Assert.True(Run(Function() Main.pnlRandomNumbers.Visible))
        Assert.Equal({"98001", "98002", "98003"}, Rows(Main.grdRandom).Select(Function(row) row(1)))
        Assert.Equal("Total Matching Numbers 3", Run(Function() Main.lblTotalRandom.Text))
        Compose("", "Offer")
        Click(Main.btnAddMessage)
        Assert.Equal({"98001", "98002", "98003"}, Rows(Main.grdCompose).Select(Function(row) row(1)))
        ' Analyze writes the digit count back to the settings file, under the section Random.
        Assert.Equal("5", Setting("Random", "NoofDigit"))
    End Sub

    <Fact>
    Public Sub RandomNumbersFollowTheirRules()
        Run(Sub()
                Main.rbtnRandom.Checked = True
                Main.txtStartingNumber.Text = "98"
                Main.txtNoofDigit.Text = "4"
                Main.txtIncrementBy.Text = "1"
                Main.txtMaximumNumber.Text = "5"
            End Sub)
        ' With these values, 4 digits is refused, and only the message is checked.
        Assert.Equal({"Not a valid No of digit value..."}, Click(Main.btnAnalize))
        ' A series keeps the multiples of its value; the scan stops where the leading digits change.
        Run(Sub()
                Main.txtNoofDigit.Text = "5"
                Main.txtIncrementBy.Text = "250"
                Main.cboCollection.Text = "Series"
                Main.txtSeries.Text = "500"
            End Sub)
        ' Stepping by 250 from 98 with 5 digits gives 98250, 98500 and 98750 before the leading
        ' digits turn to 99. Of these, only 98500 is a multiple of 500, so it alone is kept.
        Click(Main.btnAnalize)
        Assert.Equal({"98500"}, Rows(Main.grdRandom).Select(Function(row) row(1)))
    End Sub

    <Fact>
    Public Sub SelectedRowsAreDeletedAndComposeIsCleared()
        Run(Sub()
                For Each number As String In {"9000000001", "9000000002", "9000000003"}
                    Main.grdCompose.Rows.Add("0", number, "", "", "Text")
                Next
            End Sub)
        SelectRows(Main.grdCompose, 1)
        ' Row index 1 holds 9000000002. Answering Yes removes only that row and keeps the order of
        ' the other two.
        Assert.Equal({"Are you sure delete the selected messages?"}, Click(Main.btnDeleteCompose, DialogResult.Yes))
        Assert.Equal({"9000000001", "9000000003"}, Rows(Main.grdCompose).Select(Function(row) row(1)))
        Click(Main.btnClearCompose)
        Assert.Empty(Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub ComposedRowsGoToTheOutboxAndShortNumbersAreSkipped()
        Sql("delete from outbox_table")
        Run(Sub()
                Main.grdCompose.Rows.Add("0", "9876543210", "Asha", "Hi", "Hello")
                Main.grdCompose.Rows.Add("1", "12345", "", "", "Short")
            End Sub)
        Click(Main.btnSendToOutbox)
        ' 12345 is too short, so it is counted as skipped while the Asha row is sent. The double
        ' space before "(1)" is part of the label text.
        Assert.Equal("Successfully sent to outbox  (1) skipped (1 - reason for not a valid mobile number or no message)", Run(Function() Main.lblMessage.Text))
        ' Rows are taken out of the compose grid after sending, the skipped one included.
        Assert.Empty(Rows(Main.grdCompose))
        ' The stored message ends with a space after "Hello", and the name and subject are kept
        ' with the number.
        Assert.Equal({CObj("Hello ")}, Query("select message from outbox_table where contact_number='9876543210' and contact_name='Asha' and subject='Hi'").ToArray())
        ' compose_date holds today's date for the one row written.
        Assert.Equal({CObj(Date.Today)}, Query("select compose_date from outbox_table").ToArray())
    End Sub
End Class
