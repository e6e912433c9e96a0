' Shows the lines of one order, chosen by the public OrderID, in a read-only grid, and lets the
' user add, edit or delete a line on a detail tab that Apply confirms and Cancel drops. Add, Edit
' and Delete each set one of three mode flags and fill the detail fields. The fields are either
' cleared with a new ID or copied from the stored record whose ID is read from the selected row's
' first cell. Apply then dispatches on the flag to insert, update or delete through
' Order_DetailsData. After a successful write the grid is reloaded and the earlier row position,
' kept in Row, is selected again. A search bar filters the same order's lines, and an export box
' sends the grid or the current row to PDF, Excel or Word.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Microsoft.Win32
Public Class frmOrder_Details
    Private clsNorthwindData As New NorthwindData()
    Private clsOrder_DetailsData As New Order_DetailsData()
    ''' <summary>
    ''' Add, Edit and Delete each set one of these flags and clear the other two, so at most one is
    ''' True. Cancel leaves them set, but it also disables Apply, which is the only reader of the
    ''' flags.
    ''' </summary>
    Private AddMode As Boolean = False
    Private EditMode As Boolean = False
    Private DeleteMode As Boolean = False
    ''' <summary>
    ''' Mirrors Grid.SelectedIndex on every selection change, so it is -1 while nothing is selected.
    ''' GoBack_To_Grid and the export calls use it as the row position.
    ''' </summary>
    Private Row As Integer = 0
    ''' <summary>
    ''' Must be set before the window loads, because the Loaded handler fills the grid from it.
    ''' </summary>
    Public OrderID As Integer
    Private Sub frmOrder_Details_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        ' The texts of both combo boxes are passed unchanged to Order_DetailsData.Search, so the
        ' wording of each item is what the search receives.
        cmbFields.Items.Clear()
        cmbFields.Items.Add("ID")
        cmbFields.Items.Add("Order I D")
        cmbFields.Items.Add("Product I D")
        cmbFields.Items.Add("Unit Price")
        cmbFields.Items.Add("Quantity")
        cmbFields.Items.Add("Discount")
        cmbCondition.Items.Clear()
        cmbCondition.Items.Add("Contains")
        cmbCondition.Items.Add("Equals")
        cmbCondition.Items.Add("Starts with...")
        cmbCondition.Items.Add("More than...")
        cmbCondition.Items.Add("Less than...")
        cmbCondition.Items.Add("Equal or more than...")
        cmbCondition.Items.Add("Equal or less than...")
        Call InitToolBarItems()
        ' Zero height hides both tab headers, so the user cannot switch tabs directly and only
        ' code that sets IsSelected changes the view.
        tiGrid.Height = 0
        tiDetail.Height = 0
        ' Products are bound before the grid loads, so cbProductID can match a ProductID when
        ' GetData later sets SelectedValue.
        Call LoadOrder_Details_ProductsComboBox()
        Call LoadGrid(True)
        tiGrid.IsSelected = True
    End Sub
    ''' <summary>
    ''' SelectedValuePath makes SelectedValue the integer ProductID that SetData stores, while the
    ''' list shows ProductName. On an error the message box uses the exception type as its caption
    ''' and the combo stays unbound.
    ''' </summary>
    Private Sub LoadOrder_Details_ProductsComboBox()
        Dim Orders_Details_ProductsList As List(Of Order_Details_Products)
        Using clsWaitCursor As New WaitCursor()
            Try
                Orders_Details_ProductsList = Order_Details_ProductsData.List()
                cbProductID.ItemsSource = Orders_Details_ProductsList
                cbProductID.SelectedValuePath = "ProductID"
                cbProductID.DisplayMemberPath = "ProductName"
            Catch ex As Exception
                Dim errMsg As String
                errMsg = ex.Message
                MessageBox.Show(errMsg, ex.GetType().ToString())
            Finally
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' SelectRow True selects and scrolls to the first row; GoBack_To_Grid passes False because it
    ''' picks the row itself. On an error a message is shown and the previous ItemsSource stays.
    ''' </summary>
    Public Sub LoadGrid(ByVal SelectRow As Boolean)
        Dim dt As DataTable
        Using clsWaitCursor As New WaitCursor()
            Try
                dt = clsOrder_DetailsData.Select_Records(Convert.ToInt32(OrderID))
                With Grid
                    .ItemsSource = dt.DefaultView
                    .CanUserAddRows = False
                    .CanUserDeleteRows = False
                    .IsReadOnly = True
                    If .Items.Count > 0 And SelectRow Then
                        .SelectedItem = .Items.Item(0)
                        .ScrollIntoView(.SelectedItem)
                    End If
                End With
            Catch ex As Exception
                MsgBox("An error occurred in LoadGrid()..." & vbCrLf & ex.Message)
            Finally
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Columns are generated from the DataTable, so each header equals a column name. Matching
    ''' columns get a format and the rightAlignment style. Under an English culture, Quantity 1200
    ''' shows as 1,200 with {0:N0}, and Unit Price 12.5 shows in currency form with two decimals.
    ''' </summary>
    Private Sub Grid_AutoGeneratingColumn(sender As Object, e As DataGridAutoGeneratingColumnEventArgs) Handles Grid.AutoGeneratingColumn
        Dim strHeader As String = e.Column.Header.ToString()
        Dim column As DataGridTextColumn = TryCast(e.Column, DataGridTextColumn)
        If strHeader = "Unit Price" Then
            column.Binding.StringFormat = "{0:C2}"
            column.ElementStyle = CType(Grid.FindResource("rightAlignment"), Style)
        End If

        If strHeader = "Quantity" Then
            column.Binding.StringFormat = "{0:N0}"
            column.ElementStyle = CType(Grid.FindResource("rightAlignment"), Style)
        End If

        If strHeader = "Discount" Then
            ' A discount may hold a fraction, for example 7.5, so up to two decimals show.
            column.Binding.StringFormat = "{0:#,0.##}"
            column.ElementStyle = CType(Grid.FindResource("rightAlignment"), Style)
        End If
    End Sub
    ''' <summary>
    ''' Each of the three toolbar handlers opens the detail tab and leaves only Apply and Cancel
    ''' enabled, so no other action can start until the pending one is applied or cancelled.
    ''' </summary>
    Private Sub tbiAdd_Click(sender As Object, e As RoutedEventArgs) Handles tbiAdd.Click
        Call Add()
        tiDetail.IsSelected = True
        Call InitToolBarItems()
        tbiAdd.IsEnabled = False
        tbiEdit.IsEnabled = False
        tbiDelete.IsEnabled = False
        tbiApply.IsEnabled = True
        tbiCancel.IsEnabled = True
        tbiRefresh.IsEnabled = False
    End Sub
    Private Sub tbiEdit_Click(sender As Object, e As RoutedEventArgs) Handles tbiEdit.Click
        ' With no line selected, for example on an order without lines, there is nothing to edit.
        If Grid.SelectedCells.Count = 0 Then Exit Sub
        Call Edit()
        tiDetail.IsSelected = True
        Call InitToolBarItems()
        tbiAdd.IsEnabled = False
        tbiEdit.IsEnabled = False
        tbiDelete.IsEnabled = False
        tbiApply.IsEnabled = True
        tbiCancel.IsEnabled = True
        tbiRefresh.IsEnabled = False
    End Sub
    Private Sub tbiDelete_Click(sender As Object, e As RoutedEventArgs) Handles tbiDelete.Click
        ' Delete also needs a selected row, since GetData reads the ID from it.
        If Grid.SelectedCells.Count = 0 Then Exit Sub
        Call Delete()
        tiDetail.IsSelected = True
        Call InitToolBarItems()
        tbiAdd.IsEnabled = False
        tbiEdit.IsEnabled = False
        tbiDelete.IsEnabled = False
        tbiApply.IsEnabled = True
        tbiCancel.IsEnabled = True
        tbiRefresh.IsEnabled = False
    End Sub
    ''' <summary>
    ''' If a check or a write fails, the detail tab stays open with Apply enabled, so the user can
    ''' correct the fields and retry, or cancel.
    ''' </summary>
    Private Sub tbiApply_Click(sender As Object, e As RoutedEventArgs) Handles tbiApply.Click
        If AddMode Then
            Call InsertRecord()
        ElseIf EditMode Then
            Call UpdateRecord()
        ElseIf DeleteMode Then
            Call DeleteRecord()
        End If
    End Sub
    ''' <summary>
    ''' The detail fields are dropped without saving; they are refilled or cleared when the next
    ''' mode starts.
    ''' </summary>
    Private Sub tbiCancel_Click(sender As Object, e As RoutedEventArgs) Handles tbiCancel.Click
        tiGrid.IsSelected = True
        Call InitToolBarItems()
    End Sub
    Private Sub tbiRefresh_Click(sender As Object, e As RoutedEventArgs) Handles tbiRefresh.Click
        Call LoadGrid(True)
    End Sub
    Private Sub Grid_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles Grid.SelectionChanged
        Row = Grid.SelectedIndex
    End Sub
    ''' <summary>
    ''' Resting state: Add, Edit, Delete and Refresh are on, and Apply and Cancel are off.
    ''' </summary>
    Private Sub InitToolBarItems()
        tbiAdd.IsEnabled = True
        tbiEdit.IsEnabled = True
        tbiDelete.IsEnabled = True
        tbiApply.IsEnabled = False
        tbiCancel.IsEnabled = False
        tbiRefresh.IsEnabled = True
    End Sub
    ''' <summary>
    ''' Requires a selected row, as Edit and Delete only start with one: SelectedCells(0) throws
    ''' when none is selected. The first column must show the ID as plain integer text.
    ''' </summary>
    Private Sub GetData()
        Dim Order_Details As Order_Details
        Dim IDCell As DataGridCellInfo
        Dim IDValue As Integer
        Dim content As FrameworkElement
        Dim IDTextBlock As TextBlock
        Using clsWaitCursor As New WaitCursor()
            Call ClearRecord()
            Order_Details = New Order_Details()
            ' A first cell holding the text "17" gives ID 17. The whole record is then fetched by
            ' that ID through Select_Record, rather than read from the other cells.
            IDCell = Grid.SelectedCells(0)
            content = IDCell.Column.GetCellContent(Grid.SelectedItem)
            IDTextBlock = TryCast(content, TextBlock)
            IDValue = Convert.ToInt32(IDTextBlock.Text)
            Order_Details.ID = IDValue
            Order_Details = clsOrder_DetailsData.Select_Record(Order_Details)
            ' When no record comes back, the fields keep the values ClearRecord gave them.
            If Not (Order_Details Is Nothing) Then
                ' Conversion errors are ignored here. Fields set before a failing one keep their
                ' new values, and the fields after it keep their cleared values.
                Try
                    nudID.Text = Convert.ToInt32(Order_Details.ID).ToString()
                    nudOrderID.Text = Convert.ToInt32(Order_Details.OrderID).ToString()
                    ' SelectedValue is matched against each item's ProductID. An ID that is not in
                    ' the list leaves no selection, and VerifyData rejects that.
                    cbProductID.SelectedValue = Convert.ToInt32(Order_Details.ProductID)
                    nudUnitPrice.Text = Convert.ToDecimal(Order_Details.UnitPrice).ToString()
                    nudQuantity.Text = Convert.ToInt16(Order_Details.Quantity).ToString()
                    nudDiscount.Text = Convert.ToDecimal(Order_Details.Discount).ToString()
                Catch
                End Try
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Convert.ToDecimal parses with the current culture, which matches the decimal separator the
    ''' price and discount boxes accept. Convert.ToInt16 throws an OverflowException for a quantity
    ''' above 32767.
    ''' </summary>
    Private Sub SetData(clsOrder_Details As Order_Details)
        Using clsWaitCursor As New WaitCursor()
            With clsOrder_Details
                .ID = Convert.ToInt32(nudID.Text)
                .OrderID = Convert.ToInt32(nudOrderID.Text)
                .ProductID = Convert.ToInt32(cbProductID.SelectedValue)
                .UnitPrice = Convert.ToDecimal(nudUnitPrice.Text)
                .Quantity = Convert.ToInt16(nudQuantity.Text)
                .Discount = Convert.ToDecimal(nudDiscount.Text)
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Clears the fields, enables input, assigns the next ID and fixes OrderID to this window's
    ''' order.
    ''' </summary>
    Private Sub Add()
        AddMode = True
        EditMode = False
        DeleteMode = False
        Call ClearRecord()
        Call IsReadOnlyRecord(True)
        nudOrderID.Focus()
        ' The next ID is the largest ID in Main.Order_Details plus one: IDs 10, 11 and 15 give 16;
        ' with no line at all, 1.
        nudID.Text = CStr(CInt((From pRow In Main.Order_Details Select Convert.ToInt32(pRow("ID"))).DefaultIfEmpty().Max() + 1))
        ' IsReadOnlyRecord enabled OrderID just above, so it is disabled again here and a new line
        ' always belongs to OrderID.
        nudOrderID.IsEnabled = False
        nudOrderID.Text = Convert.ToString(OrderID)
    End Sub
    ''' <summary>
    ''' Fills the fields from the selected record and enables them, apart from OrderID, so an edit
    ''' cannot move the line to another order.
    ''' </summary>
    Private Sub Edit()
        AddMode = False
        EditMode = True
        DeleteMode = False
        Call GetData()
        Call IsReadOnlyRecord(True)
        nudOrderID.Focus()
        nudOrderID.IsEnabled = False
    End Sub
    ''' <summary>
    ''' The fields are shown disabled, so the user reviews the record before confirming with Apply.
    ''' </summary>
    Private Sub Delete()
        AddMode = False
        EditMode = False
        DeleteMode = True
        Call GetData()
        Call IsReadOnlyRecord(False)
    End Sub
    ''' <summary>
    ''' True enables the inputs and False disables them. Add and Edit pass True, and Delete passes
    ''' False. The nudID field is not touched.
    ''' </summary>
    Private Sub IsReadOnlyRecord(ByVal YesNo As Boolean)
        nudOrderID.IsEnabled = YesNo
        cbProductID.IsEnabled = YesNo
        nudUnitPrice.IsEnabled = YesNo
        nudQuantity.IsEnabled = YesNo
        nudDiscount.IsEnabled = YesNo
    End Sub
    ''' <summary>
    ''' The product goes back to no selection, so VerifyData refuses a save until a product is
    ''' picked.
    ''' </summary>
    Private Sub ClearRecord()
        nudID.Text = "0"
        nudOrderID.Text = "0"
        cbProductID.SelectedIndex = -1
        nudUnitPrice.Text = "0"
        nudQuantity.Text = "0"
        nudDiscount.Text = "0"
    End Sub
    ''' <summary>
    ''' Row is copied first because reloading replaces ItemsSource, which can raise SelectionChanged
    ''' and reset Row to -1. If the saved position no longer exists, for example position 4 after
    ''' one of five rows is deleted (leaving indices 0 to 3), Items.Item throws and the Finally
    ''' block reloads with the first row selected.
    ''' </summary>
    Private Sub GoBack_To_Grid()
        Dim progress_Done As Boolean
        Dim cur_RowPosition As Integer
        cur_RowPosition = Row
        progress_Done = False
        Try
            Call LoadGrid(False)
            With Grid
                .SelectedItems.Clear()
                .SelectedItem = .Items.Item(cur_RowPosition)
                .ScrollIntoView(.Items.Item(cur_RowPosition))
            End With
            tiGrid.IsSelected = True
            Call InitToolBarItems()
            progress_Done = True
        Catch
        Finally
            ' progress_Done stays False only when a step above threw; the Catch is empty, so this
            ' fallback is the only recovery.
            If Not progress_Done Then
                Call LoadGrid(True)
                tiGrid.IsSelected = True
                Call InitToolBarItems()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds the record only after VerifyData passes. On success the grid returns to the old row
    ''' position, so the new line is not necessarily the one selected.
    ''' </summary>
    Private Sub InsertRecord()
        Dim clsOrder_Details As Order_Details
        Using clsWaitCursor As New WaitCursor()
            clsOrder_Details = New Order_Details()
            If VerifyData() Then
                Call SetData(clsOrder_Details)
                If clsOrder_DetailsData.Add(clsOrder_Details) Then
                    Call GoBack_To_Grid()
                Else
                    MsgBox("Insert failed.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        End Using
    End Sub
    Private Sub UpdateRecord()
        Dim clsOrder_Details As Order_Details
        Dim clsOrder_DetailsOld As Order_Details
        Dim IDCell As DataGridCellInfo
        Dim IDValue As Integer
        Dim content As FrameworkElement
        Dim IDTextBlock As TextBlock
        Using clsWaitCursor As New WaitCursor()
            clsOrder_DetailsOld = New Order_Details()
            clsOrder_Details = New Order_Details()
            IDCell = Grid.SelectedCells(0)
            content = IDCell.Column.GetCellContent(Grid.SelectedItem)
            IDTextBlock = TryCast(content, TextBlock)
            IDValue = Convert.ToInt32(IDTextBlock.Text)
            clsOrder_DetailsOld.ID = IDValue
            ' The stored record is read by the ID of the selected row and passed as the old value,
            ' next to the new one built from the fields.
            clsOrder_DetailsOld = clsOrder_DetailsData.Select_Record(clsOrder_DetailsOld)
            If VerifyData() Then
                Call SetData(clsOrder_Details)
                If clsOrder_DetailsData.Update(clsOrder_DetailsOld, clsOrder_Details) Then
                    Call GoBack_To_Grid()
                Else
                    MsgBox("Update failed.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Asks for confirmation first; answering No leaves the detail tab open with Apply still
    ''' enabled.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim clsOrder_Details As Order_Details
        Dim IDCell As DataGridCellInfo
        Dim IDValue As Integer
        Dim content As FrameworkElement
        Dim IDTextBlock As TextBlock
        Using clsWaitCursor As New WaitCursor()
            clsOrder_Details = New Order_Details()
            IDCell = Grid.SelectedCells(0)
            content = IDCell.Column.GetCellContent(Grid.SelectedItem)
            IDTextBlock = TryCast(content, TextBlock)
            IDValue = Convert.ToInt32(IDTextBlock.Text)
            clsOrder_Details.ID = IDValue
            If MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.Yes Then
                ' SetData takes the ID from nudID, which GetData filled from the same record, and
                ' fills the other fields from the detail tab.
                Call SetData(clsOrder_Details)
                If clsOrder_DetailsData.Delete(clsOrder_Details) Then
                    Call GoBack_To_Grid()
                Else
                    MsgBox("Delete failed.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Checks the fields in screen order, stops at the first empty one and focuses it. Only
    ''' emptiness is checked, so text such as "0" passes.
    ''' </summary>
    Private Function VerifyData() As Boolean
        If nudOrderID.Text = "" Then
            MsgBox("Order I D is Required", MsgBoxStyle.OkOnly, "Entry Error")
            nudOrderID.Focus()
            Return False
        End If
        If cbProductID.SelectedIndex = -1 Then
            MsgBox("Product I D is Required", MsgBoxStyle.OkOnly, "Entry Error")
            cbProductID.Focus()
            Return False
        End If
        If nudUnitPrice.Text = "" Then
            MsgBox("Unit Price is Required", MsgBoxStyle.OkOnly, "Entry Error")
            nudUnitPrice.Focus()
            Return False
        End If
        If nudQuantity.Text = "" Then
            MsgBox("Quantity is Required", MsgBoxStyle.OkOnly, "Entry Error")
            nudQuantity.Focus()
            Return False
        End If
        If nudDiscount.Text = "" Then
            MsgBox("Discount is Required", MsgBoxStyle.OkOnly, "Entry Error")
            nudDiscount.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Rejects any typed character that is not a digit, so a decimal point or minus sign cannot be
    ''' typed, except the decimal separator in the price and the discount. Pasted text does not
    ''' raise PreviewTextInput.
    ''' </summary>
    Private Sub nudID_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudID.PreviewTextInput
        If Not Char.IsDigit(CChar(e.Text)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub nudOrderID_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudOrderID.PreviewTextInput
        If Not Char.IsDigit(CChar(e.Text)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub nudUnitPrice_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudUnitPrice.PreviewTextInput
        ' Compares the whole typed text with the culture's separator. In a culture that uses a
        ' comma, "," is accepted and "." is rejected.
        If Not Char.IsDigit(CChar(e.Text)) AndAlso e.Text <> Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            e.Handled = True
        End If
    End Sub
    Private Sub nudQuantity_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudQuantity.PreviewTextInput
        If Not Char.IsDigit(CChar(e.Text)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub nudDiscount_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudDiscount.PreviewTextInput
        If Not Char.IsDigit(CChar(e.Text)) AndAlso e.Text <> Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The export format comes from the selected item, and the visible tab picks "Many" for the
    ''' grid or "One" for the detail view, passed with the current row and Row. Selecting cbiExport
    ''' at the end resets the box; that can raise this handler again, but then no format branch
    ''' matches.
    ''' </summary>
    Private Sub cbExport_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cbExport.SelectionChanged
        Using clsWaitCursor As New WaitCursor()
            Try
                ' A new NorthwindData is created here, shadowing the field of the same name.
                Dim clsNorthwindData As New NorthwindData()
                If cbiPDF.IsSelected Then
                    If tiGrid.IsSelected Then
                        clsNorthwindData.ExportToPdf("Many", "Order Details", Grid, CType(Grid.CurrentItem, DataRowView), Row)
                    ElseIf tiDetail.IsSelected Then
                        clsNorthwindData.ExportToPdf("One", "Order Details", Grid, CType(Grid.CurrentItem, DataRowView), Row)
                    End If
                ElseIf cbiExcel.IsSelected Then
                    If tiGrid.IsSelected Then
                        clsNorthwindData.ExportToExcel("Many", "Order Details", Grid, CType(Grid.CurrentItem, DataRowView), Row)
                    ElseIf tiDetail.IsSelected Then
                        clsNorthwindData.ExportToExcel("One", "Order Details", Grid, CType(Grid.CurrentItem, DataRowView), Row)
                    End If
                ElseIf cbiWord.IsSelected Then
                    If tiGrid.IsSelected Then
                        clsNorthwindData.ExportToWord("Many", "Order Details", Grid, CType(Grid.CurrentItem, DataRowView), Row)
                    ElseIf tiDetail.IsSelected Then
                        clsNorthwindData.ExportToWord("One", "Order Details", Grid, CType(Grid.CurrentItem, DataRowView), Row)
                    End If
                End If
                cbiExport.IsSelected = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.GetType.ToString)
                cbiExport.IsSelected = True
            Finally
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Clearing the search text and reloading goes from a filtered view back to all lines of the
    ''' order.
    ''' </summary>
    Private Sub butShowAll_Click(sender As Object, e As EventArgs) Handles butShowAll.Click
        txtSearch.Text = Nothing
        LoadGrid(True)
        tiGrid.IsSelected = True
    End Sub
    ''' <summary>
    ''' Sets up the grid as LoadGrid does, but from Order_DetailsData.Search, which gets OrderID,
    ''' the field and condition chosen in the combo boxes, and the search text. When there are
    ''' results, the first one is selected.
    ''' </summary>
    Private Sub butSearch_Click(sender As Object, e As EventArgs) Handles butSearch.Click
        Dim dt As DataTable
        Using clsWaitCursor As New WaitCursor()
            Try
                dt = clsOrder_DetailsData.Search(Convert.ToInt32(OrderID), cmbFields.Text, cmbCondition.Text, txtSearch.Text)
                With Grid
                    .ItemsSource = dt.DefaultView
                    .CanUserAddRows = False
                    .CanUserDeleteRows = False
                    .IsReadOnly = True
                    If .Items.Count > 0 Then
                        .SelectedItem = .Items.Item(0)
                        .ScrollIntoView(.SelectedItem)
                    End If
                End With
            Catch ex As Exception
                MsgBox("An error occurred in butSearch_Click..." & vbCrLf & ex.Message)
            Finally
            End Try
        End Using
    End Sub
End Class
