Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.DocumentObjectModel.Tables

''' <summary>
''' The document of a PDF export: the heading, then a table with one column per column of the
''' DataTable and one row per row. "One" gets the Column/Value pairs of a single record on an
''' upright page; any other Type lays the rows of the grid on a landscape page. It uses no UI type,
''' so both parts compile this file.
''' </summary>
Public Class PDFform
    Private ReadOnly Data As DataTable
    Private ReadOnly Head As String
    Private ReadOnly Type As String

    Public Sub New(ByVal Data As DataTable, ByVal Head As String, ByVal Type As String)
        Me.Data = Data
        Me.Head = Head
        Me.Type = Type
    End Sub

    Public Function CreateDocument() As Document
        Dim doc As New Document
        doc.Info.Title = Head
        doc.Styles(StyleNames.Normal).Font.Size = If(Type = "One", 10, 8)

        Dim sec As Section = doc.AddSection()
        sec.PageSetup = doc.DefaultPageSetup.Clone()
        sec.PageSetup.Orientation = If(Type = "One", Orientation.Portrait, Orientation.Landscape)

        ' HEADER
        Dim para As Paragraph = sec.AddParagraph(Head)
        para.Format.Font.Size = 14
        para.Format.Font.Bold = True
        para.Format.SpaceAfter = Unit.FromCentimeter(0.5)

        ' TABLE: the page width without margins is shared evenly by the columns
        Dim PageWidth As Unit = If(Type = "One", sec.PageSetup.PageWidth, sec.PageSetup.PageHeight)
        Dim ColumnWidth As Double = (PageWidth.Centimeter - sec.PageSetup.LeftMargin.Centimeter - sec.PageSetup.RightMargin.Centimeter) / Math.Max(Data.Columns.Count, 1)
        Dim tbl As Table = sec.AddTable()
        tbl.Borders.Width = 0.5
        For Each Column As DataColumn In Data.Columns
            tbl.AddColumn(Unit.FromCentimeter(ColumnWidth))
        Next

        Dim HeadRow As Row = tbl.AddRow()
        HeadRow.HeadingFormat = True
        HeadRow.Format.Font.Bold = True
        For j As Integer = 0 To Data.Columns.Count - 1
            HeadRow.Cells(j).AddParagraph(Data.Columns(j).ColumnName)
        Next

        For Each DataRow As DataRow In Data.Rows
            Dim TableRow As Row = tbl.AddRow()
            For j As Integer = 0 To Data.Columns.Count - 1
                TableRow.Cells(j).AddParagraph(Convert.ToString(DataRow(j)))
            Next
        Next

        Return doc
    End Function
End Class
