' Lets the user browse and maintain order records in a WPF window. One tab holds a read-only grid
' filled from OrdersData, and a second tab shows one order's fields, with an embedded
' order-details form below them. The Add, Edit and Delete toolbar buttons each set one of three
' mode flags, fill or clear the detail controls and leave only Apply and Cancel enabled. Apply
' then acts on whichever flag is set: it validates or asks for confirmation, writes through the
' data classes and returns to the grid at the previously selected row. The Row field is kept
' current by grid selection changes, and both that return and the export calls use it. Search,
' Show All and Refresh rebind the grid from the data class.
Imports System.Data
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input

Public Class frmOrders

  Dim clsNorthwindData As New NorthwindData
  Dim clsOrdersData As New OrdersData
  Dim clsOrder_DetailsData As New Order_DetailsData
  ''' <summary>
  ''' The Add, Edit and Delete routines each set exactly one of these three flags. tbiApply_Click
  ''' checks them in that order.
  ''' </summary>
  Private AddMode As Boolean = False
  Private EditMode As Boolean = False
  Private DeleteMode As Boolean = False
  ''' <summary>
  ''' Holds the index of the selected grid row, kept current by Grid_SelectionChanged. It is -1
  ''' while nothing is selected. GoBack_To_Grid reselects it after a reload, and the export calls
  ''' pass it on.
  ''' </summary>
  Private Row As Integer = 0
  ''' <summary>
  ''' A single instance is created with the form and added to the Detail panel on load. GetData sets
  ''' its OrderID before reloading its grid, and DeleteRecord reads that OrderID back.
  ''' </summary>
  Public Order_Details As New frmOrder_Details

  ''' <summary>
  ''' Reloads the grid, selecting the first row, only when the IsDirty_Order flag is set. It then
  ''' clears the flag so later activations skip the reload.
  ''' </summary>
  Private Sub frmOrders_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    Dim wait As New WaitCursor()
    Try
      If IsDirty_Order Then
        LoadGrid(True)
        IsDirty_Order = False
      End If
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Fills the search field and condition lists, sets up the toolbar and lookup combos, loads the
  ''' grid and opens the grid tab. The field names are spelled the same way as the column headers
  ''' tested in Grid_AutoGeneratingColumn, for example "Order Date" and "Freight".
  ''' </summary>
  Private Sub frmOrders_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded

    cmbFields.Items.Clear()
    cmbFields.Items.Add("Order I D")
    cmbFields.Items.Add("Customer I D")
    cmbFields.Items.Add("Employee I D")
    cmbFields.Items.Add("Order Date")
    cmbFields.Items.Add("Required Date")
    cmbFields.Items.Add("Shipped Date")
    cmbFields.Items.Add("Ship Via")
    cmbFields.Items.Add("Freight")
    cmbFields.Items.Add("Ship Name")
    cmbFields.Items.Add("Ship Address")
    cmbFields.Items.Add("Ship City")
    cmbFields.Items.Add("Ship Region")
    cmbFields.Items.Add("Ship Postal Code")
    cmbFields.Items.Add("Ship Country")

    cmbCondition.Items.Clear()
    cmbCondition.Items.Add("Contains")
    cmbCondition.Items.Add("Equals")
    cmbCondition.Items.Add("Starts with...")
    cmbCondition.Items.Add("More than...")
    cmbCondition.Items.Add("Less than...")
    cmbCondition.Items.Add("Equal or more than...")
    cmbCondition.Items.Add("Equal or less than...")

    InitToolBarItems()
    ' Both tab headers get zero height, so the user never switches tabs directly; only code
    ' selects tiGrid or tiDetail.
    tiGrid.Height = 0
    tiDetail.Height = 0
    LoadOrders_CustomersComboBox()
    LoadOrders_EmployeesComboBox()
    LoadOrders_ShippersComboBox()
    LoadGrid(True)
    tiGrid.IsSelected = True

    ' The order-details form is hosted inside the Detail panel once, for the life of this window.
    Detail.Children.Add(Order_Details)

  End Sub

  ''' <summary>
  ''' Binds the customer combo to Orders_CustomersData.List. Values are set and read by CustomerID,
  ''' while CompanyName is what the user sees. If loading fails, the exception's message is shown
  ''' with its type name as the caption, and the combo stays unbound.
  ''' </summary>
  Private Sub LoadOrders_CustomersComboBox()

    Dim wait As New WaitCursor
    Try
      Dim objOrders_Customers As List(Of Orders_Customers) = Orders_CustomersData.List
      cbCustomerID.ItemsSource = objOrders_Customers
      cbCustomerID.SelectedValuePath = "CustomerID"
      cbCustomerID.DisplayMemberPath = "CompanyName"
    Catch ex As Exception
      MessageBox.Show(ex.Message, ex.GetType.ToString)
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Works like the customer combo: values are set and read by EmployeeID, and FirstName is
  ''' displayed.
  ''' </summary>
  Private Sub LoadOrders_EmployeesComboBox()

    Dim wait As New WaitCursor
    Try
      Dim objOrders_Employees As List(Of Orders_Employees) = Orders_EmployeesData.List
      cbEmployeeID.ItemsSource = objOrders_Employees
      cbEmployeeID.SelectedValuePath = "EmployeeID"
      cbEmployeeID.DisplayMemberPath = "FirstName"
    Catch ex As Exception
      MessageBox.Show(ex.Message, ex.GetType.ToString)
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Works like the customer combo: values are set and read by ShipperID, and CompanyName is
  ''' displayed.
  ''' </summary>
  Private Sub LoadOrders_ShippersComboBox()

    Dim wait As New WaitCursor
    Try
      Dim objOrders_Shippers As List(Of Orders_Shippers) = Orders_ShippersData.List
      cbShipVia.ItemsSource = objOrders_Shippers
      cbShipVia.SelectedValuePath = "ShipperID"
      cbShipVia.DisplayMemberPath = "CompanyName"
    Catch ex As Exception
      MessageBox.Show(ex.Message, ex.GetType.ToString)
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Rebinds the grid to the DefaultView of a fresh DataTable from SelectAll and makes it
  ''' read-only. With SelectRow True and at least one row, the first row is selected and scrolled
  ''' into view. With False, the caller sets the selection, as GoBack_To_Grid does. If loading
  ''' fails, a message is shown and the grid keeps its previous source.
  ''' </summary>
  Private Sub LoadGrid(ByVal SelectRow As Boolean)

    Dim wait As New WaitCursor
    Try
      Try
        Dim dt As DataTable = clsOrdersData.SelectAll

        With Grid
          .ItemsSource = dt.DefaultView
          .CanUserAddRows = False
          .CanUserDeleteRows = False
          .IsReadOnly = True
          If .Items.Count > 0 And SelectRow = True Then
            .SelectedItem = .Items(0)
            .ScrollIntoView(.SelectedItem)
          End If
        End With

      Catch ex As Exception
        MsgBox("An error occurred in LoadGrid()..." & vbCrLf & ex.Message)
      Finally
      End Try
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  Private Sub Grid_AutoGeneratingColumn(sender As Object, e As DataGridAutoGeneratingColumnEventArgs) Handles Grid.AutoGeneratingColumn

    Dim sHeader As String = e.Column.Header.ToString
    Dim col = TryCast(e.Column, DataGridTextColumn)

    If sHeader = "Order Date" Then
      col.Binding.StringFormat = "{0:d}"
    End If

    If sHeader = "Required Date" Then
      col.Binding.StringFormat = "{0:d}"
    End If

    If sHeader = "Shipped Date" Then
      col.Binding.StringFormat = "{0:d}"
    End If

    If sHeader = "Freight" Then
      col.Binding.StringFormat = "{0:C2}"
      col.ElementStyle = Grid.FindResource("rightAlignment")
    End If

  End Sub

  ''' <summary>
  ''' Puts the toolbar into its confirm state. InitToolBarItems first resets every button, and then
  ''' only Apply and Cancel stay enabled, until Cancel or a successful Apply restores the browse
  ''' state.
  ''' </summary>
  Private Sub tbiAdd_Click(sender As Object, e As RoutedEventArgs) Handles tbiAdd.Click

    Add()
    tiDetail.IsSelected = True
    InitToolBarItems()
    tbiAdd.IsEnabled = False
    tbiEdit.IsEnabled = False
    tbiDelete.IsEnabled = False
    tbiApply.IsEnabled = True
    tbiCancel.IsEnabled = True
    tbiRefresh.IsEnabled = False

  End Sub

  ''' <summary>
  ''' Sets the same toolbar state as Add once Edit has loaded the selected order.
  ''' </summary>
  Private Sub tbiEdit_Click(sender As Object, e As RoutedEventArgs) Handles tbiEdit.Click

    ' With no order selected, for example after a search that found none, there is nothing to edit.
    If Grid.SelectedCells.Count = 0 Then Exit Sub
    Edit()
    tiDetail.IsSelected = True
    InitToolBarItems()
    tbiAdd.IsEnabled = False
    tbiEdit.IsEnabled = False
    tbiDelete.IsEnabled = False
    tbiApply.IsEnabled = True
    tbiCancel.IsEnabled = True
    tbiRefresh.IsEnabled = False

  End Sub

  Private Sub tbiDelete_Click(sender As Object, e As RoutedEventArgs) Handles tbiDelete.Click

    ' Uses the same guard as Edit, because GetData reads the order ID from the first selected
    ' cell.
    If Grid.SelectedCells.Count = 0 Then Exit Sub
    Delete()
    tiDetail.IsSelected = True
    InitToolBarItems()
    tbiAdd.IsEnabled = False
    tbiEdit.IsEnabled = False
    tbiDelete.IsEnabled = False
    tbiApply.IsEnabled = True
    tbiCancel.IsEnabled = True
    tbiRefresh.IsEnabled = False

  End Sub

  ''' <summary>
  ''' The Add, Edit or Delete handler that enabled Apply has set exactly one of the three flags, and
  ''' this routine acts on that flag.
  ''' </summary>
  Private Sub tbiApply_Click(sender As Object, e As RoutedEventArgs) Handles tbiApply.Click

    If AddMode Then
      InsertRecord()
    Else
      If EditMode Then
        UpdateRecord()
      Else
        If DeleteMode Then
          DeleteRecord()
        End If
      End If
    End If
    ' IsDirty(True) runs after every Apply, whether the write succeeded, validation stopped it or
    ' the delete was declined.
    IsDirty(True)

  End Sub

  ''' <summary>
  ''' Returns to the grid without writing anything. The detail controls keep their values until the
  ''' next Add clears them or the next Edit or Delete reloads them.
  ''' </summary>
  Private Sub tbiCancel_Click(sender As Object, e As RoutedEventArgs) Handles tbiCancel.Click

    tiGrid.IsSelected = True
    InitToolBarItems()

  End Sub

  Private Sub tbiRefresh_Click(sender As Object, e As RoutedEventArgs) Handles tbiRefresh.Click

    LoadGrid(True)

  End Sub

  Private Sub tbiClose_Click(sender As Object, e As RoutedEventArgs) Handles tbiClose.Click

    Close()

  End Sub

  Private Sub Grid_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles Grid.SelectionChanged

    Row = Grid.SelectedIndex

  End Sub

  ''' <summary>
  ''' Browse state: every button except Apply and Cancel is enabled.
  ''' </summary>
  Private Sub InitToolBarItems()

    tbiAdd.IsEnabled = True
    tbiEdit.IsEnabled = True
    tbiDelete.IsEnabled = True
    tbiApply.IsEnabled = False
    tbiCancel.IsEnabled = False
    tbiRefresh.IsEnabled = True
    tbiClose.IsEnabled = True

  End Sub

  ''' <summary>
  ''' Clears the detail controls, loads the selected order through Select_Record, fills the controls
  ''' from it and points the embedded details form at the same order.
  ''' </summary>
  Private Sub GetData()

    Dim wait As New WaitCursor
    Try
      ClearRecord()
      Dim objOrders As New Orders
      With objOrders
        ' The ID is taken from the displayed text of the first selected cell, so a cell showing
        ' 10248 gives OrderID 10248. If that text is not an integer, Convert.ToInt32 throws, and
        ' the exception leaves GetData once the cursor has been disposed.
        .OrderID = Convert.ToInt32(TryCast(Grid.SelectedCells(0).Column.GetCellContent(Grid.SelectedItem), TextBlock).Text)
      End With

      objOrders = clsOrdersData.Select_Record(objOrders)
      If Not objOrders Is Nothing Then
        ' If any conversion in this block fails, the remaining controls are left as ClearRecord
        ' set them, and no message is shown.
        Try
          nudOrderID.Text = Convert.ToInt32(objOrders.OrderID).ToString
          cbCustomerID.SelectedValue = Convert.ToString(objOrders.CustomerID)
          cbEmployeeID.SelectedValue = Convert.ToInt32(objOrders.EmployeeID)
          ' A missing date clears the picker's text instead of setting SelectedDate.
          If IsNothing(objOrders.OrderDate) Then
            dtpOrderDate.Text = ""
          Else
            dtpOrderDate.SelectedDate = Convert.ToDateTime(objOrders.OrderDate)
          End If
          If IsNothing(objOrders.RequiredDate) Then
            dtpRequiredDate.Text = ""
          Else
            dtpRequiredDate.SelectedDate = Convert.ToDateTime(objOrders.RequiredDate)
          End If
          If IsNothing(objOrders.ShippedDate) Then
            dtpShippedDate.Text = ""
          Else
            dtpShippedDate.SelectedDate = Convert.ToDateTime(objOrders.ShippedDate)
          End If
          cbShipVia.SelectedValue = Convert.ToInt32(objOrders.ShipVia)
          nudFreight.Text = Convert.ToDecimal(objOrders.Freight).ToString
          tbShipName.Text = Convert.ToString(objOrders.ShipName)
          tbShipAddress.Text = Convert.ToString(objOrders.ShipAddress)
          tbShipCity.Text = Convert.ToString(objOrders.ShipCity)
          tbShipRegion.Text = Convert.ToString(objOrders.ShipRegion)
          tbShipPostalCode.Text = Convert.ToString(objOrders.ShipPostalCode)
          tbShipCountry.Text = Convert.ToString(objOrders.ShipCountry)
        Catch
        End Try
      End If

      ' The embedded form gets this order's ID before its LoadGrid(True) call. Any failure here is
      ' ignored, so the order fields stay filled.
      If Not objOrders Is Nothing Then
        Try
          With Order_Details
            .OrderID = objOrders.OrderID
            .LoadGrid(True)
          End With
        Catch
        End Try
      End If

    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Copies the controls into the given Orders object. Empty text becomes Nothing, and an empty
  ''' order ID becomes 0. Each lookup combo must have a selection because SelectedValue.ToString is
  ''' called on it. VerifyData checks this before insert and update, and for delete GetData has
  ''' filled the combos.
  ''' </summary>
  Private Sub SetData(ByVal clsOrders As Orders)

    Dim wait As New WaitCursor
    Try
      With clsOrders
        If Not String.IsNullOrEmpty(nudOrderID.Text) Then
          .OrderID = nudOrderID.Text
        Else
          .OrderID = 0
        End If
        If Not String.IsNullOrEmpty(cbCustomerID.SelectedValue.ToString) Then
          .CustomerID = cbCustomerID.SelectedValue.ToString
        Else
          .CustomerID = Nothing
        End If
        If Not String.IsNullOrEmpty(cbEmployeeID.SelectedValue.ToString) Then
          .EmployeeID = cbEmployeeID.SelectedValue
        Else
          .EmployeeID = Nothing
        End If
        If Not String.IsNullOrEmpty(dtpOrderDate.Text) Then
          .OrderDate = dtpOrderDate.Text
        Else
          .OrderDate = Nothing
        End If
        If Not String.IsNullOrEmpty(dtpRequiredDate.Text) Then
          .RequiredDate = dtpRequiredDate.Text
        Else
          .RequiredDate = Nothing
        End If
        If Not String.IsNullOrEmpty(dtpShippedDate.Text) Then
          .ShippedDate = dtpShippedDate.Text
        Else
          .ShippedDate = Nothing
        End If
        If Not String.IsNullOrEmpty(cbShipVia.SelectedValue.ToString) Then
          .ShipVia = cbShipVia.SelectedValue
        Else
          .ShipVia = Nothing
        End If
        If Not String.IsNullOrEmpty(nudFreight.Text) Then
          .Freight = nudFreight.Text
        Else
          .Freight = Nothing
        End If
        If Not String.IsNullOrEmpty(tbShipName.Text) Then
          .ShipName = tbShipName.Text
        Else
          .ShipName = Nothing
        End If
        If Not String.IsNullOrEmpty(tbShipAddress.Text) Then
          .ShipAddress = tbShipAddress.Text
        Else
          .ShipAddress = Nothing
        End If
        If Not String.IsNullOrEmpty(tbShipCity.Text) Then
          .ShipCity = tbShipCity.Text
        Else
          .ShipCity = Nothing
        End If
        If Not String.IsNullOrEmpty(tbShipRegion.Text) Then
          .ShipRegion = tbShipRegion.Text
        Else
          .ShipRegion = Nothing
        End If
        If Not String.IsNullOrEmpty(tbShipPostalCode.Text) Then
          .ShipPostalCode = tbShipPostalCode.Text
        Else
          .ShipPostalCode = Nothing
        End If
        If Not String.IsNullOrEmpty(tbShipCountry.Text) Then
          .ShipCountry = tbShipCountry.Text
        Else
          .ShipCountry = Nothing
        End If
      End With
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Enters add mode with cleared, enabled controls and a proposed order ID, and keeps the details
  ''' panel collapsed while the order is being added.
  ''' </summary>
  Private Sub Add()

    AddMode = True
    EditMode = False
    DeleteMode = False
    ClearRecord()
    IsReadOnlyRecord(True)
    cbCustomerID.Focus()
    ' The new ID is one more than the highest "Order I D" in Main.Orders. For example, a highest
    ' ID of 11077 gives 11078; with no row, 1.
    nudOrderID.Text = (From dr As DataRow In Main.Orders Select Convert.ToInt32(dr("Order I D"))).DefaultIfEmpty().Max + 1
    ' The embedded form's grid is reloaded with False, while its OrderID still holds whatever
    ' GetData last set.
    Order_Details.LoadGrid(False)
    pnlDetail.Visibility = System.Windows.Visibility.Collapsed

  End Sub

  ''' <summary>
  ''' Loads the selected order, enables its fields for editing and shows the details panel so its
  ''' lines are visible during the edit.
  ''' </summary>
  Private Sub Edit()

    AddMode = False
    EditMode = True
    DeleteMode = False
    GetData()
    IsReadOnlyRecord(True)
    cbCustomerID.Focus()
    pnlDetail.Visibility = System.Windows.Visibility.Visible

  End Sub

  ''' <summary>
  ''' Loads the selected order for review with every field disabled, because IsReadOnlyRecord(False)
  ''' disables them, and the details panel collapsed. Nothing is removed until Apply is confirmed.
  ''' </summary>
  Private Sub Delete()

    AddMode = False
    EditMode = False
    DeleteMode = True
    GetData()
    IsReadOnlyRecord(False)
    pnlDetail.Visibility = System.Windows.Visibility.Collapsed

  End Sub

  ''' <summary>
  ''' True enables each editable order control, and False disables them. nudOrderID is not in the
  ''' list, so its state is never changed here.
  ''' </summary>
  Private Sub IsReadOnlyRecord(ByVal YesNo As Boolean)

    cbCustomerID.IsEnabled = YesNo
    cbEmployeeID.IsEnabled = YesNo
    dtpOrderDate.IsEnabled = YesNo
    dtpRequiredDate.IsEnabled = YesNo
    dtpShippedDate.IsEnabled = YesNo
    cbShipVia.IsEnabled = YesNo
    nudFreight.IsEnabled = YesNo
    tbShipName.IsEnabled = YesNo
    tbShipAddress.IsEnabled = YesNo
    tbShipCity.IsEnabled = YesNo
    tbShipRegion.IsEnabled = YesNo
    tbShipPostalCode.IsEnabled = YesNo
    tbShipCountry.IsEnabled = YesNo

  End Sub

  ''' <summary>
  ''' The two numeric boxes are reset to "0" rather than to empty, so SetData stores 0 for them
  ''' instead of Nothing. Every other control becomes empty or unselected.
  ''' </summary>
  Private Sub ClearRecord()

    nudOrderID.Text = "0"
    cbCustomerID.SelectedIndex = -1
    cbEmployeeID.SelectedIndex = -1
    dtpOrderDate.Text = Nothing
    dtpRequiredDate.Text = Nothing
    dtpShippedDate.Text = Nothing
    cbShipVia.SelectedIndex = -1
    nudFreight.Text = "0"
    tbShipName.Text = Nothing
    tbShipAddress.Text = Nothing
    tbShipCity.Text = Nothing
    tbShipRegion.Text = Nothing
    tbShipPostalCode.Text = Nothing
    tbShipCountry.Text = Nothing

  End Sub

  ''' <summary>
  ''' After a successful write, reloads the grid without selecting a row and then reselects the
  ''' saved row index. The index is copied into _row first, because the reload can change the
  ''' selection and therefore Row. If the index is out of range, for example Row 5 after a delete
  ''' that leaves five rows (indexes 0 to 4), Items(5) throws. The Finally block then reloads the
  ''' grid with the first row selected.
  ''' </summary>
  Private Sub GoBack_To_Grid()

    Dim _row As Integer = Row
    Dim result = False
    Try
      LoadGrid(False)
      With Grid
        .SelectedItems.Clear()
        .SelectedItem = .Items(_row)
        .ScrollIntoView(.Items(_row))
      End With
      tiGrid.IsSelected = True
      InitToolBarItems()
      result = True

    Catch
    Finally
      If Not result Then
        LoadGrid(True)
        tiGrid.IsSelected = True
        InitToolBarItems()
      End If
    End Try

  End Sub

#Region " Insert, Update and Delete Records "

  ''' <summary>
  ''' Nothing is written unless VerifyData passes. On success the grid is shown again at the saved
  ''' row; otherwise a message is shown and the detail tab stays open for correction.
  ''' </summary>
  Private Sub InsertRecord()
    '
    ' One way of performing an SQL Insert,
    ' Update or Delete is by using a
    ' Class with an Add, an Update and a
    ' Delete method...
    '
    Dim wait As New WaitCursor
    Try
      Dim objOrders As New Orders
      If VerifyData() Then
        '
        ' The controls on the form contain validated
        ' data that can be inserted into a database
        ' table. Assign the data in the controls to
        ' the properties in the Orders class and
        ' insert it into the table...
        '
        SetData(objOrders)

        Dim result As Boolean = clsOrdersData.Add(objOrders)

        If result Then
          '
          ' The record has been added to the
          ' database table, update the DataGrid
          ' with a new record...
          '
          GoBack_To_Grid()
        Else
          MsgBox("Insert failed.", MsgBoxStyle.OkOnly, "Error")
        End If
      End If
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Rereads the stored record by the selected row's ID, builds a second Orders object from the
  ''' controls and passes both to Update as the old and new versions.
  ''' </summary>
  Private Sub UpdateRecord()

    Dim wait As New WaitCursor
    Try
      Dim objOrders_Orig As New Orders
      Dim objOrders As New Orders

      ' The grid selection still points at the row the detail tab was opened from, so this gives
      ' the same ID that GetData used.
      objOrders_Orig.OrderID = Convert.ToInt32(TryCast(Grid.SelectedCells(0).Column.GetCellContent(Grid.SelectedItem), TextBlock).Text)

      objOrders_Orig = clsOrdersData.Select_Record(objOrders_Orig)

      If VerifyData() Then
        '
        ' The controls on the form contain validated
        ' data that can be used to update a record in
        ' the database table. Assign the data in the
        ' controls to the properties in the Orders
        ' class and update it on the table...
        '
        SetData(objOrders)

        Dim result As Boolean = clsOrdersData.Update(objOrders_Orig, objOrders)

        If result Then
          '
          ' The record has been updated on the
          ' database table, update the DataGrid
          ' with the updated record...
          '
          GoBack_To_Grid()
        Else
          MsgBox("Update failed.", MsgBoxStyle.OkOnly, "Error")
        End If
      End If
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Asks for confirmation before removing the selected order and its line items. On success it
  ''' returns to the grid.
  ''' </summary>
  Private Sub DeleteRecord()

    Dim wait As New WaitCursor
    Try
      Dim objOrders As New Orders

      objOrders.OrderID = Convert.ToInt32(TryCast(Grid.SelectedCells(0).Column.GetCellContent(Grid.SelectedItem), TextBlock).Text)

      If MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.Yes Then
        '
        ' Assign the data in the controls to the
        ' properties in the Orders class and
        ' delete it on the table...
        '
        SetData(objOrders)


        ' Line items for the order are deleted once the order itself is, so a failed order delete
        ' keeps them.
        Dim result As Boolean = clsOrdersData.Delete(objOrders)

        ' Line items are removed by Order_Details.OrderID, which GetData set to this order's ID
        ' when Delete loaded it.
        If result Then result = clsOrder_DetailsData.Delete(Order_Details.OrderID)

        If result Then
          '
          ' The record has been deleted from the
          ' database table, update the DataGrid
          ' with the latest record...
          '
          GoBack_To_Grid()
        Else
          MsgBox("Delete failed.", MsgBoxStyle.OkOnly, "Error")
        End If
      End If
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' Checks the required fields in the order they appear on the form and stops at the first gap. It
  ''' shows a warning and focuses that control, so each Apply shows at most one message. Every field
  ''' except the order ID and freight must be filled, and text made only of spaces counts as
  ''' missing, so a ship city of "  " fails.
  ''' </summary>
  Private Function VerifyData() As Boolean

    Dim result As Boolean = True
    If cbCustomerID.SelectedIndex = -1 Then
      MessageBox.Show("Customer ID is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      cbCustomerID.Focus()
      ' Exit Function returns the function's default value, False, without reaching the final
      ' Return.
      Exit Function
    End If

    If cbEmployeeID.SelectedIndex = -1 Then
      MessageBox.Show("Employee ID is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      cbEmployeeID.Focus()
      Exit Function
    End If

    If dtpOrderDate.Text.Trim = "" Then
      MessageBox.Show("Order Date is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      dtpOrderDate.Focus()
      Exit Function
    End If

    If dtpRequiredDate.Text.Trim = "" Then
      MessageBox.Show("Required Date is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      dtpRequiredDate.Focus()
      Exit Function
    End If

    If dtpShippedDate.Text.Trim = "" Then
      MessageBox.Show("Shipped Date is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      dtpShippedDate.Focus()
      Exit Function
    End If

    If cbShipVia.SelectedIndex = -1 Then
      MessageBox.Show("Ship Via is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      cbShipVia.Focus()
      Exit Function
    End If

    If tbShipName.Text.Trim = "" Then
      MessageBox.Show("Ship Name is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      tbShipName.Focus()
      Exit Function
    End If

    If tbShipAddress.Text.Trim = "" Then
      MessageBox.Show("Ship Address is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      tbShipAddress.Focus()
      Exit Function
    End If

    If tbShipCity.Text.Trim = "" Then
      MessageBox.Show("Ship City is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      tbShipCity.Focus()
      Exit Function
    End If

    If tbShipRegion.Text.Trim = "" Then
      MessageBox.Show("Ship Region is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      tbShipRegion.Focus()
      Exit Function
    End If

    If tbShipPostalCode.Text.Trim = "" Then
      MessageBox.Show("Ship Postal Code is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      tbShipPostalCode.Focus()
      Exit Function
    End If

    If tbShipCountry.Text.Trim = "" Then
      MessageBox.Show("Ship Country is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
      result = False
      tbShipCountry.Focus()
      Exit Function
    End If

    If result Then
      Return True
    Else
      Return False
    End If

  End Function

#End Region

#Region "PreviewTextInput"

  ''' <summary>
  ''' e.Text is converted to its first character for the digit test, and any keystroke that is not a
  ''' digit is marked handled so it is dropped.
  ''' </summary>
  Private Sub nudOrderID_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudOrderID.PreviewTextInput

    If Not Char.IsDigit(e.Text) Then e.Handled = True

  End Sub

  Private Sub nudFreight_PreviewTextInput(sender As Object, e As TextCompositionEventArgs) Handles nudFreight.PreviewTextInput

    ' Freight is an amount, so the decimal separator is taken too.
    If Not Char.IsDigit(e.Text) AndAlso e.Text <> Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then e.Handled = True

  End Sub

#End Region

#Region "Export"

  ''' <summary>
  ''' Runs when an export format is chosen. On the grid tab it exports all rows ("Many"); on the
  ''' detail tab it exports the current one ("One"), passing the grid, its current item and Row.
  ''' Selection is then reset to cbiExport, even after an error, so picking the same format again
  ''' raises this event again. The reset calls this handler again with no format item selected, and
  ''' that call exports nothing.
  ''' </summary>
  Private Sub cbExport_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cbExport.SelectionChanged

    Dim wait As New WaitCursor
    Try
      Dim clsExport As New NorthwindData
      If cbiPDF.IsSelected Then
        If tiGrid.IsSelected Then
          clsExport.ExportToPdf("Many", "Orders", Grid, Grid.CurrentItem, Row)
        ElseIf tiDetail.IsSelected Then
          clsExport.ExportToPdf("One", "Orders", Grid, Grid.CurrentItem, Row)
        End If
      ElseIf cbiExcel.IsSelected Then
        If tiGrid.IsSelected Then
          clsExport.ExportToExcel("Many", "Orders", Grid, Grid.CurrentItem, Row)
        ElseIf tiDetail.IsSelected Then
          clsExport.ExportToExcel("One", "Orders", Grid, Grid.CurrentItem, Row)
        End If
      ElseIf cbiWord.IsSelected Then
        If tiGrid.IsSelected Then
          clsExport.ExportToWord("Many", "Orders", Grid, Grid.CurrentItem, Row)
        ElseIf tiDetail.IsSelected Then
          clsExport.ExportToWord("One", "Orders", Grid, Grid.CurrentItem, Row)
        End If
      End If
      cbiExport.IsSelected = True
    Catch ex As Exception
      MessageBox.Show(ex.Message, ex.GetType.ToString)
      cbiExport.IsSelected = True
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

