' Imports rows from a text, CSV or Excel file, either as SMS messages added to the grdCompose grid
' or as contacts inserted into contact_table. Val(Me.Tag) picks the mode: 1 for messages, 2 for
' contacts. The grid grdColumnNos maps each target field to a source position, with one row per
' field at a fixed index. The file-type and separator handlers show or hide inputs and relabel
' that grid through SetGridColumn. btnImport_Click checks the mapping, turns each source record
' into a five-slot array, and then either adds it to the compose grid or passes it to
' SaveContactFromImport. Named mapping presets are written with WriteINI, listed by LoadSettings
' and read back with ReadINI from an INI file whose path depends on the mode.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Win32


Public Class ImportMessages
    ''' <summary>
    ''' Path of the INI file holding saved presets, set in Load from Tag, so message and contact
    ''' presets go to separate files. It stays Nothing if Tag is neither 1 nor 2.
    ''' </summary>
    Dim gImportFilePath As String
    Private Sub ImportMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Three slots to match the grid's three columns (label, column or start, end); only the
        ' label is filled, so the other cells start empty.
        Dim strArr(2) As String
        If Val(Me.Tag) = 1 Then
            Me.Text = "Import Messages"
            gImportFilePath = Application.StartupPath & "\import_message.ini"
        ElseIf Val(Me.Tag) = 2 Then
            Me.Text = "Import Contacts"
            gImportFilePath = Application.StartupPath & "\import_contact.ini"
        End If
        cboSeparator.Items.Clear()
        cboSeparator.Items.Add("Tab")
        cboSeparator.Items.Add("Comma")
        cboSeparator.Items.Add("Fixed Width")
        cboSeparator.Items.Add("Special Char")
        cboFileType.Items.Clear()
        cboFileType.Items.Add("Text File")
        cboFileType.Items.Add("CSV File")
        cboFileType.Items.Add("Excel File")
        ' Setting the index raises cboFileType_SelectedIndexChanged, which picks a default
        ' separator, sets which controls are visible and calls SetGridColumn before the mapping
        ' rows exist. SetGridColumn only touches columns, so the rows can be added after it.
        cboFileType.SelectedIndex = 0
        grdColumnNos.Rows.Clear()
        strArr(0) = "Phone No"
        grdColumnNos.Rows.Add(strArr)
        strArr(0) = "Customer Name"
        grdColumnNos.Rows.Add(strArr)
        ' Row order is fixed: 0 phone, 1 name, 2 subject (messages) or group (contacts), 3 message
        ' (messages only). The import and settings code use these indexes directly, so reordering
        ' the rows breaks them.
        If Val(Me.Tag) = 1 Then
            strArr(0) = "Subject"
            grdColumnNos.Rows.Add(strArr)
            strArr(0) = "Message"
            grdColumnNos.Rows.Add(strArr)
        Else
            strArr(0) = "Group"
            grdColumnNos.Rows.Add(strArr)
        End If
        ' Fills the hidden lstSettings with the preset names, and the list stays hidden until
        ' btnLoadSetting_Click shows it.
        Call LoadSettings()
        lstSettings.Visible = False
    End Sub
    ''' <summary>
    ''' Text and CSV show the separator inputs and hide the Excel sheet and row inputs, and Excel
    ''' does the reverse. CSV forces "Comma" and locks the combo, and Text unlocks it. The
    ''' SelectedIndex &lt; 0 guard gives the separator a value the first time this runs.
    ''' </summary>
    Private Sub cboFileType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFileType.SelectedIndexChanged
        If cboFileType.Text = "Text File" Or cboFileType.Text = "CSV File" Then
            If cboSeparator.SelectedIndex < 0 Then cboSeparator.SelectedIndex = 0
            If cboFileType.Text = "CSV File" Then
                cboSeparator.Text = "Comma"
                cboSeparator.Enabled = False
            Else
                cboSeparator.Enabled = True
            End If
            lblSeparator.Visible = True
            cboSeparator.Visible = True
            ' Repeated here because switching back from Excel leaves the separator unchanged, so
            ' cboSeparator_SelectedIndexChanged would not fire to restore the special-char box.
            If cboSeparator.Text = "Special Char" Then
                lblSpecialChar.Visible = True
                txtSpecialChar.Visible = True
            Else
                lblSpecialChar.Visible = False
                txtSpecialChar.Visible = False
            End If
            lblSheetName.Visible = False
            txtSheetName.Visible = False
            lblStartRow.Visible = False
            txtStartRow.Visible = False
            lblEndRow.Visible = False
            txtEndRow.Visible = False
        Else
            lblSeparator.Visible = False
            cboSeparator.Visible = False
            lblSpecialChar.Visible = False
            txtSpecialChar.Visible = False
            lblSheetName.Visible = True
            txtSheetName.Visible = True
            lblStartRow.Visible = True
            txtStartRow.Visible = True
            lblEndRow.Visible = True
            txtEndRow.Visible = True
        End If
        Call SetGridColumn()
    End Sub
    ''' <summary>
    ''' Shows the special-character box only for "Special Char", then relabels the grid, because
    ''' "Fixed Width" turns the mapping into start and end positions.
    ''' </summary>
    Private Sub cboSeparator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeparator.SelectedIndexChanged
        If cboSeparator.Text = "Special Char" Then
            lblSpecialChar.Visible = True
            txtSpecialChar.Visible = True
        Else
            lblSpecialChar.Visible = False
            txtSpecialChar.Visible = False
        End If
        Call SetGridColumn()

    End Sub
    ''' <summary>
    ''' Fixed Width counts only for text or CSV input. In that case column 2 is shown and columns 1
    ''' and 2 become start and end character positions. Otherwise column 2 is hidden, and column 1
    ''' holds a 1-based field number.
    ''' </summary>
    Private Sub SetGridColumn()
        If (cboFileType.Text = "Text File" Or cboFileType.Text = "CSV File") And cboSeparator.Text = "Fixed Width" Then
            grdColumnNos.Columns(2).Visible = True
            grdColumnNos.Columns(1).HeaderText = "Starting"
            grdColumnNos.Columns(2).HeaderText = "Ending"
        Else
            grdColumnNos.Columns(2).Visible = False
            grdColumnNos.Columns(1).HeaderText = "Column No"
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub cboSeparator_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSeparator.KeyPress
        Call AutoComplete(cboSeparator, e, False)
    End Sub
    ''' <summary>
    ''' Re-runs SetGridColumn after CheckCombo_Leave so the headers follow whatever text the combo
    ''' holds when focus leaves, even if no index change was raised.
    ''' </summary>
    Private Sub cboSeparator_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeparator.Leave
        Call CheckCombo_Leave(cboSeparator, e)
        Call SetGridColumn()
    End Sub
    Private Sub cboFileType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFileType.KeyPress
        Call AutoComplete(cboFileType, e, False)
    End Sub
    Private Sub cboFileType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFileType.Leave
        Call CheckCombo_Leave(cboFileType, e)
    End Sub
    ''' <summary>
    ''' The filter follows the chosen file type. If the dialog is cancelled, FileName is empty and
    ''' File.Exists is False, so txtFilePath keeps its old value.
    ''' </summary>
    Private Sub btnBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFile.Click
        Dim ofDlg As New OpenFileDialog()
        Dim FilePath As String

        If cboFileType.Text = "Text File" Then
            ofDlg.Filter = "Text Files (*.txt)|*.txt"
        ElseIf cboFileType.Text = "CSV File" Then
            ofDlg.Filter = "CSV Files (*.csv)|*.csv"
        Else
            ofDlg.Filter = "Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx"
        End If
        ofDlg.ShowDialog()
        FilePath = ofDlg.FileName
        ofDlg.Dispose()
        If File.Exists(FilePath) Then
            txtFilePath.Text = FilePath
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the current cell of the column-number, start or end columns through Val, so "12abc"
    ''' is stored as 12 and non-numeric text as 0. Later checks treat 0 as an unmapped row.
    ''' </summary>
    Private Sub grdColumnNos_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdColumnNos.CellValidated
        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
            grdColumnNos.CurrentCell.Value = Val(grdColumnNos.CurrentCell.Value)
        End If
    End Sub
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' Slots 0 to 4 are used as serial number, phone, name, subject or group, and message. They
        ' are cleared for each record before being filled.
        Dim strArr(5) As String
        Dim SkippedLines As Integer
        Dim Imported As Integer
        Dim intLoop As Integer
        Dim ColCheck As Boolean
        Dim PhoneColumnNo As Integer
        Dim NameColumnNo As Integer
        Dim MessageColumnNo As Integer
        Dim SubjectColumnNo As Integer
        'for excel file
        Dim fieldCount As Integer
        Dim SerialNo As Integer
        Dim L3 As Integer
        Dim L4 As Integer

        Dim cnExcel As ADODB.Connection
        Dim rsExcel As ADODB.Recordset
        Dim rsChk As ADODB.Recordset

        'for text file
        Dim myStr As String
        Dim objReader As StreamReader
        Dim TextArr() As String
        Dim intLoop1 As Integer
        Dim intLoop2 As Integer
        ' The import needs the main connection cnOpen for name-to-number lookups and for contact
        ' inserts, so it stops early without it.
        If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
            MsgBox("There is no active data connection...", vbCritical + vbOKOnly, proTitle)
            Exit Sub
        Else
            SkippedLines = 0
            Imported = 0
            cnExcel = New ADODB.Connection
            rsExcel = New ADODB.Recordset
            rsChk = New ADODB.Recordset
            Try
                ' The loop stops one row short of RowCount. It only checks that at least one
                ' mapped row has a column number above 0.
                For intLoop = 0 To grdColumnNos.RowCount - 2
                    If Val(grdColumnNos.Rows(intLoop).Cells(1).Value) > 0 Then
                        ColCheck = True
                    End If
                Next
                If ColCheck = False Then
                    MsgBox("Column number empty...", vbInformation + vbOKOnly, proTitle)
                    Exit Sub
                End If
                ' The Excel path has stricter checks than the text path: every checked row must
                ' have a positive column, and for messages the message column and either phone or
                ' name must be set.
                If cboFileType.Text = "Excel File" Then
                    If File.Exists(txtFilePath.Text) = False Then
                        MsgBox("Excel file not found...", vbInformation + vbOKOnly, proTitle)
                        Exit Sub
                    End If
                    If Trim(txtSheetName.Text) = "" Then
                        MsgBox("Empty sheet name...", vbInformation + vbOKOnly, proTitle)
                        txtSheetName.Focus()
                        Exit Sub
                    End If
                    If Val(txtStartRow.Text) <= 0 Then
                        MsgBox("Starting Row minimum value '1'", vbInformation + vbOKOnly, proTitle)
                        txtStartRow.Focus()
                        Exit Sub
                    End If
                    ' The values are compared after Val, so End equal to Start is accepted and
                    ' reads a single row; for example Start 5 and End 5 gives the range A5:Z5.
                    If Val(txtStartRow.Text) > Val(txtEndRow.Text) Then
                        MsgBox("End Row must be greater then Starting Row...", vbInformation + vbOKOnly, proTitle)
                        txtEndRow.Focus()
                        Exit Sub
                    End If

                    ' Name alone is accepted in place of phone because a missing or short phone is
                    ' looked up by contact name further down.
                    If Val(Me.Tag) = 1 Then
                        If Val(grdColumnNos.Rows(3).Cells(1).Value) <= 0 Then
                            MsgBox("Message column number empty...", vbInformation + vbOKOnly, proTitle)
                            Exit Sub
                        End If
                        If Val(grdColumnNos.Rows(0).Cells(1).Value) <= 0 And Val(grdColumnNos.Rows(1).Cells(1).Value) <= 0 Then
                            MsgBox("Phone number or Contact name column idenfication empty...", vbInformation + vbOKOnly, proTitle)
                            Exit Sub
                        End If
                    ElseIf Val(Me.Tag) = 2 Then
                        If Val(grdColumnNos.Rows(0).Cells(1).Value) <= 0 And Val(grdColumnNos.Rows(1).Cells(1).Value) <= 0 Then
                            MsgBox("Phone number or Contact name column idenfication empty...", vbInformation + vbOKOnly, proTitle)
                            Exit Sub
                        End If
                    End If

                    ' Each checked row must be above 0, and no two checked rows may share a
                    ' number. For example, phone 1, name 2, subject 3 and message 4 passes, while
                    ' a subject of 0 or two rows set to 2 stops the import.
                    For intLoop1 = 0 To grdColumnNos.RowCount - 2
                        If Val(grdColumnNos.Rows(intLoop1).Cells(1).Value) <= 0 Then
                            MsgBox("Column number must be greater then zero...", vbInformation + vbOKOnly, proTitle)
                            Exit Sub
                        End If
                        For intLoop2 = intLoop1 + 1 To grdColumnNos.RowCount - 2
                            If Val(grdColumnNos.Rows(intLoop1).Cells(1).Value) > 0 And Val(grdColumnNos.Rows(intLoop2).Cells(1).Value) > 0 Then
                                If Val(grdColumnNos.Rows(intLoop1).Cells(1).Value) = Val(grdColumnNos.Rows(intLoop2).Cells(1).Value) Then
                                    MsgBox("Found duplicate column number...", vbInformation + vbOKOnly, proTitle)
                                    Exit Sub
                                End If
                            End If
                        Next
                    Next

                    ' Turns the 1-based column numbers into 0-based field indexes, so column 1
                    ' reads field 0.
                    PhoneColumnNo = Val(grdColumnNos.Rows(0).Cells(1).Value) - 1
                    NameColumnNo = Val(grdColumnNos.Rows(1).Cells(1).Value) - 1
                    SubjectColumnNo = Val(grdColumnNos.Rows(2).Cells(1).Value) - 1

                    ' In contact mode MessageColumnNo keeps its default 0. The message slot it
                    ' fills is never read on the contact path.
                    If Val(Me.Tag) = 1 Then MessageColumnNo = Val(grdColumnNos.Rows(3).Cells(1).Value) - 1

                    ' A path containing ".xlsx" uses the ACE 12.0 provider, and any other path
                    ' uses Jet 4.0 with Excel 8.0. HDR=NO makes the first row of the range data
                    ' rather than headers, so fields are read by position.
                    If InStr(Trim(txtFilePath.Text), ".xlsx") > 0 Then
                        cnExcel.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Trim(txtFilePath.Text) & ";Extended Properties=""Excel 12.0;HDR=NO;""")
                    Else
                        cnExcel.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(txtFilePath.Text) & ";Extended Properties=""Excel 8.0;HDR=NO;""")
                    End If

                    ' Replaces the recordset created above with a fresh late-bound one, which the
                    ' range query below opens.
                    rsExcel = CreateObject("ADODB.Recordset")
                    ' The range covers columns A to Z, from row Start to row End. With Start 2
                    ' and End 100 this gives [Sheet1$A2:Z100]. Column numbers above 26 never reach
                    ' a field, and the fieldCount checks below leave those values empty.
                    rsExcel.Open("Select * from [" & Trim(txtSheetName.Text) & "$A" & Trim(Val(txtStartRow.Text)) & ":Z" & Trim(Val(txtEndRow.Text)) & "]", cnExcel, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                    ' Serial numbers continue from the compose grid. With RowCount 4, SerialNo
                    ' starts at 3, and the first message added is numbered 4.
                    SerialNo = CuteSMSManager.grdCompose.RowCount - 1
                    Me.Cursor = Cursors.WaitCursor
                    ' Reads one sheet row per pass until the end of the range. Each row is added,
                    ' saved or counted as skipped.
                    Do While Not rsExcel.EOF = True
                        fieldCount = rsExcel.Fields.Count
                        strArr(0) = ""
                        strArr(1) = ""
                        strArr(2) = ""
                        strArr(3) = ""
                        strArr(4) = ""
                        ' The fieldCount guard stops a mapped column from reading past the fields
                        ' the query returned, and the slot then stays empty.
                        If fieldCount > PhoneColumnNo Then If IsDBNull(rsExcel.Fields(PhoneColumnNo).Value.ToString) = False Then strArr(1) = rsExcel.Fields(PhoneColumnNo).Value.ToString
                        If fieldCount > NameColumnNo Then If IsDBNull(rsExcel.Fields(NameColumnNo).Value.ToString) = False Then strArr(2) = rsExcel.Fields(NameColumnNo).Value.ToString
                        ' A blank phone, or one under 10 characters, is replaced by the
                        ' contact_number of the first contact whose name matches exactly. For
                        ' example, phone "12345" with name "Ann" looks up Ann, and if there is no
                        ' match "12345" is kept.
                        If (strArr(1) = "" Or strArr(1).Length < 10) And strArr(2) <> "" Then
                            ' rsChk is shared by every row, so each lookup opens it and closes it
                            ' again before the next row.
                            rsChk.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                            ' Single quotes in the name are doubled so the name stays inside the
                            ' SQL string literal.
                            rsChk.Open("select contact_number from contact_table where contact_name='" & Replace(strArr(2), "'", "''") & "'", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                            If rsChk.EOF = False Then strArr(1) = Trim(rsChk.Fields(0).Value)
                            rsChk.Close()
                        End If
                        If fieldCount > SubjectColumnNo Then If IsDBNull(rsExcel.Fields(SubjectColumnNo).Value.ToString) = False Then strArr(3) = rsExcel.Fields(SubjectColumnNo).Value.ToString
                        If fieldCount > MessageColumnNo Then If IsDBNull(rsExcel.Fields(MessageColumnNo).Value.ToString) = False Then strArr(4) = rsExcel.Fields(MessageColumnNo).Value.ToString
                        If Val(Me.Tag) = 1 Then
                            ' A message row is kept only if both the phone and the message text
                            ' are non-blank. Any other row counts as skipped.
                            If Trim(strArr(1)) <> "" And Trim(strArr(4)) <> "" Then
                                SerialNo = SerialNo + 1
                                strArr(0) = SerialNo
                                ' The padding is added and then cut with Mid; Trim removes what is
                                ' left of it. The text is cut to 160 − (footer length + 1)
                                ' characters, or to 50 − (footer length + 1) in demo mode. For
                                ' example, a 20-character footer leaves 139 characters, or 29 in
                                ' demo mode.
                                strArr(4) = strArr(4).ToString & "                                                                                                                                            "
                                If gblnIsDemo = True Then
                                    strArr(4) = Trim(Mid(strArr(4).ToString, 1, 50 - (gFooter.Length + 1)))
                                Else
                                    strArr(4) = Trim(Mid(strArr(4).ToString, 1, 160 - (gFooter.Length + 1)))
                                End If
                                ' gAddPrefix goes in front of the phone number, and the result is
                                ' trimmed so a blank prefix adds nothing.
                                strArr(1) = Trim(gAddPrefix & strArr(1))
                                CuteSMSManager.grdCompose.Rows.Add(strArr)
                                Imported = Imported + 1
                            Else
                                SkippedLines = SkippedLines + 1
                            End If
                        ElseIf Val(Me.Tag) = 2 Then
                            ' Contact mode needs only a phone. Slot 0 is set but
                            ' SaveContactFromImport does not read it, and SerialNo is not
                            ' incremented on this path.
                            If Trim(strArr(1)) <> "" Then
                                strArr(0) = SerialNo
                                ' SaveContactFromImport returns False for a phone whose Val is 0
                                ' or a number already stored, and those rows count as skipped.
                                If SaveContactFromImport(strArr) = True Then
                                    Imported = Imported + 1
                                Else
                                    SkippedLines = SkippedLines + 1
                                End If
                            Else
                                SkippedLines = SkippedLines + 1
                            End If
                        End If
                        rsExcel.MoveNext()
                    Loop
                    rsExcel.Close()
                    cnExcel.Close()
                ElseIf cboFileType.Text = "Text File" Or cboFileType.Text = "CSV File" Then
                    ' Special Char needs a separator to split on, so an empty box stops the import
                    ' here.
                    If cboSeparator.Text = "Special Char" And txtSpecialChar.Text = "" Then
                        MsgBox("Special charactor empty...", vbInformation + vbOKOnly, proTitle)
                        txtSpecialChar.Focus()
                        Exit Sub
                    End If
                    If File.Exists(txtFilePath.Text) = False Then
                        MsgBox("Specified File not found...", vbInformation + vbOKOnly, proTitle)
                        Exit Sub
                    End If
                    'check if column no already used
                    If cboSeparator.Text = "Fixed Width" Then
                        'chk if starting more then ending or not
                        For L3 = 0 To grdColumnNos.RowCount - 1
                            ' Each row's start must not be greater than its end. For example,
                            ' start 11 and end 10 is rejected. This loop and the overlap loop
                            ' below run to RowCount − 1, unlike the Excel checks.
                            If Val(grdColumnNos.Rows(L3).Cells(1).Value) > Val(grdColumnNos.Rows(L3).Cells(2).Value) Then
                                MsgBox("Specified columnn width mismatch..." & vbCrLf & "Ex. 1-10,17-25,11-16", vbInformation + vbOKOnly, proTitle)
                                Exit Sub
                            End If
                            ' Only rows with both a start and an end above 0 are checked. If
                            ' either end of such a row falls inside a later row's range, the
                            ' import stops. For example, 1–10 and 5–15 clash because 10 lies in
                            ' 5–15, while 1–10, 11–16 and 17–25 pass.
                            If Val(grdColumnNos.Rows(L3).Cells(1).Value) > 0 And Val(grdColumnNos.Rows(L3).Cells(2).Value) > 0 Then
                                For L4 = L3 + 1 To grdColumnNos.RowCount - 1
                                    If Val(grdColumnNos.Rows(L3).Cells(1).Value) >= Val(grdColumnNos.Rows(L4).Cells(1).Value) And _
                                    Val(grdColumnNos.Rows(L3).Cells(1).Value) <= Val(grdColumnNos.Rows(L4).Cells(2).Value) Then
                                        MsgBox("Specified columnn width mismatch..." & vbCrLf & "Ex. 1-10,17-25,11-16", vbInformation + vbOKOnly, proTitle)
                                        Exit Sub
                                    End If
                                    If Val(grdColumnNos.Rows(L3).Cells(2).Value) >= Val(grdColumnNos.Rows(L4).Cells(1).Value) And _
                                    Val(grdColumnNos.Rows(L3).Cells(2).Value) <= Val(grdColumnNos.Rows(L4).Cells(2).Value) Then
                                        MsgBox("Specified columnn width mismatch..." & vbCrLf & "Ex. 1-10,17-25,11-16", vbInformation + vbOKOnly, proTitle)
                                        Exit Sub
                                    End If
                                Next
                            End If
                        Next
                    Else
                        ' In delimited mode, zeros mean unmapped and are allowed. Only two rows
                        ' with the same positive number are rejected, and unlike the Excel path no
                        ' row is required.
                        For L3 = 0 To grdColumnNos.RowCount - 1
                            For L4 = L3 + 1 To grdColumnNos.RowCount - 1
                                If Val(grdColumnNos.Rows(L3).Cells(1).Value) > 0 And Val(grdColumnNos.Rows(L4).Cells(1).Value) > 0 Then
                                    If Val(grdColumnNos.Rows(L3).Cells(1).Value) = Val(grdColumnNos.Rows(L4).Cells(1).Value) Then
                                        MsgBox("Found duplicate column number...", vbInformation + vbOKOnly, proTitle)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                    End If
                    ' After subtracting 1, unmapped rows become −1, which the ≥ 0 guards on the
                    ' delimited fields skip.
                    PhoneColumnNo = Val(grdColumnNos.Rows(0).Cells(1).Value) - 1
                    NameColumnNo = Val(grdColumnNos.Rows(1).Cells(1).Value) - 1
                    SubjectColumnNo = Val(grdColumnNos.Rows(2).Cells(1).Value) - 1
                    If Val(Me.Tag) = 1 Then MessageColumnNo = Val(grdColumnNos.Rows(3).Cells(1).Value) - 1
                    ' The file is read line by line until Peek reports no more characters. Each
                    ' line becomes one candidate record.
                    objReader = File.OpenText(txtFilePath.Text)
                    SerialNo = CuteSMSManager.grdCompose.RowCount - 1
                    Do While objReader.Peek <> -1
                        ' DoEvents lets the form repaint and respond while a long file is read.
                        Application.DoEvents()
                        myStr = objReader.ReadLine()
                        strArr(0) = ""
                        strArr(1) = ""
                        strArr(2) = ""
                        strArr(3) = ""
                        strArr(4) = ""
                        ' The separator is chosen by comparing the combo text in upper case. Split
                        ' with a count of −1 returns every piece; for example "9876543210,Ann,Hi"
                        ' gives indexes 0 to 2.
                        If UCase(Trim(cboSeparator.Text)) = "TAB" Then
                            TextArr = Split(myStr, vbTab, -1)
                        ElseIf UCase(Trim(cboSeparator.Text)) = "COMMA" Then
                            TextArr = Split(myStr, ",", -1)
                        ElseIf UCase(Trim(cboSeparator.Text)) = "SPECIAL CHAR" Then
                            TextArr = Split(myStr, txtSpecialChar.Text, -1)
                        ElseIf UCase(Trim(cboSeparator.Text)) = "FIXED WIDTH" Then
                            ' The padding lets Substring read fields that run past the end of a
                            ' short line. Length is Ending - Starting, so Starting 5 and Ending 15
                            ' gives Substring(4, 10). A row left unmapped, starting at 0, stays empty.
                            myStr = myStr & "                                                                                                                                                                                               "
                            ' Because the length is End − Start, the end position is not included:
                            ' start 1 and end 11 gives Substring(0, 10), which is characters 1 to
                            ' 10.
                            If Val(grdColumnNos.Rows(0).Cells(1).Value) > 0 Then strArr(1) = Trim(myStr.Substring(Val(grdColumnNos.Rows(0).Cells(1).Value) - 1, Val(grdColumnNos.Rows(0).Cells(2).Value) - Val(grdColumnNos.Rows(0).Cells(1).Value)))
                            If Val(grdColumnNos.Rows(1).Cells(1).Value) > 0 Then strArr(2) = Trim(myStr.Substring(Val(grdColumnNos.Rows(1).Cells(1).Value) - 1, Val(grdColumnNos.Rows(1).Cells(2).Value) - Val(grdColumnNos.Rows(1).Cells(1).Value)))
                            If Val(grdColumnNos.Rows(2).Cells(1).Value) > 0 Then strArr(3) = Trim(myStr.Substring(Val(grdColumnNos.Rows(2).Cells(1).Value) - 1, Val(grdColumnNos.Rows(2).Cells(2).Value) - Val(grdColumnNos.Rows(2).Cells(1).Value)))
                            If Val(Me.Tag) = 1 Then
                                If Val(grdColumnNos.Rows(3).Cells(1).Value) > 0 Then strArr(4) = Trim(myStr.Substring(Val(grdColumnNos.Rows(3).Cells(1).Value) - 1, Val(grdColumnNos.Rows(3).Cells(2).Value) - Val(grdColumnNos.Rows(3).Cells(1).Value)))
                            End If
                        End If
                        ' UBound guards skip fields that a short line does not have. For example,
                        ' phone column 3 is index 2, and a line with only two pieces (UBound 1)
                        ' leaves the phone empty.
                        If UCase(Trim(cboSeparator.Text)) <> "FIXED WIDTH" Then
                            If UBound(TextArr) >= PhoneColumnNo And PhoneColumnNo >= 0 Then strArr(1) = TextArr(PhoneColumnNo).ToString
                            If UBound(TextArr) >= NameColumnNo And NameColumnNo >= 0 Then strArr(2) = TextArr(NameColumnNo).ToString
                            If UBound(TextArr) >= SubjectColumnNo And SubjectColumnNo >= 0 Then strArr(3) = TextArr(SubjectColumnNo).ToString
                            If Val(Me.Tag) = 1 Then
                                If UBound(TextArr) >= MessageColumnNo And MessageColumnNo >= 0 Then strArr(4) = TextArr(MessageColumnNo).ToString
                            End If
                        End If
                        If Val(Me.Tag) = 1 Then
                            myStr = ""
                            ' The text path looks up the number by name only when the phone is
                            ' blank, not when it is short as in the Excel path.
                            If Trim(strArr(1).ToString) = "" And Trim(strArr(2).ToString) <> "" Then
                                rsChk.Open("select contact_number from contact_table where contact_name='" & Replace(strArr(2).ToString, "'", "''") & "'", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                                If rsChk.EOF = False Then
                                    strArr(1) = Trim(rsChk.Fields(0).Value)
                                End If
                                rsChk.Close()
                            End If
                            ' This follows the same keep, trim, prefix and count rules as the
                            ' Excel message path.
                            If Trim(strArr(1).ToString) <> "" And Trim(strArr(4).ToString) <> "" Then
                                SerialNo = SerialNo + 1
                                strArr(0) = SerialNo
                                strArr(4) = strArr(4).ToString & "                                                                                                                                            "
                                If gblnIsDemo = True Then
                                    strArr(4) = Trim(Mid(strArr(4).ToString, 1, 50 - (gFooter.Length + 1)))
                                Else
                                    strArr(4) = Trim(Mid(strArr(4).ToString, 1, 160 - (gFooter.Length + 1)))
                                End If
                                strArr(1) = Trim(gAddPrefix & strArr(1))
                                CuteSMSManager.grdCompose.Rows.Add(strArr)
                                Imported = Imported + 1
                            Else
                                SkippedLines = SkippedLines + 1
                            End If
                        ElseIf Val(Me.Tag) = 2 Then
                            ' On the text path SerialNo is incremented for each contact with a
                            ' phone, although SaveContactFromImport does not read slot 0.
                            If Trim(strArr(1).ToString) <> "" Then
                                SerialNo = SerialNo + 1
                                strArr(0) = SerialNo
                                If SaveContactFromImport(strArr) = True Then
                                    Imported = Imported + 1
                                Else
                                    SkippedLines = SkippedLines + 1
                                End If
                            Else
                                SkippedLines = SkippedLines + 1
                            End If
                        End If
                    Loop
                    ' The reader is closed here, and the Finally block closes it again when it is
                    ' not Nothing; closing a StreamReader a second time does nothing.
                    objReader.Close()
                End If
                ' The summary and the closing of the form only happen when the whole import
                ' finishes. After an error, the Catch block shows the details and the form stays
                ' open with its inputs.
                If Val(Me.Tag) = 1 Then
                    MsgBox("Successfuly imported " & Imported & " messages, skipped " & SkippedLines, vbInformation + vbOKOnly, proTitle)
                ElseIf Val(Me.Tag) = 2 Then
                    MsgBox("Successfuly imported " & Imported & " contacts, skipped " & SkippedLines, vbInformation + vbOKOnly, proTitle)
                End If
                Me.Close()
            Catch objError As Exception
                MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Erl() & vbCrLf & "Procedure name : btnImport_Click" & vbCrLf & "Module name : ImportMessages", proTitle)
            Finally
                ' Finally also runs on every Exit Sub inside Try, so the cursor is restored. Only open
                ' objects are closed.
                Me.Cursor = Cursors.Default
                ' On the Excel path objReader is still Nothing, and on the text path the
                ' recordsets may never have been opened. That is why each is checked before it is
                ' closed.
                If objReader IsNot Nothing Then objReader.Close()
                If rsExcel.State = ADODB.ObjectStateEnum.adStateOpen Then rsExcel.Close()
                If rsChk.State = ADODB.ObjectStateEnum.adStateOpen Then rsChk.Close()
                If cnExcel.State = ADODB.ObjectStateEnum.adStateOpen Then cnExcel.Close()
                rsExcel = Nothing
                rsChk = Nothing
                cnExcel = Nothing
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when a new contact row is inserted. It returns False with no connection,
    ''' when Val of the phone is 0, or when the number already exists. The existence check looks up
    ''' the trimmed text that the insert stores, so "0123" is found again as '0123'.
    ''' </summary>
    Private Function SaveContactFromImport(ByVal pArray) As Boolean
        ' Without a connection the function ends with its default False, and the caller counts the
        ' row as skipped.
        If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
            MsgBox("There is no active data connection...", vbCritical + vbOKOnly, proTitle)
            Exit Function
        End If
        Dim rsChk As New ADODB.Recordset

        ' The number must have a Val above 0. For example, "abc" or "0" is never looked up or
        ' inserted.
        If Val(pArray(1)) > 0 Then
            rsChk.Open("select * from contact_table where contact_number='" & Replace(Trim(pArray(1)), "'", "''") & "'", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If rsChk.EOF = True Then
                ' A contact with a blank name is stored under the fixed name "No Name(Imported)".
                If Trim(pArray(2)) = "" Then pArray(2) = "No Name(Imported)"
                ' The group text in slot 3 is replaced by GetorSaveGroup's result, and Val of that
                ' result becomes group_id, so a non-numeric result stores 0. Writes to pArray
                ' reach the caller's array, which clears its slots for each record.
                pArray(3) = GetorSaveGroup(pArray(3))
                cnOpen.Execute("insert into contact_table (contact_number,contact_name,group_id) values('" & Replace(Trim(pArray(1)), "'", "''") & "','" & Replace(Trim(pArray(2)), "'", "''") & "'," & Val(pArray(3)) & ")")
                SaveContactFromImport = True
            End If
            rsChk.Close()
        End If
        rsChk = Nothing
    End Function
    ''' <summary>
    ''' An empty or cancelled InputBox shows the empty-name message. Otherwise each input goes under
    ''' a section named after the setting, in the mode's INI file.
    ''' </summary>
    Private Sub btnSaveImpSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveImpSetting.Click
        Dim SettingName As String

        Try
            SettingName = InputBox("Enter setting name...", proTitle)
            If Trim(SettingName) <> "" Then
                WriteINI(SettingName, "ImportFrom", cboFileType.Text, gImportFilePath, "Text File")
                WriteINI(SettingName, "FilePath", txtFilePath.Text, gImportFilePath, "")
                WriteINI(SettingName, "Separator", cboSeparator.Text, gImportFilePath, "Tab")
                WriteINI(SettingName, "SpecialCharactor", txtSpecialChar.Text, gImportFilePath, " ")
                WriteINI(SettingName, "SheetName", txtSheetName.Text, gImportFilePath, "Sheet1")
                ' Start and end rows are saved after Val, so blank or non-numeric text is saved as
                ' 0.
                WriteINI(SettingName, "StartRow", Val(txtStartRow.Text), gImportFilePath, "1")
                WriteINI(SettingName, "EndRow", Val(txtEndRow.Text), gImportFilePath, "10000")
                WriteINI(SettingName, "Phone No Col1", grdColumnNos.Rows(0).Cells(1).Value, gImportFilePath, " ")
                WriteINI(SettingName, "Customer Name Col1", grdColumnNos.Rows(1).Cells(1).Value, gImportFilePath, " ")
                ' Row 2 is saved under the "Subject" keys in both modes, so in contact mode these
                ' keys hold the group column.
                WriteINI(SettingName, "Subject Col1", grdColumnNos.Rows(2).Cells(1).Value, gImportFilePath, " ")
                ' The message row exists only in message mode, so its keys are written only then.
                If Val(Me.Tag) = 1 Then WriteINI(SettingName, "Message Col1", grdColumnNos.Rows(3).Cells(1).Value, gImportFilePath, " ")
                WriteINI(SettingName, "Phone No Col2", grdColumnNos.Rows(0).Cells(2).Value, gImportFilePath, " ")
                WriteINI(SettingName, "Customer Name Col2", grdColumnNos.Rows(1).Cells(2).Value, gImportFilePath, " ")
                WriteINI(SettingName, "Subject Col2", grdColumnNos.Rows(2).Cells(2).Value, gImportFilePath, " ")
                If Val(Me.Tag) = 1 Then WriteINI(SettingName, "Message Col2", grdColumnNos.Rows(3).Cells(2).Value, gImportFilePath, " ")
                ' Reloads the list so a new preset name appears at once.
                Call LoadSettings()
            Else
                MsgBox("Empty setting name...", vbInformation + vbOKOnly, proTitle)
            End If
        Catch objError As Exception
            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Erl() & vbCrLf & "Procedure name : btnSaveImpSetting_Click" & vbCrLf & "Module name : ImportMessages", proTitle)
        End Try
    End Sub
    ''' <summary>
    ''' Lists section names by taking each line that starts with "[" and removing every bracket,
    ''' without reading any keys. A heading with leading spaces is not listed, and if the file is
    ''' missing the list is left as it was.
    ''' </summary>
    Private Sub LoadSettings()
        Dim objReader As StreamReader
        Dim myStr As String
        Try
            If File.Exists(gImportFilePath) = True Then
                objReader = File.OpenText(gImportFilePath)
                lstSettings.Items.Clear()
                Do While objReader.Peek <> -1
                    Application.DoEvents()
                    myStr = objReader.ReadLine()
                    If myStr.StartsWith("[") Then
                        myStr = Replace(myStr, "[", "")
                        myStr = Replace(myStr, "]", "")
                        lstSettings.Items.Add(myStr)
                    End If
                Loop
                objReader.Close()
                ' Selecting the first entry lets a click without choosing still load a preset.
                If lstSettings.Items.Count > 0 Then lstSettings.SelectedIndex = 0
            End If
        Catch objError As Exception
            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Erl() & vbCrLf & "Procedure name : LoadSettings" & vbCrLf & "Module name : ImportMessages", proTitle)
        End Try
    End Sub
    ''' <summary>
    ''' Only shows the list; the preset is applied when an entry is clicked.
    ''' </summary>
    Private Sub btnLoadSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadSetting.Click
        lstSettings.Visible = True
        lstSettings.Focus()
    End Sub
    ''' <summary>
    ''' The file type is set first because its change handler can reset the separator, and the saved
    ''' separator is applied after it. A blank saved path does not clear the current path.
    ''' </summary>
    Private Sub lstSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSettings.Click
        Try
            cboFileType.Text = ReadINI(lstSettings.Text, "ImportFrom", gImportFilePath, "Text File")
            If Trim(ReadINI(lstSettings.Text, "FilePath", gImportFilePath, "")) <> "" Then txtFilePath.Text = Trim(ReadINI(lstSettings.Text, "FilePath", gImportFilePath, ""))
            cboSeparator.Text = ReadINI(lstSettings.Text, "Separator", gImportFilePath, "Tab")
            txtSpecialChar.Text = ReadINI(lstSettings.Text, "SpecialCharactor", gImportFilePath, "")
            txtSheetName.Text = ReadINI(lstSettings.Text, "SheetName", gImportFilePath, "Sheet1")
            txtStartRow.Text = ReadINI(lstSettings.Text, "StartRow", gImportFilePath, "1")
            txtEndRow.Text = ReadINI(lstSettings.Text, "EndRow", gImportFilePath, "10000")
            grdColumnNos.Rows(0).Cells(1).Value = ReadINI(lstSettings.Text, "Phone No Col1", gImportFilePath, "")
            grdColumnNos.Rows(1).Cells(1).Value = ReadINI(lstSettings.Text, "Customer Name Col1", gImportFilePath, "")
            grdColumnNos.Rows(2).Cells(1).Value = ReadINI(lstSettings.Text, "Subject Col1", gImportFilePath, "")
            ' Row 3 exists only in message mode, so the message keys are read only then; in
            ' contact mode that row index would not exist.
            If Val(Me.Tag) = 1 Then grdColumnNos.Rows(3).Cells(1).Value = ReadINI(lstSettings.Text, "Message Col1", gImportFilePath, "")
            grdColumnNos.Rows(0).Cells(2).Value = ReadINI(lstSettings.Text, "Phone No Col2", gImportFilePath, "")
            grdColumnNos.Rows(1).Cells(2).Value = ReadINI(lstSettings.Text, "Customer Name Col2", gImportFilePath, "")
            grdColumnNos.Rows(2).Cells(2).Value = ReadINI(lstSettings.Text, "Subject Col2", gImportFilePath, "")
            If Val(Me.Tag) = 1 Then grdColumnNos.Rows(3).Cells(2).Value = ReadINI(lstSettings.Text, "Message Col2", gImportFilePath, "")
            ' Hides the list again once the values are applied. If a read fails, the Catch block
            ' shows the error and the list stays visible.
            lstSettings.Visible = False
        Catch objError As Exception
            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Erl() & vbCrLf & "Procedure name : lstSettings_Click" & vbCrLf & "Module name : ImportMessages", proTitle)
        End Try
    End Sub

End Class
