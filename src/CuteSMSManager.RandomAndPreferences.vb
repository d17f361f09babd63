' Runs the main form's clock and auto-send timer, inbox deletion, the statistics counts,
' registration, the number-range analysis panel, grid exports and the preferences pages. Most
' handlers are thin and hand work to form methods such as SendingMessage, SetDate, GetSingleValue,
' SaveGridSetting, loadContacts and ExportExcel. Auto-send relies on the tick counter
' fintAutoSendTryCount and the fblnIsStartSending flag. Database work goes through the module-wide
' connection cnOpen. ValidateRandomNumbers both checks the panel's inputs and fills grdRandom, and
' the results panel is shown only when it returns True.
Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick refreshes the clock and counts ticks, and txtAutoRefresh holds the number of ticks
    ''' between send attempts. With a value of 5, ticks 1 to 4 only count, and tick 5 resets the
    ''' counter and calls SendingMessage unless a send is already running. A value of 0 or
    ''' non-numeric text makes Val return 0, so the counter keeps growing and nothing is sent.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        lblDateTime.Text = Format(Now, "dd/MM/yyyy HH:mm")
        fintAutoSendTryCount = fintAutoSendTryCount + 1
        If Val(txtAutoRefresh.Text) > 0 Then
            If fintAutoSendTryCount >= Val(txtAutoRefresh.Text) Then
                ' The counter is reset before the busy check, so a skipped attempt still waits a
                ' full interval before the next one.
                fintAutoSendTryCount = 0
                If fblnIsStartSending = False Then SendingMessage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the three Leave handlers passes the typed text through SetDate and writes the result
    ''' back, so the date box is normalised when focus leaves it.
    ''' </summary>
    Private Sub txtInboxTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInboxTo.Leave
        txtInboxTo.Text = SetDate(txtInboxTo.Text)
    End Sub
    Private Sub txtSentTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSentTo.Leave
        txtSentTo.Text = SetDate(txtSentTo.Text)
    End Sub
    Private Sub txtSentFrom_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSentFrom.Leave
        txtSentFrom.Text = SetDate(txtSentFrom.Text)
    End Sub

    Private Sub btnInboxDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInboxDelete.Click
        ' On Error Resume Next makes a failed delete or row removal fall through to the next
        ' statement, so the loop carries on with the remaining rows.
        On Error Resume Next
        If grdInbox.RowCount > 1 Then
            If MsgBox("Are you sure delete the selected messages?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
                ' Selected rows are walked from last to first because each removal shrinks
                ' SelectedRows, and a forward walk would shift the indices and skip rows.
                For i As Integer = grdInbox.SelectedRows.Count - 1 To 0 Step -1
                    ' The first cell holds the sno key, and the database row is deleted before the
                    ' grid row, so the index is still valid when it is read.
                    cnOpen.Execute("delete from inbox_table where sno=" & Val(grdInbox(0, grdInbox.SelectedRows(i).Index).Value))
                    grdInbox.Rows.Remove(grdInbox.SelectedRows(i))
                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' The counts are requeried every time the tab is entered, one query per table, so they show
    ''' the database as it is at that moment.
    ''' </summary>
    Private Sub TabStatistics_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabStatistics.Enter
        lblOutboxMessages.Text = GetSingleValue("select count(sno) from outbox_table")
        lblTotalContacts.Text = GetSingleValue("select count(contact_id) from contact_table")
        lblTotalGroup.Text = GetSingleValue("select count(group_id) from group_table")
        lblTotalInboxItems.Text = GetSingleValue("select count(sno) from inbox_table")
        lblTotalTemplates.Text = GetSingleValue("select count(sno) from template_table")
        lblTotalSentItems.Text = GetSingleValue("select count(sno) from sent_table")
        lblTotalDeletedItems.Text = GetSingleValue("select count(sno) from delete_table")
        ' The info_table running totals go through Val, so an empty result displays as 0.
        lblTotalSentItemsHis.Text = "Total Sent Items (" & Val(GetSingleValue("select sent_items from info_table")) & ")"
        lblTotalUnsendItems.Text = "Total Unsend Items (" & Val(GetSingleValue("select unsent_items from info_table")) & ")"
        lblTotalReceivedItems.Text = "Total Received Items (" & Val(GetSingleValue("select received_items from info_table")) & ")"
    End Sub

    Private Sub btnCodeRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCodeRegister.Click
        pnlRegister.Visible = True
    End Sub
    Private Sub TabAbout_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabAbout.Enter
        ' Returning to the tab hides a half-used registration panel, but not while focus is inside
        ' it.
        If Not pnlRegister.Contains(ActiveControl) Then pnlRegister.Visible = False
    End Sub

    ''' <summary>
    ''' All three fields must be non-blank after TrimAll. The encrypted, trimmed code must then
    ''' equal the key exactly as typed, because the key itself is not trimmed. Only then are the
    ''' name and key written under "smsmanager" in HKEY_CURRENT_USER. The demo flag is then reread
    ''' with CheckDemoVersion rather than set directly.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim pkey As String
        If TrimAll(txtUserName.Text) <> "" And TrimAll(txtRegisterKey.Text) <> "" And TrimAll(txtRegisterCode.Text) <> "" Then
            pkey = Trim(keyregister.Encrypt(txtRegisterCode.Text))
            If pkey = txtRegisterKey.Text Then
                keyregister.CreateValue(RegistryClass.RegistryPossibleRoots.HKEY_CURRENT_USER, "smsmanager", "name", txtUserName.Text)
                keyregister.CreateValue(RegistryClass.RegistryPossibleRoots.HKEY_CURRENT_USER, "smsmanager", "key", txtRegisterKey.Text)
                gblnIsDemo = keyregister.CheckDemoVersion
                lblDemoVersion.Visible = gblnIsDemo
                txtRegisterTo.Text = txtUserName.Text
                txtRegisterSerial.Text = txtRegisterKey.Text
                MsgBox("Register succeeded...", MsgBoxStyle.Information, proTitle)
                pnlRegister.Visible = False
            Else
                MsgBox("Not a valid key...", MsgBoxStyle.Critical, proTitle)
            End If
        Else
            MsgBox("Register name,code or key empty...", MsgBoxStyle.Critical, proTitle)
        End If
    End Sub

    Private Sub grdSentItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSentItem.Click

    End Sub

    ''' <summary>
    ''' One handler serves eight grids, and sender tells SaveGridSetting which grid's column widths
    ''' to store.
    ''' </summary>
    Private Sub grdCompose_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles grdDelete.ColumnWidthChanged, grdCompose.ColumnWidthChanged, grdOutbox.ColumnWidthChanged, grdInbox.ColumnWidthChanged, grdTemplate.ColumnWidthChanged, grdTemplateSelect.ColumnWidthChanged, grdContactView.ColumnWidthChanged, grdSentItem.ColumnWidthChanged
        SaveGridSetting(sender)
    End Sub

    Private Sub pnlRandom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlRandom.Paint

    End Sub

    Private Sub cboCollection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCollection.SelectedIndexChanged
        ' The series divisor only matters in "Series" mode, so its input is enabled only then.
        If cboCollection.Text = "Series" Then
            lblSeries.Enabled = True
            txtSeries.Enabled = True
        Else
            lblSeries.Enabled = False
            txtSeries.Enabled = False
        End If
    End Sub

    Private Sub btnRandomPanelClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRandomPanelClose.Click
        pnlRandomNumbers.Visible = False
    End Sub

    Private Sub btnAnalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalize.Click
        ' The results panel opens only after the inputs pass and grdRandom has been filled.
        If ValidateRandomNumbers() Then pnlRandomNumbers.Visible = True
    End Sub

    ''' <summary>
    ''' The Do...Loop runs only once. Each failed check shows a message, focuses the bad field and
    ''' leaves with Exit Do, so the function returns its default of False. Only reaching the end
    ''' sets True. Rules: starting number above 0, digit count of at least 5, and increment and
    ''' maximum above 0. The series value must also be above 0, but only in Series mode.
    ''' </summary>
    Private Function ValidateRandomNumbers() As Boolean
        Dim mstart As Double
        Do
            If Val(txtStartingNumber.Text) <= 0 Then
                MsgBox("Not a valid starting number...", MsgBoxStyle.Critical, proTitle)
                txtStartingNumber.Focus()
                Exit Do
            End If
            If Val(txtNoofDigit.Text) <= 4 Then
                MsgBox("Not a valid No of digit value...", MsgBoxStyle.Critical, proTitle)
                txtNoofDigit.Focus()
                Exit Do
            End If
            If Val(txtIncrementBy.Text) <= 0 Then
                MsgBox("Not a valid increment value...", MsgBoxStyle.Critical, proTitle)
                txtIncrementBy.Focus()
                Exit Do
            End If
            If Val(txtMaximumNumber.Text) <= 0 Then
                MsgBox("Not a valid maximum numbers...", MsgBoxStyle.Critical, proTitle)
                txtMaximumNumber.Focus()
                Exit Do
            End If
            If cboCollection.Text = "Series" Then
                If Val(txtSeries.Text) <= 0 Then
                    MsgBox("Not a valid series value...", MsgBoxStyle.Critical, proTitle)
                    txtSeries.Focus()
                    Exit Do
                End If
            End If
            ' The starting number is padded on the right with up to 19 zeros and cut to the digit
            ' count. Start 98 with 5 digits gives 98000. Start 123456 with 5 digits is cut to
            ' 12345.
            mstart = Val(Microsoft.VisualBasic.Left(txtStartingNumber.Text & "0000000000000000000", Val(txtNoofDigit.Text)))
            Dim mNextNumber As Double
            Dim mNextNumber1 As Double
            Dim NewRandomRow(2) As String

            ' mNextNumber is the 1-based serial of the next row to add, and mNextNumber1 is the
            ' current candidate.
            mNextNumber = 1
            mNextNumber1 = mstart
            grdRandom.Rows.Clear()
            ' The progress maximum equals the loop bound, with one increment per pass, but the
            ' loop usually ends far sooner.
            ProgressStart("Analzing numbers...", 100000000)
            Dim m As Double
            For m = 1 To 100000000
                ProgressIncrement()
                ' DoEvents lets the form repaint and show progress during a long run.
                Application.DoEvents()
                ' The first candidate is mstart plus the increment, so mstart itself is never
                ' listed. Start 98, 5 digits and increment 1 give a first candidate of 98001.
                mNextNumber1 = mNextNumber1 + Val(txtIncrementBy.Text)
                ' Str puts a leading space before positive numbers, which is why Trim is needed.
                ' The run stops once a candidate has more digits than mstart, as when 99999 + 1
                ' gives 100000.
                If Len(Trim(Str(mstart))) < Len(Trim(Str(mNextNumber1))) Then Exit For
                ' The run also stops when the leading digits no longer match the starting number,
                ' compared numerically. With start 98, the step from 98999 to 99000 ends it.
                If Microsoft.VisualBasic.Left(Trim(Str(mNextNumber1)), Len(Trim(txtStartingNumber.Text))) <> Val(txtStartingNumber.Text) Then Exit For
                ' General lists every candidate, while Series lists only multiples of txtSeries.
                ' With start 98, increment 1 and series 5, the rows are 98005, 98010 and so on.
                If cboCollection.Text = "General" Then
                    NewRandomRow(0) = mNextNumber
                    NewRandomRow(1) = mNextNumber1
                    grdRandom.Rows.Add(NewRandomRow)
                    mNextNumber = mNextNumber + 1
                ElseIf cboCollection.Text = "Random" Then

                ElseIf cboCollection.Text = "Series" Then
                    If mNextNumber1 Mod Val(txtSeries.Text) = 0 Then
                        NewRandomRow(0) = mNextNumber
                        NewRandomRow(1) = mNextNumber1
                        grdRandom.Rows.Add(NewRandomRow)
                        mNextNumber = mNextNumber + 1
                    End If
                End If
                ' mNextNumber is one past the rows added, so with a maximum of 3 the loop exits
                ' right after the third row. In Series mode the check also runs on passes that add
                ' no row.
                If Val(txtMaximumNumber.Text) < mNextNumber Then Exit For
            Next
            ProgressEnd()
            ' Arithmetic binds tighter than &, so this shows mNextNumber - 1, the number of rows
            ' added.
            lblTotalRandom.Text = "Total Matching Numbers " & mNextNumber - 1
            ValidateRandomNumbers = True
            Exit Do
        Loop
    End Function

    Private Sub btnClearCompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCompose.Click
        grdCompose.Rows.Clear()
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize other than minimising forces the normal state at 800 by 600, so maximising or
        ' dragging the borders snaps back.
        If WindowState <> FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
            Me.Width = 800
            Me.Height = 600
        End If
    End Sub

    Private Sub btnRegisterClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegisterClose.Click
        pnlRegister.Visible = False
    End Sub

    Private Sub btnContactSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContactSearch.Click
        Dim strSearch As String
        strSearch = InputBox("Please input some charactor like contact name or contact number...", proTitle)

        ' InputBox returns an empty string on Cancel, so a cancelled or blank search leaves the
        ' contact list as it is.
        If Trim(strSearch) <> "" Then
            loadContacts(strSearch)
        End If
    End Sub

    Private Sub mnuDeleteSent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteSent.Click
        DeleteSentItems()
    End Sub

    Private Sub mnuResendSent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResendSent.Click
        ResendSentItems()
    End Sub
    Private Sub mnuDeleteDeleteTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteDeleteTab.Click
        DeleteDeleteList()
    End Sub

    Private Sub mnuResendDeleteTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResendDeleteTab.Click
        ResendDeleteItems()
    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        Try
            ' help.pdf is looked up relative to the current working directory, and Process.Start
            ' opens it with the program associated with the extension. Any failure shows the full
            ' exception text.
            If System.IO.File.Exists("help.pdf") = True Then
                System.Diagnostics.Process.Start("help.pdf")
            Else
                MsgBox("Help file not found...", MsgBoxStyle.Information, proTitle)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each export button passes its own grid to ExportExcel.
    ''' </summary>
    Private Sub btnOutboxExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOutboxExport.Click
        ExportExcel(grdOutbox)
    End Sub

    Private Sub btnContactExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContactExport.Click
        ExportExcel(grdContactView)
    End Sub

    Private Sub btnInboxExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInboxExport.Click
        ExportExcel(grdInbox)
    End Sub

    Private Sub btnTemplateExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplateExport.Click
        ExportExcel(grdTemplate)
    End Sub

    Private Sub btnSentItemExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSentItemExport.Click
        ExportExcel(grdSentItem)
    End Sub

    Private Sub btnDeleteExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteExport.Click
        ExportExcel(grdDelete)
    End Sub

    Private Sub cboPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPort.SelectedIndexChanged
        ' The device label mirrors the chosen port.
        lblDevice.Text = cboPort.Text
    End Sub

    Private Sub lblDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevice.Click
        ' Setting the list index to 0 raises lstPreference_SelectedIndexChanged, which shows the
        ' first entry's panel before cboPort takes focus.
        TabControl1.SelectTab(6)
        lstPreference.SelectedIndex = 0
        cboPort.Focus()
    End Sub


    Private Sub lstPreference_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPreference.SelectedIndexChanged
        ' All four panels are hidden first and only the one named by the list text is shown, so
        ' text that matches no case leaves every panel hidden.
        pnlGeneral.Visible = False
        pnlOutbox.Visible = False
        pnlInbox.Visible = False
        pnlDatabase.Visible = False
        Select Case lstPreference.Text
            Case "General"
                pnlGeneral.Visible = True

            Case "Outbox"
                pnlOutbox.Visible = True

            Case "Inbox"
                pnlInbox.Visible = True

            Case "Database"
                pnlDatabase.Visible = True

        End Select

    End Sub

End Class
