Imports Xunit

Public Class TemplateTests
    Public Sub New()
        App.Start()
        Sql("delete from template_table")
        Sql("insert into template_table(message) values('Meet at five')")
        Run(Sub()
                ' Emptying Tag puts the form in the state where a save adds a new template rather
                ' than changing one.
                Main.txtTemplate.Tag = ""
                Main.txtMessage.Text = ""
            End Sub)
        Click(Main.btnTemplateRefresh)
    End Sub

    <Fact>
    Public Sub TemplatesAreSavedEditedAndDeleted()
        Run(Sub() Main.txtTemplate.Text = "Call me")
        Click(Main.btnSaveTemplate)
        ' "Call me" is saved after "Meet at five" yet is listed first, and column 2 holds the
        ' text.
        Assert.Equal({"Call me", "Meet at five"}, Rows(Main.grdTemplate).Select(Function(row) row(2)))
        ' Cell (2, 1) is the second row, the seeded template.
        Run(Sub() Main.grdTemplate.CurrentCell = Main.grdTemplate(2, 1))
        Raise(Main.grdTemplate, "DoubleClick")
        Assert.Equal("Meet at five", Run(Function() Main.txtTemplate.Text))
        Run(Sub() Main.txtTemplate.Text = "Meet at six")
        Click(Main.btnSaveTemplate)
        ' A save after a double-click changes that template in place, so there are still only two.
        Assert.Equal({"Call me", "Meet at six"}, Rows(Main.grdTemplate).Select(Function(row) row(2)))
        SelectRows(Main.grdTemplate, 0)
        Assert.Equal({"Are you sure delete the selected templates?"}, Click(Main.btnDeleteTemplate, DialogResult.Yes))
        Assert.Equal({CObj("Meet at six")}, Query("select message from template_table").ToArray())
    End Sub

    <Fact>
    Public Sub TemplateIsInsertedIntoTheMessage()
        Click(Main.btnTemplateInsert)
        Assert.True(Run(Function() Main.pnlTemplateView.Visible))
        ' Cell (0, 0) picks the first and only template.
        Run(Sub() Main.grdTemplateSelect.CurrentCell = Main.grdTemplateSelect(0, 0))
        Click(Main.btnTemplateSelect)
        Assert.Equal("Meet at five", Run(Function() Main.txtMessage.Text))
        Assert.False(Run(Function() Main.pnlTemplateView.Visible))
        Run(Sub() Main.txtMessage.Text = "")
        Click(Main.btnTemplateInsert)
        ' A double-click on the select grid inserts the template just as the select button does.
        Raise(Main.grdTemplateSelect, "DoubleClick")
        Assert.Equal("Meet at five", Run(Function() Main.txtMessage.Text))
    End Sub

    <Fact>
    Public Sub TemplatesArePrintedAndExported()
        Assert.Equal({"", "List of Message Templates", "1"}, Print(Main.btnPrintTemplate))
        ' The export has a header, one row for each template and an empty last row.
        Assert.Equal({New String() {"S.No", "Template"}, New String() {"1", "Meet at five"}, New String() {"", ""}}, Export(Main.btnTemplateExport))
    End Sub
End Class
