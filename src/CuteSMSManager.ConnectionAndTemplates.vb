' Handles the main form's events for the phone modem connection, the message templates, print
' previews, the compose options and contact groups. Connecting takes the port from cboPort, saves
' it to the INI file, reads it back, hands it to the SMS object and fills the status labels.
' AlignTower and AlignBattery then read those labels to move the bar-hiding pictures. Templates
' are edited through txtTemplate.Tag, which holds the row key of the template being edited. The
' handlers share the cnOpen ADODB connection, the SMS object and the fblnIsStartSending flag, and
' Timer1 runs the optional auto-connect and auto-send once.
Imports ADODB
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Media
Imports System.Management

Partial Public Class CuteSMSManager
	Inherits System.Windows.Forms.Form
#Region "Common Tab"
    Private Sub btnContactImportSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactImportSim.Click
        ' Any runtime error, including a failed Execute, jumps to the label below, which shows the
        ' error number, description and Erl.
        On Error GoTo btnContactImportSim_Click_Err
        Dim intStart As Integer

        ' The phone-book read goes through the same SMS object used for sending, so the import is
        ' refused while sending is in progress.
        If fblnIsStartSending Then
            MsgBox("Can't perform this operation while sending outgoing messages...", MsgBoxStyle.Information, proTitle)
            Exit Sub
        End If

        'If no connection exit
        If SMS.IsConnected() = False Then
            MsgBox("There is no connection...", MsgBoxStyle.Critical, proTitle)
            Exit Sub
        End If

        ' Nothing is read from the phone unless the user confirms the slow read.
        If MsgBox("Phone book contacts reading will take time..." & vbNewLine & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, proTitle) = MsgBoxResult.Yes Then

            ' The phone book is read first. The loop then fetches contacts by index through
            ' ContactCount and GetContactDetails.
            SMS.ReadPhoneBook()
            For intStart = 0 To SMS.ContactCount()
                ' Entries with a blank number are skipped. A blank name is still inserted.
                If Trim(SMS.GetContactDetails(intStart, SMSClass.Contact.PhoneNo)) <> "" Then
                    ' Each single quote is doubled so it stays inside the SQL literal, for example
                    ' O'Neil becomes O''Neil. Every imported contact goes into group_id 1, the
                    ' group that btnGroupDelete_Click refuses to delete.
                    cnOpen.Execute("insert into contact_table (contact_number,contact_name,group_id) values('" & Replace(Trim(SMS.GetContactDetails(intStart, SMSClass.Contact.PhoneNo)), "'", "''") & "','" & Replace(Trim(SMS.GetContactDetails(intStart, SMSClass.Contact.Name)), "'", "''") & "',1)")
                End If
            Next intStart

            ' Runs once after all inserts, with an empty string, so the contact view is rebuilt
            ' after the import.
            loadContacts("")

        End If
        Exit Sub
btnContactImportSim_Click_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : btnContactImportSim_Click" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Dim number As Integer
        ' Unchecks every item. On an empty list the loop runs from 0 to -1 and does nothing.
        For number = 0 To lstAllNumber.Items.Count - 1
            lstAllNumber.SetItemChecked(number, False)
        Next number
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        On Error GoTo btnBrowse_Click_Err
        Dim browser As FolderBrowserDialog = New FolderBrowserDialog
        With browser
            .Description = "Please select a folder"
            ' Do not allow the user to create new folders via the FolderBrowserDialog.
            .ShowNewFolderButton = False
            ' Rooting the dialog at the desktop lets the user browse every drive and folder under
            ' it.
            .RootFolder = Environment.SpecialFolder.Desktop

            ' Only OK changes txtDataPath. If the dialog is cancelled, the previous path is kept.
            If browser.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDataPath.Text = browser.SelectedPath
            End If
        End With
        Exit Sub
btnBrowse_Click_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : txtBrowse_Click" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

