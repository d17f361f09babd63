''' <summary>
''' The print dialog of the lists: a preview of a grid's visible columns with their header texts and
''' every row but the new-entry row, under CompanyName and CompanyAdd1, on as many pages as the rows
''' need.
''' </summary>
Public Class PrintPreview
    Inherits System.Windows.Forms.Form

    Public Enum Print_Mode
        Preview = 1
    End Enum

    Private WithEvents fDocument As New System.Drawing.Printing.PrintDocument
    Private ReadOnly fPreview As New PrintPreviewControl
    Private fGrid As DataGridView
    Private fNextRow As Integer

    Public Shadows Property CompanyName() As String
    Public Property CompanyAdd1() As String
    Public Property PrintMode() As Print_Mode

    Public Sub New()
        Me.Text = "Print Preview"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.StartPosition = FormStartPosition.CenterParent
        fPreview.Dock = DockStyle.Fill
        Me.Controls.Add(fPreview)
    End Sub

    Public Sub LoadGrid(ByVal pGrid As DataGridView)
        fGrid = pGrid
    End Sub

    ''' <summary>
    ''' Sets the page up (half-inch margins) and puts the document in the preview.
    ''' </summary>
    Public Sub ApplyPrintAttributes()
        fDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
        fPreview.Document = fDocument
    End Sub

    Private Sub fDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles fDocument.BeginPrint
        fNextRow = 0
    End Sub

    Private Sub fDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles fDocument.PrintPage
        Dim area As Rectangle = e.MarginBounds
        Dim columns As New List(Of DataGridViewColumn)
        Dim totalWidth As Integer = 0
        For Each column As DataGridViewColumn In fGrid.Columns
            If column.Visible Then
                columns.Add(column)
                totalWidth += column.Width
            End If
        Next
        Using font As New Font("Arial", 9), titleFont As New Font("Arial", 12, FontStyle.Bold), headerFont As New Font("Arial", 9, FontStyle.Bold)
            Dim lineHeight As Single = font.GetHeight(e.Graphics) + 4
            Dim y As Single = area.Top
            e.Graphics.DrawString(CompanyName, titleFont, Brushes.Black, area.Left, y)
            y += titleFont.GetHeight(e.Graphics)
            e.Graphics.DrawString(CompanyAdd1, font, Brushes.Black, area.Left, y)
            y += lineHeight * 2
            DrawRow(e.Graphics, headerFont, columns, totalWidth, area, y, Nothing)
            y += lineHeight
            e.Graphics.DrawLine(Pens.Black, area.Left, y - 2, area.Right, y - 2)
            Do While fNextRow < fGrid.Rows.Count
                If fGrid.Rows(fNextRow).IsNewRow Then Exit Do
                If y + lineHeight > area.Bottom Then
                    e.HasMorePages = True
                    Exit Sub
                End If
                DrawRow(e.Graphics, font, columns, totalWidth, area, y, fGrid.Rows(fNextRow))
                y += lineHeight
                fNextRow += 1
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Draws the header texts (pRow Nothing) or one row's cells, each column as wide on the page as
    ''' its share of the grid's visible width.
    ''' </summary>
    Private Sub DrawRow(ByVal g As Graphics, ByVal font As Font, ByVal columns As List(Of DataGridViewColumn), ByVal totalWidth As Integer, ByVal area As Rectangle, ByVal y As Single, ByVal pRow As DataGridViewRow)
        Dim x As Single = area.Left
        For Each column As DataGridViewColumn In columns
            Dim width As Single = CSng(area.Width * column.Width / totalWidth)
            Dim text As String
            If pRow Is Nothing Then
                text = column.HeaderText
            Else
                text = Convert.ToString(pRow.Cells(column.Index).Value)
            End If
            g.DrawString(text, font, Brushes.Black, New RectangleF(x, y, width - 4, font.GetHeight(g)))
            x += width
        Next
    End Sub
End Class
