' Manages the form's message lists, all through the shared ADODB connection cnOpen. Composed grid
' rows are written to outbox_table. Outbox and sent rows are removed through DeleteRecord, while
' rows in delete_table are purged one at a time or all at once. The loaders rebuild grdDelete,
' grdTemplate and grdSentItem from static-cursor queries, and stop early if cnOpen is not open. In
' every grid, column 0 holds the record's sno, and each delete action reads that value back to
' find the database row.
Imports ADODB  ' add reference Microsoft Active xDataObjects
Imports System.IO.Ports

Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

#Region " Declare Variables "

#End Region

#Region " btnSendToOutbox_Click "
    ''' <summary>
    ''' Checks every grid row except the last, because the loop ends at RowCount - 2. A row is
    ''' queued only when the trimmed number in column 1 is not empty and is at least 10 characters
    ''' long, and the message in column 4 is not empty. For example, "98765 4321" passes, since the
    ''' space counts toward the 10. Each stored message is the row text, a space, then gFooter. The
    ''' retry count starts at 0, and compose_date is today's date as dd/MM/yyyy text. Single quotes
    ''' are doubled, so O'Brien is written as O''Brien inside the SQL literal.
    ''' </summary>
    Private Sub btnSendToOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToOutbox.Click
        ' Counts rows inserted into outbox_table, for the status label.
        Dim pSuccessCount As Integer = 0
        ' Counts rows that failed the number or message check, for the same label.
        Dim pSkipCount As Integer = 0
        Dim i As Integer
1:      Try
3:          For i = 0 To grdCompose.RowCount - 2
4:              If Trim(grdCompose.Item(1, i).Value) <> "" And grdCompose.Item(4, i).Value <> "" And Trim(grdCompose.Item(1, i).Value).Length >= 10 Then
                    ' The count goes up before the insert runs, so a failed insert jumps to the
                    ' Catch block and the status label is never written.
                    pSuccessCount += 1
5:                  cnOpen.Execute("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('" & _
                            Format(Now, "dd/MM/yyyy") & "','" & Replace(grdCompose.Item(1, i).Value, "'", "''") & "','" & Replace(grdCompose.Item(2, i).Value, "'", "''") & "','" & Replace(grdCompose.Item(3, i).Value, "'", "''") & "','" & Replace(grdCompose.Item(4, i).Value, "'", "''") & " " & Replace(gFooter, "'", "''") & "',0" & ")")
                Else
                    ' Skipped rows are not kept: the grid is cleared after the loop even when some
                    ' rows were skipped.
                    pSkipCount += 1
6:              End If
7:          Next
8:          grdCompose.Rows.Clear()
            ' Cleared first so that text from an earlier send does not remain.
            lblMessage.Text = ""
            ' With 3 queued and 1 skipped, the label reads "Successfully sent to outbox  (3)
            ' skipped (1 - ...)".
            If pSuccessCount > 0 Then
                lblMessage.Text = "Successfully sent to outbox  (" & pSuccessCount & ")"
            End If
            ' If nothing was queued, the skipped text is added to an empty label, so the label
            ' begins with a space.
            If pSkipCount > 0 Then
                lblMessage.Text = lblMessage.Text & " skipped (" & pSkipCount & " - reason for not a valid mobile number or no message)"
            End If
9:          Exit Sub
        Catch ex As Exception
10:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : btnSendToOutbox_Click" & vbCrLf & "Module name : CuteSMSManager", proTitle)
11:         Exit Sub
        End Try
    End Sub
#End Region

#Region " btnOutboxDelete_Click "
    ''' <summary>
    ''' Handles only the selected rows. The loop runs backward so that removing a row does not shift
    ''' the rows still to be visited. For each row, the stored message is first prefixed with
    ''' "&lt;&lt;Delete from outbox&gt;&gt;", using the sno from column 0 and the text from column
    ''' 6. DeleteRecord is then called with DeleteType.Outbox, and the grid row is removed. Because
    ''' of On Error Resume Next, a failing step does not stop the later steps or the remaining rows.
    ''' </summary>
    Private Sub btnOutboxDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutboxDelete.Click
1:      On Error Resume Next
2:      If grdOutbox.RowCount > 1 Then
3:          If MsgBox("Are you sure delete the selected messages?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
4:              For i As Integer = grdOutbox.SelectedRows.Count - 1 To 0 Step -1
5:                  cnOpen.Execute("update outbox_table set message='<<Delete from outbox>>" & Replace(grdOutbox.Item(6, grdOutbox.SelectedRows.Item(i).Index).Value, "'", "''") & "' where sno=" & Val(grdOutbox.Item(0, grdOutbox.SelectedRows.Item(i).Index).Value))
6:                  DeleteRecord(Val(grdOutbox.Item(0, grdOutbox.SelectedRows.Item(i).Index).Value), DeleteType.Outbox)
7:                  grdOutbox.Rows.Remove(grdOutbox.SelectedRows.Item(i))
8:              Next
9:          End If
10:     End If
    End Sub
#End Region

#Region " loadDelete "
    ''' <summary>
    ''' Needs an open connection. A static cursor is used so RecordCount is known up front for the
    ''' progress bar. Column 0 holds sno, which the delete actions read back, and column 1 holds a
    ''' running row number.
    ''' </summary>
    Private Sub loadDelete()
