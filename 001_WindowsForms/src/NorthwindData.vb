' Exports the rows of a DataGridView to Excel, Word or PDF. Each export takes a Type of "One" or
' "Many". "One" writes the first selected row as label/value pairs, and "Many" writes every row
' under a header row. Excel and Word are driven through COM: the file is built while the
' application is hidden, then shown and left open. The PDF path turns the grid into a DataTable
' with the two conversion functions, has PDFform build a MigraDoc document, renders it, saves it
' to the temp folder and opens it. Each export shows its errors in a message box instead of
' throwing them.
Imports System.Data
Imports MigraDocCore.Rendering
Imports MigraDocCore.DocumentObjectModel
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms

Public Class NorthwindData
    ''' <summary>
    ''' Does nothing when the grid has no columns. In "One" mode, labels go down column B and values
    ''' down column C from row 4. For example, three columns fill B4:C6. If no row is selected,
    ''' SelectedRows.Item(0) throws, and the catch block reports it.
    ''' </summary>
    Public Sub ExportToExcel(ByVal Type As String, ByVal Head As String, ByVal Grid As DataGridView)
        Dim xlApp As Excel.Application = Nothing
        Try
            If Grid.ColumnCount > 0 Then
                ' CREATE OBJECTS
                ' Excel stays hidden while the sheet is filled, then is shown and left open for
                ' the user.
                xlApp = CreateObject("Excel.Application")
                xlApp.Visible = False
                Dim xlBook As Excel.Workbook = xlApp.Workbooks.Add
                Dim xlSheet As Excel.Worksheet = xlBook.Worksheets(1)

                ' ADD HEADER
                xlSheet.Range("B2").Value = Head
                xlSheet.Range("B2").Font.Bold = True
                ' print a single record
                If Type = "One" Then
                    ' ADD HEADER
                    For j As Integer = 0 To Grid.ColumnCount - 1
                        xlSheet.Range("B" & (4 + j)).Value = Grid.Columns(j).HeaderText
                        xlSheet.Range("C" & (4 + j)).Value = Grid.SelectedRows.Item(0).Cells(j).Value
                    Next
                    xlSheet.Columns.AutoFit()
                    ' print one or more records
                ElseIf Type = "Many" Then
                    ' ADD HEADER
                    Dim HEADER(,) As Object
                    ' A one-row 2D array lets one Range assignment write the whole header. This
                    ' avoids one COM call per cell, and the shape must match the Resize(1,
                    ' ColumnCount) target.
                    ReDim HEADER(0, Grid.ColumnCount - 1)
                    For j As Integer = 0 To Grid.ColumnCount - 1
                        HEADER(0, j) = Grid.Columns(j).HeaderText
                    Next
                    xlSheet.Range("B4").Resize(1, Grid.ColumnCount).Value = HEADER
                    xlSheet.Range("B4").Resize(1, Grid.ColumnCount).Font.Bold = True
                    ' ADD DATA
                    Dim DATA(,) As Object
                    ' Rows are indexed first and columns second, matching the worksheet block the
                    ' array is assigned to.
                    ReDim DATA(Grid.RowCount - 1, Grid.ColumnCount - 1)
                    For j As Integer = 0 To Grid.RowCount - 1
                        For k As Integer = 0 To Grid.ColumnCount - 1
                            DATA(j, k) = Grid.Rows(j).Cells(k).Value
                        Next
                    Next
                    ' Data starts in B5, directly below the header row. For example, 10 rows by 4
                    ' columns fill B5:E14.
                    xlSheet.Range("B5").Resize(Grid.RowCount, Grid.ColumnCount).Value = DATA
                    xlSheet.Columns.AutoFit()
                End If
                xlApp.Visible = True
                ' Only the .NET references are dropped here. Excel itself keeps running, visible,
                ' for the user.
                xlApp = Nothing
                xlSheet = Nothing
            End If
        Catch ex As Exception
            ' Excel is shown with what it holds so far, so that no hidden instance is left running.
            If xlApp IsNot Nothing Then xlApp.Visible = True
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same choices as ExportToExcel: "One" writes the selected row as a table of label/value
    ''' pairs, "Many" the whole grid as a table under a bold header row. Nothing happens when the
    ''' grid has no columns.
    ''' </summary>
    Public Sub ExportToWord(ByVal Type As String, ByVal Head As String, ByVal Grid As DataGridView)
        Dim wdApp As Word.Application = Nothing
        Try
            If Grid.ColumnCount > 0 Then
                ' CREATE OBJECTS
                wdApp = CreateObject("Word.Application")
                wdApp.Visible = False
                Dim wdDoc As Word.Document = wdApp.Documents.Add

                ' ADD HEADER
                Dim wdHead As Word.Paragraph = wdDoc.Paragraphs.Add
                wdHead.Range.Text = Head
                wdHead.Range.Font.Bold = True
                Dim wdTable As Word.Table
                ' print a single record
                If Type = "One" Then
                    ' Word table cells are 1-based, so grid column j goes to table row j+1. Column
                    ' 1 holds the header text and column 2 the selected row's value.
                    wdTable = wdDoc.Tables.Add(wdDoc.Paragraphs.Add.Range, Grid.ColumnCount, 2)
                    For j As Integer = 0 To Grid.ColumnCount - 1
                        wdTable.Cell(j + 1, 1).Range.Text = Grid.Columns(j).HeaderText
                        ' Convert.ToString turns an empty (Nothing or DBNull) cell into empty text
                        ' instead of throwing.
                        wdTable.Cell(j + 1, 2).Range.Text = Convert.ToString(Grid.SelectedRows.Item(0).Cells(j).Value)
                    Next
                    ' print one or more records
                ElseIf Type = "Many" Then
                    ' There is one extra table row for the headers, so grid row j lands in table
                    ' row j+2. For example, 5 rows by 3 columns give a 6-by-3 table.
                    wdTable = wdDoc.Tables.Add(wdDoc.Paragraphs.Add.Range, Grid.RowCount + 1, Grid.ColumnCount)
                    For k As Integer = 0 To Grid.ColumnCount - 1
                        wdTable.Cell(1, k + 1).Range.Text = Grid.Columns(k).HeaderText
                        wdTable.Cell(1, k + 1).Range.Font.Bold = True
                        For j As Integer = 0 To Grid.RowCount - 1
                            wdTable.Cell(j + 2, k + 1).Range.Text = Convert.ToString(Grid.Rows(j).Cells(k).Value)
                        Next
                    Next
                End If
                wdApp.Visible = True
                wdApp = Nothing
            End If
        Catch ex As Exception
            ' Word is shown with what it holds so far, so that no hidden instance is left running.
            If wdApp IsNot Nothing Then wdApp.Visible = True
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the Office exports, "One" mode here uses the GridRow argument instead of the grid's
    ''' selection. Any Type other than "One" is treated as "Many".
    ''' </summary>
    Public Sub ExportToPdf(ByVal Type As String, ByVal Head As String, ByVal Grid As DataGridView, ByVal GridRow As DataGridViewRow)

        Try
            ' Data transfer to DataTable
            Dim DataTable As DataTable
            If Type = "One" Then
                ' Single record
                DataTable = DataGridViewRow_To_DataTable(Grid, GridRow, Head, 0)
            Else
                ' Many record
                DataTable = DataGridView_To_DataTable(Grid, Head, 0)
                ' Columns.Remove throws when a name is absent. Because the empty catch covers all
                ' four removals, removal stops at the first missing column and any columns after
                ' it stay in the table.
                Try
                    ' Remove unnecessary fields
                    DataTable.Columns.Remove("Ship Address")
                    DataTable.Columns.Remove("Ship Region")
                    DataTable.Columns.Remove("Ship Postal Code")
                    DataTable.Columns.Remove("Ship Country")
                Catch
                End Try
            End If

            ' CREATE DOCUMENT
            Dim PdfForm As New PDFform(DataTable, Head, Type)
            ' CreateDocument builds the MigraDoc document from the table, title and type. The
            ' colour setting is applied to the finished document before rendering.
            Dim doc As Document = PdfForm.CreateDocument
            doc.UseCmykColor = True

            ' CREATE RENDERER
            Dim pdfRenderer As New PdfDocumentRenderer(True)
            pdfRenderer.Document = doc
            ' RenderDocument must run before Save, which writes the rendered PDF.
            pdfRenderer.RenderDocument()

            ' SAVE AND DISPLAY
            Dim strTemp As String = System.IO.Path.GetTempPath()
            Dim strTempFileName As String
            ' The name comes from the current second and millisecond, in two and three digits. For
            ' example, second 7 and millisecond 45 give "07045.pdf".
            strTempFileName = strTemp & "\" & Date.Now.Second.ToString("00") & Date.Now.Millisecond.ToString("000") & ".pdf"
            pdfRenderer.Save(strTempFileName)
            ' The saved file is handed to the shell, which opens it in whatever program is
            ' registered for PDF files.
            System.Diagnostics.Process.Start(strTempFileName)

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are named from the grid columns' Name, not their HeaderText. They keep DataColumn's
    ''' default string type, so every cell is stored as text.
    ''' </summary>
    Public Function DataGridView_To_DataTable(ByVal dgv As DataGridView, ByVal tblName As String, ByVal Optional minRow As Integer = 0) As DataTable
        Dim dt As DataTable = New DataTable(tblName)
        For Each column As DataGridViewColumn In dgv.Columns
            Dim dc As DataColumn = New DataColumn(column.Name.ToString())
            dt.Columns.Add(dc)
        Next

        For i As Integer = 0 To dgv.Rows.Count - 1
            Dim dgvRow As DataGridViewRow = dgv.Rows(i)
            Dim dRow As DataRow = dt.NewRow()
            For j As Integer = 0 To dgv.Columns.Count - 1
                ' Empty cells become "" and all other cells become their ToString text.
                dRow(j) = If(dgvRow.Cells(j).Value Is Nothing, "", dgvRow.Cells(j).Value.ToString())
            Next
            dt.Rows.Add(dRow)
        Next

        ' Pads the table with rows of two spaces until it holds minRow rows. For example, 3 grid
        ' rows with minRow 5 add rows 4 and 5. With the default of 0, no row is added.
        For k As Integer = dgv.Rows.Count To minRow - 1
            Dim dRow As DataRow = dt.NewRow()
            For m = 0 To dt.Columns.Count - 1
                dRow(m) = "  "
            Next
            dt.Rows.Add(dRow)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Turns one grid row into a two-column table, with one table row per grid column. "Column"
    ''' holds the grid column's Name and "Value" holds that column's cell from dgvr.
    ''' </summary>
    Public Function DataGridViewRow_To_DataTable(ByVal dgv As DataGridView, ByVal dgvr As DataGridViewRow, ByVal tblName As String, ByVal Optional minRow As Integer = 0) As DataTable
        Dim dt As DataTable = New DataTable(tblName)
        Dim columnColumn As DataColumn = New DataColumn("Column")
        dt.Columns.Add(columnColumn)
        Dim valueColumn As DataColumn = New DataColumn("Value")
        dt.Columns.Add(valueColumn)
        For Each column As DataGridViewColumn In dgv.Columns
            Dim dRow As DataRow = dt.NewRow()
            dRow(0) = dgv.Columns.Item(column.Index).Name.ToString()
            dRow(1) = dgvr.Cells(column.Index).Value
            dt.Rows.Add(dRow)
        Next

        Return dt
    End Function
End Class
