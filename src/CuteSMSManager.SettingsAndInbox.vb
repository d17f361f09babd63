' Handles the settings, inbox and resend actions of the SMS manager form. All of them work against
' the shared ADODB connection cnOpen, using SQL built by string concatenation with text values
' quoted through SqlText. Resend copies the selected rows of the sent or deleted grid into
' outbox_table. Reading messages pulls the device inbox through SMS and stores each message in
' inbox_table with a contact name from contact_table. It then bumps info_table's counter and calls
' LoadInbox to rebuild grdInbox. Saving settings checks the port and the Access folder before any
' INI key is written, then calls ReadSettings.
Imports System.IO
Imports ADODB
Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    Private Sub ResendSentItems()
        ' Every error is skipped, but a row leaves the sent items, and the grid, only once its copy
        ' is in the outbox.
        On Error Resume Next
        ' With one grid row or none the method does nothing and shows no prompt.
        If grdSentItem.RowCount > 1 Then
            If MsgBox("Are you sure Re-send the selected messages?", MsgBoxStyle.YesNo + vbCritical, proTitle) = MsgBoxResult.Yes Then
                Dim intRowIndex As Integer
                For intRowIndex = grdSentItem.SelectedRows.Count - 1 To 0 Step -1
                    ' Rows come from the last selected one backwards, because removing a grid row
                    ' shrinks SelectedRows and shifts the indexes of the rows after it.
                    ' Columns 3 to 6 carry the number, name, subject and text, and the copy goes
                    ' to the outbox with retry reset to 0 and today's date.
                    Err.Clear()
                    cnOpen.Execute("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('" & Format(Now, "dd/MM/yyyy") & "','" & SqlText(grdSentItem.Item(3, grdSentItem.SelectedRows.Item(intRowIndex).Index).Value) & "','" & SqlText(grdSentItem.Item(4, grdSentItem.SelectedRows.Item(intRowIndex).Index).Value) & "','" & SqlText(grdSentItem.Item(5, grdSentItem.SelectedRows.Item(intRowIndex).Index).Value) & "','" & SqlText(grdSentItem.Item(6, grdSentItem.SelectedRows.Item(intRowIndex).Index).Value) & "',0" & ")")
                    If Err.Number = 0 Then
                        ' Val turns a non-numeric sno into 0, so the delete then targets sno=0.
                        cnOpen.Execute("delete from sent_table where sno=" & Val(grdSentItem.Item(0, grdSentItem.SelectedRows.Item(intRowIndex).Index).Value))
                        grdSentItem.Rows.Remove(grdSentItem.SelectedRows.Item(intRowIndex))
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works the same way as ResendSentItems on the deleted-items grid: same prompt, same backward
    ''' walk over the selection and same column layout, but the source row is removed from
    ''' delete_table.
    ''' </summary>
    Private Sub ResendDeleteItems()
        On Error Resume Next
        If grdDelete.RowCount > 1 Then
            If MsgBox("Are you sure Re-send the selected messages?", MsgBoxStyle.YesNo + vbCritical, proTitle) = MsgBoxResult.Yes Then
                Dim intRowIndex As Integer
                For intRowIndex = grdDelete.SelectedRows.Count - 1 To 0 Step -1
                    ' Under On Error Resume Next this clear matters: without it an error left from
                    ' an earlier row would still be in Err and block the delete of a row whose
                    ' insert succeeded.
                    Err.Clear()
                    cnOpen.Execute("insert into outbox_table(compose_date,contact_number,contact_name,subject,message,retry) values('" & Format(Now, "dd/MM/yyyy") & "','" & SqlText(grdDelete.Item(3, grdDelete.SelectedRows.Item(intRowIndex).Index).Value) & "','" & SqlText(grdDelete.Item(4, grdDelete.SelectedRows.Item(intRowIndex).Index).Value) & "','" & SqlText(grdDelete.Item(5, grdDelete.SelectedRows.Item(intRowIndex).Index).Value) & "','" & SqlText(grdDelete.Item(6, grdDelete.SelectedRows.Item(intRowIndex).Index).Value) & "',0" & ")")
                    ' A failed insert leaves the row both in delete_table and in the grid.
                    If Err.Number = 0 Then
                        cnOpen.Execute("delete from delete_table where sno=" & Val(grdDelete.Item(0, grdDelete.SelectedRows.Item(intRowIndex).Index).Value))
                        grdDelete.Rows.Remove(grdDelete.SelectedRows.Item(intRowIndex))
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub btnDeleteRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRefresh.Click
        loadDelete()
    End Sub
    ''' <summary>
    ''' Every check runs before the first WriteINI call, so a blank port or a missing Access folder
    ''' leaves the INI file untouched.
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
1:
        Try
