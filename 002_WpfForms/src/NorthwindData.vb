' Exports the contents of a WPF DataGrid to Excel, Word or a PDF file. Each export first flattens
' the grid into a DataTable. When Type is "One", DataGridRow_To_DataTable turns the row at RowNum
' into name/value pairs; otherwise DataGrid_To_DataTable copies the whole grid. Excel and Word are
' started through late-bound COM, kept hidden while filled and then made visible. The PDF is
' rendered with MigraDoc, saved to the temp folder and opened. Errors in the three exports are
' shown in a message box and are not rethrown.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.Windows
Imports System.IO
Imports System.Windows.Controls
Imports MigraDocCore.DocumentObjectModel
Public Class NorthwindData

#Region "To Excel"

    ''' <summary>
    ''' With Type "One", field names go in column B and values in column C, starting at row 4. With
    ''' "Many", headers go in row 4 and data starts at row 5, from column B. Any other Type opens a
    ''' workbook holding only the bold title in B2.
    ''' </summary>
    Public Sub ExportToExcel(Type As String, Head As String, Grid As DataGrid, GridRow As DataRowView, RowNum As Integer)
        Dim exapp As Excel.Application = Nothing
        Try
            Dim Data As DataTable
            If Type = "One" Then
                Data = DataGridRow_To_DataTable(Grid, GridRow, Head, RowNum, 0)
            Else
                Data = DataGrid_To_DataTable(Grid, Head, 0)
            End If
            ' A grid with no columns starts no Excel process. Otherwise a new instance is created
            ' through COM and stays hidden while the sheet is filled.
            If Data.Columns.Count > 0 Then
                exapp = CType(CreateObject("Excel.Application"), Excel.Application)
                exapp.Visible = False
                Dim exwb As Excel.Workbook = exapp.Workbooks.Add
                Dim exws As Excel.Worksheet = DirectCast(exwb.Worksheets(1), Excel.Worksheet)
                exws.Range("B2").Value = Head
                exws.Range("B2").Font.Bold = True
                If Type = "One" Then
                    For i As Integer = 0 To Data.Rows.Count - 1
                        exws.Range("B" & (4 + i)).Value = Data.Rows(i)(0).ToString()
                        exws.Range("C" & (4 + i)).Value = Data.Rows(i)(1).ToString()
                    Next
                    exws.Columns.AutoFit()
                ElseIf Type = "Many" Then
                    ' The headers go into a one-row 2-D array so the whole row is written in one
                    ' COM call. With three columns, B4 resized to 1 by 3 covers B4:D4.
                    Dim headers As Object(,) = New Object(0, Grid.Columns.Count - 1) {}
                    For c As Integer = 0 To Grid.Columns.Count - 1
                        headers(0, c) = Grid.Columns(c).Header.ToString()
                    Next
                    exws.Range("B4").Resize(1, Grid.Columns.Count).Value = headers
                    exws.Range("B4").Resize(1, Grid.Columns.Count).Font.Bold = True

                    ' The values are likewise gathered into one array and assigned in one call to
                    ' the block that starts at B5. For example, 10 items by 3 columns fill B5:D14.
                    Dim data2 As Object(,) = New Object(Grid.Items.Count - 1, Grid.Columns.Count - 1) {}
                    For r As Integer = 0 To Data.Rows.Count - 1
                        For c As Integer = 0 To Data.Columns.Count - 1
                            data2(r, c) = Data.Rows(r)(c).ToString()
                        Next
                    Next
                    exws.Range("B5").Resize(Grid.Items.Count, Grid.Columns.Count).Value = data2
                    exws.Columns.AutoFit()
                End If
                exapp.Visible = True
                ' Only the references are dropped. The workbook stays open in the visible Excel
                ' and is neither saved nor closed here.
                exapp = Nothing
                exws = Nothing
            End If
        Catch ex As Exception
            ' Excel is shown with what it holds so far, so that no hidden instance is left running.
            If exapp IsNot Nothing Then exapp.Visible = True
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
    End Sub

#End Region
#Region "To Word"

    ''' <summary>
    ''' Same choices as ExportToExcel: "One" writes the row at RowNum as a table of header/value
    ''' pairs, "Many" the whole grid as a table under a bold header row. Any other value gives a
    ''' document holding only the title.
    ''' </summary>
    Public Sub ExportToWord(Type As String, Head As String, Grid As DataGrid, GridRow As DataRowView, RowNum As Integer)
        Dim wdapp As Word.Application = Nothing
        Try
            Dim Data As DataTable
            If Type = "One" Then
                Data = DataGridRow_To_DataTable(Grid, GridRow, Head, RowNum, 0)
            Else
                Data = DataGrid_To_DataTable(Grid, Head, 0)
            End If
            ' A grid with no columns opens no Word instance at all.
            If Data.Columns.Count > 0 Then
                wdapp = CType(CreateObject("Word.Application"), Word.Application)
                wdapp.Visible = False
                Dim wddoc As Word.Document = wdapp.Documents.Add
                Dim wdhead As Word.Paragraph = wddoc.Paragraphs.Add
                wdhead.Range.Text = Head
                wdhead.Range.Font.Bold = True
                If Type = "One" Then
                    ' One table row per field, with the name in the first cell and the value in the second.
                    Dim wdtable As Word.Table = wddoc.Tables.Add(wddoc.Paragraphs.Add.Range, Data.Rows.Count, 2)
                    For i As Integer = 0 To Data.Rows.Count - 1
                        wdtable.Cell(i + 1, 1).Range.Text = Data.Rows(i)(0).ToString()
                        wdtable.Cell(i + 1, 2).Range.Text = Data.Rows(i)(1).ToString()
                    Next
                ElseIf Type = "Many" Then
                    ' The headers fill the first table row and the data starts directly below it.
                    Dim wdtable As Word.Table = wddoc.Tables.Add(wddoc.Paragraphs.Add.Range, Data.Rows.Count + 1, Data.Columns.Count)
                    For c As Integer = 0 To Data.Columns.Count - 1
                        wdtable.Cell(1, c + 1).Range.Text = Data.Columns(c).ColumnName
                        wdtable.Cell(1, c + 1).Range.Font.Bold = True
                        For r As Integer = 0 To Data.Rows.Count - 1
                            wdtable.Cell(r + 2, c + 1).Range.Text = Data.Rows(r)(c).ToString()
                        Next
                    Next
                End If
                ' Word is shown only after the document is filled.
                wdapp.Visible = True
                ' The document stays open and unsaved in the visible Word.
                wdapp = Nothing
            End If
        Catch ex As Exception
            ' Word is shown with what it holds so far, so that no hidden instance is left running.
            If wdapp IsNot Nothing Then wdapp.Visible = True
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
    End Sub

