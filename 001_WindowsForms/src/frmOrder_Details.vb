''' <summary>
''' Lets the user browse, add, edit and delete the order detail lines of the order held in OrderID,
''' using a two-page tab control: a grid page and a single-record form page. Toolbar clicks and a
''' grid double-click set one of three mode flags and open the form page. Apply then dispatches on
''' those flags to insert, update or delete through clsOrder_DetailsData, and GoBack_To_Grid reloads
''' the grid and reselects the row. Row holds the grid index whose column 0 supplies the record ID
''' for every lookup. ShowToolStripItems enables the toolbar buttons for each state. OrderID must be
''' set before LoadGridCode is called.
''' </summary>
Public Class frmOrder_Details

#Region " Variables "
    ''' <summary>
    ''' One shared data-access instance serves the grid query, the single-record lookups and every
    ''' insert, update and delete on this form.
    ''' </summary>
    Dim clsOrder_DetailsData As New Order_DetailsData         ' Class (tblOrder_Details)
    Dim clsNorthwindData As New NorthwindData                 ' Class (Northwind Database)
    ''' <summary>
    ''' Add, Edit and Delete each set exactly one of these three flags and clear the other two;
    ''' butApply_Click tests them in the order Add, Edit, Delete.
    ''' </summary>
    Dim bAddMode As Boolean = False                           ' Add Mode
    Dim bEditMode As Boolean = False                          ' Edit Mode
    Dim bDeleteMode As Boolean = False                        ' Delete Mode
    ''' <summary>
    ''' This is a position in gridCode.Rows, not a record ID; the ID is read from cell 0 of that
    ''' row, so it goes stale if the grid is re-sorted or reloaded without Row being updated.
    ''' </summary>
    Dim iRow As Integer = 0                                   ' Grid Code Row ID
    ''' <summary>
    ''' Filters the grid query and fills the locked order field of a new line.
    ''' </summary>
    Public OrderID As Integer                                 ' Order ID
#End Region

#Region " Properties "
    Public Property AddMode() As Boolean
        '## Add Mode
        Get
            Return bAddMode
        End Get
        Set(ByVal value As Boolean)
            bAddMode = value
        End Set
    End Property

    Public Property EditMode() As Boolean
        '## Edit Mode
        Get
            Return bEditMode
        End Get
        Set(ByVal value As Boolean)
            bEditMode = value
        End Set
    End Property

    Public Property DeleteMode() As Boolean
        '## Delete Mode
        Get
            Return bDeleteMode
        End Get
        Set(ByVal value As Boolean)
            bDeleteMode = value
        End Set
    End Property

    Public Property Row() As Integer
        '## Grid Row 
        Get
            Return iRow
        End Get
        Set(ByVal value As Integer)
            iRow = value
        End Set
    End Property

#End Region

