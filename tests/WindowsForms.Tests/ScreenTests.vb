Imports Xunit

''' <summary>The order screens, opened from frmMain's menus and used through their own controls.</summary>
Public Class ScreenTests

    <Fact>
    Public Sub Orders1_ShowsNamesAndCurrency_AddProposesTheNextId_ApplyInsertsAndFlagsTheOtherWindows_DeleteFollowsTheCurrentRow()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders1)(Main, Main.OrdersToolStripMenuItem)
        ' Row 2 is order 10253, whose customer column shows the name; the freight column uses the
        ' "c" currency format.
        Assert.Equal("Hanari Carnes", Screen.gridCode.Rows(2).Cells(1).Value)
        Assert.Equal("c", Screen.gridCode.Columns(7).DefaultCellStyle.Format)

        ' Click raises the toolbar's ItemClicked first, which the screen handles, and Add then
        ' proposes 10261, one past the highest id.
        Click(Screen.bAdd)
        Assert.Equal(10261D, Screen.nudOrderID.Value)
        Screen.cbCustomerID.SelectedValue = "BONAP"
        Screen.cbEmployeeID.SelectedValue = 7
        Screen.cbShipVia.SelectedValue = 2
        Screen.tbShipCity.Text = "Marseille"
        ' Apply stores the order, giving the grid eleven rows, and the ids picked in the combo
        ' boxes are what gets stored.
        Screen.butApply.PerformClick()

        Assert.Equal(11, Screen.gridCode.Rows.Count)
        Dim Stored = Main.clsOrdersData.Select_Record(New Orders With {.OrderID = 10261})
        ' EmployeeID and ShipVia are turned into strings only so that one array can hold all four
        ' values.
        Assert.Equal({"BONAP", "7", "2", "Marseille"}, {Stored.CustomerID, CStr(Stored.EmployeeID), CStr(Stored.ShipVia), Stored.ShipCity})
        Assert.Null(Stored.ShippedDate)
        ' Storing from this window sets the dirty flags of all three order screens.
        Assert.True(Main.IsDirty_Order And Main.IsDirty_Order2 And Main.IsDirty_Order4)

        ' The current row moved without a click is the one deleted; Edit then reads a row that is there.
        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(10).Cells(0)
        ' Delete loads the current row, order 10261, into the entry, and Apply then asks for
        ' confirmation.
        Click(Screen.bDelete)
        Assert.Equal(10261D, Screen.nudOrderID.Value)
        ' The reply is armed before Apply, since the question box is modal and Apply does not
        ' return until the timer answers it.
        Answer(DialogResult.Yes)
        Screen.butApply.PerformClick()
        Assert.Equal(10, Main.Orders.Rows.Count)
        Click(Screen.bEdit)
        ' After the delete, Edit reads the first row, order 10251, rather than the row that was
        ' removed.
        Assert.Equal(10251D, Screen.nudOrderID.Value)

        Main.Orders.Rows.Clear()
        Click(Screen.bAdd)
        ' With no orders left, Add proposes 1 as the first id.
        Assert.Equal(1D, Screen.nudOrderID.Value)
    End Sub

    <Fact>
    Public Sub Orders2_ShowsTheSelectedOrderBesideTheGrid_AndEditUpdatesIt()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders2)(Main, Main.ToolStripMenuItem2)
        ' Blanking the shipped date of row 7, order 10258, checks that an empty date leaves the
        ' picker unchecked.
        Main.Orders.Rows(7)("Shipped Date") = DBNull.Value

        ' Moving the current cell alone, without a click, fills the entry beside the grid.
        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(7).Cells(0)
        Assert.Equal("Ernst Handel", Screen.tbShipName.Text)
        Assert.False(Screen.dtpShippedDate.Checked)
        Assert.Equal(1, Screen.cbEmployeeID.SelectedValue)

        Click(Screen.bEdit)
        Screen.tbShipName.Text = "Ernst Handel KG"
        Screen.butApply.PerformClick()
        Dim Stored = Main.clsOrdersData.Select_Record(New Orders With {.OrderID = 10258})
        ' Only the ship name changed: the freight stays 140.51 and the unchecked picker keeps the
        ' shipped date null.
        Assert.Equal({"Ernst Handel KG", "140.51"}, {Stored.ShipName, CStr(Stored.Freight)})
        Assert.Null(Stored.ShippedDate)
    End Sub

    <Fact>
    Public Sub Orders3_TheNavigatorMovesTheEntry_AndTheSplitButtonsHideAPanel()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders3)(Main, Main.ToolStripMenuItem3)
        Main.Orders.Rows(9)("Shipped Date") = DBNull.Value

        ' The last of ten orders sits at position 10, and moving back one shows the ninth order's
        ' ship name.
        Screen.BindingNavigatorMoveLastItem.PerformClick()
        Assert.Equal("10", Screen.BindingNavigatorPositionItem.Text)
        Assert.Equal("Ottilies Käseladen", Screen.tbShipName.Text)
        Screen.BindingNavigatorMovePreviousItem.PerformClick()
        Assert.Equal("Centro comercial Moctezuma", Screen.tbShipName.Text)
        ' A position past the end is typed, yet choosing a grid row still moves the entry to that
        ' order.
        Screen.BindingNavigatorPositionItem.Text = "99"
        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(2).Cells(0)
        Assert.Equal("Hanari Carnes", Screen.tbShipName.Text)

        ' bSplitEntry collapses the first panel and bSplitBoth shows both panels again.
        Screen.bSplitEntry.PerformClick()
        Assert.True(Screen.SC.Panel1Collapsed)
        Screen.bSplitBoth.PerformClick()
        Assert.False(Screen.SC.Panel1Collapsed Or Screen.SC.Panel2Collapsed)
    End Sub

    <Fact>
    Public Sub Orders4_DateCellsEditWithThePicker_SaveKeepsEdits_CancelDropsThemAndKeepsTheColumns()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders4)(Main, Main.ToolStripMenuItem4)
        Dim Grid = Screen.gridCode
        ' The columns are bound to the table's spaced names.
        Assert.Equal("Customer I D", Grid.Columns(1).DataPropertyName)

        Grid.Rows(0).Cells("Ship City").Value = "Paris"
        ' Cancel drops the unsaved city; a second Cancel must keep the combo box and calendar
        ' columns rather than plain ones.
        Screen.bCancel.PerformClick()
        Assert.Equal("Lyon", Grid.Rows(0).Cells("Ship City").Value)
        Screen.bCancel.PerformClick()
        Assert.Equal("Order I D", Grid.Columns(0).DataPropertyName)
        Assert.IsType(Of DataGridViewComboBoxColumn)(Grid.Columns(1))
        Assert.IsType(Of CalendarColumn)(Grid.Columns(3))

        Grid.Rows(1).Cells("Ship City").Value = "Namur"
        Grid.CurrentCell = Grid.Rows(1).Cells(3)
        ' Editing the date cell of order 10252 opens the calendar picker holding its order date.
        Grid.BeginEdit(True)
        Dim Picker = Assert.IsType(Of CalendarEditingControl)(Grid.EditingControl)
        Assert.Equal(#7/9/1996#, Picker.Value)
        Picker.Value = #3/4/1997#
        ' Save, pressed while the picker is still editing, stores both the picked date and the
        ' city typed before.
        Screen.bSave.PerformClick()
        Assert.Equal("Namur", Main.Orders.Rows(1)("Ship City"))
        Assert.Equal(#3/4/1997#, Main.Orders.Rows(1)("Order Date"))
    End Sub

    <Fact>
    Public Sub Orders4_DeleteAnsweredYesRemovesTheOrder_AndStoresNoBlankOne_AsTheDeleteKeyDoes()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders4)(Main, Main.ToolStripMenuItem4)

        ' The Delete key, as .NET's grid takes it (Mono's raises no event): it asks, removes the
        ' bound row, then tells that the row is gone.
        Dim First = Screen.gridCode.Rows(0)
        ' The reply is armed before the deleting event, whose question box is modal.
        Answer(DialogResult.Yes)
        Raise(Screen.gridCode, "OnUserDeletingRow", New DataGridViewRowCancelEventArgs(First))
        CType(First.DataBoundItem, DataRowView).Delete()
        Raise(Screen.gridCode, "OnUserDeletedRow", New DataGridViewRowEventArgs(First))
        ' Order 10251 is gone, leaving 10252 to 10260.
        Assert.Equal(Enumerable.Range(10252, 9), Main.Orders.AsEnumerable().Select(Function(Row) Row.Field(Of Integer)("Order I D")))

        ' Row 8 is now order 10260, the last one, and bDelete removes the current row after the
        ' same question.
        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(8).Cells(8)
        Answer(DialogResult.Yes)
        Screen.bDelete.PerformClick()
        Assert.Equal(Enumerable.Range(10252, 8), Main.Orders.AsEnumerable().Select(Function(Row) Row.Field(Of Integer)("Order I D")))
    End Sub

    <Fact>
    Public Sub MasterDetail_EditShowsTheCurrentOrderAndItsLines_AndALineIsAddedWithTheNextId()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders)(Main, Main.MD1ToolStripMenuItem)
        ' The lines screen sits as a control inside PnlDetail, not as a window of its own.
        Dim Lines = Screen.PnlDetail.Controls.OfType(Of frmOrder_Details)().Single()
        Main.Orders.Rows(3)("Shipped Date") = DBNull.Value

        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(3).Cells(0)
        Click(Screen.bEdit)
        Assert.Equal("Bern", Screen.tbShipCity.Text)
        Assert.Equal({10, 11, 12}, Ids(Lines.gridCode))
        Assert.Equal("Chef Anton's Cajun Seasoning", Lines.gridCode.Rows(0).Cells(2).Value)
        Lines.gridCode.CurrentCell = Lines.gridCode.Rows(1).Cells(0)
        Click(Lines.bEdit)
        Assert.Equal(11D, Lines.nudID.Value)

        Click(Lines.bAdd)
        Assert.Equal(31D, Lines.nudID.Value)
        Assert.Equal(10254D, Lines.nudOrderID.Value)
        Lines.cbProductID.SelectedValue = 17
        ' A quantity of 40000 ends up stored as 32767, the top of a 16-bit integer.
        Lines.nudQuantity.Text = "40000"
        Lines.butApply.PerformClick()
        Assert.Equal({10, 11, 12, 31}, Ids(Lines.gridCode))
        ' Product 17 shows as Alice Mutton in the new fourth line of the order.
        Assert.Equal("Alice Mutton", Main.clsOrder_DetailsData.Select_Records(10254).Rows(3)("Product I D"))
        Assert.Equal(32767, Main.clsOrder_DetailsData.Select_Records(10254).Rows(3)("Quantity"))
    End Sub

    <Fact>
    Public Sub WindowsMenu_TilesAndCloseAllClosesEveryOrderWindow()
        Dim Main = StartMain()
        Open(Of frmOrders1)(Main, Main.OrdersToolStripMenuItem)
        Open(Of frmOrders2)(Main, Main.ToolStripMenuItem2)

        Main.TileVerticalToolStripMenuItem.PerformClick()
        ' Tiling vertically puts the windows side by side at the same top, and Close All then
        ' leaves no MDI child.
        Assert.Equal(Main.MdiChildren(0).Top, Main.MdiChildren(1).Top)
        Main.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(Main.MdiChildren)
    End Sub
End Class
