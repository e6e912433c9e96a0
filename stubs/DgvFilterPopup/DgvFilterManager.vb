' Stand-in for DgvFilterPopup, an outside WinForms library that no registry serves. Only the
' member that the order screens call is here: New DgvFilterManager(DataGridView). Each column
' header gets a menu (right-click) listing "(Show All)" and the column's values; picking a value
' shows only the rows holding it, "(Show All)" clears that column's filter. Filters of several
' columns add up. Rows are filtered through the grid's bound list (a DataTable's view or a
' BindingSource), so the headers' sorting stays as it is; a new data source starts unfiltered.
Imports System.ComponentModel
Imports System.Data
Imports System.Globalization

Public Class DgvFilterManager
    Private Const ShowAll As String = "(Show All)"
    Private ReadOnly Grid As DataGridView
    Private ReadOnly Filters As New Dictionary(Of String, String)

    Public Sub New(ByVal Grid As DataGridView)
        Me.Grid = Grid
        For Each Column As DataGridViewColumn In Grid.Columns
            AddMenu(Column)
        Next
        AddHandler Grid.ColumnAdded, Sub(sender, e) AddMenu(e.Column)
        AddHandler Grid.DataSourceChanged, Sub(sender, e) Filters.Clear()
        AddHandler Grid.ColumnHeaderMouseClick, AddressOf ColumnHeaderMouseClick
    End Sub

    Private Sub AddMenu(ByVal Column As DataGridViewColumn)
        Dim Menu As New ContextMenuStrip
        AddHandler Menu.Opening, Sub(sender, e) FillMenu(Menu, Column)
        Column.HeaderCell.ContextMenuStrip = Menu
    End Sub

    Private Sub ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If e.Button = MouseButtons.Right AndAlso Not Grid.Columns(e.ColumnIndex).HeaderCell.ContextMenuStrip.Visible Then
            Dim Cell As Rectangle = Grid.GetCellDisplayRectangle(e.ColumnIndex, -1, False)
            Grid.Columns(e.ColumnIndex).HeaderCell.ContextMenuStrip.Show(Grid, Cell.X + e.X, Cell.Y + e.Y)
        End If
    End Sub

    Private Function BoundList() As IBindingListView
        If Grid.DataSource Is Nothing OrElse Grid.BindingContext Is Nothing Then Return Nothing
        Return TryCast(CType(Grid.BindingContext(Grid.DataSource, Grid.DataMember), CurrencyManager).List, IBindingListView)
    End Function

    Private Function BoundTable() As DataTable
        Dim List As Object = BoundList()
        If TypeOf List Is BindingSource Then List = CType(List, BindingSource).List
        Return If(TypeOf List Is DataView, CType(List, DataView).Table, Nothing)
    End Function

    ' The values are read from the whole table, so a column already filtered still offers the others.
    Private Sub FillMenu(ByVal Menu As ContextMenuStrip, ByVal Column As DataGridViewColumn)
        Menu.Items.Clear()
        Menu.Items.Add(ShowAll, Nothing, Sub(sender, e) ApplyFilter(Column, Nothing))
        Dim Table As DataTable = BoundTable()
        If Table Is Nothing OrElse Not Table.Columns.Contains(Column.DataPropertyName) Then Return
        Dim Values = (From Row As DataRow In Table.Rows Where Row.RowState <> DataRowState.Deleted
                      Select Row(Column.DataPropertyName)).Distinct().OrderBy(Function(Value) If(IsDBNull(Value), Nothing, Value), Comparer(Of Object).Create(AddressOf Comparer.Default.Compare))
        For Each Value As Object In Values
            Dim Text As String = If(TypeOf Value Is IFormattable, CType(Value, IFormattable).ToString(Column.DefaultCellStyle.Format, Nothing), Convert.ToString(Value))
            Dim Choice As Object = Value
            Menu.Items.Add(If(Text = "", "(Blank)", Text), Nothing, Sub(sender, e) ApplyFilter(Column, Choice))
        Next
    End Sub

    Private Sub ApplyFilter(ByVal Column As DataGridViewColumn, ByVal Value As Object)
        Dim List As IBindingListView = BoundList()
        If List Is Nothing Then Return
        Dim Name As String = "[" & Column.DataPropertyName.Replace("\", "\\").Replace("]", "\]") & "]"
        If Value Is Nothing Then
            Filters.Remove(Name)
        ElseIf IsDBNull(Value) Then
            Filters(Name) = Name & " IS NULL"
        ElseIf TypeOf Value Is String Then
            Filters(Name) = Name & " = '" & CStr(Value).Replace("'", "''") & "'"
        ElseIf TypeOf Value Is Date Then
            Filters(Name) = Name & " = #" & CDate(Value).ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#"
        Else
            Filters(Name) = Name & " = " & Convert.ToString(Value, CultureInfo.InvariantCulture)
        End If
        List.Filter = String.Join(" AND ", Filters.Values)
    End Sub
End Class
