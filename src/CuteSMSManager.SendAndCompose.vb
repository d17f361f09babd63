' Sends queued SMS messages from the outbox and builds rows of new messages on the compose grid.
' SendingMessage reloads the outbox into grdOutbox through loadOutbox and sends each row with
' SMS.SendSMS. A sent row is written to sent_table if chosen, removed from outbox_table and
' counted in info_table. A failed row gets its retry count raised, and once it reaches the INI
' Retry limit the row is moved out through DeleteRecord. picStop_Click shares fblnStopCheck with
' the send loop to abort it, and btnAddMessage_Click fills grdCompose from one of four recipient
' sources.
Imports System.Management
Imports ADODB
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each pass through the outer loop reloads the outbox and walks rows 0 to RowCount-2, so the
    ''' grid's last row is never sent. Sending ends when a reload finds no rows, when the user
    ''' aborts, or after one pass if Retry is 0 or less. Example with Retry=3: a row that keeps
    ''' failing gets its stored retry raised 0→1→2, and on the third failure 3&gt;=3, so it is
    ''' marked "3(Deleted)", moved out and counted as unsent.
    ''' </summary>
    Private Sub SendingMessage()
        ' Set to RowCount-1 and shown as the total in the progress label, so a grid of 6 rows
        ' reads "of 5".
        Dim intCurrentRecord As Integer
        Dim rs As Recordset
        ' TmpMobile and TmpMessage hold the trimmed number and text actually handed to SendSMS.
        Dim TmpMobile As String
        Dim TmpMessage As String
        ' Holds the Retry limit from the Outbox section of the INI, 0 if absent. A value of 0 or
        ' less means a failure only marks the row "Error" and a single pass runs.
        Dim intretry As Integer
        ' Holds the current row's failure count: the stored retry column plus one, or 1 when the
        ' row is no longer in the table.
        Dim intRetryCount As Integer
        Dim ilngcount As Integer
1:      If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:          MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:          Exit Sub
4:      End If
5:      ilngcount = 0
6:      rs = New ADODB.Recordset
7:      intRetryCount = 0
8:      intretry = ReadINI("Outbox", "Retry", gINIFilePath, 0)
9:      TmpMobile = 0
10:     TmpMessage = 0
11:     intCurrentRecord = 0
12:     Try
13:         If SMS.IsConnected = False Then
14:             If SMS.Connect = False Then
                    ' On a failed connect, the sending flag is cleared and the connection closed
                    ' before the Start picture is restored.
                    fblnIsStartSending = False
                    SMS.CloseConnection()
16:                 Me.picStart.Visible = True
17:                 Me.picStop.Visible = False
                    ' The SMS object's last error is appended so the user sees why the connect
                    ' failed.
                    Me.lblMessage.Text = "Can't establised the connection..." & SMS.GetLastError
19:                 Exit Sub
20:             End If
21:         End If
            ' Repeats passes only while retries are on (see the exit test at the bottom). Sent
            ' rows are deleted, so each reload holds only rows that still failed.
            Do While True
22:             Call loadOutbox()
23:             If Val(grdOutbox.Tag) <= 0 Then
                    ' grdOutbox.Tag, read through Val, is taken as the outbox count, so a blank or
                    ' non-numeric Tag counts as zero and ends sending here.
                    SMS.CloseConnection()
24:                 Me.picStart.Visible = True
25:                 Me.picStop.Visible = False
                    fblnIsStartSending = False
26:                 lblMessage.Text = ""
27:                 Me.lblMessage.Refresh()
28:                 Exit Sub
29:             End If
                ' The Stop picture is shown during a pass so a click can set fblnStopCheck, which
                ' is checked at the top of each row.
                picStop.Visible = True
                picStart.Visible = False
                picStop.Enabled = True
30:             intCurrentRecord = grdOutbox.RowCount - 1
31:             pbarSendingProgress.Maximum = grdOutbox.RowCount
32:             pbarSendingProgress.Value = 0
33:             fblnStopCheck = False
34:             fblnIsStartSending = True
35:             btnOutboxRefresh.Enabled = False
36:             btnOutboxDelete.Enabled = False
37:             For ilngcount = 0 To grdOutbox.RowCount - 2
38:                 Application.DoEvents()
39:                 If fblnStopCheck Then
40:                     lblMessage.Text = "Abort by user..."
41:                     fblnStopCheck = False
42:                     Me.picStart.Visible = True
43:                     Me.picStop.Visible = False
44:                     Me.picStop.Enabled = True
45:                     Exit Sub
46:                 End If
47:                 pbarSendingProgress.Value = ilngcount
48:                 If Trim(grdOutbox.Item(3, ilngcount).Value) <> "" And Trim(grdOutbox.Item(6, ilngcount).Value) <> "" Then
49:                     lblSendingprogress.Text = "Senting message (" & (ilngcount + 1) & " of " & (intCurrentRecord) & ")"
50:                     TmpMobile = Trim(grdOutbox.Item(3, ilngcount).Value)
51:                     TmpMessage = Trim(grdOutbox.Item(6, ilngcount).Value)
52:                     grdOutbox.Item(7, ilngcount).Value = "Sending..."
53:                     If gblnIsDemo Then
54:                         TmpMessage = TmpMessage & "-" & DemoMessage
55:                     End If
56:                     TmpMessage = TmpMessage & Space(165)
57:                     TmpMessage = Trim(Microsoft.VisualBasic.Left(TmpMessage, 165))
58:                     If SMS.SendSMS(TmpMobile, TmpMessage) Then
59:                         If chkSaveSentMessage.Checked Then
60:                             Call cnOpen.Execute("insert into sent_table(sent_date,sent_time,contact_number,contact_name,subject,message,status) values('" & Format(Now, "dd/MM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "','" & Replace(Trim(grdOutbox.Item(3, ilngcount).Value), "'", "''") & "','" & Replace(Trim(grdOutbox.Item(4, ilngcount).Value), "'", "''") & "','" & Replace(Trim(grdOutbox.Item(5, ilngcount).Value), "'", "''") & "','" & Replace(Trim(grdOutbox.Item(6, ilngcount).Value), "'", "''") & "',0)")
61:                         End If
62:                         Call cnOpen.Execute("delete from outbox_table where sno=" & Val(grdOutbox.Item(0, ilngcount).Value))
63:                         grdOutbox.Item(7, ilngcount).Value = "Sent"
64:                         Call cnOpen.Execute("update info_table set sent_items=sent_items+1")
65:                     Else
66:                         grdOutbox.Item(7, ilngcount).Value = "Error"
67:                         If intretry > 0 Then
68:                             intRetryCount = 0
69:                             rs.Open("select retry from outbox_table where sno=" & Val(grdOutbox.Item(0, ilngcount).Value), cnOpen, CursorTypeEnum.adOpenStatic)
70:                             If rs.EOF = False Then
71:                                 intRetryCount = rs("retry").Value + 1
72:                             Else
73:                                 intRetryCount = intRetryCount + 1
74:                             End If
75:                             rs.Close()
76:                             If intRetryCount >= intretry Then
77:                                 grdOutbox.Item(8, ilngcount).Value = intRetryCount & "(Deleted)"
78:                                 cnOpen.Execute("update outbox_table set message='<<Not send this message(Retry-" & intRetryCount & ")>>" & Replace(Trim(grdOutbox.Item(6, ilngcount).Value), "'", "''") & "' where sno=" & Val(grdOutbox.Item(0, ilngcount).Value))
79:                                 DeleteRecord(Val(grdOutbox.Item(0, ilngcount).Value), DeleteType.Outbox)
80:                                 cnOpen.Execute("delete from outbox_table where sno=" & Val(grdOutbox.Item(0, ilngcount).Value))
81:                                 cnOpen.Execute("update info_table set unsent_items=unsent_items+1")
82:                             Else
83:                                 cnOpen.Execute("update outbox_table set retry=" & intRetryCount & " where sno=" & Val(grdOutbox.Item(0, ilngcount).Value))
84:                             End If
85:                         End If
86:                     End If
                    ElseIf intretry > 0 Then
                        ' A row without a number or a message can never be sent, so with retries on
                        ' it leaves the outbox for the deleted items at once, counted as unsent;
                        ' else the passes would never end.
                        DeleteRecord(Val(grdOutbox.Item(0, ilngcount).Value), DeleteType.Outbox)
                        cnOpen.Execute("delete from outbox_table where sno=" & Val(grdOutbox.Item(0, ilngcount).Value))
                        cnOpen.Execute("update info_table set unsent_items=unsent_items+1")
87:                 End If
88:                 lblSendingprogress.Text = ""
89:             Next
90:             lblSendingprogress.Text = ""
91:             pbarSendingProgress.Value = 0
                ' Without retries one pass is enough; failed rows stay in the outbox showing
                ' "Error" for the next start.
                If intretry <= 0 Then Exit Do
92:         Loop
93:     Catch ex As Exception
94:         MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : SendingMessage" & vbNewLine & "Module name : CuteSMSManager", proTitle)
95:     Finally
            ' Finally also runs after each Exit Sub inside Try, so an abort, an empty outbox or an
            ' exception all leave Start shown, the outbox buttons enabled, both flags false and
            ' the recordset closed.
            picStop.Visible = False
            picStart.Visible = True
96:         btnOutboxRefresh.Enabled = True
97:         btnOutboxDelete.Enabled = True
98:         fblnIsStartSending = False
99:         fblnStopCheck = False
100:        lblSendingprogress.Text = ""
101:        pbarSendingProgress.Value = 0
102:        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
103:        rs = Nothing
104:    End Try
    End Sub
    ''' <summary>
    ''' Only raises fblnStopCheck. The send loop sees it at the next row after Application.DoEvents,
    ''' so a SendSMS call already under way finishes first.
    ''' </summary>
    Private Sub picStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStop.Click
        lblMessage.Text = "Abort by user..."
        fblnStopCheck = True
        picStart.Visible = True
        picStop.Visible = False
        picStop.Enabled = True
        fblnIsStartSending = False
    End Sub
    ''' <summary>
    ''' Removes the selected compose rows after a Yes. The loop walks SelectedRows from the end
    ''' because each removal changes that collection. On Error Resume Next skips any row that cannot
    ''' be removed, and a grid of one row is left alone.
    ''' </summary>
    Private Sub btnDeleteCompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteCompose.Click
