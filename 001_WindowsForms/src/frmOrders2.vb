''' <summary>
''' Drives an orders maintenance form: a grid lists every order, and one set of entry controls
''' shows, adds, edits or deletes a single order. Selecting or clicking a grid row stores its index
''' in Row and runs Display, which reloads that order by ID through clsOrdersData. The toolstrip
''' sets one of the AddMode, EditMode or DeleteMode flags, and ShowToolStripItems enables the
''' matching controls; Apply then dispatches on those flags to InsertRecord, UpdateRecord or
''' DeleteRecord. Each of these returns to the grid on success, and Apply always marks frmMain
''' dirty. Reloads are shared with frmMain through IsDirty_Order2, which is checked whenever the
''' form is entered.
''' </summary>
Public Class frmOrders2

#Region " 1 - Entity Class Data Members - Set Data "

    ''' <summary>
    ''' Order data access: SelectAll feeds the grid, Select_Record loads one order, and Add, Update
    ''' and Delete write changes back.
    ''' </summary>
    Dim clsOrdersData As New OrdersData
    ''' <summary>
    ''' Used only by the export handlers at the end of the form.
    ''' </summary>
    Dim clsNorthwindData As New NorthwindData

#End Region

#Region " 2 - Class Data Properties "

    ''' <summary>
    ''' At most one of the three mode flags is set at a time, by Add, Edit or Delete, and Apply
    ''' reads them in that order; returning to the Cancel state doesn't clear them, it disables
    ''' Apply instead.
    ''' </summary>
    Private bAddMode As Boolean = False
    Public Property AddMode() As Boolean
        Get
            Return bAddMode
        End Get
        Set(ByVal Value As Boolean)
            bAddMode = Value
        End Set
    End Property

    Private bEditMode As Boolean = False
    Public Property EditMode() As Boolean
        Get
            Return bEditMode
        End Get
        Set(ByVal Value As Boolean)
            bEditMode = Value
        End Set
    End Property

    Private bDeleteMode As Boolean = False
    Public Property DeleteMode() As Boolean
        Get
            Return bDeleteMode
        End Get
        Set(ByVal Value As Boolean)
            bDeleteMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Grid row index shared by Display, UpdateRecord, DeleteRecord and GoBack_To_Grid; it is set
    ''' from the current row on click or selection change.
    ''' </summary>
    Private iRow As Integer = 0
    Public Property Row() As Integer
        Get
            Return iRow
        End Get
        Set(ByVal Value As Integer)
            iRow = Value
        End Set
    End Property

#End Region

