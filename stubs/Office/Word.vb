' Stand-in for Word, a host program that is not on this machine (no COM either). It holds only
' the members that NorthwindData.ExportToWord calls. CreateObject("Word.Application") finds
' Application by its ProgId. The paragraphs and tables written into it are kept, and when it is
' made visible the document is written as text (bold as *text*, table rows as tab-separated
' lines) to Word.Application.txt in the temp folder, whose path is printed on standard output.
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
        Private m_Visible As Boolean
        Public ReadOnly Property Documents As New Documents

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
            For Each Document As Document In Documents.Items
                For Each Paragraph As Paragraph In Document.Paragraphs.Items
                    Dim Table As Table = Document.Tables.Items.FirstOrDefault(Function(t) t.Range Is Paragraph.Range)
                    If Table Is Nothing Then
                        Text.AppendLine(Paragraph.Range.ToString())
                    Else
                        For Each Row As Cell() In Table.Rows
                            Text.AppendLine(String.Join(vbTab, Row.Select(Function(Cell) Cell.Range.ToString())).TrimEnd())
                        Next
                    End If
                Next
            Next
            Dim FileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Word.Application.txt")
            System.IO.File.WriteAllText(FileName, Text.ToString())
            Console.WriteLine("Word.Application: " & FileName)
        End Sub
    End Class

    Public Class Documents
        Friend ReadOnly Items As New List(Of Document)

        Public Function Add() As Document
            Add = New Document
            Items.Add(Add)
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property Paragraphs As New Paragraphs
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Paragraphs
        Friend ReadOnly Items As New List(Of Paragraph)

        Public Function Add() As Paragraph
            Add = New Paragraph
            Items.Add(Add)
        End Function
    End Class

    Public Class Paragraph
        Public ReadOnly Property Range As New Range
    End Class

    Public Class Range
        Public Property Text As String
        Public ReadOnly Property Font As New Font

        Public Overrides Function ToString() As String
            Return If(Font.Bold, "*" & Text & "*", Text)
        End Function
    End Class

    Public Class Font
        Public Property Bold As Boolean
    End Class

    Public Class Tables
        Friend ReadOnly Items As New List(Of Table)

        ' The table takes the place of the paragraph whose range is given.
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer) As Table
            Add = New Table(Range, NumRows, NumColumns)
            Items.Add(Add)
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Range As Range
        Friend ReadOnly Rows As Cell()()

        Friend Sub New(Range As Range, NumRows As Integer, NumColumns As Integer)
            Me.Range = Range
            Rows = Enumerable.Range(0, NumRows).Select(Function(r) Enumerable.Range(0, NumColumns).Select(Function(c) New Cell).ToArray()).ToArray()
        End Sub

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return Rows(Row - 1)(Column - 1)
        End Function
    End Class

    Public Class Cell
        Public ReadOnly Property Range As New Range
    End Class

End Namespace