#End Region
#Region "To Pdf"

    Public Sub ExportToPdf(Type As String, Head As String, Grid As DataGrid, GridRow As DataRowView, RowNum As Integer)
        Try
            Dim table As DataTable
            If Type = "One" Then
                table = DataGridRow_To_DataTable(Grid, GridRow, Head, RowNum, 0)
            Else
                table = DataGrid_To_DataTable(Grid, Head, 0)
                Try
                    ' Remove throws when a column is absent, so the first missing name skips the
                    ' removals after it. The empty Catch lets the PDF go ahead with whatever
                    ' columns remain.
                    table.Columns.Remove("Ship Address")
                    table.Columns.Remove("Ship Region")
                    table.Columns.Remove("Ship Postal Code")
                    table.Columns.Remove("Ship Country")
                Catch
                End Try
            End If
            ' PDFform builds a MigraDoc Document from the table, title and Type. The renderer then
            ' lays it out as PDF before it is saved.
            Dim PdfForm As New PDFform(table, Head, Type)
            Dim document As Document = PdfForm.CreateDocument()
            document.UseCmykColor = True
            Dim pdfcreate As New MigraDocCore.Rendering.PdfDocumentRenderer(True)
            pdfcreate.Document = document
            pdfcreate.RenderDocument()
            ' The name comes from the current second and millisecond, in two and three digits. For
            ' example, 42 and 7 give "42007.pdf" in the temp folder.
            Dim filename As String = Path.GetTempPath() & "\" & DateTime.Now.Second.ToString("00") & DateTime.Now.Millisecond.ToString("000") & ".pdf"
            pdfcreate.Save(filename)
            ' The saved file is opened and left in the temp folder.
            Process.Start(filename)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
    End Sub