#Region " 3 - Form Methods & Events "

    ''' <summary>
    ''' Reloads the grid only when frmMain has flagged this form's data as changed, then clears the
    ''' flag so later focus changes don't reload again.
    ''' </summary>
    Private Sub frmOrders2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter
        Cursor = Cursors.WaitCursor

        If (frmMain.IsDirty_Order2 = True) Then
            LoadGridCode()
            frmMain.IsDirty_Order2 = False
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub frmOrders2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means a closed instance can't be shown again.
        Dispose(True)
    End Sub

    Private Sub frmOrders2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The combo boxes are bound before the grid because binding the grid can raise
        ' SelectionChanged, which runs Display and sets each combo's SelectedValue; a value can
        ' only be selected once the list is bound.
        Cursor = Cursors.WaitCursor

        '1 - Add ( Dropdown Menu Code Here )
        LoadOrders_CustomersComboBox() ' 1A
        LoadOrders_EmployeesComboBox() ' 1B
        LoadOrders_ShippersComboBox() ' 1C

        '2 - Add ( Dropdown Menu Code Here )
        LoadGridCode() ' 2A
        ' Starts in the browsing state: entry fields disabled, Apply and Cancel off, or the No
        ' Record state when the grid is empty.
        ShowToolStripItems("Cancel") ' 2B

        '3 - Apply the filter!
        Dim filterManager As New DgvFilterPopup.DgvFilterManager(Me.gridCode)

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' CustomerID values are matched as strings in Display, while the employee and shipper combos
    ''' below are matched as Int32 values.
    ''' </summary>
    Private Sub LoadOrders_CustomersComboBox()
        Cursor = Cursors.WaitCursor
        Try
            Dim clsOrders_CustomersDB As List(Of Orders_Customers) = Orders_CustomersData.List()

            cbCustomerID.DataSource = clsOrders_CustomersDB
            cbCustomerID.ValueMember = "CustomerID"
            cbCustomerID.DisplayMember = "CompanyName"

        Catch ex As Exception
            ' On a load error the message box caption is the exception type, and the combo stays
            ' unbound, so VerifyData will reject any record that needs it.
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub LoadOrders_EmployeesComboBox()
        Cursor = Cursors.WaitCursor
        Try
            Dim clsOrders_EmployeesDB As List(Of Orders_Employees) = Orders_EmployeesData.List()

            cbEmployeeID.DataSource = clsOrders_EmployeesDB
            cbEmployeeID.ValueMember = "EmployeeID"
            cbEmployeeID.DisplayMember = "FirstName"

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub LoadOrders_ShippersComboBox()
        Cursor = Cursors.WaitCursor
        Try
            Dim clsOrders_ShippersDB As List(Of Orders_Shippers) = Orders_ShippersData.List()

            cbShipVia.DataSource = clsOrders_ShippersDB
            cbShipVia.ValueMember = "ShipperID"
            cbShipVia.DisplayMember = "CompanyName"

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub LoadGridCode()
        Cursor = Cursors.WaitCursor
        Try
            With gridCode
                .RowHeadersVisible = False
                ' Rebinds to a fresh SelectAll result on every call, so the grid's row indexes may
                ' change after any insert or delete.
                .DataSource = clsOrdersData.SelectAll

                If (.Rows.Count = 0) Then
                    ' With no orders, only Add stays enabled.
                    ShowToolStripItems("No Record")
                Else
                    ' ClearRecord runs after binding, so any fields that Display filled during the
                    ' bind are blanked until the next click or selection.
                    ClearRecord()
                    '' 1
                    .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    '' 8
                    .Columns(7).DefaultCellStyle.Format = "c"
                    ' Column index 7 uses the "c" format, so it shows as currency in the current
                    ' culture.
                    .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub gridCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridCode.Click
        Cursor = Cursors.WaitCursor
        Try
            ' When there is no current row, CurrentRow is Nothing and the empty Catch swallows the
            ' error, leaving the fields as they were.
            Row = gridCode.CurrentRow.Index
            Display()
        Catch
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including ones raised while the grid is rebinding;
    ''' GoBack_To_Grid detaches this handler to avoid that.
    ''' </summary>
    Private Sub gridCode_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridCode.SelectionChanged
        Cursor = Cursors.WaitCursor
        Try
            Row = gridCode.CurrentRow.Index
            Display()
        Catch
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub Display()
        Cursor = Cursors.WaitCursor
        ClearRecord()

        Dim clsOrders As New Orders

        ' Column 0 holds the order ID, the key used to fetch the full record.
        clsOrders.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)

        ' Select_Record returns Nothing when no order matches; the fields then stay cleared.
        clsOrders = clsOrdersData.Select_Record(clsOrders)

        ' If an order or required date is empty it converts to DateTime.MinValue, which the picker
        ' rejects. The Catch then leaves every later field cleared. A missing shipped date is not
        ' assigned: its tick box shows whether the order has shipped.
        If (clsOrders Is Nothing = False) Then
            Try
                nudOrderID.Value = Convert.ToInt32(clsOrders.OrderID)
                ' Each SelectedValue is given the same type as the combo's ValueMember values, so
                ' the matching item is selected.
                cbCustomerID.SelectedValue = Convert.ToString(clsOrders.CustomerID)
                cbEmployeeID.SelectedValue = Convert.ToInt32(clsOrders.EmployeeID)
                dtpOrderDate.Value = Convert.ToDateTime(clsOrders.OrderDate)
                dtpRequiredDate.Value = Convert.ToDateTime(clsOrders.RequiredDate)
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

        Cursor = Cursors.Default
    End Sub

    Private Sub Add()
        Cursor = Cursors.WaitCursor

        ' Mode flags are set before the controls change, so a later Apply inserts.
        AddMode = True : EditMode = False : DeleteMode = False
        ' Clears every field, including the shipped-date tick, so a new order has no shipped date
        ' unless the user ticks it.
        ClearRecord()
        ShowToolStripItems("Add")
        ' The proposed order ID below is the highest "Order I D" in frmMain.Orders plus one, e.g.
        ' 11077 gives 11078, or 1 with no order. The field's Maximum is 10,000,000.
        cbCustomerID.Select()

        '' 1
        nudOrderID.Value = (From dr_Max In frmMain.Orders Select Convert.ToInt32(dr_Max.Item("Order I D"))).DefaultIfEmpty().Max + 1

        Cursor = Cursors.Default
    End Sub

    Private Sub Edit()
        Cursor = Cursors.WaitCursor

        ' Unlike Add, Edit doesn't clear the fields: TS_ItemClicked runs Display first, so the
        ' fields hold the current row for editing.
        AddMode = False : EditMode = True : DeleteMode = False
        ShowToolStripItems("Edit")
        cbCustomerID.Select()

        Cursor = Cursors.Default
    End Sub

    Private Sub Delete()
        Cursor = Cursors.WaitCursor

        AddMode = False : EditMode = False : DeleteMode = True
        ' Fields stay disabled in Delete mode; the user can only confirm with Apply or back out
        ' with Cancel.
        ShowToolStripItems("Delete")

        Cursor = Cursors.Default
    End Sub

    Private Sub EnableRecord(ByVal YesNo As Boolean)
        Cursor = Cursors.WaitCursor

        ' nudOrderID isn't toggled here, so these calls never make the order ID editable.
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

        Cursor = Cursors.Default
    End Sub

    Private Sub ClearRecord()
        Cursor = Cursors.WaitCursor

        ' The Text assignments below blank the pickers' text; the shipped date's Checked flag is
        ' what SetData later reads.
        nudOrderID.Value = 0
        cbCustomerID.SelectedIndex = -1
        cbEmployeeID.SelectedIndex = -1
        dtpOrderDate.Text = Nothing
        dtpRequiredDate.Text = Nothing
        dtpShippedDate.Text = Nothing
        dtpShippedDate.Checked = False
        cbShipVia.SelectedIndex = -1
        nudFreight.Value = 0
        tbShipName.Text = Nothing
        tbShipAddress.Text = Nothing
        tbShipCity.Text = Nothing
        tbShipRegion.Text = Nothing
        tbShipPostalCode.Text = Nothing
        tbShipCountry.Text = Nothing

        Cursor = Cursors.Default
    End Sub

    Private Sub GoBack_To_Grid()
        Cursor = Cursors.WaitCursor
        ' The handler is detached so that the reload and reselection below don't run Display for
        ' every intermediate row change.
        RemoveHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged

        ' bExit becomes True only when the whole reselection succeeds; otherwise Finally puts the
        ' toolstrip back in the Cancel state.
        Dim bExit As Boolean = False
        Try
            LoadGridCode()
            ShowToolStripItems("Cancel")
            ' Row is still the index from before the reload. After an insert or delete it can
            ' point at a different order, or past the last row, which lands in the Catch: Row and
            ' the entry then follow the current row.
            gridCode.Rows(Row).Selected = True
            gridCode.CurrentCell = gridCode(0, Row)
            gridCode.FirstDisplayedScrollingRowIndex = Row
            gridCode.Focus()
            bExit = True
        Catch
            ' The handler is called directly because it is detached; this syncs Row and the fields
            ' with whatever row the grid now has current.
            gridCode_SelectionChanged(gridCode, EventArgs.Empty)
        Finally
            If (bExit = False) Then ShowToolStripItems("Cancel")
        End Try

        ' Reattached at the end, so user selection changes drive Display again.
        AddHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
        Cursor = Cursors.Default
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Cursor = Cursors.WaitCursor

        ' Drops back to the browsing state without touching the data; the mode flags keep their
        ' values, but Apply is disabled.
        ShowToolStripItems("Cancel")

        Cursor = Cursors.Default
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Cursor = Cursors.WaitCursor

        ' Closing raises FormClosed, which disposes the form.
        Close()

        Cursor = Cursors.Default
    End Sub

    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        Cursor = Cursors.WaitCursor

        ' With no mode flag set, nothing is written, but the dirty flag below is still raised.
        If (AddMode = True) Then
            InsertRecord()
        ElseIf (EditMode = True) Then
            UpdateRecord()
        ElseIf (DeleteMode = True) Then
            DeleteRecord()
        End If

        ' Runs whatever the outcome, including failed checks or writes, so frmMain treats the data
        ' as changed after every Apply.
        frmMain.IsDirty(True)

        Cursor = Cursors.Default
    End Sub

