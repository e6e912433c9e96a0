''' <summary>
''' A Windows Forms screen that lists orders in a grid and edits one order at a time on a detail
''' tab, reading and writing through frmMain.clsOrdersData. Load fills the customer, employee and
''' shipper combo boxes and then the grid. Enter reloads the grid only when frmMain.IsDirty_Order1
''' is set. Toolbar items set exactly one of AddMode, EditMode or DeleteMode and fill the detail
''' tab, and butApply then runs the matching insert, update or delete and returns to the grid. Row
''' holds the grid row index that GetData, UpdateRecord and DeleteRecord read, so it must point at
''' the record on screen, and ShowToolStripItems decides which toolbar buttons are live in each
''' state.
''' </summary>
Public Class frmOrders1

#Region "frmOrders1s"

    ''' <summary>
    ''' This flag and the two below are set by Add, Edit and Delete so that exactly one is True;
    ''' butApply_Click tests them in the order add, edit, delete.
    ''' </summary>
    Private bAddMode As Boolean = False
    Private bEditMode As Boolean = False
    Private bDeleteMode As Boolean = False
    ''' <summary>
    ''' A 0-based index into gridCode.Rows, not an order ID; the ID is read from column 0 of that
    ''' row.
    ''' </summary>
    Private iRow As Integer = 0

    Public Property AddMode() As Boolean
        Get
            Return bAddMode
        End Get
        Set(ByVal value As Boolean)
            bAddMode = value
        End Set
    End Property
    Public Property EditMode() As Boolean
        Get
            Return bEditMode
        End Get
        Set(ByVal value As Boolean)
            bEditMode = value
        End Set
    End Property
    Public Property DeleteMode() As Boolean
        Get
            Return bDeleteMode
        End Get
        Set(ByVal value As Boolean)
            bDeleteMode = value
        End Set
    End Property
    ''' <summary>
    ''' Setting Row does not move the grid's current cell; GoBack_To_Grid moves the cell separately.
    ''' </summary>
    Public Property Row() As Integer
        Get
            Return iRow
        End Get
        Set(ByVal value As Integer)
            iRow = value
        End Set
    End Property

#End Region


#Region "Form"


    ''' <summary>
    ''' The grid is reloaded on activation only when frmMain has flagged the orders as changed, and
    ''' the flag is cleared so the next activation skips the reload.
    ''' </summary>
    Private Sub frmOrders1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

        Me.Cursor = Cursors.WaitCursor
        If frmMain.IsDirty_Order1 Then
            LoadGridCode()
            frmMain.IsDirty_Order1 = False
        End If
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Releases the form and its controls as soon as it has closed.
    ''' </summary>
    Private Sub frmOrders1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose(True)

    End Sub


    ''' <summary>
    ''' The combo boxes are filled before the grid so that GetData can select values in them.
    ''' ShowToolStripItems("Cancel") then shows the grid tab, or switches to the No Record state
    ''' when the grid is empty.
    ''' </summary>
    Private Sub frmOrders1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor
        LoadOrders_CustomersComboBox()
        LoadOrders_EmployeesComboBox()
        LoadOrders_ShippersComboBox()
        LoadGridCode()
        ShowToolStripItems("Cancel")
        'Load the DataGridFilterPopup addin
        Dim DataGridFilterManager As New DgvFilterPopup.DgvFilterManager(gridCode)
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "ComboBoxes"


    ''' <summary>
    ''' SelectedValue becomes the CustomerID string and the shown text CompanyName. If the list
    ''' cannot be loaded, the error is shown in a message box and the combo box stays unbound.
    ''' </summary>
    Private Sub LoadOrders_CustomersComboBox()

        'Load the ComboBox with a list of Orders_Customers
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim List As List(Of Orders_Customers) = Orders_CustomersData.List()
            Me.cbCustomerID.DataSource = List
            Me.cbCustomerID.ValueMember = "CustomerID"
            Me.cbCustomerID.DisplayMember = "CompanyName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same pattern as the customer list: SelectedValue is EmployeeID, and only FirstName is shown.
    ''' </summary>
    Private Sub LoadOrders_EmployeesComboBox()

        'Load the ComboBox with a list of Orders_Employees
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim List As List(Of Orders_Employees) = Orders_EmployeesData.List()
            Me.cbEmployeeID.DataSource = List
            Me.cbEmployeeID.ValueMember = "EmployeeID"
            Me.cbEmployeeID.DisplayMember = "FirstName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' SelectedValue is ShipperID, which GetData and SetData map to the order's ShipVia field.
    ''' </summary>
    Private Sub LoadOrders_ShippersComboBox()

        'Load the ComboBox with a list of Orders_Shippers
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim List As List(Of Orders_Shippers) = Orders_ShippersData.List()
            Me.cbShipVia.DataSource = List
            Me.cbShipVia.ValueMember = "ShipperID"
            Me.cbShipVia.DisplayMember = "CompanyName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "Filter and Sort Grid View"


    ''' <summary>
    ''' Rebinds the grid to a fresh SelectAll result on each call. Columns 0 and 7 are addressed by
    ''' position, so they are styled only when rows exist.
    ''' </summary>
    Private Sub LoadGridCode()

        'Refresh the DatGridView with a list of Orders
        Me.Cursor = Cursors.WaitCursor
        Try
            With Me.gridCode
                .RowHeadersVisible = False
                .DataSource = frmMain.clsOrdersData.SelectAll
                ' An empty result switches to the No Record state, where only Add is enabled and
                ' the grid tab is shown.
                If .Rows.Count = 0 Then
                    ShowToolStripItems("No Record")
                Else
                    .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Format "c" shows the value as currency in the current culture; it applies
                    ' only if column 7 holds numbers.
                    .Columns(7).DefaultCellStyle.Format = "c"
                    .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "Show DetailView Form if current row is double-clicked"


    Public Sub gridCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridCode.Click, gridCode.CurrentCellChanged

        'Row is start at index 0
        'When a record is added, updated or deleted the    grid selected row is reset at 'row 0 immediately
        'To prevent possible 'index out of range error' in the   form record is still brief empty
        Try
            ' Row follows the current row as the mouse, the keys, a sort or a reload move it.
            ' CurrentRow can be Nothing right after a reload. The exception is swallowed, and Row
            ' keeps its previous value.
            Row = Me.gridCode.CurrentRow.Index
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking a row opens it for editing. The row index is read again here, and any
    ''' exception, such as there being no current row, is swallowed so the grid stays as it was.
    ''' </summary>
    Private Sub gridCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridCode.DoubleClick

        Me.Cursor = Cursors.WaitCursor
        Try
            If Me.gridCode.Rows.Count > 0 Then
                ShowHideTabPages(TPForm, TPGrid)
                Row = Me.gridCode.CurrentRow.Index
                Edit()
            End If
        Catch
        End Try
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "ToolStrip - Add, Edit, Delete, Export, Cancel, Refresh"


    ''' <summary>
    ''' Starts a new order with the mode flags set, an empty enabled detail tab and a proposed order
    ''' ID. Nothing is stored until butApply_Click calls InsertRecord.
    ''' </summary>
    Private Sub Add()

        'Display a blank record and enable the DetailView for data entry
        Me.Cursor = Cursors.WaitCursor
        AddMode = True
        EditMode = False
        DeleteMode = False
        ClearRecord()
        EnableRecord(True)
        Me.cbCustomerID.Select()
        'Get the max number in the column and increment by one
        Me.nudOrderID.Value = (From row In frmMain.Orders Select Convert.ToInt32(row.Item("Order I D"))).DefaultIfEmpty().Max() + 1
        ' The proposed ID is the largest "Order I D" in frmMain.Orders plus one. For example, IDs
        ' 5, 9 and 7 give 10, and an empty table gives 0 through DefaultIfEmpty and so 1.
        ShowHideTabPages(TPForm, TPGrid)
        ShowToolStripItems("Add")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Takes only the order ID from column 0 of grid row Row and fetches the full record by that ID
    ''' rather than reading the other grid cells. If the lookup returns Nothing, the detail tab
    ''' stays cleared.
    ''' </summary>
    Private Sub GetData()

        ClearRecord()
        Dim clsOrders As New Orders()
        clsOrders.OrderID = Convert.ToInt32(Me.gridCode.Rows(Row).Cells(0).Value)
        clsOrders = frmMain.clsOrdersData.Select_Record(clsOrders)

        If Not clsOrders Is Nothing Then
            ' A conversion failure silently stops the filling; fields set before the failing one
            ' keep their new values.
            Try
                Me.nudOrderID.Value = Convert.ToInt32(clsOrders.OrderID)
                ' CustomerID is matched as a string, and EmployeeID and ShipVia as integers, in
                ' line with the ValueMember columns of the bound lists.
                Me.cbCustomerID.SelectedValue = Convert.ToString(clsOrders.CustomerID)
                Me.cbEmployeeID.SelectedValue = Convert.ToInt32(clsOrders.EmployeeID)
                ' A null date leaves its picker as ClearRecord left it.
                If clsOrders.OrderDate.HasValue Then Me.dtpOrderDate.Value = Convert.ToDateTime(clsOrders.OrderDate)
                If clsOrders.RequiredDate.HasValue Then Me.dtpRequiredDate.Value = Convert.ToDateTime(clsOrders.RequiredDate)
                If clsOrders.ShippedDate.HasValue Then Me.dtpShippedDate.Value = Convert.ToDateTime(clsOrders.ShippedDate)
                ' The tick box of the shipped date shows whether the order has shipped.
                Me.dtpShippedDate.Checked = clsOrders.ShippedDate.HasValue
                Me.cbShipVia.SelectedValue = Convert.ToInt32(clsOrders.ShipVia)
                Me.nudFreight.Value = Convert.ToDecimal(clsOrders.Freight)
                Me.tbShipName.Text = Convert.ToString(clsOrders.ShipName)
                Me.tbShipAddress.Text = Convert.ToString(clsOrders.ShipAddress)
                Me.tbShipCity.Text = Convert.ToString(clsOrders.ShipCity)
                Me.tbShipRegion.Text = Convert.ToString(clsOrders.ShipRegion)
                Me.tbShipPostalCode.Text = Convert.ToString(clsOrders.ShipPostalCode)
                Me.tbShipCountry.Text = Convert.ToString(clsOrders.ShipCountry)
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Edit and Delete share GetData and differ only in the mode flag, whether the fields are
    ''' enabled, and the toolbar state.
    ''' </summary>
    Private Sub Edit()

        'Display the selected record and enable the DetailView for editing
        Me.Cursor = Cursors.WaitCursor
        AddMode = False
        EditMode = True
        DeleteMode = False
        GetData()
        EnableRecord(True)
        Me.cbCustomerID.Select()
        ShowHideTabPages(TPForm, TPGrid)
        ShowToolStripItems("Edit")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The record is shown read-only; DeleteRecord asks for confirmation before removing it.
    ''' </summary>
    Private Sub Delete()

        'Display the selected record and disable the DetailView to prevent data changes
        Me.Cursor = Cursors.WaitCursor
        AddMode = False
        EditMode = False
        DeleteMode = True
        GetData()
        EnableRecord(False)
        ShowHideTabPages(TPForm, TPGrid)
        ShowToolStripItems("Delete")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' nudOrderID is not in this list, so this method does not change whether the order ID can be
    ''' edited.
    ''' </summary>
    Private Sub EnableRecord(ByVal YesNo As Boolean)

        'Enable form for editing or disable form to prevent editing
        Me.Cursor = Cursors.WaitCursor
        Me.cbCustomerID.Enabled = YesNo
        Me.cbEmployeeID.Enabled = YesNo
        Me.dtpOrderDate.Enabled = YesNo
        Me.dtpRequiredDate.Enabled = YesNo
        Me.dtpShippedDate.Enabled = YesNo
        Me.cbShipVia.Enabled = YesNo
        Me.nudFreight.Enabled = YesNo
        Me.tbShipName.Enabled = YesNo
        Me.tbShipAddress.Enabled = YesNo
        Me.tbShipCity.Enabled = YesNo
        Me.tbShipRegion.Enabled = YesNo
        Me.tbShipPostalCode.Enabled = YesNo
        Me.tbShipCountry.Enabled = YesNo
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' VerifyData treats SelectedIndex -1 as a missing customer, employee or shipper, so clearing
    ''' this way makes those three choices required again.
    ''' </summary>
    Private Sub ClearRecord()

        'Reset the DetailView form
        Me.Cursor = Cursors.WaitCursor
        Me.nudOrderID.Value = Decimal.Zero
        Me.cbCustomerID.SelectedIndex = -1
        Me.cbEmployeeID.SelectedIndex = -1
        Me.dtpOrderDate.Text = Nothing
        Me.dtpRequiredDate.Text = Nothing
        Me.dtpShippedDate.Text = Nothing
        ' An unticked shipped date makes SetData store no ShippedDate unless the user ticks it.
        Me.dtpShippedDate.Checked = False
        Me.cbShipVia.SelectedIndex = -1
        Me.nudFreight.Value = Decimal.Zero
        Me.tbShipName.Text = Nothing
        Me.tbShipAddress.Text = Nothing
        Me.tbShipCity.Text = Nothing
        Me.tbShipRegion.Text = Nothing
        Me.tbShipPostalCode.Text = Nothing
        Me.tbShipCountry.Text = Nothing
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reloads the grid after a save or refresh and reselects the row that was current, so the user
    ''' returns to where they were.
    ''' </summary>
    Private Sub GoBack_To_Grid()

        'Show form's DataTable and set the selected row
        Me.Cursor = Cursors.WaitCursor
        Dim Completed As Boolean = False
        ' The reload makes the first row current, and so Row, so the row to show again is kept.
        Dim iSelect As Integer = Row
        Try
            LoadGridCode()
            ShowToolStripItems("Cancel")
            ' After a delete, iSelect can point past the last row. The throw is caught, Row stays
            ' on the current row, and Finally reapplies the Cancel toolbar state only when the
            ' reselect did not complete.
            Me.gridCode.CurrentCell = Me.gridCode.Rows(iSelect).Cells(0)
            ' Setting CurrentCell raises CurrentCellChanged, so gridCode_Click has already set Row
            ' to iSelect, and that row is scrolled to the top.
            Me.gridCode.FirstDisplayedScrollingRowIndex = Row
            Completed = True
        Catch
        Finally
            If Not Completed Then
                ShowToolStripItems("Cancel")
            End If
        End Try
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "butCancel, butClose, butApply"


    ''' <summary>
    ''' Leaves the detail tab without saving; ShowToolStripItems returns to the grid tab or to the
    ''' No Record state.
    ''' </summary>
    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click

        Me.Cursor = Cursors.WaitCursor
        ShowToolStripItems("Cancel")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which disposes the form.
    ''' </summary>
    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click

        Me.Cursor = Cursors.WaitCursor
        Me.Close()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' At most one action runs, chosen by the mode flags. The dirty flag is raised after the branch
    ''' whatever its outcome.
    ''' </summary>
    Private Sub butApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butApply.Click

        Me.Cursor = Cursors.WaitCursor
        If AddMode Then
            InsertRecord()
        ElseIf EditMode Then
            UpdateRecord()
        ElseIf DeleteMode Then
            DeleteRecord()
        End If
        'The underlying DataTable has changed
        'Signal PerformShow event that frmMain.Orders DataTable is dirty
        frmMain.IsDirty(True)
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "Insert, Update, Delete and Verify"


    ''' <summary>
    ''' Copies the detail controls into an Orders object, turning empty text into Nothing.
    ''' </summary>
    Private Sub SetData(ByVal clsOrders As Orders)

        'Set data for fields
        With clsOrders
            .OrderID = If(Not String.IsNullOrEmpty(Me.nudOrderID.Text), CInt(Me.nudOrderID.Value), Nothing)
            ' SelectedValue.ToString is called before the emptiness test, so each combo box needs
            ' a selection here; VerifyData checks for one before an add or an edit.
            .CustomerID = If(Not String.IsNullOrEmpty(Me.cbCustomerID.SelectedValue.ToString), Me.cbCustomerID.SelectedValue.ToString, Nothing)
            .EmployeeID = If(Not String.IsNullOrEmpty(Me.cbEmployeeID.SelectedValue.ToString), Me.cbEmployeeID.SelectedValue, Nothing)
            .OrderDate = If(Not String.IsNullOrEmpty(Me.dtpOrderDate.Text), CDate(Me.dtpOrderDate.Text), Nothing)
            .RequiredDate = If(Not String.IsNullOrEmpty(Me.dtpRequiredDate.Text), CDate(Me.dtpRequiredDate.Text), Nothing)
            ' ShippedDate follows the tick box rather than the text: unticked gives an empty
            ' Date?, and ticked parses the picker's text.
            .ShippedDate = If(Me.dtpShippedDate.Checked, CDate(Me.dtpShippedDate.Text), New Date?)
            .ShipVia = If(Not String.IsNullOrEmpty(Me.cbShipVia.SelectedValue.ToString), Me.cbShipVia.SelectedValue, Nothing)
            .Freight = If(Not String.IsNullOrEmpty(Me.nudFreight.Text), CDec(Me.nudFreight.Value), Nothing)
            .ShipName = If(Not String.IsNullOrEmpty(Me.tbShipName.Text), Me.tbShipName.Text, Nothing)
            .ShipAddress = If(Not String.IsNullOrEmpty(Me.tbShipAddress.Text), Me.tbShipAddress.Text, Nothing)
            .ShipCity = If(Not String.IsNullOrEmpty(Me.tbShipCity.Text), Me.tbShipCity.Text, Nothing)
            .ShipRegion = If(Not String.IsNullOrEmpty(Me.tbShipRegion.Text), Me.tbShipRegion.Text, Nothing)
            .ShipPostalCode = If(Not String.IsNullOrEmpty(Me.tbShipPostalCode.Text), Me.tbShipPostalCode.Text, Nothing)
            .ShipCountry = If(Not String.IsNullOrEmpty(Me.tbShipCountry.Text), Me.tbShipCountry.Text, Nothing)
        End With

    End Sub

    ''' <summary>
    ''' When verification fails, VerifyData has already shown a message and focused the field, so
    ''' this returns quietly and the detail tab stays open with the entered data.
    ''' </summary>
    Private Sub InsertRecord()

        'Insert a new record into the table
        Me.Cursor = Cursors.WaitCursor
        Dim clsOrders As New Orders
        If (VerifyData()) Then
            'Get main form instance for insert
            SetData(clsOrders)
            ' Only a True result returns to the grid; False keeps the entered data on screen and
            ' shows an error.
            Dim Inserted = frmMain.clsOrdersData.Add(clsOrders)
            If Inserted Then
                'Get main form instance to show updated DataTable
                GoBack_To_Grid()
            Else
                MsgBox("Insert failed.", MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The stored record is fetched before the controls are read, and both are passed to Update as
    ''' the original and the new values.
    ''' </summary>
    Private Sub UpdateRecord()

        'Update a record in the table
        Me.Cursor = Cursors.WaitCursor
        Dim clsOriginalData As New Orders
        Dim clsNewData As New Orders
        ' Row must still index the edited order here; its ID is read from grid column 0.
        clsOriginalData.OrderID = Convert.ToInt32(Me.gridCode.Rows(Row).Cells(0).Value)
        clsOriginalData = frmMain.clsOrdersData.Select_Record(clsOriginalData)
        If (VerifyData()) Then
            'Get main form instance for update
            SetData(clsNewData)
            Dim Updated = frmMain.clsOrdersData.Update(clsOriginalData, clsNewData)
            If Updated Then
                'Get main form instance to show updated DataTable
                GoBack_To_Grid()
            Else
                MsgBox("Update failed.", MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Identifies the order from grid row Row; SetData then fills the rest of the object, OrderID
    ''' included, from the read-only detail tab.
    ''' </summary>
    Private Sub DeleteRecord()

        'Delete a record from the table
        'If record is used by other tables in a relationship a SqlException will be thrown
        Me.Cursor = Cursors.WaitCursor
        Dim clsOrders As New Orders
        clsOrders.OrderID = Convert.ToInt32(Me.gridCode.Rows(Row).Cells(0).Value)
        ' Answering No leaves the record and the detail tab as they are.
        Dim Answer = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Answer = System.Windows.Forms.DialogResult.Yes Then
            'Get main form instance for delete
            SetData(clsOrders)
            Dim Deleted = frmMain.clsOrdersData.Delete(clsOrders)
            If Deleted Then
                'Get main form instance to show updated DataTable
                GoBack_To_Grid()
            Else
                MsgBox("Delete failed.", MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks the three combo boxes in order and stops at the first one with no selection, so at
    ''' most one message appears per attempt. Dates, freight and text fields are not checked.
    ''' </summary>
    Private Function VerifyData() As Boolean

        Dim Verified As Boolean = True

        'Verify user entry in ComboBoxes

        If Me.cbCustomerID.SelectedIndex = -1 Then
            MsgBox("[Customer I D] is Required", , "Entry Error")
            Verified = False
            Me.cbCustomerID.Focus()
        ElseIf Me.cbEmployeeID.SelectedIndex = -1 Then
            MsgBox("[Employee I D] is Required", , "Entry Error")
            Verified = False
            Me.cbEmployeeID.Focus()
        ElseIf Me.cbShipVia.SelectedIndex = -1 Then
            MsgBox("[Ship Via] is Required", , "Entry Error")
            Verified = False
            Me.cbShipVia.Focus()
        End If

        If Verified Then
            Return True
        Else
            Return False
        End If

    End Function


#End Region


#Region "ToolStrip"


    ''' <summary>
    ''' Disables all five buttons first and then enables what the given state allows, so each state
    ''' is set in full rather than as a change. Text that matches no case leaves all five disabled.
    ''' </summary>
    Private Sub ShowToolStripItems(ByVal Item As String)

        Me.Cursor = Cursors.WaitCursor
        bAdd.Enabled = False
        bEdit.Enabled = False
        bDelete.Enabled = False
        bCancel.Enabled = False
        bRefresh.Enabled = False
        Select Case Item
            Case Is = "Add"
                bCancel.Enabled = True
            Case Is = "Edit"
                bCancel.Enabled = True
            Case Is = "Delete"
                bCancel.Enabled = True
            Case Is = "Cancel"
                ' With an empty grid, Cancel calls itself once for the No Record state, which
                ' enables only Add. The inner call sets the tab caption to No Record, and this
                ' call then sets it back to Cancel.
                If Me.gridCode.Rows.Count = 0 Then
                    ShowToolStripItems("No Record")
                Else
                    bAdd.Enabled = True
                    bEdit.Enabled = True
                    bDelete.Enabled = True
                    bRefresh.Enabled = True
                    ShowHideTabPages(TPGrid, TPForm)
                End If
            Case Is = "Refresh"
                bAdd.Enabled = True
                bEdit.Enabled = True
                bDelete.Enabled = True
                bRefresh.Enabled = True
                ' If the reload is empty, LoadGridCode switches to No Record, which disables the
                ' buttons enabled just above except Add.
                LoadGridCode()
            Case Is = "No Record"
                bAdd.Enabled = True
                ShowHideTabPages(TPGrid, TPForm)
        End Select
        ' The detail tab's caption shows the state name.
        TPForm.Text = Item.Trim
        TPGrid.Text = "Orders"
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "Show/Hide TabPages"


    ''' <summary>
    ''' One-pixel flat-button headers make the tabs invisible, so the user cannot switch tabs by
    ''' hand; the tab is chosen in code by selecting Show.
    ''' </summary>
    Private Sub ShowHideTabPages(ByVal Show As TabPage, ByVal Hide As TabPage)

        'Hide DatGridView tab headers can display on top of DetailView text boxes
        Me.Cursor = Cursors.WaitCursor
        Me.TC.ItemSize = New Size(0, 1)
        Me.TC.Appearance = TabAppearance.FlatButtons
        Me.TC.SelectedTab = Show
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "Handles TS ItemClicked"


    ''' <summary>
    ''' Each item except Export first resets the toolbar and caption for its own text, and the
    ''' Select below then runs the action.
    ''' </summary>
    Private Sub TS_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TS.ItemClicked

        Me.Cursor = Cursors.WaitCursor
        If e.ClickedItem.Text <> "Export" Then
            ShowToolStripItems(e.ClickedItem.Text)
            TPForm.Text = e.ClickedItem.Text.Trim
        End If
        Select Case e.ClickedItem.Text
            Case Is = "Add"
                ShowHideTabPages(TPForm, TPGrid)
                Add()
            Case Is = "Edit"
                ShowHideTabPages(TPForm, TPGrid)
                Edit()
            Case Is = "Delete"
                ShowHideTabPages(TPForm, TPGrid)
                Delete()
            Case Is = "Cancel"
                ShowToolStripItems("Cancel")
            ' Refresh goes through GoBack_To_Grid so the reloaded grid keeps the current row
            ' selected.
            Case Is = "Refresh"
                GoBack_To_Grid()
        End Select
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "Export - Word, Excel, PDF"


    ''' <summary>
    ''' The detail tab exports as "One" and the grid tab as "Many"; both pass the whole gridCode.
    ''' </summary>
    Private Sub bWord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWord.Click

        Me.Cursor = Cursors.WaitCursor
        If Me.TC.SelectedTab Is TPForm Then
            frmMain.clsNorthwindData.ExportToWord("One", Me.Text, gridCode)
        ElseIf Me.TC.SelectedTab Is TPGrid Then
            frmMain.clsNorthwindData.ExportToWord("Many", Me.Text, gridCode)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub bExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bExcel.Click

        Me.Cursor = Cursors.WaitCursor
        If Me.TC.SelectedTab Is TPForm Then
            frmMain.clsNorthwindData.ExportToExcel("One", Me.Text, gridCode)
        ElseIf Me.TC.SelectedTab Is TPGrid Then
            frmMain.clsNorthwindData.ExportToExcel("Many", Me.Text, gridCode)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The PDF export also passes the current row, which can be Nothing right after a reload.
    ''' </summary>
    Private Sub bPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPDF.Click

        Me.Cursor = Cursors.WaitCursor
        If Me.TC.SelectedTab Is TPForm Then
            frmMain.clsNorthwindData.ExportToPdf("One", Me.Text, gridCode, gridCode.CurrentRow)
        ElseIf Me.TC.SelectedTab Is TPGrid Then
            frmMain.clsNorthwindData.ExportToPdf("Many", Me.Text, gridCode, gridCode.CurrentRow)
        End If
        Me.Cursor = Cursors.Default

    End Sub


#End Region


End Class
