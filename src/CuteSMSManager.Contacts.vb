' Manages the contacts and outbox tabs of the main form against the ADODB connection held in
' cnOpen. Saving a contact resolves the chosen group name to an id through GetSingleValue, then
' calls loadContacts to refill the contact grid, the recipient combo and the number list in one
' pass. Double-clicking a grid row copies it into the edit fields and puts the old number in
' txtContactNumber.Tag, and a non-empty Tag turns the next save into an update instead of an
' insert. Each routine that opens a recordset first checks that cnOpen is open, shows errors in a
' message box and closes the recordset in Finally. loadOutbox fills the outbox grid and leaves the
' index of its last row in grdOutbox.Tag.
Imports CuteSMSManager.Functions

Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in one of two modes chosen by txtContactNumber.Tag. When it is blank the contact is
    ''' new, and a lookup on the typed number stops the save with a message if that number already
    ''' exists. When it holds a number, the row matching that old number is updated, so the number
    ''' itself may be changed; no duplicate check is made in this mode. A group name that is not
    ''' found, or whose id is zero or less, falls back to group id 1. On success both text boxes and
    ''' the Tag are cleared, so the next save is an insert, and the contact list is reloaded with no
    ''' search text.
    ''' </summary>
    Private Sub btnContactSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactSave.Click

        ' Procedure name shown in the error message box.
        Const mcConModule As String = "btnContactSave_Click"

1:          If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:              MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:              Exit Sub
4:          End If
5:          Dim rsData As New ADODB.Recordset
6:          Dim lngGroupID As Long
7:          Try
8:              If Trim(txtContactNumber.Tag) = "" Then
9:                  rsData.Open("select * from contact_table where contact_number='" & Replace(Trim(txtContactNumber.Text), "'", "''") & "'", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
10:                 If Not rsData.EOF Then
11:                     MsgBox("The contact number already exist..." & vbNewLine & "(" & rsData.Fields("contact_number").Value & " - " & rsData.Fields("contact_name").Value & ")", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, proTitle)
12:                     Exit Sub
13:                 Else
14:                     rsData.Close()
15:                 End If
            End If

16:             lngGroupID = Val(GetSingleValue("select group_id from group_table where group_name='" & Replace(cboGroupSelect.Text, "'", "''") & "'"))

17:             If lngGroupID <= 0 Then lngGroupID = 1

18:             If Not Trim(txtContactNumber.Tag) = "" Then
19:                 cnOpen.Execute("update contact_table set contact_number='" & Replace(Trim(txtContactNumber.Text), "'", "''") & "',contact_name='" & Replace(Trim(txtContactName.Text), "'", "''") & "',group_id=" & lngGroupID & " where contact_number='" & Replace(Trim(txtContactNumber.Tag), "'", "''") & "'")
20:             Else
21:                 cnOpen.Execute("insert into contact_table (contact_number,contact_name,group_id) values('" & Replace(Trim(txtContactNumber.Text), "'", "''") & "','" & Replace(Trim(txtContactName.Text), "'", "''") & "'," & lngGroupID & ")")
22:             End If

23:             txtContactNumber.Clear()
24:             txtContactName.Clear()
25:             txtContactNumber.Tag = ""
26:             loadContacts("")

27:         Catch ex As Exception
28:             MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
29:         Finally
30:             If rsData.State = ADODB.ObjectStateEnum.adStateOpen Then rsData.Close()
31:             rsData = Nothing
32:         End Try
    End Sub

    ''' <summary>
    ''' Runs the given query and returns the first column of the first row as a string. If the
    ''' connection is closed, no row comes back, the value is null or the query fails, nothing is
    ''' assigned and the function returns its default value. In the save handler that result goes
    ''' through Val, and any result of zero or less is then replaced by group id 1.
    ''' </summary>
    Private Function GetSingleValue(ByVal pString As String) As String

        Const mcConModule As String = "GetSingleValue"

1:          If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:              MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:              Exit Function
4:          End If
5:          Dim rsData As New ADODB.Recordset
6:          Try
7:              rsData.Open(pString, cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
8:              If Not rsData.EOF Then
9:                  If Not IsDBNull(rsData.Fields(0).Value) Then
10:                     GetSingleValue = rsData.Fields(0).Value
11:                 End If
12:             End If

13:         Catch ex As Exception
14:             MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
15:         Finally
16:             If rsData.State = ADODB.ObjectStateEnum.adStateOpen Then rsData.Close()
17:             rsData = Nothing
18:         End Try
    End Function

    ''' <summary>
    ''' A non-blank search term adds a LIKE '%term%' clause that matches anywhere in either the
    ''' number or the name. The inner join with group_table lists only contacts whose group_id has a
    ''' row in that table. A non-blank cboGroupFilter adds an exact group-name condition. The grid,
    ''' cboToNumber and lstAllNumber are cleared and refilled together, sorted by name. Grid columns
    ''' are id, running row index, number, name and group. A number goes into the combo and the list
    ''' only when it is not null, and the list shows it as "number - name". Application.DoEvents
    ''' runs once per record so the form keeps repainting while the progress bar advances.
    ''' </summary>
    Private Sub loadContacts(ByVal pSearchChar As String)

        Const mcConModule As String = "loadContacts"