1:      On Error Resume Next
        Dim i As Integer
2:      If grdCompose.RowCount > 1 Then
3:          If MsgBox("Are you sure delete the selected messages?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
4:              For i = (grdCompose.SelectedRows.Count - 1) To 0 Step -1
5:                  grdCompose.Rows.RemoveAt(grdCompose.SelectedRows(i).Index)
6:              Next
7:          End If
8:      End If
    End Sub
    ''' <summary>
    ''' Typing in the number box is filtered by Functions.Combo_Keypress, called with False.
    ''' </summary>
    Private Sub cboToNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboToNumber.KeyPress
        Functions.Combo_Keypress(cboToNumber, e, False)
    End Sub
    Private Sub cboGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGroup.KeyPress
        Functions.Combo_Keypress(cboGroup, e, False)
    End Sub

    ''' <summary>
    ''' Forces any non-blank group text to a real list item: the selected item, or else the first
    ''' item. Example: typing an unlisted name with nothing selected turns it into Items(0). If the
    ''' list is empty, the text is cleared.
    ''' </summary>
    Private Sub cboGroup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.Leave
        If Trim(cboGroup.Text) <> "" Then
            If cboGroup.Items.Count > 0 Then
                If cboGroup.SelectedIndex >= 0 Then
                    cboGroup.Text = cboGroup.Items(cboGroup.SelectedIndex)
                Else
                    cboGroup.Text = cboGroup.Items(0)
                End If
            Else
                cboGroup.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ticks every entry in lstAllNumber, which the "selected" source in btnAddMessage_Click then
    ''' reads.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim intCount As Integer
        For intCount = 0 To lstAllNumber.Items.Count - 1
            lstAllNumber.SetItemChecked(intCount, True)
        Next
    End Sub
    ''' <summary>
    ''' Adds one compose row per recipient, taken from a single number, the ticked list entries, a
    ''' group's contacts or the random number grid. Each row is [row index, gAddPrefix plus number,
    ''' name, subject, message]. Every row's number is then looked up in contact_table to fill the
    ''' name, and the inputs are cleared. An Exit Sub inside Try still runs Finally, which
    ''' re-enables the button.
    ''' </summary>
    Private Sub btnAddMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMessage.Click

        Dim rs As Recordset
        ' Declared with upper bound 5, so it has six slots; only 0 to 4 are set for each row.
        Dim strArray(5) As String
        Dim intCount As Integer
        Dim ilngPoint As Integer
        ' Stays 0 when the group text is blank or the lookup returns nothing numeric, and 0 stops
        ' with "Select the group".
        Dim intGroupID As Integer
        ' Starts at the grid's current RowCount and becomes column 0 of each new row, rising by
        ' one per row added from any source.
        Dim intRowCount As Integer
        Dim strNumber As String
        ' Collects the ticked numbers as "(a,b)" with the trailing comma dropped; only whether it
        ' is empty is acted on. Each number is the text before the first "-", so an entry
        ' "9876543210-Ann" gives "9876543210".
        Dim TmpData As String
        Dim SQLstr As String
1:      If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:          MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:          Exit Sub
4:      End If
5:      rs = New ADODB.Recordset
14:     Try
15:         btnAddMessage.Enabled = False
16:         If Trim(txtMessage.Text) = "" Then
17:             MsgBox("Empty message...", MsgBoxStyle.Information, proTitle)
18:             Exit Sub
19:         End If
            ' A single number must give a positive Val and be at least 10 characters after
            ' trimming. "12345" fails on length, and "0000000000" fails because Val gives 0.
            If rbtnSingle.Checked Then
                If Val(cboToNumber.Text) <= 0 Or Trim(cboToNumber.Text).Length < 10 Then
                    MsgBox("Not a valid number...", MsgBoxStyle.Exclamation, proTitle)
                    cboToNumber.Focus()
                    Exit Sub
                End If
            End If
20:         intRowCount = grdCompose.RowCount
21:         If rbtnSingle.Checked Then
22:             If Trim(cboToNumber.Text) <> "" Then
23:                 strArray(0) = intRowCount
24:                 strArray(1) = Trim(gAddPrefix & cboToNumber.Text)
25:                 strArray(2) = ""
26:                 strArray(3) = txtSubject.Text
27:                 strArray(4) = txtMessage.Text
28:                 grdCompose.Rows.Add(strArray)
29:                 intRowCount = intRowCount + 1
30:             Else
31:                 MsgBox("Phone number empty...", MsgBoxStyle.Information, proTitle)
32:                 cboToNumber.Focus()
33:                 Exit Sub
34:             End If
35:         End If
36:         If rbtnSelected.Checked Then
37:             TmpData = ""
38:             For ilngPoint = 0 To lstAllNumber.Items.Count - 1
39:                 If lstAllNumber.GetItemChecked(ilngPoint) = True Then
40:                     intCount = InStr(lstAllNumber.Items(ilngPoint), "-")
41:                     strNumber = Mid(lstAllNumber.Items(ilngPoint), 1, intCount - 1)
42:                     TmpData = TmpData & Trim(strNumber) & ","
43:                     strArray(0) = intRowCount
44:                     strArray(1) = Trim(gAddPrefix & strNumber)
45:                     strArray(2) = ""
46:                     strArray(3) = txtSubject.Text
47:                     strArray(4) = txtMessage.Text
48:                     grdCompose.Rows.Add(strArray)
49:                     intRowCount = intRowCount + 1
50:                 End If
51:             Next
52:             If Trim(TmpData) <> "" Then
53:                 TmpData = Microsoft.VisualBasic.Left(TmpData, Len(TmpData) - 1)
54:                 TmpData = "(" & TmpData & ")"
55:             Else
56:                 MsgBox("Select the number...", MsgBoxStyle.Information, proTitle)
57:                 lstAllNumber.Focus()
58:                 Exit Sub
59:             End If
60:         End If

61:         If rbtnGroup.Checked Then
62:             If Trim(cboGroup.Text) <> "" Then
63:                 intGroupID = Val(GetSingleValue("select group_id from group_table where group_name='" & Replace(cboGroup.Text, "'", "''") & "'"))
64:             End If
65:             If intGroupID = 0 Then
66:                 MsgBox("Select the group...", MsgBoxStyle.Information, proTitle)
67:                 cboGroup.Focus()
68:                 Exit Sub
69:             End If
70:             SQLstr = "select * from contact_table a,group_table b where a.group_id=b.group_id"
71:             SQLstr = SQLstr & " and b.group_id=" & intGroupID
72:             rs.Open(SQLstr, cnOpen, CursorTypeEnum.adOpenStatic)
73:             While Not rs.EOF
74:                 strArray(0) = intRowCount
75:                 strArray(1) = Trim(gAddPrefix & rs("contact_number").Value)
76:                 strArray(2) = rs("contact_name").Value
77:                 strArray(3) = txtSubject.Text
78:                 strArray(4) = txtMessage.Text
79:                 grdCompose.Rows.Add(strArray)
80:                 rs.MoveNext()
81:                 intRowCount = intRowCount + 1
82:                 Application.DoEvents()
83:             End While
84:             rs.Close()
85:         End If


86:         If rbtnRandom.Checked Then
87:             If ValidateRandomNumbers() = False Then
88:                 Exit Sub
89:             End If
90:             WriteINI("Random", "StartNumber", txtStartingNumber.Text, gINIFilePath)
91:             WriteINI("Random", "NoofDigit", txtNoofDigit.Text, gINIFilePath)
92:             WriteINI("Random", "IncrementBy", txtIncrementBy.Text, gINIFilePath)
93:             WriteINI("Random", "MaximumNumber", txtMaximumNumber.Text, gINIFilePath)
94:             WriteINI("Random", "Collection", cboCollection.Text, gINIFilePath)
95:             WriteINI("Random", "Series", txtSeries.Text, gINIFilePath)
96:             ProgressStart("Composing...Please wait", grdRandom.RowCount)
97:             For ilngPoint = 0 To grdRandom.RowCount - 2
98:                 Call ProgressIncrement()
99:                 Application.DoEvents()
100:                strNumber = grdRandom.Item(1, ilngPoint).Value
101:                strArray(0) = intRowCount
102:                strArray(1) = Trim(gAddPrefix & strNumber)
103:                strArray(2) = ""
104:                strArray(3) = txtSubject.Text
105:                strArray(4) = txtMessage.Text
106:                grdCompose.Rows.Add(strArray)
107:                intRowCount = intRowCount + 1
108:            Next
109:            Call ProgressEnd()
110:            grdRandom.Rows.Clear()
111:            txtMaximumNumber.Clear()
112:            txtStartingNumber.Clear()
113:            pnlRandomNumbers.Visible = False
114:        End If

115:        For ilngPoint = 0 To grdCompose.RowCount - 1
116:            strNumber = grdCompose.Item(1, ilngPoint).Value
117:            rs.Open("select contact_name from contact_table where contact_number like '" & Replace(Trim(strNumber), "'", "''") & "'", cnOpen, CursorTypeEnum.adOpenStatic)
118:            If Not rs.EOF Then
119:                If Not IsDBNull(rs("contact_name").Value) Then
120:                    grdCompose.Item(2, ilngPoint).Value = rs("contact_name").Value
121:                End If
122:            End If
123:            rs.Close()
124:        Next
125:        For ilngPoint = 0 To lstAllNumber.Items.Count - 1
126:            lstAllNumber.SetItemChecked(ilngPoint, False)
127:        Next
128:        cboToNumber.Text = ""
129:        txtSubject.Text = ""
130:        txtMessage.Text = ""
131:        cboGroup.Text = ""
132:    Catch ex As Exception
133:        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : btnAddMessage_Click" & vbNewLine & "Module name : CuteSMSManager", proTitle)
134:    Finally
135:        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
136:        rs = Nothing
137:        btnAddMessage.Enabled = True
138:    End Try
    End Sub
End Class