#End Region
#Region "DataGrid_To_Datatabale"

    ''' <summary>
    ''' Copies every grid item into a table whose columns are named after the grid headers, with
    ''' every value stored as a string. Values are read by position, so the grid's column order must
    ''' match the column order of the underlying rows. Each item must be a DataRowView or DirectCast
    ''' throws.
    ''' </summary>
    Public Function DataGrid_To_DataTable(dg As DataGrid, tblName As String, Optional minRow As Integer = 0) As DataTable
        Dim tbl As New DataTable(tblName)
        For Each odc As DataGridColumn In dg.Columns
            ' Two headers with the same text make Columns.Add throw, because DataTable column
            ' names must be unique.
            Dim dtc As New DataColumn(odc.Header.ToString())
            tbl.Columns.Add(dtc)
        Next

        For y As Integer = 0 To dg.Items.Count - 1
            Dim drv As DataRowView = DirectCast(dg.Items.GetItemAt(y), DataRowView)
            Dim dr As DataRow = tbl.NewRow()
            For x As Integer = 0 To dg.Columns.Count - 1
                dr(x) = If(drv(x).ToString() Is Nothing, "", drv(x).ToString())
            Next
            tbl.Rows.Add(dr)
        Next

        ' Pads the table with rows of two spaces up to minRow. With 3 items and minRow 5, rows 3
        ' and 4 are added; with the default of 0 nothing is added.
        For y As Integer = dg.Items.Count To minRow - 1
            Dim dr As DataRow = tbl.NewRow()
            For x As Integer = 0 To tbl.Columns.Count - 1
                dr(x) = "  "
            Next
            tbl.Rows.Add(dr)
        Next
        Return tbl
    End Function

#End Region
#Region "DataGridRows_To_Datatabale"

    ''' <summary>
    ''' Turns one grid item into a two-column table with one row per grid column. For example,
    ''' headers "Order I D" and "Customer" with values 10248 and "VINET" give the rows ("Order I D",
    ''' "10248") and ("Customer", "VINET").
    ''' </summary>
    Public Function DataGridRow_To_DataTable(dg As DataGrid, dgr As DataRowView, tblName As String, RowNum As Integer, Optional minRow As Integer = 0) As DataTable
        Try
            Dim tbl As New DataTable(tblName)
            Dim c1 As New DataColumn("Column")
            tbl.Columns.Add(c1)
            Dim c2 As New DataColumn("Value")
            tbl.Columns.Add(c2)
            ' RowNum indexes dg.Items, which follows the displayed order after any sorting.
            Dim drv As DataRowView = DirectCast(dg.Items.GetItemAt(RowNum), DataRowView)
            For x As Integer = 0 To dg.Columns.Count - 1
                Dim dr As DataRow = tbl.NewRow()
                dr(0) = dg.Columns(x).Header.ToString()
                dr(1) = If(drv(x).ToString() Is Nothing, "", drv(x).ToString())
                tbl.Rows.Add(dr)
            Next
            Return tbl
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Console.ReadLine()
            Return Nothing
        End Try
    End Function

#End Region
End Class
