' Maintains orders through two tab pages whose headers are hidden: a grid listing every order from
' clsOrdersData.SelectAll, and a form showing one order's fields above a frmOrder_Details view of
' its line items. The toolstrip sets exactly one of the Add, Edit or Delete flags, fills or clears
' the form and shows its tab; butApply then runs InsertRecord, UpdateRecord or DeleteRecord by the
' flag that is set. Row holds the grid's current row index, and GetData, UpdateRecord,
' DeleteRecord and GoBack_To_Grid read the OrderID from column 0 at that index, so column 0 must
' stay OrderID. After a save succeeds, GoBack_To_Grid reloads the grid and reselects the row, and
' frmMain.IsDirty_Order triggers a reload the next time the form is entered.
#Region " Imports "

Option Explicit On
Option Infer Off

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

#End Region 'Imports

''' <summary>
''' Holds a single details view for its whole life and points it at whichever order the form tab
''' shows.
''' </summary>
Public Class frmOrders

#Region " Variable Declaration "



#End Region 'Variable Declaration

#Region " Property Procedures "

    ''' <summary>
    ''' Gives SelectAll for the grid, Select_Record for one order, and Add, Update and Delete for
    ''' Apply.
    ''' </summary>
    Private clsOrdersData As OrdersData = New OrdersData()
    ''' <summary>
    ''' Used here only to remove the line items of an order that has just been deleted.
    ''' </summary>
    Private clsOrder_DetailsData As Order_DetailsData = New Order_DetailsData()
    Private clsNorthwindData As NorthwindData = New NorthwindData()
    ''' <summary>
    ''' Add, Edit and Delete each set one of these three flags true and the other two false;
    ''' butApply tests them in that order, so with none set Apply saves nothing.
    ''' </summary>
    Private bAddMode As Boolean = False
    Private bEditMode As Boolean = False
    Private bDeleteMode As Boolean = False
    ''' <summary>
    ''' Index of the grid's current row, set as it moves and on double-click.
    ''' </summary>
    Private iRow As Integer = 0
    ''' <summary>
    ''' Created with the form and placed in PnlDetail once it is shown; Add and GetData switch its
    ''' OrderID rather than making a new one.
    ''' </summary>
    Private Order_Details As frmOrder_Details = New frmOrder_Details()
    ''' <summary>
    ''' AddMode, EditMode, DeleteMode and Row are thin wrappers over the fields above, with no
    ''' checks or side effects.
    ''' </summary>
    Public Property AddMode() As Boolean
        Get
            Return bAddMode
        End Get
        Set(value As Boolean)
            bAddMode = value
        End Set
    End Property
    Public Property EditMode() As Boolean
        Get
            Return bEditMode
        End Get
        Set(value As Boolean)
            bEditMode = value
        End Set
    End Property
    Public Property DeleteMode() As Boolean
        Get
            Return bDeleteMode
        End Get
        Set(value As Boolean)
            bDeleteMode = value
        End Set
    End Property
    Public Property Row() As Integer
        Get
            Return iRow
        End Get
        Set(ByVal value As Integer)
            iRow = value
        End Set
    End Property

#End Region 'Property Procedures