#End Region
#Region "Connection Button"
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        StartConnection()
    End Sub

    ''' <summary>
    ''' Also used by picNotConnect_Click and Timer1_Tick. Any open connection is closed first so the
    ''' new port takes effect.
    ''' </summary>
    Private Sub StartConnection()
        Dim strPort As String = ""
        On Error GoTo StartConnection_Err

        If SMS.IsConnected() Then
            SMS.CloseConnection()
        End If

        ' The chosen port is saved to the INI file and read back, with COM1 as the default. The
        ' INI value is the one actually used.
        WriteINI("General", "Port", cboPort.Text, gINIFilePath, "COM1")
        ' Trailing spaces make sure InStr finds a space. For "COM3" with no padding, InStr would
        ' return 0 and Substring(0, 0) would give an empty port.
        strPort = ReadINI("General", "Port", gINIFilePath, "COM1") & "                     "
        ' Keeps the text before the first space. For example, "COM3 - Modem" gives InStr 5, then
        ' Substring(0, 5) gives "COM3 ", and Trim gives "COM3".
        strPort = Trim(strPort.Substring(0, InStr(strPort, " ")))

        SMS.PortName = strPort
        ' The labels are cleared before connecting, so after a failed connect the gauges below
        ' read them as 0.
        lblBatteryLevel.Text = ""
        lblSMSCenter.Text = ""
        lblManufacturer.Text = ""
        lblServiceProvider.Text = ""
        lblSignalStrength.Text = ""

        ' Device details are queried only after a successful connect. DoEvents lets the form
        ' repaint the filled labels before the icons switch.
        If SMS.Connect() Then
            lblManufacturer.Text = SMS.GetManufacture()
            lblServiceProvider.Text = SMS.GetServiceProvider()
            lblSMSCenter.Text = SMS.GetSmsCenterNo
            lblBatteryLevel.Text = SMS.GetBatteryLevel()
            lblSignalStrength.Text = SMS.GetSignalStrength()
            Application.DoEvents()
            picConnect.Visible = True
            picNotConnect.Visible = False
        Else
            picConnect.Visible = False
            picNotConnect.Visible = True
            ' On failure, the SMS object's last error is shown and the not-connected icon stays
            ' visible.
            MsgBox(SMS.GetLastError(), MsgBoxStyle.Critical, proTitle)
        End If

        'Show the signal strength
        AlignTower()

        'Show the battery level
        AlignBattery()
        Exit Sub
StartConnection_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : StartConnection" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

    ''' <summary>
    ''' Converts the signal label into the offset of the picture covering the bars.
    ''' </summary>
    Private Sub AlignTower()
        On Error GoTo AlignTower_Err
        Dim FValue As Single
        ' The "%" is replaced by a space so Val reads the leading number. An empty or non-numeric
        ' label gives 0.
        FValue = Val(Replace(lblSignalStrength.Text, "%", " "))
        ' Each 10-point band moves the cover 4 pixels, from 16 at 0 up to 56 for 90–99. For
        ' example, "65%" gives 65, matches Is < 70, and sets Left to 44. Negative values land in
        ' Is < 10. Values of 100 or more match no case and leave Left unchanged.
        Select Case FValue
            Case 0
                picTowerHide.Left = 16
            Case Is < 10
                picTowerHide.Left = 20
            Case Is < 20
                picTowerHide.Left = 24
            Case Is < 30
                picTowerHide.Left = 28
            Case Is < 40
                picTowerHide.Left = 32
            Case Is < 50
                picTowerHide.Left = 36
            Case Is < 60
                picTowerHide.Left = 40
            Case Is < 70
                picTowerHide.Left = 44
            Case Is < 80
                picTowerHide.Left = 48
            Case Is < 90
                picTowerHide.Left = 52
            Case Is < 100
                picTowerHide.Left = 56
        End Select
        Exit Sub
AlignTower_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : AlignTower" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

    ''' <summary>
    ''' Uses the same band-to-offset mapping as AlignTower, applied to the battery label and its
    ''' cover picture.
    ''' </summary>
    Private Sub AlignBattery()
        On Error GoTo AlignBattery_Err
        Dim FValue As Single
        FValue = Val(Replace(lblBatteryLevel.Text, "%", " "))
        Select Case FValue
            Case 0
                picBatteryHide.Left = 16
            Case Is < 10
                picBatteryHide.Left = 20
            Case Is < 20
                picBatteryHide.Left = 24
            Case Is < 30
                picBatteryHide.Left = 28
            Case Is < 40
                picBatteryHide.Left = 32
            Case Is < 50
                picBatteryHide.Left = 36
            Case Is < 60
                picBatteryHide.Left = 40
            Case Is < 70
                picBatteryHide.Left = 44
            Case Is < 80
                picBatteryHide.Left = 48
            Case Is < 90
                picBatteryHide.Left = 52
            Case Is < 100
                picBatteryHide.Left = 56
        End Select
        Exit Sub
AlignBattery_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : AlignBattery" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

    ''' <summary>
    ''' Clicking the connected icon disconnects. It clears the status labels and drops the sending
    ''' flag, so the gauges reset to the 0 position of 16.
    ''' </summary>
    Private Sub picConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picConnect.Click
        picNotConnect.Visible = True
        picConnect.Visible = False
        SMS.CloseConnection()
        lblBatteryLevel.Text = ""
        lblSMSCenter.Text = ""
        lblManufacturer.Text = ""
        lblServiceProvider.Text = ""
        lblSignalStrength.Text = ""
        fblnIsStartSending = False
        AlignTower()
        AlignBattery()
    End Sub

    ''' <summary>
    ''' Clicking the not-connected icon retries the same connect sequence as btnConnect.
    ''' </summary>
    Private Sub picNotConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picNotConnect.Click
        StartConnection()
    End Sub

