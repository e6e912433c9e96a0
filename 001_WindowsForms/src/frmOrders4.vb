' Shows the orders in the grid gridCode, lets the user edit, add and delete rows, and exports the
' grid to Word, Excel or PDF. LoadGridCode binds the grid to the data from OrdersData.Open. It
' then swaps the columns at indexes 1 to 6 for lookup combo boxes and date pickers. Editing a cell
' sets the dirty flag, which the close prompt checks. Save, both delete paths and a Yes at that
' prompt all go through bSave's Click handler. New rows get their key in RowValidated from
' frmMain.Orders.
Imports System.Windows.Forms

Public Class frmOrders4
    ''' <summary>
    ''' One instance serves every load and save, so Open and Save work on the same object for the
    ''' life of the form.
    ''' </summary>
    Dim clsOrdersData As OrdersData = New OrdersData
    Dim clsNorthwindData As NorthwindData = New NorthwindData
    ''' <summary>
    ''' Set by any finished cell edit and cleared by Save, Cancel, or a No at the close prompt; only
    ''' FormClosing reads it.
    ''' </summary>
    Dim dirty As Boolean = False
    ''' <summary>
    ''' Zero means no key is waiting. RowValidated computes a key when this is zero and resets it to
    ''' zero once the key is written. If the last row already has a key, the computed value is kept
    ''' for the next validation.
    ''' </summary>
    Dim newrow As Integer = 0

    ''' <summary>
    ''' Reloads only when frmMain.IsDirty_Order4 is set, then clears it, so later entries without a
    ''' new flag keep the current grid and any unsaved edits.
    ''' </summary>
    Private Sub frmOrders4_Enter(sender As Object, e As System.EventArgs) Handles Me.Enter
        Me.Cursor = Cursors.WaitCursor
        If frmMain.IsDirty_Order4 Then
            LoadGridCode()
            frmMain.IsDirty_Order4 = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmOrders4_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadGridCode()
        Dim manager As DgvFilterPopup.DgvFilterManager = New DgvFilterPopup.DgvFilterManager(gridCode)
    End Sub

    Private Sub frmOrders4_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed follows FormClosing, so a save chosen at the close prompt has already
        ' finished before the form is disposed.
        MyBase.Dispose(True)
    End Sub

    ''' <summary>
    ''' A Yes saves through bSave's Click handler before this handler returns. Either answer lets
    ''' the form close, because this handler never cancels closing.
    ''' </summary>
    Private Sub frmOrders4_FormClosing(sender As Object, e As System.EventArgs) Handles MyBase.FormClosing
        If dirty Then
            Dim msg As DialogResult = MessageBox.Show("Save Changes?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msg = Windows.Forms.DialogResult.Yes Then
                bSave.PerformClick()
            Else
                MsgBox("Changes NOT saved.", MsgBoxStyle.Information, "Save")
                dirty = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The six helpers below each remove the generated column at a fixed index and insert their own
    ''' at that same index. This keeps the count and order of columns unchanged, so each helper's
    ''' index stays valid after the one before it. Each helper catches its own errors, so one
    ''' failing lookup does not stop the rest.
    ''' </summary>
    Private Sub LoadGridCode()
        Me.Cursor = Cursors.WaitCursor
        Try
            With gridCode
                ' Mono's grid fails to size columns by their cells while it binds or swaps them, so
                ' the sizing waits until the columns are in place.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                ' Column 0 is the key and column 7 the amount, by the position of each column in
                ' the bound data. The columns of an earlier binding go first, so that a reload
                ' (Cancel, Enter) finds the same positions.
                .DataSource = Nothing
                .Columns.Clear()
                .DataSource = clsOrdersData.Open
                ' gray background, read-only primary key
                .Columns(0).DefaultCellStyle.BackColor = Color.LightGray
                .Columns(0).ReadOnly = True
                ' primary key column - right justified
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' currency column - right justified
                .Columns(7).DefaultCellStyle.Format = "c"
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' populate each ComboBox column
            LoadCustomerID_ComboBox(gridCode)
            LoadEmployeeID_ComboBox(gridCode)
            LoadShipVia_ComboBox(gridCode)

            ' populate each DateTimePicker column
            LoadOrderDate_DateTimePicker(gridCode)
            LoadRequiredDate_DateTimePicker(gridCode)
            LoadShippedDate_DateTimePicker(gridCode)
            ' If an exception jumps to the Catch before this line, sizing stays at None until the
            ' next load succeeds.
            gridCode.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The cell holds the order's CustomerID taken from the lookup list, and the drop-down shows
    ''' the matching CompanyName.
    ''' </summary>
    Private Sub LoadCustomerID_ComboBox(ByVal Grid As DataGridView)
        Try
            Dim List As List(Of Orders_Customers) = Orders_CustomersData.List()
            Dim CustomerID As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
            With CustomerID
                .HeaderText = "Customer I D"
                .DataSource = List  ' Lookup table data
                .DataPropertyName = "Customer I D"  ' Data field
                .ValueMember = "CustomerID"   ' Lookup table field (underlying value)
                .DisplayMember = "CompanyName"   ' Lookup table field (caption)
            End With
            ' Column 1 is the one bound to the Customer I D field, by its position in the data
            ' from Open.
            Grid.Columns.RemoveAt(1)
            Grid.Columns.Insert(1, CustomerID)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for column 2: the EmployeeID value is stored and the FirstName is shown.
    ''' </summary>
    Private Sub LoadEmployeeID_ComboBox(ByVal Grid As DataGridView)
        Try
            Dim List As List(Of Orders_Employees) = Orders_EmployeesData.List()
            Dim EmployeeID As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
            With EmployeeID
                .HeaderText = "Employee I D"
                .DataSource = List  ' Lookup table data
                .DataPropertyName = "Employee I D"  ' Data field
                .ValueMember = "EmployeeID"   ' Lookup table field (underlying value)
                .DisplayMember = "FirstName"   ' Lookup table field (caption)
            End With
            Grid.Columns.RemoveAt(2)
            Grid.Columns.Insert(2, EmployeeID)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Column 6 sits just before the amount at column 7, which keeps its position because the swap
    ''' neither adds nor removes a column.
    ''' </summary>
    Private Sub LoadShipVia_ComboBox(ByVal Grid As DataGridView)
        Try
            Dim List As List(Of Orders_Shippers) = Orders_ShippersData.List()
            Dim ShipVia As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
            With ShipVia
                .HeaderText = "Ship Via"
                .DataSource = List  ' Lookup table data
                .DataPropertyName = "Ship Via"  ' Data field
                .ValueMember = "ShipperID"   ' Lookup table field (underlying value)
                .DisplayMember = "CompanyName"   ' Lookup table field (caption)
            End With
            Grid.Columns.RemoveAt(6)
            Grid.Columns.Insert(6, ShipVia)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The three date helpers differ only in their header, bound field and index (3, 4, 5), and
    ''' they need no lookup list.
    ''' </summary>
    Private Sub LoadOrderDate_DateTimePicker(ByVal Grid As DataGridView)
        Try
            Dim RowDate As CalendarColumn = New CalendarColumn
            With RowDate
                .HeaderText = "Order Date"
                .DataPropertyName = "Order Date"
            End With
            Grid.Columns.RemoveAt(3)
            Grid.Columns.Insert(3, RowDate)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
    End Sub

    Private Sub LoadRequiredDate_DateTimePicker(ByVal Grid As DataGridView)
        Try
            Dim RowDate As CalendarColumn = New CalendarColumn
            With RowDate
                .HeaderText = "Required Date"
                .DataPropertyName = "Required Date"
            End With
            Grid.Columns.RemoveAt(4)
            Grid.Columns.Insert(4, RowDate)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
    End Sub

    Private Sub LoadShippedDate_DateTimePicker(ByVal Grid As DataGridView)
        Try
            Dim RowDate As CalendarColumn = New CalendarColumn
            With RowDate
                .HeaderText = "Shipped Date"
                .DataPropertyName = "Shipped Date"
            End With
            Grid.Columns.RemoveAt(5)
            Grid.Columns.Insert(5, RowDate)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Fires whenever a cell leaves edit mode, even if the value did not change, so the close
    ''' prompt can appear with nothing really edited.
    ''' </summary>
    Private Sub gridCode_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridCode.CellEndEdit
        dirty = True
    End Sub

    ''' <summary>
    ''' The whole grid goes to Save. dirty is cleared after the call whether or not anything was
    ''' stored.
    ''' </summary>
    Private Sub bSave_Click(sender As System.Object, e As System.EventArgs) Handles bSave.Click
        Me.Cursor = Cursors.WaitCursor
        clsOrdersData.Save(gridCode)
        dirty = False
        frmMain.IsDirty(True)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bDelete_Click(sender As System.Object, e As System.EventArgs) Handles bDelete.Click
        Me.Cursor = Cursors.WaitCursor
        Dim msg As DialogResult = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The question is asked before the row is checked. With no current row, or only the
        ' new-row placeholder selected, a Yes does nothing.
        If msg = Windows.Forms.DialogResult.Yes AndAlso gridCode.CurrentRow IsNot Nothing AndAlso Not gridCode.CurrentRow.IsNewRow Then
            ' The bound row itself is deleted, and the grid's pending edit dropped, so that no blank
            ' row is left for the Save to store.
            CType(gridCode.CurrentRow.DataBoundItem, DataRowView).Delete()
            gridCode.BindingContext(gridCode.DataSource).CancelCurrentEdit()
            ' Saves at once, so the deletion is never left pending for the close prompt.
            bSave.PerformClick()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rows.Count - 2 assumes the final grid row is the new-row placeholder. For example, with 4
    ''' data rows and the placeholder, Count is 5 and index 3 is the newest data row. If the highest
    ''' Order I D in frmMain.Orders is 250, that row gets 251, but only when its key cell is blank.
    ''' </summary>
    Private Sub gridCode_RowValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridCode.RowValidated
        ' A failed lookup ends in the Catch, leaving the key unset; an empty Orders list gives 1.
        Try
            ' get the next primary key value
            If newrow = 0 Then newrow = (From rw In frmMain.Orders Select Sequence = Convert.ToInt32(rw("Order I D"))).DefaultIfEmpty().Max + 1
            ' set the primary key value into the last row of the datagridview
            If gridCode.Rows(gridCode.Rows.Count - 2).Cells(0).Value.ToString.Trim = "" Then
                gridCode.Rows(gridCode.Rows.Count - 2).Cells(0).Value = newrow
                newrow = 0
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A No cancels the removal, so the row stays and UserDeletedRow never fires for it.
    ''' </summary>
    Private Sub gridCode_UserDeletingRow(sender As System.Object, e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles gridCode.UserDeletingRow
        Me.Cursor = Cursors.WaitCursor
        Dim msg As DialogResult = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msg = Windows.Forms.DialogResult.Yes Then
            ' The grid removes the row after this event; UserDeletedRow then saves.
            e.Cancel = False
        Else
            e.Cancel = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves right after the user's removal, matching bDelete, which also saves immediately.
    ''' </summary>
    Private Sub gridCode_UserDeletedRow(sender As System.Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles gridCode.UserDeletedRow
        bSave.PerformClick()
    End Sub

    Private Sub bCancel_Click(sender As System.Object, e As System.EventArgs) Handles bCancel.Click
        ' Refresh the grid - discard all changes
        dirty = False
        ' dirty is cleared first, so closing right after a Cancel does not prompt. The reload also
        ' rebuilds the lookup and date columns.
        LoadGridCode()
    End Sub

    Private Sub bWord_Click(sender As System.Object, e As System.EventArgs) Handles bWord.Click
        Me.Cursor = Cursors.WaitCursor
        ' Each export passes the literal "Many" and the form's title. The PDF export also receives
        ' the current row, which may be Nothing when no row is selected.
        clsNorthwindData.ExportToWord("Many", Me.Text, gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bExcel_Click(sender As System.Object, e As System.EventArgs) Handles bExcel.Click
        Me.Cursor = Cursors.WaitCursor
        clsNorthwindData.ExportToExcel("Many", Me.Text, gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bPDF_Click(sender As System.Object, e As System.EventArgs) Handles bPDF.Click
        Me.Cursor = Cursors.WaitCursor
        clsNorthwindData.ExportToPdf("Many", Me.Text, gridCode, gridCode.CurrentRow)
        Me.Cursor = Cursors.Default
    End Sub
End Class
