Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input


''' <summary>
''' Orders window: a grid of orders with search and a hidden detail tab for add, edit and
''' delete. All saves go through OrdersData, which is keyed by OrderID.
''' </summary>
Class frmOrders1

    '------------------------------------------------------------------------
    '   Compile Class Data
    '------------------------------------------------------------------------
    '   Create a module-level reference to the base data class.
    Dim clsNorthwindData As New NorthwindData
    Dim clsOrdersData As New OrdersData

    '   Create instance variables to control inserts/updates/deletes
    Dim AddMode As Boolean = False
    Dim EditMode As Boolean = False
    Dim DeleteMode As Boolean = False

    '   Create an instance variable to control row that's selected 
    Dim Row As Integer = 0

    Private Sub frmOrders1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Using New WaitCursor
            If Main.IsDirty_Order1 = True Then
                '   Always do a refresh if something changed in Customers1 child form
                LoadGrid(True)
                ' Reset after the reload so a single change triggers only one refresh, however
                ' often the window is activated.
                Main.IsDirty_Order1 = False
            End If
        End Using
    End Sub

    Private Sub frmOrders1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded

        '   Populate the Combobox for search fields
        '   ----------------------------------------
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

        '   Populate the Combobox for search conditions
        '   ---------------------------------------------
        cmbCondition.Items.Add("Contains")
        cmbCondition.Items.Add("Equals")
        cmbCondition.Items.Add("Starts with...")
        cmbCondition.Items.Add("More than...")
        cmbCondition.Items.Add("Less than...")
        cmbCondition.Items.Add("Equal or more than...")
        cmbCondition.Items.Add("Equal or less than...")

        '   Set the inital state of the toolbar items
        InitToolBarItems()
        '   Set the tab heights to 0 so user cannot see the tabs
        tiGrid.Height = 0
        tiDetail.Height = 0

        '   Initial the comboboxes
        LoadOrders_CustomersComboBox()
        LoadOrders_EmployeesComboBox()
        LoadOrders_ShippersComboBox()

        '   Load the grid
        LoadGrid(True)

        '   Set the Grid View as the initial tab
        tiGrid.IsSelected = True
    End Sub
    Private Sub LoadOrders_CustomersComboBox()
        Using New WaitCursor
            Try
                Dim colCustomers = Orders_CustomersData.List
                cbCustomerID.ItemsSource = colCustomers
                cbCustomerID.SelectedValuePath = "CustomerID"
                cbCustomerID.DisplayMemberPath = "CompanyName"
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.GetType.ToString)
            End Try
        End Using
    End Sub
    Private Sub LoadOrders_EmployeesComboBox()
        Using New WaitCursor
            Try
                Dim colEmployees = Orders_EmployeesData.List
                cbEmployeeID.ItemsSource = colEmployees
                cbEmployeeID.SelectedValuePath = "EmployeeID"
                cbEmployeeID.DisplayMemberPath = "FirstName"
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.GetType.ToString)
            End Try
        End Using
    End Sub
    Private Sub LoadOrders_ShippersComboBox()
        Using New WaitCursor
            Try
                Dim colShippers = Orders_ShippersData.List
                cbShipVia.ItemsSource = colShippers
                cbShipVia.SelectedValuePath = "ShipperID"
                cbShipVia.DisplayMemberPath = "CompanyName"
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.GetType.ToString)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' SelectRow False leaves selection to the caller. GoBack_To_Grid uses that to restore its
    ''' own row.
    ''' </summary>
    Private Sub LoadGrid(ByVal SelectRow As Boolean)

        Using New WaitCursor

            '   Create linkage to the UI grid control

            Try
                '   Invoke the Select 
                Dim tblLoadGrid As DataTable
                tblLoadGrid = clsOrdersData.SelectAll()

                '   Load data from data table into the grid
                With Grid
                    ' DefaultView binds the table's rows directly. Column headers come from
                    ' the table's column names through AutoGeneratingColumn.
                    .ItemsSource = tblLoadGrid.DefaultView

                    '   Set some options for how the grid will appear
                    .CanUserAddRows = False                 '   Disable Add via UI Grid
                    .CanUserDeleteRows = False              '   Disable Delete via the UI Grid
                    .IsReadOnly = True                      '   Vs editing within the grid

                    '   Select the first row in the grid
                    If .Items.Count > 0 And SelectRow = True Then
                        .SelectedItem = .Items(0)
                        .ScrollIntoView(.SelectedItem)
                    End If
                End With

            Catch ex As Exception
                MsgBox("An error occurred in LoadGrid()..." & vbCrLf & ex.Message)
            Finally
                '   Clean up  
            End Try
        End Using

    End Sub
    Private Sub Grid_AutoGeneratingColumn(ByVal sender As Object, ByVal e As System.Windows.Controls.DataGridAutoGeneratingColumnEventArgs) Handles Grid.AutoGeneratingColumn
        '   Reformat a column as need be
        Dim column As String = e.Column.Header.ToString

        Dim newColumn As DataGridTextColumn = TryCast(e.Column, DataGridTextColumn)

        '   Format appropriate Date columns in the grid
        '   --------------------------------------------
        If column = "Order Date" Then
            ' Short date pattern of the current culture.
            newColumn.Binding.StringFormat = "{0:d}"
        End If

        If column = "Required Date" Then
            newColumn.Binding.StringFormat = "{0:d}"
        End If

        If column = "Shipped Date" Then
            newColumn.Binding.StringFormat = "{0:d}"
        End If

        If column = "Freight" Then
            ' Currency with two decimals, for example 32.38 shows as $32.38 under en-US.
            newColumn.Binding.StringFormat = "{0:C2}"
            ' FindResource searches up from the grid and finds the style declared in the
            ' window resources.
            newColumn.ElementStyle = Grid.FindResource("rightAlignment")
        End If
    End Sub

    Private Sub tbiAdd_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiAdd.Click
        Add()
        tiDetail.IsSelected = True
        ' Resets every button to the grid state, then switches to the detail state: only Apply
        ' and Cancel are enabled, so no other mode can start until one of them is used.
        InitToolBarItems()
        tbiAdd.IsEnabled = False
        tbiEdit.IsEnabled = False
        tbiDelete.IsEnabled = False
        tbiApply.IsEnabled = True
        tbiCancel.IsEnabled = True
        tbiRefresh.IsEnabled = False
    End Sub
    Private Sub tbiEdit_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiEdit.Click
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
    Private Sub tbiDelete_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiDelete.Click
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
    Private Sub tbiApply_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiApply.Click
        ' Add, Edit and Delete each set exactly one mode flag. Cancel does not reset them.
        ' That is fine because Apply, the only reader, is disabled again once InitToolBarItems
        ' runs.
        If AddMode = True Then
            InsertRecord()
        ElseIf EditMode = True Then
            UpdateRecord()
        ElseIf DeleteMode = True Then
            DeleteRecord()
        End If
        ' Runs after every Apply, whether the action succeeded, failed validation or was
        ' declined at the delete prompt.
        Main.IsDirty(True)              '   True = This form  so the Main grid in Main form is updated
    End Sub
    Private Sub tbiCancel_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiCancel.Click
        ' Returns to the grid without reloading it. Detail field contents are left as they
        ' were.
        tiGrid.IsSelected = True
        InitToolBarItems()
    End Sub
    Private Sub tbiRefresh_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiRefresh.Click
        LoadGrid(True)
    End Sub
    Private Sub tbiClose_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tbiClose.Click
        Me.Close()
    End Sub

    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles Grid.SelectionChanged
        '   Mainly for the export function.  If I export a row from the grid, I need to know what the "marked" row is 
        Row = Grid.SelectedIndex
    End Sub

    Private Sub InitToolBarItems()
        tbiAdd.IsEnabled = True
        tbiEdit.IsEnabled = True
        tbiDelete.IsEnabled = True
        tbiApply.IsEnabled = False
        tbiCancel.IsEnabled = False
        tbiRefresh.IsEnabled = True
        tbiClose.IsEnabled = True
    End Sub
    Private Sub GetData()

        Using New WaitCursor

            Dim clsOrders As Orders

            '   Clear the record to start out with
            ClearRecord()

            Try
                '   Fill the class variables with data from the form's controls
                '   -------------------------------------------------------
                '   Hard set the variables because a Get a record will need PK data when moving a previous or last.
                clsOrders = New Orders

                '   Load PK values in class variables to send to Select for the search 
                With clsOrders
                    ' Precondition: a grid row is selected, and Order ID is its first column.
                    ' The key is read from the first selected cell's displayed text; Edit and
                    ' Delete start only with a selection.
                    .OrderID = Convert.ToInt32(TryCast(Grid.SelectedCells.Item(0).Column.GetCellContent(Grid.SelectedItem), TextBlock).Text)
                End With

                '   Fill the class with other record data (optionally)
                clsOrders = clsOrdersData.Select_Record(clsOrders)

                If IsNothing(clsOrders) = False Then
                    With clsOrders
                        ' A failed conversion stops filling at that field. The controls after
                        ' it keep the values ClearRecord set above.
                        Try
                            Me.nudOrderID.Text = Convert.ToInt32(.OrderID).ToString
                            cbCustomerID.SelectedValue = Convert.ToString(.CustomerID)
                            cbEmployeeID.SelectedValue = Convert.ToInt32(.EmployeeID)
                            If IsNothing(.OrderDate) = True Then
                                dtpOrderDate.Text = ""
                            Else
                                dtpOrderDate.SelectedDate = Convert.ToDateTime(.OrderDate)
                            End If
                            If IsNothing(.RequiredDate) = True Then
                                dtpRequiredDate.Text = ""
                            Else
                                dtpRequiredDate.SelectedDate = Convert.ToDateTime(.RequiredDate)
                            End If
                            If IsNothing(.ShippedDate) = True Then
                                dtpShippedDate.Text = ""
                            Else
                                dtpShippedDate.SelectedDate = Convert.ToDateTime(.ShippedDate)
                            End If
                            cbShipVia.SelectedValue = Convert.ToInt32(.ShipVia)
                            Me.nudFreight.Text = Convert.ToDecimal(.Freight).ToString
                            tbShipName.Text = Convert.ToString(.ShipName)
                            tbShipAddress.Text = Convert.ToString(.ShipAddress)
                            tbShipCity.Text = Convert.ToString(.ShipCity)
                            tbShipRegion.Text = Convert.ToString(.ShipRegion)
                            tbShipPostalCode.Text = Convert.ToString(.ShipPostalCode)
                            tbShipCountry.Text = Convert.ToString(.ShipCountry)

                        Catch
                        End Try

                    End With

                End If
            Finally

            End Try

        End Using

    End Sub
    Private Sub SetData(ByVal clsOrders As Orders)      '   Class variables are passed in

        Using New WaitCursor

            '   Fill the class variables with data from the form's controls
            '   -------------------------------------------------------
            With clsOrders
                Dim intEmpty As Integer? = Nothing
                ' An empty Order ID becomes 0. Empty dates, freight and text fields become
                ' Nothing rather than empty strings or zero.
                .OrderID = If(Not (String.IsNullOrEmpty(nudOrderID.Text)), CInt(nudOrderID.Text), 0)
                ' Callers run VerifyData first, which ensures the customer, employee and
                ' ship-via combo boxes each have a selection. Without one, SelectedValue is
                ' Nothing and ToString throws here.
                .CustomerID = If(Not (String.IsNullOrEmpty(cbCustomerID.SelectedValue.ToString)), cbCustomerID.SelectedValue.ToString, Nothing)
                .EmployeeID = If(Not (String.IsNullOrEmpty(cbEmployeeID.SelectedValue.ToString)), cbEmployeeID.SelectedValue, intEmpty)
                Dim dateEmpty As DateTime? = Nothing
                ' CDate parses the DatePicker text using the current culture, the same culture
                ' the picker used to format it.
                .OrderDate = If(Not (String.IsNullOrEmpty(dtpOrderDate.Text)), CDate(dtpOrderDate.Text), dateEmpty)
                .RequiredDate = If(Not (String.IsNullOrEmpty(dtpRequiredDate.Text)), CDate(dtpRequiredDate.Text), dateEmpty)
                .ShippedDate = If(Not (String.IsNullOrEmpty(dtpShippedDate.Text)), CDate(dtpShippedDate.Text), dateEmpty)
                .ShipVia = If(Not (String.IsNullOrEmpty(cbShipVia.SelectedValue.ToString)), cbShipVia.SelectedValue, intEmpty)
                Dim decEmpty As Decimal? = Nothing
                .Freight = If(Not (String.IsNullOrEmpty(nudFreight.Text)), CDec(nudFreight.Text), decEmpty)
                .ShipName = If(Not (String.IsNullOrEmpty(tbShipName.Text)), tbShipName.Text, Nothing)
                .ShipAddress = If(Not (String.IsNullOrEmpty(tbShipAddress.Text)), tbShipAddress.Text, Nothing)
                .ShipCity = If(Not (String.IsNullOrEmpty(tbShipCity.Text)), tbShipCity.Text, Nothing)
                .ShipRegion = If(Not (String.IsNullOrEmpty(tbShipRegion.Text)), tbShipRegion.Text, Nothing)
                .ShipPostalCode = If(Not (String.IsNullOrEmpty(tbShipPostalCode.Text)), tbShipPostalCode.Text, Nothing)
                .ShipCountry = If(Not (String.IsNullOrEmpty(tbShipCountry.Text)), tbShipCountry.Text, Nothing)

            End With

        End Using
    End Sub

    Private Sub Add()

        '   Set modes
        AddMode = True
        EditMode = False
        DeleteMode = False

        ClearRecord()
        ' True enables the detail controls and False disables them. The Order ID box is not in
        ' that list, so its state is unchanged here.
        IsReadOnlyRecord(True)

        '   Set the focus on the first control
        cbCustomerID.Focus()

        '   Set the increment next value when adding a new record to avoid blank key value errors (if need be)
        Me.nudOrderID.Text = (From r In Main.Orders Select Convert.ToInt32(r("Order I D"))).DefaultIfEmpty().Max() + 1
    End Sub
    Private Sub Edit()

        '   Set modes
        AddMode = False
        EditMode = True
        DeleteMode = False

        '   Get the data for the selected record
        GetData()
        '   Allow user to change the data in certain controls
        IsReadOnlyRecord(True)

        '   Set the focus on the first control
        cbCustomerID.Focus()
    End Sub
    Private Sub Delete()


        '   Set modes
        AddMode = False
        EditMode = False
        DeleteMode = True

        '   Get the data for the selected record
        GetData()
        '   Disable change to all controls
        IsReadOnlyRecord(False)

    End Sub
    Private Sub IsReadOnlyRecord(ByVal YesNo As Boolean)
        '   Turn on/off access to fields for Add/Edit mode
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
    Private Sub ClearRecord()

        '   Initialize the detail form fields 
        '   ------------------------------------------
        Me.nudOrderID.Text = "0"
        cbCustomerID.SelectedIndex = -1
        cbEmployeeID.SelectedIndex = -1
        Me.dtpOrderDate.Text = Nothing
        Me.dtpRequiredDate.Text = Nothing
        Me.dtpShippedDate.Text = Nothing
        cbShipVia.SelectedIndex = -1
        Me.nudFreight.Text = "0"

        Me.tbShipName.Text = Nothing
        Me.tbShipAddress.Text = Nothing
        Me.tbShipCity.Text = Nothing
        Me.tbShipRegion.Text = Nothing
        Me.tbShipPostalCode.Text = Nothing
        Me.tbShipCountry.Text = Nothing

    End Sub
    Private Sub GoBack_To_Grid()
        ' Captured before LoadGrid because replacing ItemsSource clears the selection, and
        ' Grid_SelectionChanged then overwrites Row, usually with -1.
        Dim intGridLine As Integer = Row
        Dim blnSuccess As Boolean = False
        Try
            LoadGrid(False)             '   After an apply, restore the data in the grid and refresh
            '------------------------------------------------
            '   Restore previous row selected before postback
            '------------------------------------------------
            With Grid
                .SelectedItems.Clear()                      '   Clear the grid's selected rows collection
                ' Restores the position by index, not by key. After a reload the same index
                ' may hold a different order. An index that is now out of range, such as -1 or
                ' one past the last row after a delete, throws and falls through to the
                ' Finally branch.
                .SelectedItem = Grid.Items(intGridLine)     '   This sets the grid's focus when tab back is done
                .ScrollIntoView(Grid.Items(intGridLine))    '   Scroll down to this item
            End With

            '---------------------------------
            '   Make the grid tab selected
            '---------------------------------
            tiGrid.IsSelected = True
            InitToolBarItems()      '   Set the toolbar buttons

            blnSuccess = True
        Catch
        Finally
            ' Reached whenever any step above threw. The grid is reloaded with the first row
            ' selected, so the form always returns to the grid view with a usable selection.
            If blnSuccess = False Then
                LoadGrid(True)      '   If GoBack_To_Grid fails, just refresh the grid and reset focus
                tiGrid.IsSelected = True
                InitToolBarItems()
            End If
        End Try
    End Sub

    Private Sub InsertRecord()

        '   Invoke the Insert 

        Using New WaitCursor

            Dim clsOrders As Orders ' as My CLS class

            '   Invoke the Insert 
            clsOrders = New Orders
            '   Verify the data
            If VerifyData() = True Then
                '   Send controls from the form to the data class
                SetData(clsOrders)

                '   Insert the record in the database table with the data class values
                Dim blnSuccess As Boolean = clsOrdersData.Add(clsOrders)
                If blnSuccess Then
                    ' The grid is reloaded and the selection restored only after a successful
                    ' insert. On failure the detail view stays open with the entered values.
                    GoBack_To_Grid()
                Else
                    MsgBox("Insert failed.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        End Using

    End Sub
    Private Sub UpdateRecord()

        Using New WaitCursor

            Dim clsOrdersOld As Orders ' as My CLS class
            Dim clsOrders As Orders ' as My CLS class

            '------------------------------------------------
            '   Instantiate the clasees and set the where clause value
            '------------------------------------------------
            clsOrdersOld = New Orders
            clsOrders = New Orders
            With clsOrdersOld
                ' The key comes from the grid row still selected behind the detail view, not
                ' from the Order ID box.
                .OrderID = Convert.ToInt32(TryCast(Grid.SelectedCells.Item(0).Column.GetCellContent(Grid.SelectedItem), TextBlock).Text)
            End With
            '------------------------------------------------
            '   Get critical values before update - Optional
            '------------------------------------------------
            clsOrdersOld = clsOrdersData.Select_Record(clsOrdersOld)

            '-------------------------------------------
            '   Validate entries 
            '-------------------------------------------
            If VerifyData() = True Then
                '-------------------------------------------
                '   Pass the changes to the class variables
                '-------------------------------------------
                SetData(clsOrders)

                '-------------------------------------------
                '   Update this record 
                '-------------------------------------------
                Dim blnSuccess As Boolean = clsOrdersData.Update(clsOrdersOld, clsOrders)
                If blnSuccess Then
                    GoBack_To_Grid()
                Else
                    MsgBox("Update failed.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If

        End Using

    End Sub
    Private Sub DeleteRecord()

        Using New WaitCursor

            Dim clsOrders As Orders ' as My CLS class

            clsOrders = New Orders
            With clsOrders
                .OrderID = Convert.ToInt32(TryCast(Grid.SelectedCells.Item(0).Column.GetCellContent(Grid.SelectedItem), TextBlock).Text)
            End With

            '   Confirm the delete
            Dim result As MessageBoxResult =
              MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButton.YesNo, MessageBoxImage.Question)

            '   If yes is pressed, then delete 
            If result = MessageBoxResult.Yes Then

                '   Set the class variable values from the form fields
                SetData(clsOrders)

                '   Delete this record 
                '   Invoke the Delete 
                Dim blnSuccess As Boolean = clsOrdersData.Delete(clsOrders)
                If blnSuccess Then
                    GoBack_To_Grid()
                Else
                    MsgBox("Delete failed.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        End Using
    End Sub

    Private Function VerifyData() As Boolean
        Dim blnDataOK As Boolean = True

        ' Checks stop at the first missing value and move focus to that control. Every field
        ' is required, including the shipped date and region.
        If cbCustomerID.SelectedIndex = -1 Then
            MessageBox.Show("Customer ID is Required", "WPFForm", System.Windows.MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            cbCustomerID.Focus()
        ElseIf cbEmployeeID.SelectedIndex = -1 Then
            MessageBox.Show("Employee ID is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            cbEmployeeID.Focus()
        ElseIf dtpOrderDate.Text.Trim = "" Then
            MessageBox.Show("Order Date is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            dtpOrderDate.Focus()
        ElseIf dtpRequiredDate.Text.Trim = "" Then
            MessageBox.Show("Required Date is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            dtpRequiredDate.Focus()
        ElseIf dtpShippedDate.Text.Trim = "" Then
            MessageBox.Show("Shipped Date is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            dtpShippedDate.Focus()
        ElseIf cbShipVia.SelectedIndex = -1 Then
            MessageBox.Show("Ship Via is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            cbShipVia.Focus()
        ElseIf tbShipName.Text.Trim = "" Then
            MessageBox.Show("Ship Name is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            tbShipName.Focus()
        ElseIf tbShipAddress.Text.Trim = "" Then
            MessageBox.Show("Ship Address is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            tbShipAddress.Focus()
        ElseIf tbShipCity.Text.Trim = "" Then
            MessageBox.Show("Ship City is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            tbShipCity.Focus()
        ElseIf tbShipRegion.Text.Trim = "" Then
            MessageBox.Show("Ship Region is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            tbShipRegion.Focus()
        ElseIf tbShipPostalCode.Text.Trim = "" Then
            MessageBox.Show("Ship Postal Code is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            tbShipPostalCode.Focus()
        ElseIf tbShipCountry.Text.Trim = "" Then
            MessageBox.Show("Ship Country is Required", "WPFForm", MessageBoxButton.OK, MessageBoxImage.Warning)
            blnDataOK = False
            tbShipCountry.Focus()
        End If

        If blnDataOK = True Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub nudOrderID_PreviewTextInput(ByVal sender As Object, ByVal e As System.Windows.Input.TextCompositionEventArgs) Handles nudOrderID.PreviewTextInput
        '   Restrict the data entry field to digits only 
        If Not Char.IsDigit(CChar(e.Text)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub nudFreight_PreviewTextInput(ByVal sender As Object, ByVal e As System.Windows.Input.TextCompositionEventArgs) Handles nudFreight.PreviewTextInput
        '   Restrict the data entry field to digits and the decimal separator
        If Not Char.IsDigit(CChar(e.Text)) AndAlso e.Text <> Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Resetting cbiExport at the end raises this event again. On that pass none of the PDF,
    ''' Excel or Word items is selected, so nothing is exported twice. An error from an export is
    ''' shown, and the combo box set back to Export.
    ''' </summary>
    Private Sub cbExport_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cbExport.SelectionChanged
        Using New WaitCursor
            Try
                Dim clsNorthwindData As New NorthwindData
                If cbiPDF.IsSelected = True Then
                    If tiGrid.IsSelected = True Then
                        '   Export the entire grid
                        clsNorthwindData.ExportToPdf("Many", "Orders", Grid, Grid.CurrentItem, Row)
                    ElseIf tiDetail.IsSelected = True Then
                        '   Export just the currently selected row 
                        clsNorthwindData.ExportToPdf("One", "Orders", Grid, Grid.CurrentItem, Row)
                    End If
                ElseIf cbiExcel.IsSelected = True Then
                    If tiGrid.IsSelected = True Then
                        '   Export the entire grid
                        clsNorthwindData.ExportToExcel("Many", "Orders", Grid, Grid.CurrentItem, Row)
                    ElseIf tiDetail.IsSelected = True Then
                        '   Export just the currently selected row 
                        clsNorthwindData.ExportToExcel("One", "Orders", Grid, Grid.CurrentItem, Row)
                    End If
                ElseIf cbiWord.IsSelected = True Then
                    If tiGrid.IsSelected = True Then
                        '   Export the entire grid
                        clsNorthwindData.ExportToWord("Many", "Orders", Grid, Grid.CurrentItem, Row)
                    ElseIf tiDetail.IsSelected = True Then
                        '   Export just the currently selected row 
                        clsNorthwindData.ExportToWord("One", "Orders", Grid, Grid.CurrentItem, Row)
                    End If
                End If

                '   Set the ComboBox to the initial value
                cbiExport.IsSelected = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.GetType.ToString)
                cbiExport.IsSelected = True
            End Try
        End Using
    End Sub

    Private Sub butShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butShowAll.Click
        ' Clears the search text so the full list and the search box agree.
        txtSearch.Text = Nothing
        LoadGrid(True)
        tiGrid.IsSelected = True
    End Sub

    Private Sub butSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSearch.Click
        '   Create linkage to the UI grid control

        Using New WaitCursor

            Try
                '   Invoke the Search  
                Dim tblSearch As DataTable
                ' The displayed texts of the field and condition items are passed as they are.
                ' Renaming an item in frmOrders1_Loaded changes what Search receives, and no
                ' selection sends an empty string.
                tblSearch = clsOrdersData.Search(cmbFields.Text, cmbCondition.Text, txtSearch.Text)

                '   Load data from data table into the grid
                With Grid
                    .ItemsSource = tblSearch.DefaultView

                    '   Set some options for how the grid will appear
                    .CanUserAddRows = False                 '   Disable Add via UI Grid
                    .CanUserDeleteRows = False              '   Disable Delete via the UI Grid
                    .IsReadOnly = True                      '   Vs editing within the grid

                    '   Select the first row in the grid
                    If .Items.Count > 0 Then
                        .SelectedItem = .Items(0)
                        .ScrollIntoView(.SelectedItem)
                    End If
                End With

            Catch ex As Exception
                MsgBox("An error occurred in butSearch_Click..." & vbCrLf & ex.Message)
            Finally
                '   Clean up  
            End Try
        End Using

    End Sub

End Class
