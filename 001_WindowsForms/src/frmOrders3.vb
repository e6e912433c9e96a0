''' <summary>
''' Lists orders in a grid and shows one order at a time in entry fields beside it, where it can be
''' added, edited or deleted. Load fills the three lookup combo boxes, then the grid, then ties the
''' BindingNavigator to the grid rows. A grid click, a selection change or the navigator's position
''' box stores a zero-based index in Row, and Display loads that order from clsOrdersData into the
''' fields. A toolbar click first sets which buttons are enabled through ShowToolStripItems, then
''' Add, Edit or Delete sets one mode flag. butApply_Click routes on that flag to InsertRecord,
''' UpdateRecord or DeleteRecord, and each one reloads the grid through GoBack_To_Grid when it
''' succeeds. The form also reloads its grid on Enter when frmMain has marked its data dirty.
''' </summary>
Public Class frmOrders3

    Private clsOrdersData As New OrdersData
    Private clsNorthwindData As New NorthwindData
    ''' <summary>
    ''' Add, Edit and Delete each set exactly one of these three flags, and butApply_Click tests
    ''' them in Add, Edit, Delete order. The flags are not reset after Apply; the Cancel state
    ''' disables butApply until a new mode is chosen.
    ''' </summary>
    Private bAddMode As Boolean = False
    Private bEditMode As Boolean = False
    Private bDeleteMode As Boolean = False
    ''' <summary>
    ''' Zero-based index of the grid row whose order is shown. Display, UpdateRecord and
    ''' DeleteRecord read the order ID from column 0 of this row, so it must stay within
    ''' gridCode.Rows.
    ''' </summary>
    Private iRow As Integer = 0

#Region "1. Public Data Members"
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

    Public Property Row() As Integer
        Get
            Return iRow
        End Get
        Set(ByVal value As Integer)
            iRow = value
        End Set
    End Property

#End Region