1:      If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:          MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:          Exit Sub
4:      End If
        ' Declared outside the Try so that the Finally block can close it on any exit path.
        Dim rsRead As Recordset
5:      rsRead = New Recordset

6:      Dim pStr As String()
7:      ReDim pStr(7)
8:      Try
9:          grdDelete.Rows.Clear()
10:         rsRead.Open("select * from delete_table order by compose_date", cnOpen, ADODB.CursorTypeEnum.adOpenStatic)
11:         Dim pCount As Long = grdDelete.RowCount
12:         ProgressStart("Loading data...", rsRead.RecordCount)
13:         Do While Not rsRead.EOF
14:             ProgressIncrement()
                ' A fresh row for each record, so a null field shows blank.
                ReDim pStr(7)
15:             If Not IsDBNull(rsRead("sno").Value) Then
16:                 pStr(0) = rsRead("sno").Value
17:             End If
18:             pStr(1) = pCount
19:             If Not IsDBNull(rsRead("compose_date").Value) Then
20:                 pStr(2) = Format(rsRead("compose_date").Value, "dd/MM/yyyy")
21:             End If
22:             If Not IsDBNull(rsRead("contact_number").Value) Then
23:                 pStr(3) = rsRead("contact_number").Value
24:             End If
25:             If Not IsDBNull(rsRead("contact_name").Value) Then
26:                 pStr(4) = rsRead("contact_name").Value
27:             End If
28:             If Not IsDBNull(rsRead("subject").Value) Then
29:                 pStr(5) = rsRead("subject").Value
30:             End If
31:             If Not IsDBNull(rsRead("message").Value) Then
32:                 pStr(6) = rsRead("message").Value
33:             End If
34:             grdDelete.Rows.Add(pStr)
35:             rsRead.MoveNext()
36:             pCount += 1
37:             Application.DoEvents()
38:         Loop
39:         rsRead.Close()
40:         ProgressEnd()
41:         Exit Sub
        Catch ex As Exception
42:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : loadDelete" & vbCrLf & "Module name : CuteSMSManager", proTitle)
43:         Exit Sub
        Finally
44:         If rsRead.State = ADODB.ObjectStateEnum.adStateOpen Then rsRead.Close()
45:         rsRead = Nothing
46:     End Try
    End Sub
#End Region

#Region " loadTemplate "
    ''' <summary>
    ''' Fills grdTemplate and grdTemplateSelect together, one row each per record, so both grids
    ''' keep the same order and row index. pSelect(0) and pStr(2) are reset for each record, so a
    ''' null message gives blank rows rather than the previous text.
    ''' </summary>
    Private Sub loadTemplate()
1:      If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:          MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:          Exit Sub
4:      End If
        ' This loader has no progress bar and does not close the recordset inside the loop; the
        ' Finally block closes and releases it. Ordering by message sorts both grids
        ' alphabetically.
        Dim rsRead As Recordset
5:      rsRead = New Recordset

6:      Dim pStr, pSelect As String()
7:      ReDim pStr(3)
8:      ReDim pSelect(1)
9:      Try
10:         grdTemplate.Rows.Clear()
11:         grdTemplateSelect.Rows.Clear()
12:         rsRead.Open("select * from template_table order by message", cnOpen, ADODB.CursorTypeEnum.adOpenStatic)
13:         Dim pCount As Long = grdTemplate.RowCount
14:         Do While Not rsRead.EOF
15:             pSelect(0) = ""
                pStr(2) = ""
16:             If Not IsDBNull(rsRead("sno").Value) Then
17:                 pStr(0) = rsRead("sno").Value
18:             End If
19:             pStr(1) = pCount
20:             If Not IsDBNull(rsRead("message").Value) Then
21:                 pStr(2) = rsRead("message").Value
22:                 pSelect(0) = rsRead("message").Value
23:             End If
24:             grdTemplate.Rows.Add(pStr)
25:             grdTemplateSelect.Rows.Add(pSelect)
26:             rsRead.MoveNext()
27:             pCount += 1
28:             Application.DoEvents()
29:         Loop
30:         Exit Sub
        Catch ex As Exception
31:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : loadTemplate" & vbCrLf & "Module name : CuteSMSManager", proTitle)
32:         Exit Sub
        Finally
33:         If rsRead.State = ADODB.ObjectStateEnum.adStateOpen Then rsRead.Close()
34:         rsRead = Nothing
35:     End Try
    End Sub
#End Region

#Region " btnDeleteDelete_Click "
    ''' <summary>
    ''' Hands the work to DeleteDeleteList, which also does the confirmation.
    ''' </summary>
    Private Sub btnDeleteDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDelete.Click
        DeleteDeleteList()
    End Sub
