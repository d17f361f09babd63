Imports System.IO
Imports System.IO.Compression
Imports Xunit

''' <summary>The Import dialog, opened from Compose (messages) and from Contacts.</summary>
Public Class ImportTests
    ''' <summary>
    ''' One folder under the temp directory serves every fact. Each fact writes its files again
    ''' under fixed names, overwriting the old ones.
    ''' </summary>
    Private ReadOnly fFolder As String = Path.Combine(Path.GetTempPath(), "cutesms-import")

    Public Sub New()
        App.Start()
        Directory.CreateDirectory(fFolder)
        Sql("delete from contact_table")
        Sql("insert into contact_table(contact_number,contact_name,group_id) values('9123456789','Ben',1)")
        ' Each fact counts its imported rows from an empty compose grid.
        Run(Sub() Main.grdCompose.Rows.Clear())
    End Sub

    ''' <summary>
    ''' Writes the lines as a text file in the shared folder and gives its full path, ready for the
    ''' dialog's path box.
    ''' </summary>
    Private Function WriteFile(ByVal name As String, ByVal ParamArray lines As String()) As String
        Dim file As String = Path.Combine(fFolder, name)
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' Opens the dialog with the button, fills it in as a user does (the file type, then the file, the
    ''' separator and the column numbers, row by row), then runs the given steps on it.
    ''' </summary>
    Private Function Import(ByVal button As Button, ByVal fileType As String, ByVal file As String, ByVal separator As String, ByVal columns As Integer(,), ByVal steps As Action(Of Global.CuteSMSManager.ImportMessages)) As List(Of String)
        ' Said keeps growing across calls, so its count is taken before the click. Only the
        ' messages raised during this import are returned.
        Dim first As Integer = Said.Count
        ' The action is queued before the click and runs on the dialog once the click opens it.
        OnDialog.Enqueue(Sub(dialog)
                             Dim form As Global.CuteSMSManager.ImportMessages = CType(dialog, Global.CuteSMSManager.ImportMessages)
                             form.cboFileType.SelectedItem = fileType
                             form.txtFilePath.Text = file
                             ' An empty separator leaves the dialog's own choice in place, as for
                             ' CSV and Excel files.
                             If separator <> "" Then form.cboSeparator.SelectedItem = separator
                             ' Row r of columns maps field r. Index 0 is the start column or
                             ' position, and index 1 is the end position, used only for fixed
                             ' width and 0 otherwise. The two are written into cells 1 and 2 of
                             ' the grid row.
                             For row As Integer = 0 To columns.GetUpperBound(0)
                                 For column As Integer = 0 To columns.GetUpperBound(1)
                                     form.grdColumnNos.Rows(row).Cells(column + 1).Value = columns(row, column)
                                 Next
                             Next
                             steps(form)
                             ' Steps that end without closing the dialog are closed here, so that
                             ' the click, and with it this call, can return.
                             If form.Visible Then form.Close()
                         End Sub)
        Click(button)
        Return Said.GetRange(first, Said.Count - first)
    End Function

    Private Shared Sub PressImport(ByVal import As Global.CuteSMSManager.ImportMessages)
        import.btnImport.PerformClick()
    End Sub

    ''' <summary>
    ''' Maps the number, name, subject and message to fields 1 to 4 in that order.
    ''' </summary>
    Private Shared ReadOnly Messages4 As Integer(,) = {{1, 0}, {2, 0}, {3, 0}, {4, 0}}

    <Fact>
    Public Sub MessagesAreImportedFromATabSeparatedFile()
        ' The second line has no number, but its name Ben matches a contact, so Ben's number is
        ' filled in. Nobody matches no contact and is skipped, which gives 2 imported and 1
        ' skipped.
        Dim file As String = WriteFile("messages.txt", "9876543210" & vbTab & "Asha" & vbTab & "Hi" & vbTab & "Hello", vbTab & "Ben" & vbTab & vbTab & "By name", vbTab & "Nobody" & vbTab & vbTab & "No number")
        Assert.Equal({"Successfuly imported 2 messages, skipped 1"}, Import(Main.btnImportFile, "Text File", file, "Tab", Messages4, AddressOf PressImport))
        Assert.Equal({New String() {"1", "9876543210", "Asha", "Hi", "Hello"}, New String() {"2", "9123456789", "Ben", "", "By name"}}, Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub MessagesAreImportedFromCsvFixedWidthAndSpecialCharacterFiles()
        Dim csv As String = WriteFile("messages.csv", "Hello,9876543210,Asha,Hi")
        ' The CSV holds the message first, so the number is mapped to field 2, the name to 3, the
        ' subject to 4 and the message to 1.
        Assert.Equal({"Successfuly imported 1 messages, skipped 0"}, Import(Main.btnImportFile, "CSV File", csv, "", {{2, 0}, {3, 0}, {4, 0}, {1, 0}}, AddressOf PressImport))
        ' The padding puts the number at positions 1 to 11, the name at 12 to 23, the subject at
        ' 24 to 28 and the text from 29. The padding spaces are trimmed from each field, so the
        ' name comes out as Cara.
        Dim fixedWidth As String = WriteFile("messages.fix", "9000000001".PadRight(11) & "Cara".PadRight(12) & "Sub".PadRight(5) & "Fixed text")
        Assert.Equal({"Successfuly imported 1 messages, skipped 0"}, Import(Main.btnImportFile, "Text File", fixedWidth, "Fixed Width", {{1, 11}, {12, 23}, {24, 28}, {29, 60}}, AddressOf PressImport))
        Dim special As String = WriteFile("messages.dat", "9000000002|Dan|S|Piped")
        ' Special Char splits on whatever character is typed into its box, here "|".
        Assert.Equal({"Successfuly imported 1 messages, skipped 0"}, Import(Main.btnImportFile, "Text File", special, "Special Char", Messages4, Sub(import)
                                                                                                                                                      import.txtSpecialChar.Text = "|"
                                                                                                                                                      import.btnImport.PerformClick()
                                                                                                                                                  End Sub))
        ' Rows left unmapped, starting at 0, stay empty.
        Assert.Equal({"Successfuly imported 1 messages, skipped 0"}, Import(Main.btnImportFile, "Text File", fixedWidth, "Fixed Width", {{1, 11}, {0, 0}, {0, 0}, {29, 60}}, AddressOf PressImport))
        Assert.Equal({New String() {"1", "9876543210", "Asha", "Hi", "Hello"}, New String() {"2", "9000000001", "Cara", "Sub", "Fixed text"}, New String() {"3", "9000000002", "Dan", "S", "Piped"}, New String() {"4", "9000000001", "", "", "Fixed text"}}, Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub ImportChecksItsColumnsAndFile()
        Dim file As String = WriteFile("checks.txt", "x")
        ' Import shows the refusal and the dialog stays open, so Close is pressed after it.
        Dim close As Action(Of Global.CuteSMSManager.ImportMessages) = Sub(import)
                                                                          import.btnImport.PerformClick()
                                                                          import.btnClose.PerformClick()
                                                                      End Sub
        ' A single row starting at 0 counts as an empty column number.
        Assert.Equal({"Column number empty..."}, Import(Main.btnImportFile, "Text File", file, "Tab", {{0, 0}}, close))
        ' Two fields mapped to column 1 are refused as duplicates.
        Assert.Equal({"Found duplicate column number..."}, Import(Main.btnImportFile, "Text File", file, "Tab", {{1, 0}, {1, 0}}, close))
        ' The appended extension names a file that does not exist.
        Assert.Equal({"Specified File not found..."}, Import(Main.btnImportFile, "Text File", file & ".none", "Tab", Messages4, close))
        ' Special Char is refused when its character box is left empty.
        Assert.Equal({"Special charactor empty..."}, Import(Main.btnImportFile, "Text File", file, "Special Char", Messages4, close))
        ' The second range starts at 11, the position where the first range ends, and these widths
        ' are refused with an example of the expected form.
        Assert.Equal({"Specified columnn width mismatch..." & vbCrLf & "Ex. 1-10,17-25,11-16"}, Import(Main.btnImportFile, "Text File", file, "Fixed Width", {{1, 11}, {11, 20}, {21, 25}, {26, 30}}, close))
        ' Excel needs a sheet name, so the box is emptied to trigger the refusal.
        Assert.Equal({"Empty sheet name..."}, Import(Main.btnImportFile, "Excel File", file, "", Messages4, Sub(import)
                                                                                                             import.txtSheetName.Text = ""
                                                                                                             close(import)
                                                                                                         End Sub))
        ' None of the refused imports may add a row.
        Assert.Empty(Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub MessagesAreImportedFromExcelWorkbooks()
        Dim xlsx As String = Path.Combine(fFolder, "messages.xlsx")
        ' Row 1 of each is a heading, which Starting Row 2 leaves out.
        WriteWorkbook(xlsx, {"Phone", "Name", "Subject", "Message"}, {"9876543210", "Asha", "Hi", "From xlsx"}, {"", "Ben", "S", "By name"}, {"", "Nobody", "", "Skipped"})
        Dim xls As String = Path.Combine(fFolder, "messages.xls")
        Using stream As New FileStream(xls, FileMode.Create)
            ' Writes a .xls with the program's own writer: headings in row 0 and one message in
            ' row 1.
            Dim writer As New Global.CuteSMSManager.ExcelSDK.ExcelWriter(stream)
            writer.BeginWrite()
            For Each cell As Integer In {0, 1, 2, 3}
                writer.WriteCell(0, cell, {"Phone", "Name", "Subject", "Message"}(cell))
                writer.WriteCell(1, cell, {"9000000003", "Eve", "X", "From xls"}(cell))
            Next
            writer.EndWrite()
        End Using
        ' Gives the steps for the named sheet. They read rows 2 to 4, which leaves out the heading
        ' row.
        Dim sheet As Func(Of String, Action(Of Global.CuteSMSManager.ImportMessages)) = Function(name) Sub(import)
                                                                                                           import.txtSheetName.Text = name
                                                                                                           import.txtStartRow.Text = "2"
                                                                                                           import.txtEndRow.Text = "4"
                                                                                                           import.btnImport.PerformClick()
                                                                                                       End Sub
        Assert.Equal({"Successfuly imported 2 messages, skipped 1"}, Import(Main.btnImportFile, "Excel File", xlsx, "", Messages4, sheet("Sheet1")))
        ' A BIFF file without a workbook around it has one sheet, which the reader names Sheet.
        Assert.Equal({"Successfuly imported 1 messages, skipped 0"}, Import(Main.btnImportFile, "Excel File", xls, "", Messages4, sheet("Sheet")))
        ' The first workbook gives rows 1 and 2, and the second continues at 3.
        Assert.Equal({New String() {"1", "9876543210", "Asha", "Hi", "From xlsx"}, New String() {"2", "9123456789", "Ben", "S", "By name"}, New String() {"3", "9000000003", "Eve", "X", "From xls"}}, Rows(Main.grdCompose))
    End Sub

    <Fact>
    Public Sub ImportSettingsAreSavedAndLoadedAgain()
        ' The file's content plays no part here: only its path is saved and loaded again.
        Dim file As String = WriteFile("saved.txt", "")
        ' A settings file with a blank line, as one edited by hand may have.
        System.IO.File.WriteAllLines(Path.Combine(ProgramFolder, "import_message.ini"), {"[Old]", "", "ImportFrom=CSV File"})
        ' Type answers the name prompt with "Tabbed" before Save. Empty means the save raised no
        ' message box.
        Assert.Empty(Import(Main.btnImportFile, "Text File", file, "Comma", Messages4, Sub(import)
                                                                                          Type("Tabbed")
                                                                                          import.btnSaveImpSetting.PerformClick()
                                                                                          import.btnClose.PerformClick()
                                                                                      End Sub))
        Dim loaded As String() = Nothing
        ' The dialog is opened with other values, so the loaded setting has to overwrite all of
        ' them.
        Import(Main.btnImportFile, "CSV File", "", "", {{0, 0}}, Sub(import)
                                                                     import.btnLoadSetting.PerformClick()
                                                                     import.lstSettings.SelectedItem = "Tabbed"
                                                                     ' The list has no PerformClick, so its protected
                                                                     ' OnClick is called through reflection to raise
                                                                     ' Click and load the selected setting.
                                                                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(import.lstSettings, {EventArgs.Empty})
                                                                     loaded = {import.cboFileType.Text, import.txtFilePath.Text, import.cboSeparator.Text, CStr(import.grdColumnNos.Rows(3).Cells(1).Value)}
                                                                     import.btnClose.PerformClick()
                                                                 End Sub)
        ' The values come back from "Tabbed": the file type, the path, the separator, and field
        ' 4's column, read from row 3.
        Assert.Equal({"Text File", file, "Comma", "4"}, loaded)
    End Sub

    <Fact>
    Public Sub ContactsAreImportedWithTheirGroup()
        ' Club is removed first, so the Club group found after the import comes from the import
        ' itself.
        Sql("delete from group_table where group_name='Club'")
        Sql("insert into contact_table(contact_number,contact_name,group_id) values('0900000012','Yan',1)")
        Dim file As String = WriteFile("contacts.txt", "9000000011" & vbTab & "Zed" & vbTab & "Club", "9123456789" & vbTab & "Ben again" & vbTab & "Club", "0900000012" & vbTab & "Yan again" & vbTab & "Club")
        ' Ben's and Yan's numbers are already stored, so their two lines are skipped and only Zed
        ' is added.
        Assert.Equal({"Successfuly imported 1 contacts, skipped 2"}, Import(Main.btnContactImportFile, "Text File", file, "Tab", {{1, 0}, {2, 0}, {3, 0}}, AddressOf PressImport))
        Assert.Equal({CObj("Zed")}, Query("select contact_name from contact_table a, group_table b where a.group_id=b.group_id and b.group_name='Club'").ToArray())
    End Sub

    ''' <summary>Writes the rows as an .xlsx workbook with one sheet, Sheet1, of inline strings.</summary>
    Private Shared Sub WriteWorkbook(ByVal workbook As String, ByVal ParamArray rows As String()())
        ' Cells are named by letter and row. Column 2 of row index 0, for example, becomes C1. An
        ' empty text writes no cell at all, which leaves that column blank in the sheet.
        Dim cells As String = String.Concat(rows.Select(Function(row, index) "<row r=""" & (index + 1) & """>" & String.Concat(row.Select(Function(text, column) If(text = "", "", "<c r=""" & ChrW(65 + column) & (index + 1) & """ t=""inlineStr""><is><t>" & text & "</t></is></c>"))) & "</row>"))
        ' Create mode starts a new archive, so any file left by an earlier fact is deleted first.
        File.Delete(workbook)
        Using zip As ZipArchive = ZipFile.Open(workbook, ZipArchiveMode.Create)
            ' The parts, in order: the content types, the package relationship to the workbook,
            ' the workbook naming Sheet1, its relationship to the sheet, and the sheet's rows.
            For Each part As String() In {
                New String() {"[Content_Types].xml", "<?xml version=""1.0""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
                New String() {"_rels/.rels", "<?xml version=""1.0""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
                New String() {"xl/workbook.xml", "<?xml version=""1.0""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
                New String() {"xl/_rels/workbook.xml.rels", "<?xml version=""1.0""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
                New String() {"xl/worksheets/sheet1.xml", "<?xml version=""1.0""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" & cells & "</sheetData></worksheet>"}}
                ' A zip in Create mode allows one open entry at a time, so each entry's writer is
                ' closed before the next entry is made.
                Using writer As New StreamWriter(zip.CreateEntry(part(0)).Open())
                    writer.Write(part(1))
                End Using
            Next
        End Using
    End Sub
End Class