#Region " Routines "
    ''' <summary>
    ''' Fills the product list first, so GetData can later select a product by its ID.
    ''' </summary>
    Private Sub frmOrder_Details_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '## On Form Load
        Me.Cursor = Cursors.WaitCursor
        LoadOrder_Details_ProductsComboBox()
        ' With the grid not yet filled, this falls through to the No Record state, leaving only
        ' Add enabled.
        ShowToolStripItems("Cancel")
        ' Constructing the DgvFilterPopup manager over gridCode attaches its column filter popups
        ' to the grid headers.
        Dim fm As New DgvFilterPopup.DgvFilterManager(gridCode)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' ValueMember makes SelectedValue the product's ID, which GetData writes and SetData reads.
    ''' DisplayMember shows the name. A load error is shown and the list stays empty.
    ''' </summary>
    Private Sub LoadOrder_Details_ProductsComboBox()
        '## Load ProductsComboBox 
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim List As List(Of Order_Details_Products) = Order_Details_ProductsData.List()
            cbProductID.DataSource = List
            cbProductID.ValueMember = "ProductID"
            cbProductID.DisplayMember = "ProductName"
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Code elsewhere depends on the column layout: column 0 is the record ID read by GetData,
    ''' UpdateRecord and DeleteRecord. Column 3 is shown as currency in the current culture, and
    ''' columns 0, 3, 4 and 5 are right-aligned. An empty result switches the toolbar to the No
    ''' Record state instead of formatting.
    ''' </summary>
    Public Sub LoadGridCode(ByVal load As Boolean)
        '## Filling Grid with Data
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The grid is unbound first, so LoadGridCode(False) just empties it. Any error below
            ' is shown and leaves the grid empty.
            gridCode.DataSource = Nothing
            If load = True Then
                With gridCode
                    .RowHeadersVisible = False
                    .DataSource = clsOrder_DetailsData.Select_Records(OrderID)
                    If .Rows.Count = 0 Then
                        ShowToolStripItems("No Record")
                    Else
                        .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns(3).DefaultCellStyle.Format = "c"
                        .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub gridCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridCode.Click, gridCode.CurrentCellChanged
        '## Grid Click 
        Try
            ' Row follows the current row, whether it moves by mouse, keyboard, sort or reload. With
            ' no current row this throws, the error is swallowed, and Row keeps its previous value.
            Row = gridCode.CurrentRow.Index

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the double-clicked row for editing; on an empty grid it does nothing, and any error is
    ''' swallowed with the grid left showing.
    ''' </summary>
    Private Sub gridCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridCode.DoubleClick
        '## Grid Double Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If gridCode.Rows.Count > 0 Then
                ShowHideTabPages(TPForm, TPGrid)
                Row = gridCode.CurrentRow.Index
                Edit()
            End If
        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region " Buttons "
    ''' <summary>
    ''' Starts a new line with the fields zeroed and enabled. The order field is set to OrderID but
    ''' stays locked by EnableRecord.
    ''' </summary>
    Private Sub Add()
        '## Add
        Me.Cursor = Cursors.WaitCursor
        AddMode = True
        EditMode = False
        DeleteMode = False

        '## Clear Record & Enable Record
        ClearRecord()
        EnableRecord(True)

        nudOrderID.Select()
        nudOrderID.Value = OrderID
        ' The next ID is one above the highest ID in frmMain.Order_Details, e.g. 3, 7 and 12 give
        ' 13; with no line there, 1.
        nudID.Value = (From Details In frmMain.Order_Details _
                            Select Convert.ToInt32(Details.Item("ID"))).DefaultIfEmpty().Max() + 1

        ShowHideTabPages(TPForm, TPGrid)
        ShowToolStripItems("Add")
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds a lookup object carrying only the ID from cell 0 of grid row Row and fetches the full
    ''' record. If none comes back, the fields stay cleared.
    ''' </summary>
    Private Sub GetData()
        '## Get Data
        ClearRecord()

        Dim clsOrder_Details_Partial As New Order_Details
        clsOrder_Details_Partial.ID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)

        Dim clsOrder_Details As Order_Details
        clsOrder_Details = clsOrder_DetailsData.Select_Record(clsOrder_Details_Partial)

        If Not clsOrder_Details Is Nothing Then
            With clsOrder_Details
                ' Fields are filled in order, so a failed conversion or an out-of-range spinner
                ' value keeps the fields already set. For example, a bad UnitPrice leaves ID,
                ' order and product shown, with price, quantity and discount at 0.
                Try
                    nudID.Value = Convert.ToInt32(.ID)
                    nudOrderID.Value = Convert.ToInt32(.OrderID)
                    cbProductID.SelectedValue = Convert.ToInt32(.ProductID)
                    nudUnitPrice.Value = Convert.ToDecimal(.UnitPrice)
                    nudQuantity.Value = Convert.ToInt16(.Quantity)
                    nudDiscount.Value = Convert.ToDecimal(.Discount)
                Catch
                End Try
            End With
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected row into enabled fields; Apply then routes to UpdateRecord.
    ''' </summary>
    Private Sub Edit()
        '## Edit
        Me.Cursor = Cursors.WaitCursor
        AddMode = False
        EditMode = True
        DeleteMode = False

        '## Get Data & Enable Record
        GetData()
        EnableRecord(True)

        nudOrderID.Select()
        ShowHideTabPages(TPForm, TPGrid)
        ShowToolStripItems("Edit")
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads the selected row with the fields disabled, so the record is shown read-only until
    ''' Apply asks for confirmation.
    ''' </summary>
    Private Sub Delete()
        '## Delete
        Me.Cursor = Cursors.WaitCursor
        AddMode = False
        EditMode = False
        DeleteMode = True

        '## Get Data & Disable Record
        GetData()
        EnableRecord(False)

        ShowHideTabPages(TPForm, TPGrid)
        ShowToolStripItems("Delete")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The order field is disabled at the end whatever YesNo is, so a line can never be moved to
    ''' another order from this form. nudID is not touched here.
    ''' </summary>
    Private Sub EnableRecord(ByVal YesNo As Boolean)
        '## Disabling Record
        Me.Cursor = Cursors.WaitCursor

        nudOrderID.Enabled = YesNo
        cbProductID.Enabled = YesNo
        nudUnitPrice.Enabled = YesNo
        nudQuantity.Enabled = YesNo
        nudDiscount.Enabled = YesNo

        nudOrderID.Enabled = False

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' SelectedIndex -1 leaves no product chosen, which VerifyData reports as a missing product.
    ''' </summary>
    Private Sub ClearRecord()
        '## Clear Record
        Me.Cursor = Cursors.WaitCursor

        nudID.Value = 0
        nudOrderID.Value = 0
        cbProductID.SelectedIndex = -1
        nudUnitPrice.Value = 0
        nudQuantity.Value = 0
        nudDiscount.Value = 0

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Used after every successful insert, update or delete and on Refresh, so the grid always
    ''' shows the stored data again.
    ''' </summary>
    Private Sub GoBack_To_Grid()
        '## Go back to Grid
        Me.Cursor = Cursors.WaitCursor

        Dim bResults As Boolean = False
        ' The reload makes the first row current, and so Row, so the row to show again is kept.
        Dim iSelect As Integer = Row
        Try
            LoadGridCode(True)
            ShowToolStripItems("Cancel")
            ' After a delete, iSelect can lie past the last row. The resulting error is caught, Row
            ' stays on the current row, and Finally still resets the toolbar.
            gridCode.CurrentCell = gridCode.Rows(iSelect).Cells(0)
            ' Setting CurrentCell raises CurrentCellChanged, which moves Row to iSelect, so this
            ' scrolls the restored row to the top.
            gridCode.FirstDisplayedScrollingRowIndex = Row
            bResults = True
        Catch
        Finally

            If bResults = False Then
                ShowToolStripItems("Cancel")
            End If

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns to the grid without writing anything; the form fields are overwritten by the next
    ''' Add, Edit or Delete.
    ''' </summary>
    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click
        '## Cancel
        Me.Cursor = Cursors.WaitCursor
        ShowToolStripItems("Cancel")
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' If no mode flag is set, Apply does nothing. The flags are not cleared after a successful
    ''' save.
    ''' </summary>
    Private Sub butApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butApply.Click
        '## Apply
        Me.Cursor = Cursors.WaitCursor

        If AddMode = True Then
            InsertRecord()
        ElseIf EditMode = True Then
            UpdateRecord()
        ElseIf DeleteMode = True Then
            DeleteRecord()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies all six fields from the controls. Convert.ToInt32 on a Decimal rounds to the nearest
    ''' whole number, with halves going to even, so a fractional spinner value is rounded rather
    ''' than cut off.
    ''' </summary>
    Private Sub SetData(ByVal clsOrder_Details As Order_Details)
        '## Transfer data from Form to Object
        With clsOrder_Details
            .ID = Convert.ToInt32(nudID.Value)
            .OrderID = Convert.ToInt32(nudOrderID.Value)
            .ProductID = Convert.ToInt32(cbProductID.SelectedValue)
            .UnitPrice = Convert.ToDecimal(nudUnitPrice.Value)
            ' nudQuantity accepts at most 32,767, the most that Convert.ToInt16 takes.
            .Quantity = Convert.ToInt16(nudQuantity.Value)
            .Discount = Convert.ToDecimal(nudDiscount.Value)
        End With
    End Sub
    ''' <summary>
    ''' Validation runs before anything is written. On failure a message is shown and the form stays
    ''' open with the user's input.
    ''' </summary>
    Private Sub InsertRecord()
        '## Insert
        Me.Cursor = Cursors.WaitCursor

        Dim clsOrder_Details As New Order_Details

        If VerifyData() Then
            SetData(clsOrder_Details)
            Dim bResults As Boolean = clsOrder_DetailsData.Add(clsOrder_Details)
            If bResults Then
                GoBack_To_Grid()
            Else
                MsgBox("Insert failed.", Nothing, "Error")
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The stored record is looked up by the ID in the selected grid row, before validation. Update
    ''' receives both that stored version and the edited values.
    ''' </summary>
    Private Sub UpdateRecord()
        '## Update
        Me.Cursor = Cursors.WaitCursor

        Dim clsOrder_Details_Select_Partial As New Order_Details
        clsOrder_Details_Select_Partial.ID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)

        Dim clsOrder_Details_Select As Order_Details
        clsOrder_Details_Select = clsOrder_DetailsData.Select_Record(clsOrder_Details_Select_Partial)

        Dim clsOrder_Details_Update As New Order_Details

        If VerifyData() Then
            SetData(clsOrder_Details_Update)
            Dim bResults As Boolean = clsOrder_DetailsData.Update(clsOrder_Details_Select, clsOrder_Details_Update)
            If bResults Then
                GoBack_To_Grid()
            Else
                MsgBox("Update failed.", Nothing, "Error")
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The user must confirm first; answering No changes nothing and stays on the form.
    ''' </summary>
    Private Sub DeleteRecord()
        '## Delete
        Me.Cursor = Cursors.WaitCursor

        Dim clsOrder_Details As New Order_Details
        clsOrder_Details.ID = Convert.ToInt32(gridCode.Rows(Row).Cells(0).Value)

        Dim DR As DialogResult = MessageBox.Show("Are you sure? Delete this record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If DR = Windows.Forms.DialogResult.Yes Then
            ' SetData replaces every field, including the ID set above, with the form's values.
            ' These were loaded from the same grid row by Delete, so the ID normally stays the
            ' same.
            SetData(clsOrder_Details)
            Dim bResults As Boolean = clsOrder_DetailsData.Delete(clsOrder_Details)
            If bResults Then
                GoBack_To_Grid()
            Else
                MsgBox("Delete failed.", Nothing, "Error")
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the fields in screen order and stops at the first one missing, focusing it. A
    ''' spinner's Text is empty only when the user has cleared its text box.
    ''' </summary>
    Private Function VerifyData() As Boolean
        '## Verify Data Entry
        If nudOrderID.Text = "" Then
            MsgBox("[Order I D] is Required", Nothing, "Entry Error")
            nudOrderID.Select()
            Return False
        End If

        If cbProductID.SelectedIndex = -1 Then
            MsgBox("[Product I D] is Required", Nothing, "Entry Error")
            cbProductID.Select()
            Return False
        End If

        If nudUnitPrice.Text = "" Then
            MsgBox("[Unit Price] is Required", Nothing, "Entry Error")
            nudUnitPrice.Select()
            Return False
        End If

        If nudQuantity.Text = "" Then
            MsgBox("Quantity is Required", Nothing, "Entry Error")
            nudQuantity.Select()
            Return False
        End If

        If nudDiscount.Text = "" Then
            MsgBox("Discount is Required", Nothing, "Entry Error")
            nudDiscount.Select()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Disables all five buttons, then enables them by state. Add, Edit and Delete enable only
    ''' Cancel. Cancel with rows enables all but Cancel and shows the grid; Cancel without rows
    ''' recurses into No Record, which enables only Add. Refresh enables four buttons and reloads
    ''' the grid. An unknown item leaves all five disabled.
    ''' </summary>
    Public Sub ShowToolStripItems(ByVal Item As String)
        '## Show ToolStrip Items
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
                If gridCode.Rows.Count = 0 Then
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
                LoadGridCode(True)
            Case Is = "No Record"
                bAdd.Enabled = True
                ShowHideTabPages(TPGrid, TPForm)
        End Select

        ' The form page caption becomes the item name. After Cancel recurses into No Record, this
        ' outer call overwrites the caption back to Cancel.
        TPForm.Text = Item.Trim
        TPGrid.Text = "Order Details"

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A header one pixel high with flat buttons keeps the tab strip out of sight, so pages change
    ''' only through SelectedTab. The page given as Hide needs no separate handling.
    ''' </summary>
    Private Sub ShowHideTabPages(ByVal Show As TabPage, ByVal Hide As TabPage)
        '## Show/Hide Tab Page
        Me.Cursor = Cursors.WaitCursor

        TC.ItemSize = New Size(0, 1)
        TC.Appearance = TabAppearance.FlatButtons
        TC.SelectedTab = Show

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's caption, so renaming a toolbar item changes which branch
    ''' runs. An item captioned Export leaves the toolbar state and the form caption untouched.
    ''' </summary>
    Private Sub TS_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TS.ItemClicked
        '## ToolStrip Items
        Me.Cursor = Cursors.WaitCursor

        If e.ClickedItem.Text <> "Export" Then
            ShowToolStripItems(e.ClickedItem.Text)
            TPForm.Text = e.ClickedItem.Text.Trim
        End If

        ' Add, Edit and Delete open the form page before their routine runs. Refresh reloads
        ' through GoBack_To_Grid to reselect the row.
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
                ShowToolStripItems(e.ClickedItem.Text)
            Case Is = "Refresh"
                GoBack_To_Grid()
        End Select

        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Export "
    ''' <summary>
    ''' Sends "One" while the form page is showing and "Many" on the grid page; the grid is passed
    ''' either way.
    ''' </summary>
    Private Sub bWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bWord.Click
        '## Export To Word
        Me.Cursor = Cursors.WaitCursor
        If TC.SelectedTab Is TPForm Then
            clsNorthwindData.ExportToWord("One", Me.Text, gridCode)
        ElseIf TC.SelectedTab Is TPGrid Then
            clsNorthwindData.ExportToWord("Many", Me.Text, gridCode)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExcel.Click
        '## Export To Excel
        Me.Cursor = Cursors.WaitCursor
        If TC.SelectedTab Is TPForm Then
            clsNorthwindData.ExportToExcel("One", Me.Text, gridCode)
        ElseIf TC.SelectedTab Is TPGrid Then
            clsNorthwindData.ExportToExcel("Many", Me.Text, gridCode)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The PDF export also receives the grid's current row, which can be Nothing when the grid is
    ''' empty.
    ''' </summary>
    Private Sub bPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPDF.Click
        '## Create New PDF
        Me.Cursor = Cursors.WaitCursor
        If TC.SelectedTab Is TPForm Then
            clsNorthwindData.ExportToPdf("One", Me.Text, gridCode, gridCode.CurrentRow)
        ElseIf TC.SelectedTab Is TPGrid Then
            clsNorthwindData.ExportToPdf("Many", Me.Text, gridCode, gridCode.CurrentRow)
        End If
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