#End Region

#Region " DeleteDeleteList "
    ''' <summary>
    ''' Permanently deletes the selected grid rows from delete_table by their column 0 sno, walking
    ''' backward so row indexes stay valid after each removal. RowCount &gt; 1 means there is more
    ''' than just the grid's last row. With On Error Resume Next, a row whose delete fails is still
    ''' removed from the grid.
    ''' </summary>
    Private Sub DeleteDeleteList()
1:      On Error Resume Next
2:      If grdDelete.RowCount > 1 Then
3:          If MsgBox("Are you sure delete permanently the selected messages?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
4:              For i As Integer = grdDelete.SelectedRows.Count - 1 To 0 Step -1
5:                  cnOpen.Execute("delete from delete_table where sno=" & Val(grdDelete.Item(0, grdDelete.SelectedRows.Item(i).Index).Value))
6:                  grdDelete.Rows.Remove(grdDelete.SelectedRows.Item(i))
7:              Next
8:          End If
9:      End If
    End Sub
#End Region

#Region " btnDeleteDeleteAll_Click "
    ''' <summary>
    ''' After deleting everything in delete_table, the grid is rebuilt with loadDelete instead of
    ''' being cleared directly, so it shows exactly what the table now holds.
    ''' </summary>
    Private Sub btnDeleteDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDeleteAll.Click
1:      Try
2:          If grdDelete.RowCount > 1 Then
3:              If MsgBox("Are you sure delete all deleted messages permanently?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
4:                  cnOpen.Execute("delete from delete_table")
5:                  loadDelete()
6:              End If
7:          End If
8:          Exit Sub
        Catch ex As Exception
9:          MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : btnDeleteDeleteAll_Click" & vbCrLf & "Module name : CuteSMSManager", proTitle)
10:         Exit Sub
        End Try
    End Sub
#End Region

#Region " btnSentItemRefresh_Click "
    ''' <summary>
    ''' Reloads the sent list, applying whatever dates are in the From and To boxes at the time of
    ''' the click.
    ''' </summary>
    Private Sub btnSentItemRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSentItemRefresh.Click
        ' Clears and refills grdSentItem.
        loadSendItem()
    End Sub
#End Region

#Region " loadSendItem "
    ''' <summary>
    ''' Builds the query from optional From and To dates. Each date is converted with ToOADate to a
    ''' number and compared with sent_date. For example, only a From date gives "select * from
    ''' sent_table where sent_date&gt;=&lt;number&gt; order by sent_date DESC", which lists the
    ''' newest items first. CDate reads the text using the current culture; text it cannot read
    ''' throws and is reported by the Catch block.
    ''' </summary>
    Private Sub loadSendItem()
1:      If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:          MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:          Exit Sub
4:      End If
        ' Kept outside the Try so that the Finally block can close it whatever happens.
        Dim rsRead As Recordset
5:      rsRead = New Recordset

6:      Dim pStr As String()
7:      ReDim pStr(8)
        ' Records whether a WHERE clause has been added, so the To filter joins with "and" when a
        ' From date exists and starts its own "where" otherwise.
        Dim pFrom As Boolean
8:      Dim pCount As Long
9:      Dim sSql As String
10:     Try
11:         grdSentItem.Rows.Clear()
12:         sSql = "select * from sent_table"
13:         If Trim(txtSentFrom.Text) <> "" Then
14:             pFrom = True
15:             sSql = sSql & " where sent_date>=" & CDate(txtSentFrom.Text).ToOADate
16:         End If
17:         If Trim(txtSentTo.Text) <> "" Then
18:             If pFrom = True Then
19:                 sSql = sSql & " and sent_date<=" & CDate(txtSentTo.Text).ToOADate
20:             Else
21:                 sSql = sSql & " where sent_date<=" & CDate(txtSentTo.Text).ToOADate
22:             End If
23:         End If
24:         sSql = sSql & " order by sent_date DESC"
25:         rsRead.Open(sSql, cnOpen, ADODB.CursorTypeEnum.adOpenStatic)
26:         pCount = grdSentItem.RowCount
27:         ProgressStart("Loading data...", rsRead.RecordCount)
28:         Do While Not rsRead.EOF
29:             ProgressIncrement()
30:             pStr(0) = ""
                ' The text columns are reset for every record so that a null field shows as blank
                ' rather than the previous row's value. Column 2 joins the date and time as
                ' "dd/MM/yyyy HH:mm:ss". A null date with a time present leaves a leading space
                ' before the time.
                pStr(1) = ""
                pStr(2) = ""
                pStr(3) = ""
                pStr(4) = ""
                pStr(5) = ""
                pStr(6) = ""
                pStr(7) = ""

31:             If Not IsDBNull(rsRead("sno").Value) Then
32:                 pStr(0) = rsRead("sno").Value
33:             End If
34:             pStr(1) = pCount
35:             If Not IsDBNull(rsRead("sent_date").Value) Then
36:                 pStr(2) = Format(rsRead("sent_date").Value, "dd/MM/yyyy")
37:             End If
38:             If Not IsDBNull(rsRead("sent_time").Value) Then
39:                 pStr(2) = pStr(2) & " " & Format(rsRead("sent_time").Value, "HH:mm:ss")
40:             End If
41:             If Not IsDBNull(rsRead("contact_number").Value) Then
42:                 pStr(3) = rsRead("contact_number").Value
43:             End If
44:             If Not IsDBNull(rsRead("contact_name").Value) Then
45:                 pStr(4) = rsRead("contact_name").Value
46:             End If
47:             If Not IsDBNull(rsRead("subject").Value) Then
48:                 pStr(5) = rsRead("subject").Value
49:             End If
50:             If Not IsDBNull(rsRead("message").Value) Then
51:                 pStr(6) = rsRead("message").Value
52:             End If
53:             grdSentItem.Rows.Add(pStr)
54:             rsRead.MoveNext()
55:             pCount += 1
56:             Application.DoEvents()
57:         Loop
58:         ProgressEnd()
59:         Exit Sub
        Catch ex As Exception
60:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : loadSendItem" & vbCrLf & "Module name : CuteSMSManager", proTitle)
61:         Exit Sub
        Finally
62:         If rsRead.State = ADODB.ObjectStateEnum.adStateOpen Then rsRead.Close()
63:         rsRead = Nothing
64:     End Try
    End Sub
#End Region

#Region " btnSentItemDelete_Click "
    ''' <summary>
    ''' Hands the work to DeleteSentItems, which asks for confirmation first.
    ''' </summary>
    Private Sub btnSentItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSentItemDelete.Click
        ' Deletes the selected rows after confirmation.
        DeleteSentItems()
    End Sub
#End Region

#Region " DeleteSentItems "
    ''' <summary>
    ''' Removes the selected sent items by passing each column 0 sno to DeleteRecord with
    ''' DeleteType.SentItems, walking backward so row indexes stay valid. Unlike the outbox delete,
    ''' the message text is not changed before DeleteRecord runs. With On Error Resume Next, the
    ''' grid row is still removed if DeleteRecord fails.
    ''' </summary>
    Private Sub DeleteSentItems()
1:      On Error Resume Next
2:      If grdSentItem.RowCount > 1 Then
3:          If MsgBox("Are you sure delete the selected messages?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
4:              For i As Integer = grdSentItem.SelectedRows.Count - 1 To 0 Step -1
5:                  DeleteRecord(Val(grdSentItem.Item(0, grdSentItem.SelectedRows.Item(i).Index).Value), DeleteType.SentItems)
6:                  grdSentItem.Rows.Remove(grdSentItem.SelectedRows.Item(i))
7:              Next
8:          End If
9:      End If
    End Sub
#End Region

End Class