#End Region
#Region "Settings Tab"
#Region "Template Tab"
    Private Sub btnTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' An empty or zero Tag gives Val 0, so a new template is inserted. A positive Tag, set by
    ''' grdTemplate_DoubleClick, updates that sno row instead.
    ''' </summary>
    Private Sub btnSaveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTemplate.Click
        On Error GoTo btnSaveTemplate_Click_Err
        If Val(txtTemplate.Tag) <= 0 Then
            cnOpen.Execute("insert into template_table(message) values('" & Replace(Trim(txtTemplate.Text), "'", "''") & "')")
        Else
            ' The key comes from Val, so it is numeric and is not quoted in the SQL.
            cnOpen.Execute("update template_table set message='" & Replace(Trim(txtTemplate.Text), "'", "''") & "' where sno=" & Val(txtTemplate.Tag))
        End If
        txtTemplate.Clear()
        ' Clearing the Tag makes the next save insert a new template instead of overwriting the
        ' edited one.
        txtTemplate.Tag = ""
        loadTemplate()
        Exit Sub
btnSaveTemplate_Click_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : btnSaveTemplate_Click" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

    Private Sub btnDeleteTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTemplate.Click
        ' Errors are skipped. A failing delete or row removal does not stop the remaining selected
        ' rows from being processed.
        On Error Resume Next
        If grdTemplate.RowCount > 1 Then
            If MsgBox("Are you sure delete the selected templates?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
                Dim number As Integer
                ' Works from the last selected row backwards, because removing a row shrinks
                ' SelectedRows. Counting down keeps the lower indices valid. Column 0 holds the
                ' sno used in the delete.
                For number = grdTemplate.SelectedRows.Count - 1 To 0 Step -1
                    cnOpen.Execute("delete from template_table where sno=" & Val(grdTemplate.Item(0, grdTemplate.SelectedRows(number).Index).Value))
                    grdTemplate.Rows.Remove(grdTemplate.SelectedRows(number))
                Next
            End If
        End If
    End Sub

    Private Sub grdTemplate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTemplate.DoubleClick
        On Error GoTo grdTemplate_DoubleClick_Err
        If grdTemplate.RowCount > 1 Then
            ' Column 0 (sno) goes into the Tag and column 2 (the message) into the editor, so the
            ' next save updates this row.
            txtTemplate.Tag = Val(grdTemplate.Item(0, grdTemplate.CurrentCell.RowIndex).Value)
            txtTemplate.Text = grdTemplate.Item(2, grdTemplate.CurrentCell.RowIndex).Value
        End If
        Exit Sub
grdTemplate_DoubleClick_Err:
        MessageBox.Show("Error Found..." & vbNewLine & "Error No : " & Err.Number & vbNewLine & "Description :" & Err.Description & vbNewLine & vbNewLine & "Line no : " & Err.Erl & vbNewLine & "Procedure name : grdTemplate_DoubleClick" & vbNewLine & "Module name : CuteSMSManager", proTitle)
    End Sub

    Private Sub btnTemplateRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateRefresh.Click
        ' Resets edit mode, so the next save inserts a new template, and then reloads the grid.
        txtTemplate.Tag = ""
        txtTemplate.Clear()
        loadTemplate()
    End Sub

    Private Sub btnTemplateClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateClose.Click
        pnlTemplateView.Visible = False
    End Sub

    ''' <summary>
    ''' Copies column 0 of the chosen template into the compose box and closes the panel.
    ''' </summary>
    Private Sub btnTemplateSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateSelect.Click
        If grdTemplateSelect.RowCount > 1 Then
            If grdTemplateSelect.CurrentCell.RowIndex >= 0 Then
                txtMessage.Text = grdTemplateSelect.Item(0, grdTemplateSelect.CurrentCell.RowIndex).Value
                pnlTemplateView.Visible = False
                txtMessage.Focus()
            End If
        End If
    End Sub

    Private Sub btnTemplateInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateInsert.Click
        pnlTemplateView.Visible = True
    End Sub

    Private Sub grdTemplateSelect_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTemplateSelect.DoubleClick
        ' Does the same as btnTemplateSelect_Click, but without the RowCount check.
        If grdTemplateSelect.CurrentCell.RowIndex >= 0 Then
            txtMessage.Text = grdTemplateSelect.Item(0, grdTemplateSelect.CurrentCell.RowIndex).Value
            pnlTemplateView.Visible = False
            txtMessage.Focus()
        End If
    End Sub


#End Region
#Region "Start & Stop Button"
    Private Sub picStart_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStart.MouseHover
        ' The hover and leave images are copied from the start1/start2 and stop1/stop2 controls'
        ' backgrounds.
        picStart.BackgroundImage = start2.BackgroundImage
    End Sub

    Private Sub picStart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStart.MouseLeave
        picStart.BackgroundImage = start1.BackgroundImage
    End Sub

    Private Sub picStop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStop.MouseHover
        picStop.BackgroundImage = stop2.BackgroundImage
    End Sub

    Private Sub picStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStop.MouseLeave
        picStop.BackgroundImage = stop1.BackgroundImage
    End Sub
#End Region
#Region "Print Buttons"
    ''' <summary>
    ''' Each print handler follows the same sequence: load the grid, apply print attributes, set the
    ''' heading from txtRegisterTo plus a list title, then open in preview mode.
    ''' </summary>
    Private Sub btnContactPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactPrint.Click
        Dim obj As PrintPreview = New PrintPreview()
        obj.LoadGrid(grdContactView)
        obj.ApplyPrintAttributes()
        obj.CompanyName = txtRegisterTo.Text
        obj.CompanyAdd1 = "List of Contacts"
        obj.PrintMode = PrintPreview.Print_Mode.Preview
        obj.ShowDialog()
    End Sub

    Private Sub btnSendItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendItemPrint.Click
        Dim obj As PrintPreview = New PrintPreview()
        obj.LoadGrid(grdSentItem)
        obj.ApplyPrintAttributes()
        obj.CompanyName = txtRegisterTo.Text
        obj.CompanyAdd1 = "List of Sent Items"
        obj.PrintMode = PrintPreview.Print_Mode.Preview
        obj.ShowDialog()
    End Sub

    Private Sub btnInboxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInboxPrint.Click
        Dim obj As PrintPreview = New PrintPreview()
        obj.LoadGrid(grdInbox)
        obj.ApplyPrintAttributes()
        obj.CompanyName = txtRegisterTo.Text
        obj.CompanyAdd1 = "List of Inbox Items"
        obj.PrintMode = PrintPreview.Print_Mode.Preview
        obj.ShowDialog()
    End Sub

    Private Sub btnOutboxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutboxPrint.Click
        Dim obj As PrintPreview = New PrintPreview()
        obj.LoadGrid(grdOutbox)
        obj.ApplyPrintAttributes()
        obj.CompanyName = txtRegisterTo.Text
        obj.CompanyAdd1 = "List of Outbox Items"
        obj.PrintMode = PrintPreview.Print_Mode.Preview
        obj.ShowDialog()
    End Sub

    Private Sub btnDeletePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePrint.Click
        Dim obj As PrintPreview = New PrintPreview()
        obj.LoadGrid(grdDelete)
        obj.ApplyPrintAttributes()
        obj.CompanyName = txtRegisterTo.Text
        obj.CompanyAdd1 = "List of Delete Items"
        obj.PrintMode = PrintPreview.Print_Mode.Preview
        obj.ShowDialog()
    End Sub

    Private Sub btnPrintTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintTemplate.Click
        Dim obj As PrintPreview = New PrintPreview()
        obj.LoadGrid(grdTemplate)
        obj.ApplyPrintAttributes()
        obj.CompanyName = txtRegisterTo.Text
        obj.CompanyAdd1 = "List of Message Templates"
        obj.PrintMode = PrintPreview.Print_Mode.Preview
        obj.ShowDialog()
    End Sub

#End Region
#Region "Message Compose Method"
    Private Sub btnImportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFile.Click
        ' The shared import form is closed before its Tag is set and it is shown modally. Tag 1
        ' here and Tag 2 in btnContactImportFile_Click tell the form which button opened it.
        My.Forms.ImportMessages.Close()
        My.Forms.ImportMessages.Tag = 1
        My.Forms.ImportMessages.ShowDialog()
    End Sub

    Private Sub txtMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged
        ' The label shows MaxLength first, then the current length. For example, MaxLength 160
        ' with 12 characters typed gives "(160 of 12)".
        lblCharCount.Text = "(" & txtMessage.MaxLength & " of " & Len(txtMessage.Text) & ")"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer disables itself on its first tick, so the auto-connect runs once. Sending
        ' starts only if the connect succeeded and auto-sending is checked.
        Timer1.Enabled = False
        If chkAutoConnect.Checked Then
            StartConnection()
            If SMS.IsConnected Then
                If chkAutoSending.Checked Then
                    SendingMessage()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four radio buttons. Switching raises CheckedChanged on both the old
    ''' and the new button, and each call simply recomputes visibility from the current state.
    ''' </summary>
    Private Sub rbtnSingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSingle.CheckedChanged, rbtnGroup.CheckedChanged, rbtnSelected.CheckedChanged, rbtnRandom.CheckedChanged
        VisibleComposeMethod()
    End Sub

    ''' <summary>
    ''' Hides every compose control first, then shows only the set for the checked option. If no
    ''' option is checked, all of them stay hidden.
    ''' </summary>
    Private Sub VisibleComposeMethod()
        lblToNumber.Visible = False
        cboToNumber.Visible = False
        lblGroup.Visible = False
        cboGroup.Visible = False
        lstAllNumber.Visible = False
        btnSelectAll.Visible = False
        btnRemoveAll.Visible = False
        pnlRandom.Visible = False

        If rbtnSingle.Checked Then
            lblToNumber.Visible = True
            cboToNumber.Visible = True
        ElseIf rbtnGroup.Checked Then
            lblGroup.Visible = True
            cboGroup.Visible = True
        ElseIf rbtnSelected.Checked Then
            lstAllNumber.Visible = True
            btnSelectAll.Visible = True
            btnRemoveAll.Visible = True
        ElseIf rbtnRandom.Checked Then
            pnlRandom.Visible = True
        End If
    End Sub
#End Region
#Region "Import Contact Button"
    Private Sub btnContactImportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactImportFile.Click
        My.Forms.ImportMessages.Close()
        My.Forms.ImportMessages.Tag = 2
        My.Forms.ImportMessages.ShowDialog()
    End Sub

    Private Sub btnGroupDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDelete.Click
        Dim rContact, rGroup As Recordset, gsno As Integer
        ' Lookups run only on an open ADODB connection, otherwise the user is told there is none.
        If cnOpen.State <> ObjectStateEnum.adStateOpen Then
            MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
            Exit Sub
        End If
        rGroup = New Recordset
        rContact = New Recordset
        ' The group is found by the name stored in txtGroup.Tag, not its Text, with quotes doubled
        ' for the SQL.
        rGroup.Open("select group_id from group_table where  group_name='" & Replace(Trim(txtGroup.Tag), "'", "''") & "'", cnOpen, CursorTypeEnum.adOpenStatic)
        If rGroup.EOF = False Then
            gsno = rGroup.Fields(0).Value
            ' group_id 1 is the default group that phone imports assign, so it is never deleted.
            If gsno > 1 Then
                ' A group still referenced by any contact row is kept. The delete and the
                ' LoadGroup reload happen only when no contact uses it.
                rContact.Open("select group_id from contact_table where group_id=" & gsno, cnOpen, CursorTypeEnum.adOpenStatic)
                If rContact.EOF = False Then
                    MsgBox("Can't delete..." & vbNewLine & "This is used in contact...", MsgBoxStyle.Critical, proTitle)
                Else
                    cnOpen.Execute("delete from group_table where group_id=" & gsno)
                    LoadGroup()
                End If
                rContact.Close()
            Else
                MsgBox("Can't delete..." & vbNewLine & "This is default group...", MsgBoxStyle.Critical, proTitle)
            End If

        End If
        ' rGroup is closed on every path. rContact is closed only in the branch where it was
        ' opened.
        rGroup.Close()
        rContact = Nothing
        rGroup = Nothing
    End Sub

#End Region
    Private Sub btnInboxRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInboxRefresh.Click
        LoadInbox()
    End Sub

    Private Sub txtInboxFrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInboxFrom.Leave
        ' On leaving the field, its text is replaced with whatever SetDate returns for it.
        txtInboxFrom.Text = SetDate(txtInboxFrom.Text)
    End Sub
#End Region

End Class
