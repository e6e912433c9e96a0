' Stand-in for Excel, a host program that is not on this machine (no COM either). It holds only
' the members that NorthwindData.ExportToExcel calls. CreateObject("Excel.Application") finds
' Application by its ProgId. The cells written into it are kept, and when it is made visible
' they are written as tab-separated lines (bold cells as *text*) to Excel.Application.txt in the
' temp folder, whose path is printed on standard output.
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private m_Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                If value Then Show()
            End Set
        End Property

        Private Sub Show()
            Dim Text As New System.Text.StringBuilder
            For Each Book As Workbook In Workbooks.Items
                Dim Sheet As Worksheet = Book.Worksheets(1)
                If Sheet.Cells.Count = 0 Then Continue For
                For Row As Integer = 1 To Sheet.Cells.Keys.Max(Function(Cell) Cell.Item1)
                    Dim Line As New List(Of String)
                    For Column As Integer = 1 To Sheet.Cells.Keys.Max(Function(Cell) Cell.Item2)
                        Dim Key As New Tuple(Of Integer, Integer)(Row, Column)
                        Dim Value As String = If(Sheet.Cells.ContainsKey(Key), Convert.ToString(Sheet.Cells(Key)), "")
                        Line.Add(If(Sheet.Bold.Contains(Key), "*" & Value & "*", Value))
                    Next
                    Text.AppendLine(String.Join(vbTab, Line).TrimEnd())
                Next
            Next
            Dim FileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Excel.Application.txt")
            System.IO.File.WriteAllText(FileName, Text.ToString())
            Console.WriteLine("Excel.Application: " & FileName)
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)

        Public Function Add() As Workbook
            Add = New Workbook
            Items.Add(Add)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Sheets As Worksheet() = {New Worksheet}

        Public ReadOnly Property Worksheets(Index As Integer) As Worksheet
            Get
                Return Sheets(Index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Cells As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Friend ReadOnly Bold As New HashSet(Of Tuple(Of Integer, Integer))

        ''' <summary>
        ''' Only a single-cell address is read here, "C5" giving row 5 and column 3; Excel also
        ''' takes areas such as "A1:B2", which this code cannot parse.
        ''' </summary>
        Public Function Range(Cell As String) As Range
            Dim Letters As String = New String(Cell.TakeWhile(Function(c) Char.IsLetter(c)).ToArray()).ToUpper()
            Dim Column As Integer = Letters.Aggregate(0, Function(Number, Letter) Number * 26 + Asc(Letter) - 64)
            Return New Range(Me, CInt(Cell.Substring(Letters.Length)), Column, 1, 1)
        End Function

        ''' <summary>
        ''' This range has no rows or columns, so setting its Value or Font writes nothing, while in
        ''' Excel it spans every column of the sheet.
        ''' </summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, 0, 0)
            End Get
        End Property
    End Class

    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Private ReadOnly Row, Column, RowCount, ColumnCount As Integer

        Friend Sub New(Sheet As Worksheet, Row As Integer, Column As Integer, RowCount As Integer, ColumnCount As Integer)
            Me.Sheet = Sheet : Me.Row = Row : Me.Column = Column : Me.RowCount = RowCount : Me.ColumnCount = ColumnCount
        End Sub

        Friend Iterator Function Keys() As IEnumerable(Of Tuple(Of Integer, Integer))
            For r As Integer = 0 To RowCount - 1
                For c As Integer = 0 To ColumnCount - 1
                    Yield New Tuple(Of Integer, Integer)(Row + r, Column + c)
                Next
            Next
        End Function

        ' A two-dimensional array fills the range cell by cell; any other value fills every cell.
        Public Property Value As Object
            Get
                ' Excel gives an empty value for an unwritten cell and an array for several cells;
                ' here only the top-left cell is read, and an unwritten one throws.
                Return Sheet.Cells(New Tuple(Of Integer, Integer)(Row, Column))
            End Get
            Set(value As Object)
                Dim Values As Array = TryCast(value, Array)
                For Each Key In Keys()
                    Sheet.Cells(Key) = If(Values IsNot Nothing AndAlso Values.Rank = 2, Values.GetValue(Key.Item1 - Row, Key.Item2 - Column), value)
                Next
            End Set
        End Property

        Public ReadOnly Property Font As New Font(Me)

        Public Function Resize(RowSize As Integer, ColumnSize As Integer) As Range
            Return New Range(Sheet, Row, Column, RowSize, ColumnSize)
        End Function

        ' Column widths are not kept in a text file, so there is nothing to fit.
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Private ReadOnly Range As Range

        Friend Sub New(Range As Range)
            Me.Range = Range
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(value As Boolean)
                For Each Key In Range.Keys()
                    If value Then Range.Sheet.Bold.Add(Key) Else Range.Sheet.Bold.Remove(Key)
                Next
            End Set
        End Property
    End Class

End Namespace