2:
            If Trim(cboPort.Text) = "" Then
3:
                MsgBox("Please select the port...", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, proTitle)
4:
                Exit Sub
            End If

6:
            If rbAccess.Checked Then
7:
                ' Only the Access choice has its folder checked; SQL Server and MySQL details are
                ' saved without any connection test.
                If (Not (Directory.Exists(txtDataPath.Text))) Then
8:
                    MsgBox("Data path not found...please select", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, proTitle)
9:
                    Exit Sub
                End If
11:
                ' A missing trailing backslash is appended, so C:\Data becomes C:\Data\. The text
                ' box itself is changed as well as the stored Path.
                If Not (Microsoft.VisualBasic.Right(txtDataPath.Text, 1) = "\") Then
12:
                    txtDataPath.Text = txtDataPath.Text + "\"
13:
                End If
14:
            End If
15:
            WriteINI("General", "Port", cboPort.Text, gINIFilePath, "COM1")
16:
            WriteINI("General", "Baud", txtBaud.Text, gINIFilePath, "9600")
17:
            ' Checkbox states and numeric boxes pass through Val. Non-numeric text such as abc is
            ' stored as 0, and 12x as 12.
            WriteINI("General", "Autostart", Val(chkAutoConnect.Checked), gINIFilePath, 1)
18:
            WriteINI("General", "Footer", txtFooter.Text, gINIFilePath, "")

19:
            WriteINI("Outbox", "Retry", Val(txtRetrySending.Text), gINIFilePath, 0)
20:
            WriteINI("Outbox", "AutoRefresh", Val(txtAutoRefresh.Text), gINIFilePath, 0)
21:
            WriteINI("Outbox", "Prefix", txtPrefix.Text, gINIFilePath, "")
22:
            WriteINI("Outbox", "AutoSend", Val(chkAutoSending.Checked), gINIFilePath, 0)
23:
            WriteINI("Outbox", "SaveSentMessage", Val(chkSaveSentMessage.Checked), gINIFilePath, 0)

24:
            WriteINI("Inbox", "AutoReceive", Val(chkAutoReceive.Checked), gINIFilePath, 0)
25:
            WriteINI("Inbox", "AutoReceiveMin", Val(txtAutoReceiveTime.Text), gINIFilePath, 0)
26:
            WriteINI("Inbox", "DeleteMessage", Val(chkDeleteMessage.Checked), gINIFilePath, 0)
27:
            WriteINI("Inbox", "ReceiveNewMassage", Val(chkReceiveNewMassage.Checked), gINIFilePath, 0)
28:
            WriteINI("Inbox", "PlaySound", Val(chkPlaySound.Checked), gINIFilePath, 0)

29:
            ' Type is 1 for Access, 2 for SQL Server and 3 for MySQL; if no option is checked, no
            ' Type key is written.
            If rbAccess.Checked Then
30:
                WriteINI("Database", "Type", "1", gINIFilePath, 1)
31:
            ElseIf rbSQLServer.Checked Then
32:
                WriteINI("Database", "Type", "2", gINIFilePath, 1)
33:
            ElseIf rbMySQL.Checked Then
34:
                WriteINI("Database", "Type", "3", gINIFilePath, 1)
35:
            End If

36:
            ' All connection fields are written whatever the database type, with outer spaces
            ' trimmed.
            WriteINI("Database", "Path", Trim(txtDataPath.Text), gINIFilePath, "")
37:
            WriteINI("Database", "Server", Trim(txtServer.Text), gINIFilePath, "")
38:
            WriteINI("Database", "User", Trim(txtUser.Text), gINIFilePath, "")
39:
            WriteINI("Database", "Password", Trim(txtPassword.Text), gINIFilePath, "")
40:
            WriteINI("Database", "Port", Trim(txtPort.Text), gINIFilePath, "")
41:
            MsgBox("Save successfully...", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, proTitle)
42:
            ' ReadSettings runs only after every write and the confirmation have completed without
            ' an exception.
            ReadSettings()
43:
        Catch ex As Exception
44:
            ' Err.Erl reports the numeric label of the last labelled statement reached, which is
            ' why each statement carries one.
            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : btnSaveSettings_Click" & vbNewLine & "Module name : CuteSMSManager", proTitle)
45:
        End Try
    End Sub
    Private Sub btnReadMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadMessage.Click
1:
        ' Three guards run before anything is read: an open database connection, no outgoing send
        ' in progress, and a connected device.
        If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:
            MsgBox("There is no active data connection...", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, proTitle)
3:
            Exit Sub
        End If
5:
6:
        Dim newMessage(6) As String
7:
        Dim intCount As Integer
8:
        Dim rsTemp As New Recordset
9:
        If fblnIsStartSending = True Then
10:
            MsgBox("Can't perform this operation while sending outgoing messages...", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, proTitle)
11:
            Exit Sub
        End If
13:
        Try
14:
            ' When the device is not connected, the start picture is shown and the stop picture
            ' hidden before returning.
            If SMS.IsConnected = False Then
15:
                picStart.Visible = True
16:
                picStop.Visible = False
17:
                MsgBox("There is no connection...", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, proTitle)
18:
                Exit Sub
            End If
20:
            Me.Cursor = Cursors.WaitCursor
21:
            SMS.GetInbox()

22:
            ' Indexes 0 through SMS.InboxCount inclusive are passed to GetInboxDetails. Each index
            ' becomes one inbox_table row and one increment of received_items.
            For intCount = 0 To SMS.InboxCount
23:
                newMessage(0) = ""
24:
                newMessage(1) = ""
25:
                newMessage(2) = ""
26:
                newMessage(3) = ""
27:
                newMessage(4) = ""
28:
                newMessage(5) = ""
29:
                newMessage(0) = intCount + 1
30:
                newMessage(2) = SMS.GetInboxDetails(intCount, SMSClass.Inbox.PhoneNo)
                '-- Verifiy name in contact table --
31:
                ' "Name" is the value stored when no contact matches the number or the matching
                ' name is null.
                newMessage(3) = "Name"

                '--End--
32:
                ' The device date goes through Functions.ConvertDate and is stored as dd/MM/yyyy
                ' text. That text is inserted without SqlText.
                newMessage(1) = Format(Functions.ConvertDate(SMS.GetInboxDetails(intCount, SMSClass.Inbox.MessageDate)), "dd/MM/yyyy")
33:
                newMessage(5) = SMS.GetInboxDetails(intCount, SMSClass.Inbox.MessageTime)
34:
                newMessage(4) = SMS.GetInboxDetails(intCount, SMSClass.Inbox.Message)
35:
36:
37:
                ' The lookup uses the trimmed number, while the insert stores the number as
                ' received. rsTemp is reused for every message, so it must be closed before the
                ' next Open.
                rsTemp.Open("select contact_name from contact_table where contact_number='" & SqlText(Trim(newMessage(2))) & "'", cnOpen, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified, -1)
38:
                If rsTemp.EOF = False Then
39:
                    If Not IsDBNull(rsTemp.Fields("contact_name").Value) Then
40:
                        newMessage(3) = rsTemp.Fields("contact_name").Value
41:
                    End If
42:
                End If
43:
                rsTemp.Close()
44:
                ' newMessage(0), the running number, is not stored.
                cnOpen.Execute("insert into inbox_table(message_date,contact_number,contact_name,message,message_time) values('" & newMessage(1) & "','" & SqlText(newMessage(2)) & "','" & SqlText(newMessage(3)) & "','" & SqlText(newMessage(4)) & "','" & SqlText(newMessage(5)) & "')")
45:
                ' If the insert throws, the loop stops before this update, so received_items
                ' counts only stored messages.
                cnOpen.Execute("update info_table set received_items=received_items+1")
46:
            Next

47:
            ' LoadInbox runs only when every message has been stored; an error skips it and leaves
            ' grdInbox as it was.
            LoadInbox()
48:
        Catch ex As Exception
49:
            ' SMS.GetLastError leads the report, since failures can come from the device as well
            ' as from the database.
            MessageBox.Show(SMS.GetLastError & vbCrLf & "Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : btnReadMessage_Click" & vbNewLine & "Module name : CuteSMSManager", proTitle)
50:
        Finally
51:
            Me.Cursor = Cursors.Default
52:
            ' The recordset is still open here only if an error came between its Open and Close.
            If rsTemp.State = ObjectStateEnum.adStateOpen Then
                rsTemp.Close()
            End If
53:
            rsTemp = Nothing
54:
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds grdInbox from inbox_table, optionally bounded by the From and To boxes.
    ''' </summary>
    Private Sub LoadInbox()
1:
        If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:
            MsgBox("There is no active data connection...", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, proTitle)
3:
            Exit Sub
        End If
5:
        Dim recMsg(6) As String
6:
        Dim rsTemp As New Recordset
7:
        Dim strSQL As String
        Dim intCount As Integer
        Dim strTime As String
8:
        Dim blnDateStatus As Boolean

9:
10:
11:
        Try
12:
            strSQL = "select * from inbox_table"
13:
            ' A date box becomes a whole OLE Automation day number. A From date with day number
            ' 45000 and an empty To box give: select * from inbox_table where message_date>=45000
            ' order by sno.
            If Not Trim(txtInboxFrom.Text) = "" Then
14:
                blnDateStatus = True
15:
                strSQL = strSQL & " where message_date>=" & CLng(CDate(txtInboxFrom.Text).ToOADate)
16:
            End If

17:
            If Not Trim(txtInboxTo.Text) = "" Then
18:
                ' blnDateStatus records that a where clause already exists, so the To bound is
                ' joined with and instead of opening a second where.
                If blnDateStatus = True Then
19:
                    strSQL = strSQL & " and message_date<=" & CLng(CDate(txtInboxTo.Text).ToOADate)
20:
                Else
21:
                    strSQL = strSQL & " where message_date<=" & CLng(CDate(txtInboxTo.Text).ToOADate)
22:
                End If
23:
            End If
24:
            strSQL = strSQL & " order by sno"

25:
            ' The grid is cleared only after the query text is built. A From or To box that CDate
            ' cannot read therefore throws before the old rows are lost.
            grdInbox.Rows.Clear()
26:
            ' A static cursor gives a real RecordCount, which sets the progress range.
            rsTemp.Open(strSQL, cnOpen, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified, -1)
27:
            ProgressStart("Loading data...", rsTemp.RecordCount)
28:
            Do While Not rsTemp.EOF
29:
                ProgressIncrement()

30:
                ' recMsg is reused for every row, so each column is reset here; a null field then
                ' shows blank rather than the previous row's value.
                recMsg(0) = ""
31:
                ' Column 1 is the running position counted from 1, independent of sno, which goes
                ' into column 0.
                recMsg(1) = intCount + 1
32:
                recMsg(2) = ""
33:
                recMsg(3) = ""
34:
                recMsg(4) = ""
35:
                recMsg(5) = ""
36:
                strTime = ""
37:
                If Not IsDBNull(rsTemp.Fields("sno").Value) Then
38:
                    recMsg(0) = rsTemp.Fields("sno").Value
39:
                End If
40:
                If Not IsDBNull(rsTemp.Fields("message_date").Value) Then
41:
                    recMsg(2) = Format(rsTemp.Fields("message_date").Value, "dd/MM/yyyy")
42:
                End If
43:
                If Not IsDBNull(rsTemp.Fields("contact_number").Value) Then
44:
                    recMsg(3) = rsTemp.Fields("contact_number").Value
45:
                End If
46:
                If Not IsDBNull(rsTemp.Fields("contact_name").Value) Then
47:
                    recMsg(4) = rsTemp.Fields("contact_name").Value
48:
                End If
49:
                If Not IsDBNull(rsTemp.Fields("message").Value) Then
50:
                    recMsg(5) = rsTemp.Fields("message").Value
51:
                End If
52:
                If Not IsDBNull(rsTemp.Fields("message_time").Value) Then
53:
                    strTime = rsTemp.Fields("message_time").Value
54:
                End If
55:
                ' Date and time share column 2 as date, a space, then time; with a null date only
                ' a leading space and the time remain.
                recMsg(2) = recMsg(2) & " " & strTime
56:
                grdInbox.Rows.Add(recMsg)
57:
                intCount = intCount + 1
58:
                rsTemp.MoveNext()
59:
            Loop
60:
            ProgressEnd()
61:
        Catch ex As Exception
62:
            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : LoadInbox" & vbNewLine & "Module name : CuteSMSManager", proTitle)
63:
        Finally
64:
            ' Closing here also covers a loop that throws partway through the recordset.
            If rsTemp.State = ObjectStateEnum.adStateOpen Then
                rsTemp.Close()
            End If
65:
            rsTemp = Nothing
66:
        End Try
    End Sub
End Class
