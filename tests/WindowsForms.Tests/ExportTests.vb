Imports System.IO
Imports Xunit

''' <summary>
''' The exports of the order screens, through NorthwindData and the grid of Forms > # 1. The Excel
''' and Word stand-ins write what they were given to a text file in the temp folder when shown.
''' </summary>
Public Class ExportTests
    Private ReadOnly Grid As DataGridView

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each starts frmMain anew and opens a fresh
    ''' grid whose third row, order 10253, is selected.
    ''' </summary>
    Public Sub New()
        Dim Main = StartMain()
        Grid = Open(Of frmOrders1)(Main, Main.OrdersToolStripMenuItem).gridCode
        Grid.Rows(2).Selected = True
    End Sub

    ''' <summary>
    ''' The file is deleted first, so one found afterwards was written by this export; Nothing means
    ''' no window was shown.
    ''' </summary>
    Private Shared Function Shown(Name As String, Export As Action) As String()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Name & ".Application.txt")
        File.Delete(FileName)
        Export()
        Return If(File.Exists(FileName), File.ReadAllLines(FileName), Nothing)
    End Function

    <Fact>
    Public Sub Excel_One_WritesTheSelectedRowAsPairs_Many_WritesTheGrid()
        Dim Data As New NorthwindData

        Dim One = Shown("Excel", Sub() Data.ExportToExcel("One", "Orders", Grid))
        ' The heading sits in the second row and second column, hence the leading tab for the
        ' empty first cell; the selected order follows as name and value pairs.
        Assert.Equal(vbTab & "*Orders*", One(1))
        Assert.Contains(vbTab & "Customer I D" & vbTab & "Hanari Carnes", One)
        Assert.Contains(vbTab & "Ship City" & vbTab & "Rio de Janeiro", One)

        Dim Many = Shown("Excel", Sub() Data.ExportToExcel("Many", "Orders", Grid))
        ' The bold headers fill the fourth line and the ten orders the next ten, which makes 14
        ' lines; 10253, the third order, lands at index 6.
        Assert.StartsWith(vbTab & "*Order I D*" & vbTab & "*Customer I D*", Many(3))
        Assert.StartsWith(vbTab & "10253" & vbTab & "Hanari Carnes" & vbTab & "Janet", Many(6))
        Assert.Equal(14, Many.Length)

        ' With no row selected, Excel is shown with its heading and the error is told.
        Grid.ClearSelection()
        ' The reply is armed before the export, because the error box is modal and blocks until
        ' the timer answers it.
        Answer(DialogResult.OK)
        Assert.Equal(vbTab & "*Orders*", Shown("Excel", Sub() Data.ExportToExcel("One", "Orders", Grid))(1))
    End Sub

    <Fact>
    Public Sub Word_One_WritesTheSelectedRowAsPairs_Many_WritesTheGridAsATable()
        Dim Data As New NorthwindData

        Dim One = Shown("Word", Sub() Data.ExportToWord("One", "Orders", Grid))
        ' The heading is the first line and the name and value pairs start at the third.
        Assert.Equal("*Orders*", One(0))
        Assert.Equal("Customer I D" & vbTab & "Hanari Carnes", One(2))
        Assert.Equal(15, One.Length)

        Dim Many = Shown("Word", Sub() Data.ExportToWord("Many", "Orders", Grid))
        Assert.StartsWith("*Order I D*" & vbTab & "*Customer I D*", Many(1))
        Assert.StartsWith("10253" & vbTab & "Hanari Carnes" & vbTab & "Janet", Many(4))
        ' Twelve lines: the heading, the table's header row and one row per order, so 10253 lands
        ' at index 4.
        Assert.Equal(12, Many.Length)

        Grid.ClearSelection()
        Answer(DialogResult.OK)
        Assert.Equal("*Orders*", Shown("Word", Sub() Data.ExportToWord("One", "Orders", Grid))(0))
    End Sub

    <Fact>
    Public Sub AGridWithoutColumns_OpensNothing()
        Dim Data As New NorthwindData

        ' A grid with no columns has nothing to export, and neither host writes its text file.
        Assert.Null(Shown("Excel", Sub() Data.ExportToExcel("Many", "Orders", New DataGridView)))
        Assert.Null(Shown("Word", Sub() Data.ExportToWord("Many", "Orders", New DataGridView)))
    End Sub

    <Fact>
    Public Sub Pdf_Many_RendersThePdfWithTheGridsValues()
        ' The start is taken a second early so a PDF stamped within the same second still passes
        ' the time test.
        Dim Started = Date.Now.AddSeconds(-1)

        ' Under Mono nothing opens a .pdf: the box that says so is answered.
        Answer(DialogResult.OK)
        Call New NorthwindData().ExportToPdf("Many", "Orders", Grid, Grid.CurrentRow)

        ' The newest PDF in the temp folder written since the start is taken as this export's
        ' output.
        Dim Pdf = New DirectoryInfo(Path.GetTempPath()).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= Started).OrderBy(Function(f) f.LastWriteTime).Last()
        ' With -layout, pdftotext keeps the columns apart with spaces, and the trailing dash sends
        ' the text to standard output, which is read here.
        Using Reader As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Text As String = Reader.StandardOutput.ReadToEnd()
            Assert.Contains("Orders", Text)
            ' Values on one line with wide gaps show the grid's columns laid out side by side;
            ' Ship Address must not be printed.
            Assert.Contains("10253       Hanari", Text)
            Assert.Contains("Ernst Handel     Nancy", Text)
            Assert.DoesNotContain("Ship Address", Text)
        End Using
    End Sub
End Class
