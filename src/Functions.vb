' Shared helpers for a Windows Forms front end that works against the ADODB connection cnOpen and
' the main form CuteSMSManager. INI wrappers over the Windows profile API also store grid column
' widths. SaveGridSetting writes "index:width" pairs joined by "$" under the DataGridView section,
' keyed by grid name, and LoadDataGridSettings parses that same text back. Combo box handlers
' complete typed text from the item list, and clear text that matches no item. Record helpers move
' a message row into delete_table before deleting it, or find or insert a group by name, while
' date helpers turn typed or culture-formatted text into day-first dates; the progress routines
' expect ProgressStart, then any number of ProgressIncrement calls, then ProgressEnd.
Option Strict Off
Option Explicit On
Imports exc = CuteSMSManager.ExcelSDK
Imports System.Runtime.InteropServices
Imports System.Text


Module Functions
    ''' <summary>
    ''' Writes Value under Section and Key in the INI file at FilePath. A blank or whitespace-only
    ''' Value is replaced by DefaultValue first, so with the default "" an empty entry is written
    ''' instead of the spaces.
    ''' </summary>
    Public Sub WriteINI( _
                    ByVal Section As String, _
                    ByVal Key As String, _
                    ByVal Value As String, _
                    ByVal FilePath As String, _
                    Optional ByVal DefaultValue As String = "")
        If Trim$(Value) = "" Then Value = DefaultValue
        WritePrivateProfileString(Section, Key, Value, FilePath)

    End Sub

    ''' <summary>
    ''' Returns the stored text as read and untrimmed, or DefaultValue when the key is missing or
    ''' holds only whitespace. The text comes back through a fixed 1000-character buffer, so longer
    ''' values do not come back whole.
    ''' </summary>
    Public Function ReadINI( _
                    ByVal Section As String, _
                    ByVal Key As String, _
                    ByVal FilePath As String, _
                    Optional ByVal DefaultValue As String = "") _
                    As String
        Dim RetVal As New StringBuilder(1000)
        ' The 1000 passed here is the buffer size and must stay in step with the StringBuilder
        ' capacity above.
        GetPrivateProfileString(Section, Key, "", RetVal, 1000, FilePath)
        If Trim(RetVal.ToString) = "" Then
            Return DefaultValue
        Else
            Return RetVal.ToString
        End If
    End Function

    ''' <summary>
    ''' Clears the text when it matches no item, comparing each item without regard to case, so
    ''' "red" stays when the list holds "Red". Blank text is left alone, and the event arguments are
    ''' not used. On Error Resume Next skips any failing statement instead of raising it to the
    ''' handler.
    ''' </summary>
    Public Sub CheckCombo_Keydown(ByVal t_combo As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyEventArgs)
        'Help: CheckCombo_Keydown goes in the Combo Box Keypress Event Handler
        '     Ensures that no other entries can be entered than those that
        '     are on the drop down list
        On Error Resume Next

        Dim i As Long, b_Success As Boolean

        If Not Trim(t_combo.Text) = "" Then
            For i = 0 To t_combo.Items.Count - 1
                ' GetItemText compares what the list shows, so bound items with a DisplayMember
                ' are matched by their shown text.
                If UCase(t_combo.Text) = UCase(t_combo.GetItemText(t_combo.Items.Item(i))) Then
                    b_Success = True
                    Exit For
                End If
            Next i
            If Not b_Success Then
                t_combo.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds sTest, the text as it would read after this keystroke, and finds the first item
    ''' starting with it through FindString. It then shows that item with the untyped tail selected,
    ''' so the next key replaces the tail. On a match the key is marked handled, because the shown
    ''' item already holds the typed character.
    ''' </summary>
    Public Sub Combo_Keypress(ByRef t_combo As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False)

        Dim index As Integer
        Dim sTest As String

        ' Chr(8) is Backspace. With the caret at position 0 or 1, the whole text is cleared and no
        ' search runs.
        If e.KeyChar = Chr(8) Then
            ' Backspace
            ' check the end of the string for a space and delete
            ' it and the preceding character if it is
            ' otherwise delete the previous character.
            If t_combo.SelectionStart <= 1 Then
                t_combo.Text = ""
                Exit Sub
            End If
            ' With no selection, the last character is dropped; with the completed tail selected,
            ' the character before the caret goes. Example: list "Alpha", typed "Al" shows "Alpha"
            ' with "pha" selected and the caret at 2, so Backspace gives sTest "A".
            If t_combo.SelectionLength = 0 Then
                sTest = t_combo.Text.Substring(0, t_combo.Text.Length - 1)
            Else
                sTest = t_combo.Text.Substring(0, t_combo.SelectionStart - 1)
            End If
        Else
            ' A typed key either extends the text or replaces the selected tail from the caret:
            ' "Al" with "pha" selected and key "p" gives sTest "Alp".
            If t_combo.SelectionLength = 0 Then
                sTest = t_combo.Text & e.KeyChar
            Else
                sTest = t_combo.Text.Substring(0, t_combo.SelectionStart) & e.KeyChar
            End If
        End If

        index = -1
        index = t_combo.FindString(sTest)
        ' FindString matches a prefix without regard to case and returns -1 when no item starts
        ' with sTest.
        If index <> -1 Then
            ' Leaving the index first puts the item's whole text back even when it is already
            ' the selected one.
            t_combo.SelectedIndex = -1
            t_combo.SelectedIndex = index
            ' The caret goes after the typed part and the selection runs on to the end, so "Alp"
            ' in "Alpha" leaves "ha" selected.
            t_combo.SelectionStart = sTest.Length
            t_combo.SelectionLength = t_combo.Text.Length
            e.Handled = True
        Else
            ' With no match, a True blnLimitToList swallows the key, so the text can only grow
            ' into a prefix of some item; otherwise the control inserts the character as usual.
            If blnLimitToList = True Then 'tag is used to indicate if entry must be from list
                ' ignore the keystroke beacuse it
                ' doesn't make a valid entry
                e.Handled = True
            Else
                e.Handled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the row numbered pid into delete_table, then deletes it from its source table. Outbox
    ''' rows are stored with status 0 and sent rows with status 1, and the sent date goes into the
    ''' compose_date column. When no row has that number, nothing is copied and the delete affects
    ''' no rows. A DeleteType outside the two cases does nothing, and errors are shown in a message
    ''' box instead of being raised.
    ''' </summary>
    Public Sub DeleteRecord(ByVal pid As Long, ByVal pType As DeleteType)
        Dim rsDEL As ADODB.Recordset
        ' Any state but open stops here without changing data.
        If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
            MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
            Exit Sub
        End If
        Try
            rsDEL = New ADODB.Recordset
            Select Case pType
                Case DeleteType.Outbox
                    Call rsDEL.Open("select * from outbox_table where sno=" & pid, cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                    If rsDEL.EOF = False Then
                        ' Text fields get & "" so a null becomes an empty string, and their single
                        ' quotes are doubled for the SQL literal. The date is written as a quoted
                        ' dd/MM/yyyy HH:mm:ss string, and contact_number goes in unquoted, so it
                        ' must be numeric.
                        cnOpen.Execute("insert into delete_table (compose_date,contact_number,contact_name,subject,message,status) values('" & _
                        Format(rsDEL.Fields("compose_date").Value, "dd/MM/yyyy HH:mm:ss") & "'," & rsDEL.Fields("contact_number").Value & ",'" & _
                        Replace(rsDEL.Fields("contact_name").Value & "", "'", "''") & "','" & Replace(rsDEL.Fields("subject").Value & "", "'", "''") & "','" & Replace(rsDEL.Fields("message").Value & "", "'", "''") & "',0)")
                    End If
                    cnOpen.Execute("delete from outbox_table where sno=" & pid)
                Case DeleteType.SentItems
                    Call rsDEL.Open("select * from sent_table where sno=" & pid, cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                    If rsDEL.EOF = False Then
                        cnOpen.Execute("insert into delete_table (compose_date,contact_number,contact_name,subject,message,status) values('" & _
                        Format(rsDEL.Fields("sent_date").Value, "dd/MM/yyyy HH:mm:ss") & "'," & rsDEL.Fields("contact_number").Value & ",'" & _
                        Replace(rsDEL.Fields("contact_name").Value & "", "'", "''") & "','" & Replace(rsDEL.Fields("subject").Value & "", "'", "''") & "','" & Replace(rsDEL.Fields("message").Value & "", "'", "''") & "',1)")
                    End If
                    cnOpen.Execute("delete from sent_table where sno=" & pid)

            End Select



        Catch ex As Exception

            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : " & "DeleteRecord" & vbCrLf & "Module name : " & "Functions", proTitle)
        Finally
            ' The recordset is closed only if it was opened, which does not happen for a
            ' DeleteType outside the two cases.
            If rsDEL.State = ADODB.ObjectStateEnum.adStateOpen Then rsDEL.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Completes and limits entries the same way as Combo_Keypress, for whatever ComboBox is passed
    ''' as cb.
    ''' </summary>
    Public Sub AutoComplete(ByRef cb As ComboBox, ByVal e As KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False)

        Dim index As Integer
        Dim sTest As String

        If e.KeyChar = Chr(8) Then
            ' Backspace
            ' check the end of the string for a space and delete
            ' it and the preceding character if it is
            ' otherwise delete the previous character.
            If cb.SelectionStart <= 1 Then
                cb.Text = ""
                Exit Sub
            End If
            If cb.SelectionLength = 0 Then
                sTest = cb.Text.Substring(0, cb.Text.Length - 1)
            Else
                sTest = cb.Text.Substring(0, cb.SelectionStart - 1)
            End If
        Else
            If cb.SelectionLength = 0 Then
                sTest = cb.Text & e.KeyChar
            Else
                sTest = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
            End If
        End If

        index = -1
        index = cb.FindString(sTest)
        If index <> -1 Then
            cb.SelectedIndex = -1
            cb.SelectedIndex = index
            cb.SelectionStart = sTest.Length
            cb.SelectionLength = cb.Text.Length
            e.Handled = True
        Else
            If blnLimitToList = True Then 'tag is used to indicate if entry must be from list
                ' ignore the keystroke beacuse it
                ' doesn't make a valid entry
                e.Handled = True
            Else
                e.Handled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' On leaving the combo, empty text is first filled from the selected item, or the first item
    ''' is selected when none is and the list is not empty. Text that then matches no item's display
    ''' text, ignoring case, is cleared. Example: items "Red" and "Blue" with empty text and no
    ''' selection select "Red"; typed "green" is cleared.
    ''' </summary>
    Public Sub CheckCombo_Leave(ByVal t_combo As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        Dim i As Long, b_Success As Boolean
        If Trim(t_combo.Text) = "" And t_combo.SelectedIndex >= 0 Then
            t_combo.Text = t_combo.Items(t_combo.SelectedIndex)
        ElseIf Trim(t_combo.Text) = "" And t_combo.Items.Count > 0 Then
            t_combo.SelectedIndex = 0
        End If
        If Trim(t_combo.Text) <> "" Then
            For i = 0 To t_combo.Items.Count - 1
                If UCase(t_combo.Text) = UCase(t_combo.GetItemText(t_combo.Items.Item(i))) Then
                    b_Success = True
                    Exit For
                End If
            Next i
            If Not b_Success Then
                t_combo.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the group_id for the trimmed name, inserting a group_table row when the name is new
    ''' and reading it back to get the id the database assigned. A blank name returns 1 without
    ''' touching the table, and a closed connection shows a message and returns 0.
    ''' </summary>
    Public Function GetorSaveGroup(ByVal pGroupName As String) As Integer
        Dim rsGroup As ADODB.Recordset

        If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
            MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
            Exit Function
        End If

        rsGroup = New ADODB.Recordset
        ' 1 stays as the result when the name is blank or no row is found even after the insert.
        GetorSaveGroup = 1
        If Trim(pGroupName) <> "" Then
            ' All three statements trim the name and double its single quotes, so " Friends' Club
            ' " is looked up and stored as 'Friends'' Club'.
            Call rsGroup.Open("select * from group_table where group_name='" & Replace(Trim(pGroupName), "'", "''") & "'", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If rsGroup.EOF = True Then
                rsGroup.Close()
                cnOpen.Execute("insert into group_table(group_name) values('" & Replace(Trim(pGroupName), "'", "''") & "')")
                Call rsGroup.Open("select * from group_table where group_name='" & Replace(Trim(pGroupName), "'", "''") & "'", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            End If
            If Not rsGroup.EOF Then
                GetorSaveGroup = rsGroup.Fields("group_id").Value
            End If
            rsGroup.Close()
        End If
        rsGroup = Nothing
    End Function

    ''' <summary>
    ''' Parses DateString by the current culture, drops the time, and rebuilds the same calendar
    ''' date from its day, month and year pieces. Blank input becomes "11/11/1111", which reads the
    ''' same whether day or month comes first. A parse failure in the first conversion goes to the
    ''' caller, while a failure inside Try shows a message and returns Date's default value.
    ''' </summary>
    Public Function ConvertDate(ByVal DateString As String) As Date

        Dim RStr() As String
        Dim Dte As Date
        Dim Dte2 As Date
        If Trim(DateString) = "" Then DateString = "11/11/1111"
        Dte2 = Convert.ToDateTime(DateString)
        ' A bare "/" in the format would emit the culture's date separator, such as "." or "-",
        ' so it is escaped to stay the slash that the split below looks for first.
        DateString = Format(Dte2.Date, "dd\/MM\/yyyy")
        Try
            If InStr(DateString, "/") > 0 Then
                RStr = Split(DateString, "/")
            Else
                RStr = Split(DateString, "-")
            End If
            ' The pieces are in day, month, year order, so "05/03/2024" becomes New Date(2024, 3,
            ' 5).
            Dte = New Date(Val(RStr(2).ToString), Val(RStr(1).ToString), Val(RStr(0).ToString))
            ConvertDate = Dte
        Catch ex As Exception
            MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : " & "ConvertDate" & vbCrLf & "Module name : " & "Functions", proTitle)
        Finally
            ' Assigning in Finally makes both the normal path and the error path return Dte.
            ConvertDate = Dte
        End Try
    End Function
    ''' <summary>
    ''' Turns free-typed text into a dd/MM/yyyy string and fills missing or impossible parts from
    ''' today. Day 0 becomes 01, a month of 0 or above 12 becomes the current month, and a day past
    ''' the month's end becomes 01. The entry's own year is kept only from long entries, and blank
    ''' text returns "". On Error Resume Next skips any failing statement, keeping the values set so
    ''' far.
    ''' </summary>
    Public Function SetDate(ByVal pdtDate As String) As String

        Dim dtDate1 As Date

        Dim intI As Integer
        Dim intFromPos As Integer
        Dim blnDataFound As Boolean

        SetDate = pdtDate
        Dim RevDate As String = ""
        Dim strDD As String
        Dim strMM As String
        Dim strYY As String
        Dim strDateAlone As String
        Dim strDateSeperator As String

        Dim Result As String
        Dim Result2 As String
        Dim Counter As Integer = 0

        On Error Resume Next


        SetDate = ""
        Result = ""
        Result2 = ""
        RevDate = ""
        intFromPos = 0

        If Trim(pdtDate) = "" Then
            Exit Function
        End If

        ' Only one character is stripped at each end: "(5/3)" becomes "5/3".
        If IsNumeric(Mid(pdtDate, 1, 1)) = False Then
            pdtDate = Right(pdtDate, Len(pdtDate) - 1)
        End If
        If IsNumeric(Microsoft.VisualBasic.Right(pdtDate, 1)) = False Then
            pdtDate = Microsoft.VisualBasic.Left(pdtDate, Len(pdtDate) - 1)
        End If

        strDD = ""
        strMM = ""
        strYY = ""
        strDateAlone = ""

        If Not IsNumeric(pdtDate) Then
            For intI = 1 To Len(pdtDate)
                If IsNumeric(Mid(pdtDate, intI, 1)) = False Then
                    ' Example "5/3/2024": the "/" at 2 gives strDD "5" and intFromPos 3, and the
                    ' "/" at 4 gives strMM "3" and strYY "2024". Any later non-digits are ignored.
                    If Counter = 0 Then
                        strDD = Mid(pdtDate, 1, intI - 1)
                        Counter = 1
                        intFromPos = intI + 1
                    ElseIf Counter = 1 Then
                        strMM = Mid(pdtDate, intFromPos, intI - intFromPos)
                        strYY = Mid(pdtDate, intI + 1)
                        Counter = 2
                    End If

                End If

            Next

            ' With only one separator, the month was never cut. After the loop intI is one past
            ' the end, so "5/3" gives Mid("5/3", 3, 3) = "3".
            If strMM = "" Then
                If Len(pdtDate) > 2 Then
                    strMM = Mid(pdtDate, intFromPos, intI - 1)
                End If
            Else
                ' A month longer than two characters keeps its first two, so "5/123/2024" takes
                ' month "12".
                strMM = Left(strMM, 2)
            End If

            ' Day and month become four digits, followed by the year typed after the second
            ' separator, if any. 5/3 becomes 0503 and then 05/03 with the current year; 5/3/2024
            ' becomes 05032024 and keeps its year below.
            pdtDate = Microsoft.VisualBasic.Right(("00" & strDD), 2) & Microsoft.VisualBasic.Right(("00" & strMM), 2) & strYY

            strDD = ""
            strMM = ""
        End If

        ' A lone digit gets a leading zero, because its second character is empty and not numeric:
        ' "7" becomes "07" and so day 07.
        If IsNumeric((Mid(pdtDate, 2, 1))) = False Then
            pdtDate = "0" & pdtDate
        End If

        blnDataFound = False
        For intI = 1 To Len(pdtDate)
            If IsNumeric(Mid(pdtDate, intI, 1)) Then
                RevDate = RevDate & Mid(pdtDate, intI, 1)
                blnDataFound = True
            End If
        Next

        Result = RevDate
        ' By digit count, up to two digits is a day alone, and three is a day plus a one-digit
        ' month ("123" gives day 12, month 03). Four digits are day and month, and five or more
        ' put everything after the fourth digit into the year.
        If Len(Result) <= 2 Then
            ' Padding with zeros covers an entry with no digits at all, which gives "00" and then
            ' day 01 below.
            strDD = Left(Result & "0000", 2)
            strMM = "0"
            strYY = "0"
            strDateAlone = Result
        ElseIf Len(Result) = 3 Then
            strDD = Left(Result, 2)
            strMM = "0" & Mid(Result, 3, 1)
            strYY = "0"
            strDateAlone = strMM
        ElseIf Len(Result) = 4 Then
            strDD = Left(Result, 2)
            strMM = Mid(Result, 3, 2)
            strYY = "0"
            strDateAlone = strMM
        ElseIf Len(Result) >= 5 Then
            strDD = Left(Result, 2)
            strMM = Mid(Result, 3, 2)
            strYY = Mid(Result, 5, Len(Result))
            strDateAlone = strMM
        End If

        'check If Month > than 12
        If Val(strDD) = 0 Then strDD = "01"

        If Val(strMM) = 0 Or Val(strMM) > 12 Then strMM = Format(Date.Today.Date, "MM")

        ' Only an entry of eight or more digits, or one typed with a four-digit year after its
        ' separators, keeps its own year, taken from its last four digits, so 25122023 gives
        ' 25/12/2023.
        If Len(pdtDate) >= 8 Then
            strYY = Microsoft.VisualBasic.Right(pdtDate, 4)
            If Val(strYY) <> 0 Then

                SetDate = Trim(strDD & "/" & strMM & "/" & strYY)
                ' CDate reads this text by the current culture's date order; only the length of
                ' the month it reads is used.
                dtDate1 = CDate("01/" & strMM & "/" & strYY)
                strDateAlone = Microsoft.VisualBasic.Left(SetDate, 2)
                ' A day beyond the length of that month is reset to 01, so "31/04/2023", read
                ' day-first, returns "01/04/2023".
                If System.DateTime.DaysInMonth(dtDate1.Year, dtDate1.Month) < Val(Microsoft.VisualBasic.Left(SetDate, 2)) Then
                    strDD = "01"
                    SetDate = strDD & Microsoft.VisualBasic.Right(SetDate, Len(SetDate) - 2)
                End If
                Exit Function
            End If

        End If

        'Check that Number of days is not greater than NUmber of months
        If Val(strMM) >= 4 And Val(strMM) <= 12 Then
            strYY = Year(Date.Today.Date)
        Else
            strYY = Year(Date.Today.Date)
        End If

        ' Example: "15" entered during June gives day 15, month 06 and the current year.
        If Val(strYY) <> 0 Then
            SetDate = Trim(strDD & "/" & strMM & "/" & strYY)
            dtDate1 = CDate("01/" & strMM & "/" & strYY)
            strDateAlone = Microsoft.VisualBasic.Left(SetDate, 2)
            If System.DateTime.DaysInMonth(dtDate1.Year, dtDate1.Month) < Val(Microsoft.VisualBasic.Left(SetDate, 2)) Then
                strDD = "01"
                SetDate = strDD & Microsoft.VisualBasic.Right(SetDate, Len(SetDate) - 2)
            End If
            Exit Function
        End If


        'Check for Date and Month only

        Dim strCurYear As String

        If Val(strMM) >= 4 And Val(strMM) <= 12 Then
            strCurYear = Year(Date.Today.Date)
        Else
            strCurYear = Year(Date.Today.Date)
        End If

        'Check the Date Format

        strDateSeperator = "-"
        strYY = strCurYear
        RevDate = Trim(strDD & strDateSeperator & strMM & strDateSeperator & strYY)
        SetDate = Trim(strDD & "/" & strMM & "/" & strYY)

    End Function
    ''' <summary>
    ''' Removes spaces, tabs and each listed punctuation mark, then upper-cases the rest, so "Mr.
    ''' A-B" becomes "MRAB". Letters, digits and any character not listed pass through.
    ''' </summary>
    Public Function TrimAll(ByVal pstrName As String) As String
        TrimAll = pstrName

        TrimAll = Replace(TrimAll, " ", "")
        TrimAll = Replace(TrimAll, ":", "")
        TrimAll = Replace(TrimAll, ";", "")
        TrimAll = Replace(TrimAll, ".", "")
        TrimAll = Replace(TrimAll, ",", "")
        TrimAll = Replace(TrimAll, "/", "")
        TrimAll = Replace(TrimAll, "\", "")
        TrimAll = Replace(TrimAll, "_", "")
        TrimAll = Replace(TrimAll, "-", "")
        TrimAll = Replace(TrimAll, "+", "")
        TrimAll = Replace(TrimAll, "!", "")
        TrimAll = Replace(TrimAll, "@", "")
        TrimAll = Replace(TrimAll, "#", "")
        TrimAll = Replace(TrimAll, "$", "")
        TrimAll = Replace(TrimAll, "%", "")
        TrimAll = Replace(TrimAll, "^", "")
        TrimAll = Replace(TrimAll, "&", "")
        TrimAll = Replace(TrimAll, "*", "")
        TrimAll = Replace(TrimAll, "(", "")
        TrimAll = Replace(TrimAll, ")", "")
        TrimAll = Replace(TrimAll, "|", "")
        TrimAll = Replace(TrimAll, "'", "")
        TrimAll = Replace(TrimAll, "?", "")
        TrimAll = Replace(TrimAll, ">", "")
        TrimAll = Replace(TrimAll, "<", "")
        TrimAll = Replace(TrimAll, """", "")
        TrimAll = Replace(TrimAll, vbTab, "")
        TrimAll = UCase(TrimAll)
    End Function

    ''' <summary>
    ''' Shows the progress bar on CuteSMSManager with a wait cursor and message, starting it at 0; a
    ''' maximum of zero or less becomes 100. DoEvents lets the form repaint before the caller's work
    ''' begins.
    ''' </summary>
    Public Sub ProgressStart(ByVal pMessage As String, ByVal pMaxNo As Integer)
        CuteSMSManager.Cursor = System.Windows.Forms.Cursors.WaitCursor
        CuteSMSManager.lblMessage.Text = pMessage
        If pMaxNo <= 0 Then
            CuteSMSManager.pbar.Maximum = 100
        Else
            CuteSMSManager.pbar.Maximum = pMaxNo
        End If

        CuteSMSManager.pbar.Value = 0
        CuteSMSManager.pbar.Visible = True
        Application.DoEvents()

    End Sub
    Public Sub ProgressIncrement()
        ' The value stops at Maximum, so extra calls do nothing instead of setting a value the
        ' ProgressBar rejects.
        If CuteSMSManager.pbar.Maximum >= CuteSMSManager.pbar.Value + 1 Then
            CuteSMSManager.pbar.Value = CuteSMSManager.pbar.Value + 1
            Application.DoEvents()

        End If
    End Sub
    ''' <summary>
    ''' Undoes ProgressStart: restores the default cursor, empties the message, and resets and hides
    ''' the bar.
    ''' </summary>
    Public Sub ProgressEnd()
        CuteSMSManager.Cursor = System.Windows.Forms.Cursors.Default
        CuteSMSManager.lblMessage.Text = ""
        CuteSMSManager.pbar.Value = 0
        CuteSMSManager.pbar.Visible = False
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Saves the widths of visible columns only when blnGridResizeSave is True. Example: column 0
    ''' at 80, a hidden column 1 and column 2 at 120 give "0:80$2:120". Any error writes an empty
    ''' value instead.
    ''' </summary>
    Public Sub SaveGridSetting(ByVal pGrid As System.Windows.Forms.DataGridView)
        Dim strDetail As String
        Dim IntI As Integer

        Try

            If blnGridResizeSave = False Then Exit Sub

            For IntI = 0 To pGrid.ColumnCount - 1

                If pGrid.Columns(IntI).Visible = True Then
                    ' strDetail starts as Nothing, which concatenation treats as an empty string.
                    strDetail = strDetail & IntI & ":" & pGrid.Columns(IntI).Width & "$"
                End If
            Next
            If Len(strDetail) > 0 Then
                If Microsoft.VisualBasic.Right(strDetail, 1) = "$" Then
                    strDetail = Microsoft.VisualBasic.Left(strDetail, Len(strDetail) - 1)
                End If

            End If
            WriteINI("DataGridView", Trim(pGrid.Name), strDetail, gINIFilePath, "")
        Catch ex As Exception
            WriteINI("DataGridView", Trim(pGrid.Name), "", gINIFilePath, "")
        End Try

    End Sub
    ''' <summary>
    ''' Applies each saved "index:width" pair to the column at that index, skipping blank pairs and
    ''' indexes past the last column; columns not listed keep their width. Val reads non-numeric
    ''' parts as 0. A pair with no colon throws, and the catch clears the saved value for this grid.
    ''' </summary>
    Public Sub LoadDataGridSettings(ByRef pGrid As System.Windows.Forms.DataGridView)
        Dim strDetail As String
        Dim strHead() As String
        Dim strData() As String
        Dim IntI As Integer
        Dim intColIndex As Integer
        Dim intColWidth As Integer

        Try
            strDetail = ReadINI("DataGridView", Trim(pGrid.Name), gINIFilePath, "")
            strHead = Split(strDetail, "$")
            For IntI = 0 To UBound(strHead)
                If Not Trim(strHead(IntI)) = "" Then
                    strData = Split(strHead(IntI), ":")
                    intColIndex = Val(strData(0))
                    intColWidth = Val(strData(1))

                    If intColIndex <= pGrid.ColumnCount - 1 Then
                        pGrid.Columns(intColIndex).Width = intColWidth
                    End If
                End If
            Next

        Catch ex As Exception
            WriteINI("DataGridView", Trim(pGrid.Name), "", gINIFilePath, "")
        End Try
    End Sub
    Public Function CompactAndRepair(ByVal DbFilePath As String, ByVal DbPassword As String) As Boolean

    End Function

    ''' <summary>
    ''' Writes the grid to a new .xls file under gExcelFilePath and opens it. Only columns that are
    ''' visible and wider than 0 are written, packed left so skipped ones leave no gap. Headers go
    ''' in row 0 and grid row n in row n + 1. BeginWrite comes before the cells, and EndWrite before
    ''' the stream closes.
    ''' </summary>
    Public Sub ExportExcel(ByVal pGrid As System.Windows.Forms.DataGridView)
        Dim strValue As String
        ' The name carries the time to the second, and gExcelFilePath is joined directly, so it
        ' needs its trailing separator.
        Dim xlpath As String = gExcelFilePath & "export" & Trim(Format(Now, "ddMMyyyyHHmmss")) & ".xls"

        Dim mFile As System.IO.FileStream
        Dim mWriter As exc.ExcelWriter
        Try


            Dim intI As Integer
            Dim intJ As Integer
            Dim intRow As Integer
            Dim intCol As Integer

            ' An empty grid returns before any file is made.
            If pGrid.Columns.Count = 0 Or pGrid.RowCount = 0 Then Exit Sub
            mFile = New System.IO.FileStream(xlpath, System.IO.FileMode.OpenOrCreate)
            mWriter = New exc.ExcelWriter(mFile)

            mWriter.BeginWrite()

            intCol = 0
            For intI = 0 To pGrid.ColumnCount - 1
                If pGrid.Columns(intI).Visible = True And pGrid.Columns(intI).Width > 0 Then
                    strValue = pGrid.Columns(intI).HeaderText
                    mWriter.WriteCell(0, intCol, strValue)
                    intCol = intCol + 1
                End If
            Next

            For intI = 0 To pGrid.RowCount - 1
                intCol = 0
                For intJ = 0 To pGrid.Columns.Count - 1
                    If pGrid.Columns(intJ).Visible = True And pGrid.Columns(intJ).Width > 0 Then

                        ' DBNull cells are written as empty text; other values are converted to
                        ' String implicitly under Option Strict Off.
                        If pGrid.Rows(intI).Cells(intJ).Value Is System.DBNull.Value Then
                            strValue = ""
                        Else
                            strValue = pGrid.Rows(intI).Cells(intJ).Value
                        End If
                        mWriter.WriteCell(intI + 1, intCol, strValue)
                        intCol = intCol + 1
                    End If
                Next
            Next

            mWriter.EndWrite()

            Application.DoEvents()
            mFile.Close()
            mWriter = Nothing
            mFile = Nothing
            Application.DoEvents()

            ' Process.Start on the file path opens it with the program the system associates with
            ' .xls.
            System.Diagnostics.Process.Start(xlpath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, proTitle)
        Finally
            ' Closed here only when the export stopped part way; a finished export has closed it.
            If mFile IsNot Nothing Then mFile.Close()
        End Try
    End Sub

End Module