#End Region

#Region " 4 - Control Methods & Events "

#Region " Entity Class & DB Methods & Events "

    ''' <summary>
    ''' Precondition: all three combo boxes have a selection, because SelectedValue is read without
    ''' a null check. Any other field whose control text is empty is stored as Nothing, and the
    ''' shipped date only when its box is ticked.
    ''' </summary>
    Private Sub SetData(ByVal clsOrders As Orders)
        ' 1 - OrderID
        clsOrders.OrderID = If(String.IsNullOrEmpty(nudOrderID.Text) = False, Convert.ToInt32(nudOrderID.Value), 0)
        ' 2 - CustomerID
        clsOrders.CustomerID = If(String.IsNullOrEmpty(cbCustomerID.SelectedValue.ToString) = False, cbCustomerID.SelectedValue.ToString, Nothing)
        ' 3 - EmployeeID
        clsOrders.EmployeeID = If(String.IsNullOrEmpty(cbEmployeeID.SelectedValue.ToString) = False, cbEmployeeID.SelectedValue, Nothing)
        ' 4 - OrderDate
        clsOrders.OrderDate = If(String.IsNullOrEmpty(dtpOrderDate.Text) = False, Convert.ToDateTime(dtpOrderDate.Text), Nothing)
        ' 5 - RequiredDate
        clsOrders.RequiredDate = If(String.IsNullOrEmpty(dtpRequiredDate.Text) = False, Convert.ToDateTime(dtpRequiredDate.Text), Nothing)
        ' 6 - ShippedDate
        clsOrders.ShippedDate = If(dtpShippedDate.Checked, Convert.ToDateTime(dtpShippedDate.Text), New Date?)
        ' 7 - ShipVia
        clsOrders.ShipVia = If(String.IsNullOrEmpty(cbShipVia.SelectedValue.ToString) = False, cbShipVia.SelectedValue, Nothing)
        ' 8 - Freight
        clsOrders.Freight = If(String.IsNullOrEmpty(nudFreight.Text) = False, nudFreight.Value, Nothing)
        ' 9 - ShipName
        clsOrders.ShipName = If(String.IsNullOrEmpty(tbShipName.Text) = False, tbShipName.Text, Nothing)
        ' 10 - ShipAddress
        clsOrders.ShipAddress = If(String.IsNullOrEmpty(tbShipAddress.Text) = False, tbShipAddress.Text, Nothing)
        ' 11 - ShipCity
        clsOrders.ShipCity = If(String.IsNullOrEmpty(tbShipCity.Text) = False, tbShipCity.Text, Nothing)
        ' 12 - ShipRegion
        clsOrders.ShipRegion = If(String.IsNullOrEmpty(tbShipRegion.Text) = False, tbShipRegion.Text, Nothing)
        ' 13 - ShipPostalCode
        clsOrders.ShipPostalCode = If(String.IsNullOrEmpty(tbShipPostalCode.Text) = False, tbShipPostalCode.Text, Nothing)
        ' 14 - ShipCountry
        clsOrders.ShipCountry = If(String.IsNullOrEmpty(tbShipCountry.Text) = False, tbShipCountry.Text, Nothing)

    End Sub

    Private Sub InsertRecord()
        Cursor = Cursors.WaitCursor

        Dim clsOrders As New Orders
        Dim bAnswer As Boolean
        ' VerifyData guarantees the three combo selections that SetData reads without a null
        ' check.
        If (VerifyData() = True) Then

            SetData(clsOrders)

            bAnswer = clsOrdersData.Add(clsOrders)

            ' On success the grid reloads. On failure the form stays in Add mode with the entries
            ' intact, so the user can correct them and apply again.
            If (bAnswer = True) Then
                GoBack_To_Grid()
            Else
                MsgBox("Insert failed.", , "Error")
            End If
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub UpdateRecord()
        Cursor = Cursors.WaitCursor

        Dim clsOrdersOLD As New Orders
        Dim clsOrdersNEW As New Orders
        Dim bAnswer As Boolean

        ' Uses the stored index to fetch the current row's record as it is in the database, before
        ' the edits are read from the form.
        clsOrdersOLD.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        clsOrdersOLD = clsOrdersData.Select_Record(clsOrdersOLD)

        If (VerifyData() = True) Then

            SetData(clsOrdersNEW)

            ' The data layer receives both the stored record and the edited values.
            bAnswer = clsOrdersData.Update(clsOrdersOLD, clsOrdersNEW)

            If (bAnswer = True) Then
                GoBack_To_Grid()
            Else
                MsgBox("Update failed.", , "Error")
            End If
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub DeleteRecord()
        Cursor = Cursors.WaitCursor

        Dim clsOrders As New Orders

        ' SetData below overwrites this ID with nudOrderID, which Display filled from the same
        ' row.
        clsOrders.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)

        ' Nothing is deleted unless the user answers Yes; on No the form stays in Delete mode.
        Dim dr As DialogResult = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (dr = Windows.Forms.DialogResult.Yes) Then

            ' VerifyData isn't called here, so the combo selections SetData needs come from
            ' Display loading the row.
            SetData(clsOrders)

            Dim bAnswer As Boolean = clsOrdersData.Delete(clsOrders)
            If (bAnswer = True) Then
                GoBack_To_Grid()
            Else
                MsgBox("Delete failed.", , "Error")
            End If
        End If
        Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Checks only the three combo boxes, in the order customer, employee, shipper; only the first
    ''' missing one is reported and given focus.
    ''' </summary>
    Private Function VerifyData() As Boolean
        Dim bAns As Boolean = True

        If (cbCustomerID.SelectedIndex = -1) Then
            MsgBox("[Customer I D] is Required", , "Entry Error")
            bAns = False
            cbCustomerID.Focus()
        ElseIf (cbEmployeeID.SelectedIndex = -1) Then
            MsgBox("[Employee I D] is Required", , "Entry Error")
            bAns = False
            cbEmployeeID.Focus()
        ElseIf (cbShipVia.SelectedIndex = -1) Then
            MsgBox("[Ship Via] is Required", , "Entry Error")
            bAns = False
            cbShipVia.Focus()
        End If

        If (bAns = True) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowToolStripItems(ByVal Item As String)
        Cursor = Cursors.WaitCursor
        ' All five toolstrip buttons are turned off and Apply and Cancel on first; each case then
        ' re-enables what its state allows. An unmatched item text keeps these defaults.
        bAdd.Enabled = False
        bEdit.Enabled = False
        bDelete.Enabled = False
        bCancel.Enabled = False
        bRefresh.Enabled = False

        butApply.Enabled = True
        butCancel.Enabled = True

        Select Case Item
            Case "Add"
                EnableRecord(True)
                bCancel.Enabled = True

            Case "Edit"
                EnableRecord(True)
                bCancel.Enabled = True

            Case "Delete"
                EnableRecord(False)
                bCancel.Enabled = True

            Case "Cancel"
                ' An empty grid reroutes to the No Record state, so Edit and Delete are never
                ' offered without a row.
                If (gridCode.Rows.Count = 0) Then
                    ShowToolStripItems("No Record")
                Else
                    EnableRecord(False)
                    bAdd.Enabled = True
                    bEdit.Enabled = True
                    bDelete.Enabled = True
                    bRefresh.Enabled = True

                    butApply.Enabled = False
                    butCancel.Enabled = False
                    gridCode.Focus()
                End If

            ' Sets the browsing buttons and reloads the grid, but doesn't change the entry fields'
            ' enabled state.
            Case "Refresh"
                bAdd.Enabled = True
                bEdit.Enabled = True
                bDelete.Enabled = True
                bRefresh.Enabled = True

                butApply.Enabled = False
                butCancel.Enabled = False

                LoadGridCode()

            ' Add is the only toolstrip button enabled; the entry fields keep whatever enabled
            ' state they had.
            Case "No Record"
                bAdd.Enabled = True
                bRefresh.Enabled = False
                butApply.Enabled = False
                butCancel.Enabled = False

        End Select

        ' The title records the last state, e.g. "Cancel" gives "# 2 - [Orders] - Cancel"; the
        ' exports also use it as their title.
        Text = "# 2 - [Orders] - " & Item.Trim
        Cursor = Cursors.Default
    End Sub

    Private Sub TS_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TS.ItemClicked
        Cursor = Cursors.WaitCursor

        ' Every item except Export sets its button state first, using the item's text as the state
        ' name; a click on Export leaves the mode unchanged.
        If (e.ClickedItem.Text <> "Export") Then ShowToolStripItems(e.ClickedItem.Text)

        Select Case e.ClickedItem.Text
            Case "Add"
                Add()

            Case "Edit"
                ' Display runs before Edit or Delete so the fields, and therefore SetData, reflect
                ' the row that is current now.
                Display()
                Edit()

            Case "Delete"
                Display()
                Delete()

            Case "Cancel"
                ShowToolStripItems("Cancel")

            Case "Refresh"
                LoadGridCode()

        End Select

        Cursor = Cursors.Default
    End Sub

    Public Sub bWord_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bWord_All.Click
        Cursor = Cursors.WaitCursor

        ' "Many" and "One" select the export scope; the form title and grid are passed to the
        ' export routine.
        clsNorthwindData.ExportToWord("Many", Text, gridCode)

        Cursor = Cursors.Default
    End Sub

    Public Sub bWord_Current_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bWord_Current.Click
        Cursor = Cursors.WaitCursor

        clsNorthwindData.ExportToWord("One", Text, gridCode)

        Cursor = Cursors.Default
    End Sub

    Public Sub bExcel_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExcel_All.Click
        Cursor = Cursors.WaitCursor

        clsNorthwindData.ExportToExcel("Many", Text, gridCode)

        Cursor = Cursors.Default
    End Sub

    Public Sub bExcel_Current_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExcel_Current.Click
        Cursor = Cursors.WaitCursor

        clsNorthwindData.ExportToExcel("One", Text, gridCode)

        Cursor = Cursors.Default
    End Sub

    Public Sub bPDF_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPDF_All.Click
        Cursor = Cursors.WaitCursor

        ' The PDF export also receives the current row, which is Nothing when the grid has no
        ' current row.
        clsNorthwindData.ExportToPdf("Many", Text, gridCode, gridCode.CurrentRow)

        Cursor = Cursors.Default
    End Sub

    Public Sub bPDF_Current_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPDF_Current.Click
        Cursor = Cursors.WaitCursor

        clsNorthwindData.ExportToPdf("One", Text, gridCode, gridCode.CurrentRow)

        Cursor = Cursors.Default
    End Sub

#End Region

End Class