1:          If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:              MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:              Exit Sub
4:          End If
5:          Dim rsData As New ADODB.Recordset
6:          Dim lngRow As Long
7:          Dim gString(5) As String
8:          Dim strSearchCode As String
9:          Try
10:             If Not Trim(pSearchChar) = "" Then
11:                 strSearchCode = " and (contact_number like '%" & Replace(pSearchChar, "'", "''") & "%' or contact_name like '%" & Replace(pSearchChar, "'", "''") & "%')"
12:             End If

13:             If Trim(cboGroupFilter.Text) = "" Then
14:                 rsData.Open("select * from contact_table a,group_table b where a.group_id=b.group_id " & strSearchCode & " order by contact_name", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
15:             Else
16:                 rsData.Open("select * from contact_table a,group_table b where a.group_id=b.group_id " & strSearchCode & " and b.group_name='" & Replace(Trim(cboGroupFilter.Text), "'", "''") & "' order by contact_name", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
17:             End If

18:             cboToNumber.Items.Clear()
19:             lstAllNumber.Items.Clear()

20:             grdContactView.Rows.Clear()

21:             lngRow = grdContactView.RowCount

            'show progress...
22:             ProgressStart("Loading data...", rsData.RecordCount)
23:             Do While Not rsData.EOF
                'increment the progress bar...
24:                 ProgressIncrement()

25:                 If Not IsDBNull(rsData.Fields("contact_id").Value) Then
26:                     gString(0) = rsData.Fields("contact_id").Value
27:                 End If
28:                 gString(1) = lngRow

29:                 If Not IsDBNull(rsData.Fields("contact_number").Value) Then
30:                     gString(2) = rsData.Fields("contact_number").Value
31:                     cboToNumber.Items.Add(rsData.Fields("contact_number").Value)
32:                     lstAllNumber.Items.Add(rsData.Fields("contact_number").Value & " - " & rsData.Fields("contact_name").Value)
33:                 End If

34:                 If Not IsDBNull(rsData.Fields("contact_name").Value) Then
35:                     gString(3) = rsData.Fields("contact_name").Value
36:                 End If
37:                 If Not IsDBNull(rsData.Fields("group_name").Value) Then
38:                     gString(4) = rsData.Fields("group_name").Value
39:                 End If

40:                 grdContactView.Rows.Add(gString)
41:                 rsData.MoveNext()

42:                 lngRow = lngRow + 1

43:                 Application.DoEvents()
44:             Loop

            'hide progress...
45:             ProgressEnd()

46:         Catch ex As Exception
47:             MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
48:         Finally
49:             If rsData.State = ADODB.ObjectStateEnum.adStateOpen Then rsData.Close()
50:             rsData = Nothing
51:         End Try

    End Sub

    ''' <summary>
    ''' Copies the number, name and group from the current row into the edit controls. It then
    ''' stores the number in txtContactNumber.Tag, which makes btnContactSave_Click update the
    ''' contact matched by that number. If there is no current cell, the failure is caught and shown
    ''' in the message box.
    ''' </summary>
    Private Sub grdContactView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdContactView.DoubleClick
        Const mcConModule As String = "grdContactView_DoubleClick"

1:          Try
2:              txtContactNumber.Text = grdContactView.Item(2, grdContactView.CurrentCell.RowIndex).Value
3:              txtContactName.Text = grdContactView.Item(3, grdContactView.CurrentCell.RowIndex).Value
4:              cboGroupSelect.Text = grdContactView.Item(4, grdContactView.CurrentCell.RowIndex).Value

5:              txtContactNumber.Tag = grdContactView.Item(2, grdContactView.CurrentCell.RowIndex).Value

6:          Catch ex As Exception
7:              MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
8:          End Try
    End Sub

    ''' <summary>
    ''' Clears only the search term; the text in cboGroupFilter still limits the list.
    ''' </summary>
    Private Sub btnContactRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactRefresh.Click
        loadContacts("")
    End Sub

    ''' <summary>
    ''' Deletes every selected grid row from contact_table by the id held in grid column 0, then
    ''' removes the row from the grid. The loop walks SelectedRows from the last index down to 0
    ''' because each Remove shrinks that collection, and counting upward would skip rows or go past
    ''' its end. Nothing happens unless the grid has more than one row and the user answers Yes.
    ''' With On Error Resume Next, a failing statement is skipped and the loop carries on with the
    ''' next row.
    ''' </summary>
    Private Sub btnContactDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactDelete.Click

        Dim mcsCount As Integer

1:          On Error Resume Next
2:          If grdContactView.RowCount > 1 Then
3:              If MsgBox("Are you sure delete the selected contacts?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
4:                  For mcsCount = grdContactView.SelectedRows.Count - 1 To 0 Step -1
5:                      cnOpen.Execute("delete * from contact_table where contact_id=" & Val(grdContactView.Item(0, grdContactView.SelectedRows(mcsCount).Index).Value))
6:                      grdContactView.Rows.Remove(grdContactView.SelectedRows(mcsCount))
7:                  Next
8:              End If
9:          End If
    End Sub

    ''' <summary>
    ''' Snaps the typed group text to an entry in the list when focus leaves. An exact match is
    ''' selected first. Otherwise, non-blank text becomes the currently selected item, or the first
    ''' item when nothing is selected. For example, with items Family and Work and nothing selected,
    ''' typing "Wor" leaves "Family". An empty list blanks the text. Tag ends up holding the text
    ''' that was committed last.
    ''' </summary>
    Private Sub cboGroupSelect_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroupSelect.Leave

        Const mcConModule As String = "cboGroupSelect_Leave"

1:          Try
                ' A typed group name selects that group: Mono's selection follows single keys,
                ' not the typed text.
                If cboGroupSelect.FindStringExact(cboGroupSelect.Text) >= 0 Then cboGroupSelect.SelectedIndex = cboGroupSelect.FindStringExact(cboGroupSelect.Text)
2:              If Not Trim(cboGroupSelect.Text) = "" Then
3:                  If cboGroupSelect.Items.Count > 0 Then
4:                      If cboGroupSelect.SelectedIndex >= 0 Then
5:                          cboGroupSelect.Text = cboGroupSelect.Items.Item(cboGroupSelect.SelectedIndex)
6:                      Else
7:                          cboGroupSelect.Text = cboGroupSelect.Items.Item(0)
8:                      End If
9:                  Else
10:                     cboGroupSelect.Text = ""
11:                 End If
12:             End If

13:             If Not Trim(cboGroupSelect.Text) = Trim(cboGroupSelect.Tag) Then
14:                 cboGroupSelect.Tag = cboGroupSelect.Text
15:             End If

16:         Catch ex As Exception
17:             MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
18:         End Try
    End Sub

    ''' <summary>
    ''' Applies the same snapping as cboGroupSelect_Leave but without the exact-match step, so the
    ''' result depends only on SelectedIndex as it stands. The text left here becomes the group
    ''' condition in loadContacts.
    ''' </summary>
    Private Sub cboGroupFilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroupFilter.Leave

        Const mcConModule As String = "cboGroupFilter_Leave"

1:          Try
2:              If Not Trim(cboGroupFilter.Text) = "" Then
3:                  If cboGroupFilter.Items.Count > 0 Then
4:                      If cboGroupFilter.SelectedIndex >= 0 Then
5:                          cboGroupFilter.Text = cboGroupFilter.Items.Item(cboGroupFilter.SelectedIndex)
6:                      Else
7:                          cboGroupFilter.Text = cboGroupFilter.Items.Item(0)
8:                      End If
9:                  Else
10:                     cboGroupFilter.Text = ""
11:                 End If
12:             End If

13:         Catch ex As Exception
14:             MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
15:         End Try
    End Sub

    ''' <summary>
    ''' Shows and enables the stop picture and hides the start picture before SendingMessage is
    ''' called, so the stop control is already in place while sending runs.
    ''' </summary>
    Private Sub picStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStart.Click
        picStop.Visible = True
        picStart.Visible = False
        picStop.Enabled = True
        SendingMessage()
    End Sub

    Private Sub btnOutboxRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutboxRefresh.Click
        loadOutbox()
    End Sub

    ''' <summary>
    ''' grdOutbox.Tag is set to 0 and the grid is cleared before the query, so a failed load leaves
    ''' an empty grid. Rows are sorted by retry count and then by compose date, which puts messages
    ''' with the fewest retries first and the oldest first within each count. Grid columns are sno,
    ''' running row index, compose date, number, name, subject and message, then a blank column 7
    ''' and the retry count in column 8. After the loop, Tag is the last row index: three messages
    ''' loaded from row 0 give Tag 2, and an empty outbox gives -1.
    ''' </summary>
    Private Sub loadOutbox()

        Const mcConModule As String = "loadOutbox"

1:          If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:              MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:              Exit Sub
4:          End If
5:          Dim rsData As New ADODB.Recordset
6:          Dim lngRow As Long = 0
7:          Dim gString(9) As String
8:          Try
9:              grdOutbox.Tag = 0
10:             grdOutbox.Rows.Clear()
            ' A client-side cursor fetches all rows when the recordset opens, so RecordCount is
            ' known in time to size the progress bar.
            rsData.CursorLocation = ADODB.CursorLocationEnum.adUseClient
11:             rsData.Open("select * from outbox_table order by retry,compose_date", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
12:             lngRow = grdOutbox.RowCount
            If lngRow <= 0 Then lngRow = 0

            'show progress...
13:             ProgressStart("Loading data...", rsData.RecordCount)
14:             Do While Not rsData.EOF
                'increment the progress bar...
15:                 ProgressIncrement()

16:                 If Not IsDBNull(rsData.Fields("sno").Value) Then
17:                     gString(0) = rsData.Fields("sno").Value
18:                 End If
19:                 gString(1) = lngRow

20:                 If Not IsDBNull(rsData.Fields("compose_date").Value) Then
21:                     gString(2) = rsData.Fields("compose_date").Value
22:                 End If
23:                 If Not IsDBNull(rsData.Fields("contact_number").Value) Then
24:                     gString(3) = rsData.Fields("contact_number").Value
25:                 End If
26:                 If Not IsDBNull(rsData.Fields("contact_name").Value) Then
27:                     gString(4) = rsData.Fields("contact_name").Value
28:                 End If
29:                 If Not IsDBNull(rsData.Fields("subject").Value) Then
30:                     gString(5) = rsData.Fields("subject").Value
31:                 End If
32:                 If Not IsDBNull(rsData.Fields("message").Value) Then
33:                     gString(6) = rsData.Fields("message").Value
34:                 End If
35:                 gString(7) = ""
36:                 If Not IsDBNull(rsData.Fields("retry").Value) Then
37:                     gString(8) = rsData.Fields("retry").Value
38:                 End If

39:                 grdOutbox.Rows.Add(gString)
40:                 rsData.MoveNext()

41:                 lngRow = lngRow + 1

42:                 Application.DoEvents()
43:             Loop
44:             rsData.Close()
45:             grdOutbox.Tag = lngRow - 1

            'hide progress...
46:             ProgressEnd()

47:         Catch ex As Exception
48:             MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : " & mcConModule & vbNewLine & "Module name : " & "CuteSMSManager", proTitle)
49:         Finally
50:             If rsData.State = ADODB.ObjectStateEnum.adStateOpen Then rsData.Close()
51:             rsData = Nothing
52:         End Try
    End Sub

End Class
