Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once as a first start: master.mdb beside it, no data.mdb, and a settings file
''' that names a port and a grid's column width. The start's question is answered Yes.
''' </summary>
Public Module App
    Public StartMessages As List(Of String)

    Public Sub Start(Optional ByVal again As Boolean = False)
        If StartMessages IsNot Nothing Then
            If again Then Run(Sub() Main.Close())
            If Run(Function() Main.Visible) Then Exit Sub
            ' A test closed the window: start again, as a new run of the program.
            Run(Sub() Global.CuteSMSManager.My.MyProject.Forms.CuteSMSManager = Nothing)
            Global.CuteSMSManager.Declarations.blnGridResizeSave = False
        End If
        For Each name As String In New String() {"data.mdb", "import_message.ini", "import_contact.ini"}
            File.Delete(Path.Combine(ProgramFolder, name))
        Next
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "master.mdb"), Path.Combine(ProgramFolder, "master.mdb"), True)
        File.WriteAllLines(Path.Combine(ProgramFolder, "cutesmsmanager.ini"), {"[General]", "Port=COM3", "[DataGridView]", "grdContactView=2:150"})
        If Global.CuteSMSManager.Declarations.cnOpen Is Nothing Then Global.CuteSMSManager.Declarations.cnOpen = New ADODB.Connection
        StartMessages = Messages(Sub() Main.Show(), DialogResult.Yes)
    End Sub

    ''' <summary>A value of the program's settings file, read as the program reads it.</summary>
    Public Function Setting(ByVal section As String, ByVal key As String) As String
        Return Global.CuteSMSManager.Functions.ReadINI(section, key, Global.CuteSMSManager.Declarations.gINIFilePath)
    End Function

    ''' <summary>Types the text into the next input box and presses OK.</summary>
    Public Sub Type(ByVal text As String)
        OnDialog.Enqueue(Sub(box)
                             box.Controls.OfType(Of TextBox)().First().Text = text
                             box.DialogResult = DialogResult.OK
                         End Sub)
    End Sub
End Module

Public Module Press
    ''' <summary>
    ''' Shows the button's page, as a user does before clicking, and clicks it; gives the texts of
    ''' the message boxes that the click opened, answered in turn with the replies.
    ''' </summary>
    Public Function Click(ByVal button As Button, ByVal ParamArray replies As DialogResult()) As List(Of String)
        Return Messages(Sub()
                            Dim parent As Control = button.Parent
                            Do Until parent Is Nothing OrElse TypeOf parent Is TabPage
                                parent = parent.Parent
                            Loop
                            If parent IsNot Nothing Then Main.TabControl1.SelectedTab = CType(parent, TabPage)
                            button.PerformClick()
                        End Sub, replies)
    End Function

    ''' <summary>Selects the grid's rows with the given indexes.</summary>
    Public Sub SelectRows(ByVal grid As DataGridView, ByVal ParamArray rows As Integer())
        Run(Sub()
                grid.ClearSelection()
                For Each row As Integer In rows
                    grid.Rows(row).Selected = True
                Next
            End Sub)
    End Sub

    ''' <summary>The grid's rows (the new-entry row left out), each as its columns' texts.</summary>
    Public Function Rows(ByVal grid As DataGridView) As List(Of String())
        Return Run(Function() grid.Rows.Cast(Of DataGridViewRow)().Where(Function(row) Not row.IsNewRow).Select(Function(row) row.Cells.Cast(Of DataGridViewCell)().Take(grid.ColumnCount).Select(Function(cell) Convert.ToString(cell.Value)).ToArray()).ToList())
    End Function
End Module

Public Module Lists
    ''' <summary>
    ''' Clicks a Print button and gives the preview that opened: its title lines and its page count.
    ''' </summary>
    Public Function Print(ByVal button As Button) As String()
        Dim seen As String() = Nothing
        OnDialog.Enqueue(Sub(dialog)
                             Dim preview As Global.CuteSMSManager.PrintPreview = CType(dialog, Global.CuteSMSManager.PrintPreview)
                             Dim document As Drawing.Printing.PrintDocument = preview.Controls.OfType(Of PrintPreviewControl)().First().Document
                             Dim controller As New Drawing.Printing.PreviewPrintController
                             document.PrintController = controller
                             document.Print()
                             seen = {preview.CompanyName, preview.CompanyAdd1, CStr(controller.GetPreviewPageInfo().Length)}
                             preview.Close()
                         End Sub)
        Click(button)
        Return seen
    End Function

    ''' <summary>
    ''' Clicks an Export button and reads back the file that it wrote, row by row. The program then
    ''' opens the file through the desktop, which this machine lacks: that message is expected.
    ''' </summary>
    Public Function Export(ByVal button As Button) As List(Of String())
        For Each old As String In System.IO.Directory.GetFiles(ProgramFolder, "export*.xls")
            System.IO.File.Delete(old)
        Next
        Click(button)
        Dim rows As New List(Of String())
        Using stream As System.IO.FileStream = System.IO.File.OpenRead(System.IO.Directory.GetFiles(ProgramFolder, "export*.xls").Single()), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
            Do While reader.Read()
                rows.Add(Enumerable.Range(0, reader.FieldCount).Select(Function(index) Convert.ToString(reader.GetValue(index))).ToArray())
            Loop
        End Using
        Return rows
    End Function
End Module