#End Region

#Region "Search and ShowAll Button Events"

  ''' <summary>
  ''' Clears the search text, rebinds the full list with the first row selected and shows the grid
  ''' tab.
  ''' </summary>
  Private Sub butShowAll_Click(sender As Object, e As EventArgs) Handles butShowAll.Click

    txtSearch.Text = Nothing
    LoadGrid(True)
    tiGrid.IsSelected = True

  End Sub

  ''' <summary>
  ''' Passes the field and condition text shown in the combos filled on load, together with the
  ''' search text, to Search. It binds the result the same way LoadGrid does, with the first row
  ''' selected. An empty result leaves no selection, which is what the Edit and Delete guards check
  ''' for.
  ''' </summary>
  Private Sub butSearch_Click(sender As Object, e As EventArgs) Handles butSearch.Click

    Dim wait As New WaitCursor
    Try
      Try
        Dim dt As DataTable = clsOrdersData.Search(cmbFields.Text, cmbCondition.Text, txtSearch.Text)

        With Grid
          .ItemsSource = dt.DefaultView
          .CanUserAddRows = False
          .CanUserDeleteRows = False
          .IsReadOnly = True
          If .Items.Count > 0 Then
            .SelectedItem = .Items(0)
            .ScrollIntoView(.SelectedItem)
          End If
        End With

      Catch ex As Exception
        MsgBox("An error occurred in butSearch_Click..." & vbCrLf & ex.Message)
      Finally
      End Try
    Finally
      If Not wait Is Nothing Then wait.Dispose()
    End Try

  End Sub

#End Region

End Class