#Region "2. Form Events"
    ''' <summary>
    ''' The flag is cleared after the reload, so entering the form again without a new change
    ''' elsewhere skips the database round trip.
    ''' </summary>
    Private Sub frmOrders3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.Cursor = Cursors.WaitCursor
        'check for IsDirty
        If frmMain.IsDirty_Order3 Then
            LoadGridCode()
            frmMain.IsDirty_Order3 = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmOrders3_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmOrders3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' The combos get their lists before the grid is bound, because binding can raise
        ' SelectionChanged and so Display, which sets SelectedValue on these combos.
        LoadOrders_CustomersComboBox()
        LoadOrders_EmployeesComboBox()
        LoadOrders_ShippersComboBox()
        LoadGridCode()
        ShowToolStripItems("Cancel")
        ' The navigator counts grid rows through BS; the grid events keep BS.Position equal to
        ' Row.
        BS.DataSource = gridCode.Rows                   'for BindingNavigator
        Dim FilterManager = New DgvFilterPopup.DgvFilterManager(gridCode)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "3. Combo Boxes"
    ''' <summary>
    ''' ValueMember is the key that SetData stores on the order and DisplayMember is the text the
    ''' user sees. If loading fails, the error is shown and the combo stays without a list.
    ''' </summary>
    Private Sub LoadOrders_CustomersComboBox()
        Me.Cursor = Cursors.WaitCursor
        'load Orders_Customers
        Try
            Dim Orders_Customers As List(Of Orders_Customers) = Orders_CustomersData.List()
            cbCustomerID.DataSource = Orders_Customers
            cbCustomerID.ValueMember = "CustomerID"
            cbCustomerID.DisplayMember = "CompanyName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern as the customer list, keyed on EmployeeID and showing FirstName.
    ''' </summary>
    Private Sub LoadOrders_EmployeesComboBox()
        Me.Cursor = Cursors.WaitCursor
        'load Orders_Employees
        Try
            Dim Orders_Employees As List(Of Orders_Employees) = Orders_EmployeesData.List()
            cbEmployeeID.DataSource = Orders_Employees
            cbEmployeeID.ValueMember = "EmployeeID"
            cbEmployeeID.DisplayMember = "FirstName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern, keyed on ShipperID; the selected key is stored as the order's ShipVia.
    ''' </summary>
    Private Sub LoadOrders_ShippersComboBox()
        Me.Cursor = Cursors.WaitCursor
        'load Orders_Shippers
        Try
            Dim Orders_Shippers As List(Of Orders_Shippers) = Orders_ShippersData.List()
            cbShipVia.DataSource = Orders_Shippers
            cbShipVia.ValueMember = "ShipperID"
            cbShipVia.DisplayMember = "CompanyName"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "4. Grid Events"
    ''' <summary>
    ''' Rebinds the grid to a fresh clsOrdersData.SelectAll on every call, so edits made elsewhere
    ''' show up. An empty result switches the toolbar to the "No Record" state and leaves the entry
    ''' fields untouched; otherwise the fields are cleared until a row is displayed.
    ''' </summary>
    Private Sub LoadGridCode()
        Me.Cursor = Cursors.WaitCursor
        Try
            With gridCode
                .RowHeadersVisible = False
                .DataSource = clsOrdersData.SelectAll
                If .Rows.Count = 0 Then
                    ShowToolStripItems("No Record")
                Else
                    ClearRecord()

                    'format the columns and/or set column widths
                    .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' The "c" format shows column 7 as currency in the current culture. Column 0
                    ' is also the ID column that Display reads.
                    .Columns(7).DefaultCellStyle.Format = "c"
                    .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' CurrentRow is Nothing when the grid has no current row; the empty Catch swallows that and
    ''' any error from Display, leaving the fields as they were.
    ''' </summary>
    Private Sub gridCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridCode.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Row = gridCode.CurrentRow.Index
            ' Changing BS.Position makes the navigator rewrite its position box, so
            ' SetBindingNavigatorItemPosition runs for the same row.
            BS.Position = Row               'for BindingNavigator
            Display()
        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same body as the click handler. GoBack_To_Grid and SetBindingNavigatorItemPosition detach
    ''' this handler while they change the selection themselves.
    ''' </summary>
    Private Sub gridCode_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridCode.SelectionChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            Row = gridCode.CurrentRow.Index
            BS.Position = Row               'for BindingNavigator
            Display()
        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "5. Data Entry"
    ''' <summary>
    ''' Clears first so no value from the previous order survives. The order is fetched again from
    ''' the database by the ID in column 0 of Row, not read from the grid cells. If Select_Record
    ''' returns Nothing, the fields stay cleared.
    ''' </summary>
    Private Sub Display()
        Me.Cursor = Cursors.WaitCursor
        ClearRecord()
        'load record from database into fields
        Dim clsOrders As New Orders
        clsOrders.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        clsOrders = clsOrdersData.Select_Record(clsOrders)

        If Not clsOrders Is Nothing Then
            Try
                nudOrderID.Value = Convert.ToInt32(clsOrders.OrderID)
                ' SelectedValue selects an item only when the value equals that item's key, so the
                ' customer key is passed as a String and the employee and shipper keys as Integer.
                cbCustomerID.SelectedValue = Convert.ToString(clsOrders.CustomerID)
                cbEmployeeID.SelectedValue = Convert.ToInt32(clsOrders.EmployeeID)
                ' If a stored date is missing it converts to DateTime.MinValue, which the picker
                ' rejects. The Catch then skips the remaining assignments, leaving those fields
                ' cleared. An order not shipped yet has no shipped date: its box is left unticked.
                dtpOrderDate.Value = Convert.ToDateTime(clsOrders.OrderDate)
                dtpRequiredDate.Value = Convert.ToDateTime(clsOrders.RequiredDate)
                If clsOrders.ShippedDate.HasValue Then dtpShippedDate.Value = Convert.ToDateTime(clsOrders.ShippedDate)
                dtpShippedDate.Checked = clsOrders.ShippedDate.HasValue
                cbShipVia.SelectedValue = Convert.ToInt32(clsOrders.ShipVia)
                ' A freight outside nudFreight's Minimum to Maximum range throws here, so, like a
                ' missing date, it leaves the ship fields below it cleared.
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
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The new ID is the highest "Order I D" in frmMain.Orders plus one, e.g. 11077 gives 11078,
    ''' or 1 when frmMain.Orders holds no row.
    ''' </summary>
    Private Sub Add()
        Me.Cursor = Cursors.WaitCursor
        ' These flags send the next Apply to InsertRecord.
        AddMode = True
        EditMode = False
        DeleteMode = False

        ' ClearRecord sets the ID box to 0; the line below replaces it with the new ID.
        ClearRecord()
        ShowToolStripItems("Add")
        cbCustomerID.Select()

        'add MaxID + 1
        nudOrderID.Value = (From r In frmMain.Orders Select Convert.ToInt32(r("Order I D"))).DefaultIfEmpty().Max() + 1

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The entry fields are not reloaded here. TS_ItemClicked calls Display first, so editing
    ''' starts from the stored values of the selected row.
    ''' </summary>
    Private Sub Edit()
        Me.Cursor = Cursors.WaitCursor
        AddMode = False
        EditMode = True
        DeleteMode = False
        ShowToolStripItems("Edit")
        cbCustomerID.Select()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The fields stay disabled, so the user sees the order read-only while deciding. Apply then
    ''' asks for confirmation in DeleteRecord.
    ''' </summary>
    Private Sub Delete()
        Me.Cursor = Cursors.WaitCursor
        AddMode = False
        EditMode = False
        DeleteMode = True
        ShowToolStripItems("Delete")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' nudOrderID is left out, so the order ID is never typed in: Add computes it and Display loads
    ''' it.
    ''' </summary>
    Private Sub EnableRecord(ByVal YesNo As Boolean)
        Me.Cursor = Cursors.WaitCursor
        'enable/disable fields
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

    Private Sub ClearRecord()
        Me.Cursor = Cursors.WaitCursor
        'clear fields
        nudOrderID.Value = 0
        ' With no selection, VerifyData rejects the entry until the user picks a customer, an
        ' employee and a shipper.
        cbCustomerID.SelectedIndex = -1
        cbEmployeeID.SelectedIndex = -1
        dtpOrderDate.Text = Nothing
        dtpRequiredDate.Text = Nothing
        dtpShippedDate.Text = Nothing
        ' With the box unticked, SetData stores no shipped date unless the user ticks it.
        dtpShippedDate.Checked = False
        cbShipVia.SelectedIndex = -1
        nudFreight.Value = 0
        tbShipName.Text = Nothing
        tbShipAddress.Text = Nothing
        tbShipCity.Text = Nothing
        tbShipRegion.Text = Nothing
        tbShipPostalCode.Text = Nothing
        tbShipCountry.Text = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GoBack_To_Grid()
        Me.Cursor = Cursors.WaitCursor
        'set up for the current record in the grid
        RemoveHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
        Dim GoodUpdate As Boolean = False
        ' Row is not changed here, so after the reload the previously selected index is selected
        ' again. If that index is now past the end, for example after deleting the last row, the
        ' selection throws, Row and the entry follow the current row, and Finally restores the
        ' Cancel state.
        Try
            'load the grid
            LoadGridCode()

            'first display the buttons...
            ShowToolStripItems("Cancel")

            'then select the proper row...
            gridCode.Rows(Row).Selected = True
            ' Setting CurrentCell moves CurrentRow as well, which later reads of CurrentRow rely
            ' on, such as the PDF export.
            gridCode.CurrentCell = gridCode(0, Row)
            ' Scrolls so the reselected row is the first visible one.
            gridCode.FirstDisplayedScrollingRowIndex = Row

            'ready for user input
            gridCode.Focus()
            GoodUpdate = True
        Catch
            gridCode_SelectionChanged(gridCode, EventArgs.Empty)
        Finally
            'if for any reason the update failed, display the menu...
            If Not GoodUpdate Then ShowToolStripItems("Cancel")
        End Try
        'reset the event wireups
        AddHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "6. Buttons"
    ''' <summary>
    ''' Returns to browsing without saving. The mode flags keep their values, but butApply is
    ''' disabled in the Cancel state.
    ''' </summary>
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Cursor = Cursors.WaitCursor
        ShowToolStripItems("Cancel")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Cursor = Cursors.WaitCursor
        ' Closing raises FormClosed, which disposes the form.
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        Me.Cursor = Cursors.WaitCursor
        ' With no flag set, for example before any toolbar choice, nothing is written.
        If AddMode Then
            'add
            InsertRecord()
        ElseIf EditMode Then
            'update
            UpdateRecord()
        ElseIf DeleteMode Then
            'delete
            DeleteRecord()
        End If
        'notifies the rest of the application that a change has occured
        frmMain.IsDirty(True)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "7. CRUDS Logic"
    ''' <summary>
    ''' Blank fields, and a shipped date whose box is not ticked, are stored as Nothing. Callers
    ''' must make sure the three combo boxes have a selection, since SelectedValue.ToString() is
    ''' called on each. Dates are parsed back from the picker's short-format text, so any time of
    ''' day is dropped.
    ''' </summary>
    Private Sub SetData(ByVal clsOrders As Orders)
        With clsOrders
            ' The ID box's Text is empty only if the user cleared it; the ID is then stored as 0.
            .OrderID = If(Not String.IsNullOrEmpty(nudOrderID.Text), Convert.ToInt32(nudOrderID.Value), 0)
            .CustomerID = If(Not String.IsNullOrEmpty(cbCustomerID.SelectedValue.ToString()), cbCustomerID.SelectedValue.ToString(), Nothing)
            .EmployeeID = If(Not String.IsNullOrEmpty(cbEmployeeID.SelectedValue.ToString()), CType(cbEmployeeID.SelectedValue, Integer?), Nothing)
            .OrderDate = If(Not String.IsNullOrEmpty(dtpOrderDate.Text), CType(dtpOrderDate.Text, Date?), Nothing)
            .RequiredDate = If(Not String.IsNullOrEmpty(dtpRequiredDate.Text), CType(dtpRequiredDate.Text, Date?), Nothing)
            .ShippedDate = If(dtpShippedDate.Checked, CType(dtpShippedDate.Text, Date?), Nothing)
            .ShipVia = If(Not String.IsNullOrEmpty(cbShipVia.SelectedValue.ToString()), CType(cbShipVia.SelectedValue, Integer?), Nothing)
            .Freight = If(Not String.IsNullOrEmpty(nudFreight.Text), CType(nudFreight.Value, Decimal?), Nothing)
            .ShipName = If(Not String.IsNullOrEmpty(tbShipName.Text), tbShipName.Text, Nothing)
            .ShipAddress = If(Not String.IsNullOrEmpty(tbShipAddress.Text), tbShipAddress.Text, Nothing)
            .ShipCity = If(Not String.IsNullOrEmpty(tbShipCity.Text), tbShipCity.Text, Nothing)
            .ShipRegion = If(Not String.IsNullOrEmpty(tbShipRegion.Text), tbShipRegion.Text, Nothing)
            .ShipPostalCode = If(Not String.IsNullOrEmpty(tbShipPostalCode.Text), tbShipPostalCode.Text, Nothing)
            .ShipCountry = If(Not String.IsNullOrEmpty(tbShipCountry.Text), tbShipCountry.Text, Nothing)
        End With
    End Sub

    ''' <summary>
    ''' If VerifyData fails, nothing is saved and the form stays in Add mode so the user can fix the
    ''' entry.
    ''' </summary>
    Private Sub InsertRecord()
        Me.Cursor = Cursors.WaitCursor
        Dim clsOrders As New Orders
        If VerifyData() Then
            SetData(clsOrders)
            ' On failure, the message is shown and the entry and Add mode are kept, so Apply can
            ' be tried again.
            Dim GoodUpdate As Boolean = clsOrdersData.Add(clsOrders)
            If GoodUpdate Then
                GoBack_To_Grid()
                BS.ResetBindings(True)              'allows BindingNavigator to update its count
            Else
                MsgBox("Insert failed.", MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub UpdateRecord()
        Me.Cursor = Cursors.WaitCursor
        'load original record from database into arrays
        Dim clsOriginal As New Orders
        ' The original is read for the order at Row, which is the one Display loaded when Edit was
        ' chosen. SetData takes the ID from nudOrderID, which cannot be edited, so both records
        ' carry the same ID.
        clsOriginal.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        clsOriginal = clsOrdersData.Select_Record(clsOriginal)

        'load modified record from form into arrays
        Dim clsOrders As New Orders
        If VerifyData() Then
            SetData(clsOrders)
            ' clsOrdersData.Update receives both the stored record and the edited one.
            Dim GoodUpdate As Boolean = clsOrdersData.Update(clsOriginal, clsOrders)
            If GoodUpdate Then
                GoBack_To_Grid()
            Else
                MsgBox("Update failed.", MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DeleteRecord()
        Me.Cursor = Cursors.WaitCursor
        'load original record from database into arrays
        Dim clsOrders As New Orders
        ' SetData below overwrites every field, including this ID, from the entry fields. Display
        ' filled them from the same order when Delete was chosen.
        clsOrders.OrderID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)
        Dim Result As DialogResult = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Result = DialogResult.Yes Then
            SetData(clsOrders)
            Dim GoodUpdate As Boolean = clsOrdersData.Delete(clsOrders)
            If GoodUpdate Then
                GoBack_To_Grid()
                BS.ResetBindings(True)   'allows BindingNavigator to update its count
            Else
                MsgBox("Delete failed.", MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only the three combo boxes are required, and they are checked in order. Only the first empty
    ''' one is reported and focused; for example, with no customer and no shipper only the customer
    ''' message appears. Dates and text fields are not checked.
    ''' </summary>
    Private Function VerifyData() As Boolean
        Dim bGoodData As Boolean = True
        If cbCustomerID.SelectedIndex = -1 Then
            MsgBox("[Customer I D] is Required", MsgBoxStyle.OkOnly, "Entry Error")
            bGoodData = False
            cbCustomerID.Focus()
        ElseIf cbEmployeeID.SelectedIndex = -1 Then
            MsgBox("[Employee I D] is Required", MsgBoxStyle.OkOnly, "Entry Error")
            bGoodData = False
            cbEmployeeID.Focus()
        ElseIf cbShipVia.SelectedIndex = -1 Then
            MsgBox("[Ship Via] is Required", MsgBoxStyle.OkOnly, "Entry Error")
            bGoodData = False
            cbShipVia.Focus()
        End If

        If bGoodData Then
            'everything checks OK, keep going
            Return True
        Else
            'error in the data found
            Return False
        End If
    End Function

    ''' <summary>
    ''' Every call first sets a baseline (all toolbar items off, Apply and Cancel buttons on), then
    ''' enables items for the named state. A name not in the list keeps that baseline.
    ''' </summary>
    Private Sub ShowToolStripItems(ByVal Item As String)
        Me.Cursor = Cursors.WaitCursor
        'show only the 'OK' menu items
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
                ' With an empty grid this recurses into "No Record". The outer call then sets the
                ' title last, so the title ends in "Cancel", not "No Record".
                If gridCode.Rows.Count = 0 Then
                    ShowToolStripItems("No Record")
                Else
                    EnableRecord(False)
                    bAdd.Enabled = True
                    bEdit.Enabled = True
                    bDelete.Enabled = True
                    bRefresh.Enabled = True
                    butApply.Enabled = False
                    butCancel.Enabled = False
                    gridCode.Focus()                                    'ready for user input
                End If
            ' LoadGridCode may switch the toolbar to "No Record" itself if the reloaded grid is
            ' empty.
            Case "Refresh"
                bAdd.Enabled = True
                bEdit.Enabled = True
                bDelete.Enabled = True
                bRefresh.Enabled = True
                butApply.Enabled = False
                butCancel.Enabled = False
                LoadGridCode()
            ' Edit and Delete stay off from the baseline because there is no row to act on.
            ' EnableRecord is not called, so the fields keep their current enabled state.
            Case "No Record"
                bAdd.Enabled = True
                bRefresh.Enabled = False
                butApply.Enabled = False
                butCancel.Enabled = False
        End Select
        ' For example, Item "Edit" gives the title "# 3 - [Orders] - Edit". The exports pass this
        ' title on.
        Me.Text = "# 3 - [Orders] - " + Item.Trim
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Dispatch is by the item's displayed Text, so the texts must match these Case labels exactly.
    ''' The toolbar state is set before the action runs.
    ''' </summary>
    Private Sub TS_ItemClicked(ByVal sender As Object _
    , ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles TS.ItemClicked
        Me.Cursor = Cursors.WaitCursor
        If e.ClickedItem.Text <> "Export" And e.ClickedItem.Text <> "Splitter" Then
            ShowToolStripItems(e.ClickedItem.Text)
        End If

        Select Case e.ClickedItem.Text
            Case "Add"
                Add()
            Case "Edit"
                ' Reloading first discards any unsaved values and shows the stored order before
                ' editing starts.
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
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "8. Export ToDocument"
    Public Sub bWord_All_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bWord_All.Click
        Me.Cursor = Cursors.WaitCursor
        ' "Many" exports every grid row and "One" the current one, with the window title passed
        ' along.
        clsNorthwindData.ExportToWord("Many", Me.Text, gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub bWord_Current_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bWord_Current.Click
        Me.Cursor = Cursors.WaitCursor
        clsNorthwindData.ExportToWord("One", Me.Text, gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub bExcel_All_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bExcel_All.Click
        Me.Cursor = Cursors.WaitCursor
        clsNorthwindData.ExportToExcel("Many", Me.Text, gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub bExcel_Current_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bExcel_Current.Click
        Me.Cursor = Cursors.WaitCursor
        clsNorthwindData.ExportToExcel("One", Me.Text, gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub bPDF_All_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bPDF_All.Click
        Me.Cursor = Cursors.WaitCursor
        ' The PDF export also receives the current row, which is Nothing when the grid has no
        ' current row.
        clsNorthwindData.ExportToPdf("Many", Me.Text, gridCode, gridCode.CurrentRow)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub bPDF_Current_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bPDF_Current.Click
        Me.Cursor = Cursors.WaitCursor
        clsNorthwindData.ExportToPdf("One", Me.Text, gridCode, gridCode.CurrentRow)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "9. TableLayoutPanel"
    ''' <summary>
    ''' The position box is 1-based and Row is 0-based, so typing 5 selects grid row index 4. Text
    ''' that is not a number, or is out of range, throws; the Catch then leaves the selection as it
    ''' was, puts SelectionChanged back in place, and Row, the position and the entry back on the
    ''' current row.
    ''' </summary>
    Private Sub SetBindingNavigatorItemPosition()
        'this code hooks up the previous/next buttons with the current row in the grid
        Me.Cursor = Cursors.WaitCursor
        Try
            ' An empty box, which appears while the user is typing, is ignored instead of being
            ' treated as an error.
            If gridCode.Rows.Count > 0 And BindingNavigatorPositionItem.Text.Trim <> "" Then
                Row = Convert.ToInt32(BindingNavigatorPositionItem.Text.Trim) - 1
                ' Detached so the selection below does not run gridCode_SelectionChanged, which
                ' would set BS.Position and change this box's text again.
                RemoveHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
                gridCode.Rows(Row).Selected = True
                gridCode.CurrentCell = gridCode(0, Row)
                AddHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
                Display()
            End If
        Catch
            ' Removing before adding leaves exactly one subscription whether the throw came before
            ' or after the RemoveHandler above, because removing a handler that is not attached
            ' does nothing.
            RemoveHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
            AddHandler gridCode.SelectionChanged, AddressOf gridCode_SelectionChanged
            gridCode_SelectionChanged(gridCode, EventArgs.Empty)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fires both when the user types a position and when the navigator rewrites the box after
    ''' BS.Position changes.
    ''' </summary>
    Private Sub BindingNavigatorPositionItem_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BindingNavigatorPositionItem.TextChanged
        SetBindingNavigatorItemPosition()
    End Sub
#End Region

#Region "10. SplitContainer"
    ''' <summary>
    ''' Collapsing one panel lets the other fill the container; bSplitBoth shows both again.
    ''' </summary>
    Private Sub bSplitGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSplitGrid.Click
        SC.Panel1Collapsed = False
        SC.Panel2Collapsed = True
    End Sub

    Private Sub bSplitEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSplitEntry.Click
        SC.Panel1Collapsed = True
        SC.Panel2Collapsed = False
    End Sub

    Private Sub bSplitBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSplitBoth.Click
        SC.Panel1Collapsed = False
        SC.Panel2Collapsed = False
    End Sub
#End Region

End Class