#Region " Event Procedures "

    ''' <summary>
    ''' The grid is queried again only while frmMain.IsDirty_Order is True; clearing it afterwards
    ''' means later entries skip the query until the flag is set again.
    ''' </summary>
    Private Sub frmOrders_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        Me.Cursor = Cursors.WaitCursor
        If frmMain.IsDirty_Order = True Then
            Call LoadGridCode()
            frmMain.IsDirty_Order = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmOrders_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' The three combo boxes are bound before the grid loads, so GetData can later set their
    ''' SelectedValue against lists that already exist; "Cancel" then shows the grid tab, or drops
    ''' to "No Record" when the grid is empty.
    ''' </summary>
    Private Sub frmOrders_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        Call LoadOrders_CustomersComboBox()
        Call LoadOrders_EmployeesComboBox()
        Call LoadOrders_ShippersComboBox()
        Call LoadGridCode()
        Call ShowToolStripItems("Cancel")
        'DataGridView Filter
        Dim dgvFilterManager = New DgvFilterPopup.DgvFilterManager(Me.gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The details view is put in its panel only once the form is on screen, after Load has filled
    ''' the grid.
    ''' </summary>
    Private Sub frmOrders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call Load_Order_Details()
    End Sub


#Region " Sub Routines "

    ''' <summary>
    ''' Only the control at index 0 is removed before the add, so the panel holds one details view
    ''' at a time when Shown runs again.
    ''' </summary>
    Private Sub Load_Order_Details()
        'Call Add the Order_Details to PnlDetail
        If PnlDetail.Controls.Count > 0 Then
            PnlDetail.Controls.RemoveAt(0)
        End If
        PnlDetail.Controls.Add(Me.Order_Details)
        'Probably not necessary to set the dock and Anchor
        Me.Order_Details.Dock = DockStyle.Fill
        PnlDetail.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' ValueMember is CustomerID, so SelectedValue is matched as the string GetData passes and
    ''' SetData reads back with ToString; on an error the message box uses the exception type as its
    ''' caption and the combo stays unbound.
    ''' </summary>
    Private Sub LoadOrders_CustomersComboBox()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim data As List(Of Orders_Customers) = Orders_CustomersData.List
            cbCustomerID.DataSource = data
            cbCustomerID.ValueMember = "CustomerID"
            cbCustomerID.DisplayMember = "CompanyName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Values are EmployeeIDs and GetData sets SelectedValue through Convert.ToInt32, so the
    ''' selection matches the integer values bound here; only FirstName is shown.
    ''' </summary>
    Private Sub LoadOrders_EmployeesComboBox()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim data As List(Of Orders_Employees) = Orders_EmployeesData.List
            cbEmployeeID.DataSource = data
            cbEmployeeID.ValueMember = "EmployeeID"
            cbEmployeeID.DisplayMember = "FirstName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Values are ShipperIDs, matched against the order's ShipVia in GetData.
    ''' </summary>
    Private Sub LoadOrders_ShippersComboBox()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim data As List(Of Orders_Shippers) = Orders_ShippersData.List
            cbShipVia.DataSource = data
            cbShipVia.ValueMember = "ShipperID"
            cbShipVia.DisplayMember = "CompanyName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebinding DataSource replaces the whole list each call; the column formats below go by
    ''' position, so they depend on SelectAll's column order, and with zero rows the toolbar drops
    ''' to Add only.
    ''' </summary>
    Private Sub LoadGridCode()
        'Displays all Records in a DataGridView
        Me.Cursor = Cursors.WaitCursor
        Try
            With gridCode
                'Donot Show Row Numbers
                .RowHeadersVisible = False
                'Database Field Settings
                .DataSource = clsOrdersData.SelectAll
                If .Rows.Count = 0 Then
                    ShowToolStripItems("No Record")
                Else

                    .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' The "c" format shows a number in the current culture's currency, e.g. 32.38
                    ' appears as $32.38 under en-US.
                    .Columns(7).DefaultCellStyle.Format = "c"
                    .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub gridCode_Click(sender As Object, e As EventArgs) Handles gridCode.Click, gridCode.CurrentCellChanged
        'Returns the clicked gridCode Row
        Try
            ' Row is a position in the grid as it is now, not an OrderID. GetData, UpdateRecord,
            ' DeleteRecord and GoBack_To_Grid all read Cells(0) at this index, so it follows the
            ' current row as the mouse, the keys, a sort or a reload move it. The Catch covers a
            ' grid with no current row.
            Row = gridCode.CurrentRow.Index
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current row in Edit mode; an empty grid is ignored, and any error is swallowed so
    ''' the form stays as it was.
    ''' </summary>
    Private Sub gridCode_DoubleClick(sender As Object, e As EventArgs) Handles gridCode.DoubleClick
        Me.Cursor = Cursors.WaitCursor
        Try
            If gridCode.Rows.Count > 0 Then
                'Click on DataGridView
                Call ShowHideTabPages(TPForm, TPGrid)
                Row = gridCode.CurrentRow.Index
                Call Edit()
            End If
        Catch

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Starts a new order: fields are cleared and unlocked, and the customer combo gets focus first
    ''' because VerifyData checks it first.
    ''' </summary>
    Private Sub Add()
        Me.Cursor = Cursors.WaitCursor
        Me.AddMode = True
        Me.EditMode = False
        Me.DeleteMode = False
        Call ClearRecord()
        Call EnableRecord(True)
        cbCustomerID.Select()
        ' The new OrderID is one more than the highest "Order I D" in frmMain.Orders, e.g. 11077
        ' becomes 11078, or 1 when there is no order. nudOrderID is disabled in the designer, so
        ' users cannot change this value, and SetData saves it as the key.
        nudOrderID.Value = frmMain.Orders.AsEnumerable().Select(Function(dr) Convert.ToInt32(dr.Item("Order I D"))).DefaultIfEmpty().Max() + 1
        'Disable the PnlDetail
        PnlDetail.Enabled = False
        ' The details view is pointed at OrderID 0 and loaded with False, unlike True in GetData;
        ' with PnlDetail disabled, no line items can be entered for the new order here.
        Me.Order_Details.OrderID = 0
        Me.Order_Details.LoadGridCode(False)
        Call ShowHideTabPages(TPForm, TPGrid)
        Call ShowToolStripItems("Add")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the form from the database rather than from grid cells: the OrderID comes from
    ''' column 0 at Row, and Select_Record returns the full record or Nothing.
    ''' </summary>
    Private Sub GetData()
        'Cleare Textboxes in the TableLayoutPanel in the TabPage
        Call ClearRecord()
        'SELECT A Record from Code Table based upon actual Selected Row 
        Dim clsOrders As Orders = New Orders()
        clsOrders.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        ' When Nothing comes back, the form stays cleared and the details view keeps whatever
        ' OrderID it had before.
        clsOrders = clsOrdersData.Select_Record(clsOrders)
        'If the record found in the Orders DB table
        If (Not clsOrders Is Nothing) Then
            ' A conversion error stops the fill at that field; the fields after it stay as
            ' ClearRecord left them.
            Try
                nudOrderID.Value = Convert.ToInt32(clsOrders.OrderID)
                ' Each SelectedValue is converted to the type of its combo's ValueMember so it
                ' finds the bound item.
                cbCustomerID.SelectedValue = Convert.ToString(clsOrders.CustomerID)
                cbEmployeeID.SelectedValue = Convert.ToInt32(clsOrders.EmployeeID)
                dtpOrderDate.Value = Convert.ToDateTime(clsOrders.OrderDate)
                dtpRequiredDate.Value = Convert.ToDateTime(clsOrders.RequiredDate)
                ' An order not shipped yet has no date; its box is left unticked.
                If clsOrders.ShippedDate.HasValue Then dtpShippedDate.Value = Convert.ToDateTime(clsOrders.ShippedDate)
                dtpShippedDate.Checked = clsOrders.ShippedDate.HasValue
                cbShipVia.SelectedValue = Convert.ToInt32(clsOrders.ShipVia)
                nudFreight.Value = Convert.ToDecimal(clsOrders.Freight)
                tbShipName.Text = Convert.ToString(clsOrders.ShipName)
                tbShipAddress.Text = Convert.ToString(clsOrders.ShipAddress)
                tbShipCity.Text = Convert.ToString(clsOrders.ShipCity)
                tbShipRegion.Text = Convert.ToString(clsOrders.ShipRegion)
                tbShipPostalCode.Text = Convert.ToString(clsOrders.ShipPostalCode)
                tbShipCountry.Text = Convert.ToString(clsOrders.ShipCountry)
            Catch

            End Try
        End If
        ' Line items load only for an order that was found, with the same OrderID shown in
        ' nudOrderID.
        If (Not clsOrders Is Nothing) Then
            Try
                Me.Order_Details.OrderID = clsOrders.OrderID
                Me.Order_Details.LoadGridCode(True)
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' GetData runs before EnableRecord so the fields are filled first; PnlDetail is enabled so
    ''' line items can be changed with the order.
    ''' </summary>
    Private Sub Edit()
        Me.Cursor = Cursors.WaitCursor
        Me.AddMode = False
        Me.EditMode = True
        Me.DeleteMode = False
        Call GetData()
        Call EnableRecord(True)
        cbCustomerID.Select()
        'Enable the PnlDetail
        PnlDetail.Enabled = True
        Call ShowHideTabPages(TPForm, TPGrid)
        Call ShowToolStripItems("Edit")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the record read-only with line items locked; nothing is removed until Apply and the
    ''' confirmation in DeleteRecord.
    ''' </summary>
    Private Sub Delete()
        Me.Cursor = Cursors.WaitCursor
        Me.AddMode = False
        Me.EditMode = False
        Me.DeleteMode = True
        Call GetData()
        'Disable the PnlDetail
        PnlDetail.Enabled = False
        Call EnableRecord(False)
        Call ShowHideTabPages(TPForm, TPGrid)
        Call ShowToolStripItems("Delete")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' nudOrderID is not in this list, so its enabled state stays as the designer set it, whatever
    ''' the mode.
    ''' </summary>
    Private Sub EnableRecord(ByVal YesNo As Boolean)
        Me.Cursor = Cursors.WaitCursor
        cbCustomerID.Enabled = YesNo
        cbEmployeeID.Enabled = YesNo
        dtpOrderDate.Enabled = YesNo
        dtpRequiredDate.Enabled = YesNo
        dtpShippedDate.Enabled = YesNo
        cbShipVia.Enabled = YesNo
        nudFreight.Enabled = YesNo
        tbShipName.Enabled = YesNo
        tbShipAddress.Enabled = YesNo
        tbShipCity.Enabled = YesNo
        tbShipRegion.Enabled = YesNo
        tbShipPostalCode.Enabled = YesNo
        tbShipCountry.Enabled = YesNo
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Combos go to index -1 so VerifyData fails until the user picks a value; an unticked shipped
    ''' date means no ship date when SetData runs.
    ''' </summary>
    Private Sub ClearRecord()
        Me.Cursor = Cursors.WaitCursor
        nudOrderID.Value = 0
        cbCustomerID.SelectedIndex = -1
        cbEmployeeID.SelectedIndex = -1
        dtpOrderDate.Text = vbNullString
        dtpRequiredDate.Text = vbNullString
        dtpShippedDate.Text = vbNullString
        dtpShippedDate.Checked = False
        cbShipVia.SelectedIndex = -1
        nudFreight.Value = 0
        tbShipName.Text = vbNullString
        tbShipAddress.Text = vbNullString
        tbShipCity.Text = vbNullString
        tbShipRegion.Text = vbNullString
        tbShipPostalCode.Text = vbNullString
        tbShipCountry.Text = vbNullString
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Called after a save succeeds and by Refresh to reload the list and return to the grid tab at
    ''' the same position.
    ''' </summary>
    Private Sub GoBack_To_Grid()
        'Displays All Records
        Me.Cursor = Cursors.WaitCursor
        Dim bSuccess As Boolean = False
        ' The reload makes the first row current, and so Row, so the row to show again is kept.
        Dim iSelect As Integer = Row
        Try
            Call LoadGridCode()
            'GridCode Buttons
            Call ShowToolStripItems("Cancel")
            'Reselect the Row; past the last row, after a delete, Row stays on the current row
            gridCode.CurrentCell = gridCode.Rows(iSelect).Cells(0)
            ' Setting CurrentCell raises CurrentCellChanged, whose handler sets Row to iSelect, so
            ' the grid scrolls to the reselected row.
            gridCode.FirstDisplayedScrollingRowIndex = Row
            bSuccess = True
        Catch
        Finally
            ' When reselection throws, the toolbar is reset to its grid state once more.
            If bSuccess = False Then
                'GridCode Buttons
                Call ShowToolStripItems("Cancel")
            End If
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Leaves without saving; the mode flags and form fields stay until the next Add, Edit or
    ''' Delete replaces them.
    ''' </summary>
    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        Me.Cursor = Cursors.WaitCursor
        Call ShowToolStripItems("Cancel")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butClose_Click(sender As Object, e As EventArgs) Handles butClose.Click
        Me.Cursor = Cursors.WaitCursor
        Close()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sends the form to the save that matches the current mode; each save returns to the grid only
    ''' when it succeeds.
    ''' </summary>
    Private Sub butApply_Click(sender As Object, e As EventArgs) Handles butApply.Click
        Me.Cursor = Cursors.WaitCursor
        If AddMode = True Then
            'Insert
            InsertRecord()
        ElseIf EditMode = True Then
            'Update
            UpdateRecord()
        ElseIf DeleteMode = True Then
            'Delete
            DeleteRecord()
        End If
        ' frmMain is told of a change after any branch, whatever the save's result.
        frmMain.IsDirty(True)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the form into clsOrders, using Nothing for any empty entry; InsertRecord and
    ''' UpdateRecord run VerifyData first, so every combo has a selection and SelectedValue is not
    ''' Nothing when ToString is called.
    ''' </summary>
    Private Sub SetData(ByVal clsOrders As Orders)
        With clsOrders
            ' The key comes from nudOrderID, which Add sets to the next number and GetData sets to
            ' the loaded order.
            .OrderID = If(Not String.IsNullOrEmpty(nudOrderID.Text), Convert.ToInt32(nudOrderID.Value), 0)
            .CustomerID = If(Not String.IsNullOrEmpty(cbCustomerID.SelectedValue.ToString), cbCustomerID.SelectedValue.ToString, Nothing)
            .EmployeeID = If(Not String.IsNullOrEmpty(cbEmployeeID.SelectedValue.ToString), cbEmployeeID.SelectedValue, Nothing)
            .OrderDate = If(Not String.IsNullOrEmpty(dtpOrderDate.Text), CDate(dtpOrderDate.Text), Nothing)
            .RequiredDate = If(Not String.IsNullOrEmpty(dtpRequiredDate.Text), CDate(dtpRequiredDate.Text), Nothing)
            ' The picker always shows a date, so its tick box tells whether the order has shipped.
            .ShippedDate = If(dtpShippedDate.Checked, CDate(dtpShippedDate.Text), New Date?)
            .ShipVia = If(Not String.IsNullOrEmpty(cbShipVia.SelectedValue.ToString), cbShipVia.SelectedValue, Nothing)
            .Freight = If(Not String.IsNullOrEmpty(nudFreight.Text), nudFreight.Value, Nothing)
            .ShipName = If(Not String.IsNullOrEmpty(tbShipName.Text), tbShipName.Text, Nothing)
            .ShipAddress = If(Not String.IsNullOrEmpty(tbShipAddress.Text), tbShipAddress.Text, Nothing)
            .ShipCity = If(Not String.IsNullOrEmpty(tbShipCity.Text), tbShipCity.Text, Nothing)
            .ShipRegion = If(Not String.IsNullOrEmpty(tbShipRegion.Text), tbShipRegion.Text, Nothing)
            .ShipPostalCode = If(Not String.IsNullOrEmpty(tbShipPostalCode.Text), tbShipPostalCode.Text, Nothing)
            .ShipCountry = If(Not String.IsNullOrEmpty(tbShipCountry.Text), tbShipCountry.Text, Nothing)
        End With
    End Sub

    ''' <summary>
    ''' On failure the form stays in Add mode with the values entered, so Apply can be pressed
    ''' again.
    ''' </summary>
    Private Sub InsertRecord()
        Me.Cursor = Cursors.WaitCursor
        Dim clsOrders As Orders = New Orders()
        If (VerifyData() = True) Then
            'Data Passed Verificaition
            Call SetData(clsOrders)
            Dim bSuccess As Boolean = clsOrdersData.Add(clsOrders)
            If bSuccess = True Then
                'Data Added Successfully
                Call GoBack_To_Grid()
            Else
                'Data Insert Failed
                MsgBox("Insert failed.", vbOKOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The stored record is read again by the OrderID at Row and passed with the edited copy, so
    ''' Row must still point at the order that GetData loaded.
    ''' </summary>
    Private Sub UpdateRecord()
        Me.Cursor = Cursors.WaitCursor
        Dim clsOrdersOriginal As Orders = New Orders()
        Dim clsOrdersNew As Orders = New Orders()
        clsOrdersOriginal.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        clsOrdersOriginal = clsOrdersData.Select_Record(clsOrdersOriginal)
        If (VerifyData() = True) Then
            'Data Passed Verificaition
            Call SetData(clsOrdersNew)
            Dim bSuccess As Boolean = clsOrdersData.Update(clsOrdersOriginal, clsOrdersNew)
            If bSuccess = True Then
                'Data Updated Successfully
                Call GoBack_To_Grid()
            Else
                'Data Update Failed
                MsgBox("Update failed.", vbOKOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The key comes from the row at Row; answering No changes nothing and leaves the form in
    ''' Delete mode.
    ''' </summary>
    Private Sub DeleteRecord()
        Me.Cursor = Cursors.WaitCursor
        Dim clsOrders As Orders = New Orders()
        'We only need the ID
        clsOrders.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        'Verify they want to delete the record
        Dim result As DialogResult = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            ' SetData refills the object from the form, which GetData loaded from this same order,
            ' so the key stays the same.
            Call SetData(clsOrders)
            ' Line items are deleted once the order is, using the OrderID that GetData gave the
            ' details view, so a failed order delete keeps them.
            Dim bSuccess As Boolean = clsOrdersData.Delete(clsOrders)
            If bSuccess Then bSuccess = clsOrder_DetailsData.Delete(Order_Details.OrderID)
            If bSuccess = True Then
                'Data Delete Successfully
                Call GoBack_To_Grid()
            Else
                'Data Delete Failed
                MsgBox("Delete failed.", vbOKOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks only the three combos, in order, and stops at the first empty one, e.g. with no
    ''' customer and no shipper only the customer is reported and focused; dates, freight and text
    ''' fields are not checked.
    ''' </summary>
    Private Function VerifyData() As Boolean
        Dim result As Boolean = True
        If cbCustomerID.SelectedIndex = -1 Then
            MsgBox("[Customer I D] is Required", vbOKOnly, "Entry Error")
            result = False
            cbCustomerID.Focus()
        ElseIf cbEmployeeID.SelectedIndex = -1 Then
            MsgBox("[Employee I D] is Required", vbOKOnly, "Entry Error")
            result = False
            cbEmployeeID.Focus()
        ElseIf cbShipVia.SelectedIndex = -1 Then
            MsgBox("[Ship Via] is Required", vbOKOnly, "Entry Error")
            result = False
            cbShipVia.Focus()
        End If
        If result = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Turns off all five buttons and then turns back on only those the new state allows; in Add,
    ''' Edit and Delete only Cancel is on, so no other action can start mid-edit.
    ''' </summary>
    Private Sub ShowToolStripItems(ByVal Item As String)
        Me.Cursor = Cursors.WaitCursor
        bAdd.Enabled = False
        bEdit.Enabled = False
        bDelete.Enabled = False
        bCancel.Enabled = False
        bRefresh.Enabled = False
        Select Case Item
            Case "Add"
                bCancel.Enabled = True
            Case "Edit"
                bCancel.Enabled = True
            Case "Delete"
                bCancel.Enabled = True
            Case "Cancel"
                ' With no rows, the call recurses into "No Record", which turns on Add only; the
                ' outer call then sets the form tab's caption to "Cancel".
                If gridCode.Rows.Count = 0 Then
                    Call ShowToolStripItems("No Record")
                Else
                    bAdd.Enabled = True
                    bEdit.Enabled = True
                    bDelete.Enabled = True
                    bRefresh.Enabled = True
                    Call ShowHideTabPages(TPGrid, TPForm)
                End If
            Case "Refresh"
                bAdd.Enabled = True
                bEdit.Enabled = True
                bDelete.Enabled = True
                bRefresh.Enabled = True
                Call LoadGridCode()
            Case "No Record"
                bAdd.Enabled = True
                Call ShowHideTabPages(TPGrid, TPForm)
        End Select
        ' The form tab's caption shows the state name, so it reads Add, Edit or Delete while a
        ' record is open.
        TPForm.Text = Item.Trim
        TPGrid.Text = "Orders"
        'Order_Details Buttons
        Me.Order_Details.ShowToolStripItems("Cancel")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shrinking the tab strip to one pixel with flat buttons hides the headers, so pages change
    ''' only through SelectedTab here; Hide is not read.
    ''' </summary>
    Private Sub ShowHideTabPages(ByVal Show As TabPage, ByVal Hide As TabPage)
        Me.Cursor = Cursors.WaitCursor
        TC.ItemSize = New Size(0, 1)
        TC.Appearance = TabAppearance.FlatButtons
        TC.SelectedTab = Show
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Item texts must equal the Case strings exactly; every item except Export first resets the
    ''' toolbar by its text, then the matching action runs.
    ''' </summary>
    Private Sub TS_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TS.ItemClicked
        Me.Cursor = Cursors.WaitCursor
        If e.ClickedItem.Text <> "Export" Then
            Call ShowToolStripItems(e.ClickedItem.Text)
            TPForm.Text = e.ClickedItem.Text.Trim
        End If
        ' Export has no case here; bWord, bExcel and bPDF have their own handlers.
        Select Case e.ClickedItem.Text
            Case "Add"
                Call ShowHideTabPages(TPForm, TPGrid)
                'Add
                Call Add()
            Case "Edit"
                Call ShowHideTabPages(TPForm, TPGrid)
                'Edit
                Call Edit()
            Case "Delete"
                Call ShowHideTabPages(TPForm, TPGrid)
                'Delete
                Call Delete()
            Case "Cancel"
                'GridCode Buttons
                Call ShowToolStripItems("Cancel")
            ' Refresh reloads the grid and keeps the current row selected through GoBack_To_Grid.
            Case "Refresh"
                Call GoBack_To_Grid()
        End Select
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' "One" is passed while the form tab shows and "Many" while the grid tab shows; both pass
    ''' gridCode and the form's caption.
    ''' </summary>
    Private Sub bWord_Click(sender As Object, e As EventArgs) Handles bWord.Click
        Me.Cursor = Cursors.WaitCursor
        If TC.SelectedTab Is TPForm Then
            clsNorthwindData.ExportToWord("One", Me.Text, gridCode)
        ElseIf TC.SelectedTab Is TPGrid Then
            clsNorthwindData.ExportToWord("Many", Me.Text, gridCode)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bExcel_Click(sender As Object, e As EventArgs) Handles bExcel.Click
        Me.Cursor = Cursors.WaitCursor
        If TC.SelectedTab Is TPForm Then
            clsNorthwindData.ExportToExcel("One", Me.Text, gridCode)
        ElseIf TC.SelectedTab Is TPGrid Then
            clsNorthwindData.ExportToExcel("Many", Me.Text, gridCode)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Like the Word and Excel exports, with the grid's current row also passed.
    ''' </summary>
    Private Sub bPDF_Click(sender As Object, e As EventArgs) Handles bPDF.Click
        Me.Cursor = Cursors.WaitCursor
        If TC.SelectedTab Is TPForm Then
            clsNorthwindData.ExportToPdf("One", Me.Text, gridCode, gridCode.CurrentRow)
        ElseIf TC.SelectedTab Is TPGrid Then
            clsNorthwindData.ExportToPdf("Many", Me.Text, gridCode, gridCode.CurrentRow)
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region 'Sub Routines

#End Region 'Event Procedures

End Class
