Imports Xunit

''' <summary>The order screens, opened from frmMain's menus and used through their own controls.</summary>
Public Class ScreenTests

    <Fact>
    Public Sub Orders1_ShowsNamesAndCurrency_AddProposesTheNextId_ApplyInsertsAndFlagsTheOtherWindows()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders1)(Main, Main.OrdersToolStripMenuItem)
        Assert.Equal("Hanari Carnes", Screen.gridCode.Rows(2).Cells(1).Value)
        Assert.Equal("c", Screen.gridCode.Columns(7).DefaultCellStyle.Format)

        Click(Screen.bAdd)
        Assert.Equal(10261D, Screen.nudOrderID.Value)
        Screen.cbCustomerID.SelectedValue = "BONAP"
        Screen.cbEmployeeID.SelectedValue = 7
        Screen.cbShipVia.SelectedValue = 2
        Screen.tbShipCity.Text = "Marseille"
        Screen.butApply.PerformClick()

        Assert.Equal(11, Screen.gridCode.Rows.Count)
        Dim Stored = Main.clsOrdersData.Select_Record(New Orders With {.OrderID = 10261})
        Assert.Equal({"BONAP", "7", "2", "Marseille"}, {Stored.CustomerID, CStr(Stored.EmployeeID), CStr(Stored.ShipVia), Stored.ShipCity})
        Assert.True(Main.IsDirty_Order And Main.IsDirty_Order2 And Main.IsDirty_Order4)
    End Sub

    <Fact>
    Public Sub Orders2_ShowsTheSelectedOrderBesideTheGrid_AndEditUpdatesIt()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders2)(Main, Main.ToolStripMenuItem2)

        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(7).Cells(0)
        Assert.Equal("Ernst Handel", Screen.tbShipName.Text)
        Assert.Equal(1, Screen.cbEmployeeID.SelectedValue)

        Click(Screen.bEdit)
        Screen.tbShipName.Text = "Ernst Handel KG"
        Screen.butApply.PerformClick()
        Assert.Equal("Ernst Handel KG", Main.clsOrdersData.Select_Record(New Orders With {.OrderID = 10258}).ShipName)
    End Sub

    <Fact>
    Public Sub Orders3_TheNavigatorMovesTheEntry_AndTheSplitButtonsHideAPanel()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders3)(Main, Main.ToolStripMenuItem3)

        Screen.BindingNavigatorMoveLastItem.PerformClick()
        Assert.Equal("10", Screen.BindingNavigatorPositionItem.Text)
        Assert.Equal("Ottilies Käseladen", Screen.tbShipName.Text)
        Screen.BindingNavigatorMovePreviousItem.PerformClick()
        Assert.Equal("Centro comercial Moctezuma", Screen.tbShipName.Text)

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
        Assert.Equal("Customer I D", Grid.Columns(1).DataPropertyName)

        Grid.Rows(0).Cells("Ship City").Value = "Paris"
        Screen.bCancel.PerformClick()
        Assert.Equal("Lyon", Grid.Rows(0).Cells("Ship City").Value)
        Screen.bCancel.PerformClick()
        Assert.Equal("Order I D", Grid.Columns(0).DataPropertyName)
        Assert.IsType(Of DataGridViewComboBoxColumn)(Grid.Columns(1))
        Assert.IsType(Of CalendarColumn)(Grid.Columns(3))

        Grid.Rows(1).Cells("Ship City").Value = "Namur"
        Grid.CurrentCell = Grid.Rows(1).Cells(3)
        Grid.BeginEdit(True)
        Dim Picker = Assert.IsType(Of CalendarEditingControl)(Grid.EditingControl)
        Assert.Equal(#7/9/1996#, Picker.Value)
        Picker.Value = #3/4/1997#
        Screen.bSave.PerformClick()
        Assert.Equal("Namur", Main.Orders.Rows(1)("Ship City"))
        Assert.Equal(#3/4/1997#, Main.Orders.Rows(1)("Order Date"))
    End Sub

    <Fact>
    Public Sub Orders4_DeleteAnsweredYesRemovesTheOrder_AndStoresNoBlankOne()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders4)(Main, Main.ToolStripMenuItem4)

        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(9).Cells(8)
        Answer(DialogResult.Yes)
        Screen.bDelete.PerformClick()
        Assert.Equal(Enumerable.Range(10251, 9), Main.Orders.AsEnumerable().Select(Function(Row) Row.Field(Of Integer)("Order I D")))
    End Sub

    <Fact>
    Public Sub MasterDetail_EditShowsTheOrdersLines_AndALineIsAddedWithTheNextId()
        Dim Main = StartMain()
        Dim Screen = Open(Of frmOrders)(Main, Main.MD1ToolStripMenuItem)
        Dim Lines = Screen.PnlDetail.Controls.OfType(Of frmOrder_Details)().Single()

        Screen.gridCode.CurrentCell = Screen.gridCode.Rows(3).Cells(0)
        Screen.gridCode_Click(Screen.gridCode, EventArgs.Empty)
        Click(Screen.bEdit)
        Assert.Equal({10, 11, 12}, Ids(Lines.gridCode))
        Assert.Equal("Chef Anton's Cajun Seasoning", Lines.gridCode.Rows(0).Cells(2).Value)

        Click(Lines.bAdd)
        Assert.Equal(31D, Lines.nudID.Value)
        Assert.Equal(10254D, Lines.nudOrderID.Value)
        Lines.cbProductID.SelectedValue = 17
        Lines.nudQuantity.Value = 3
        Lines.butApply.PerformClick()
        Assert.Equal({10, 11, 12, 31}, Ids(Lines.gridCode))
        Assert.Equal("Alice Mutton", Main.clsOrder_DetailsData.Select_Records(10254).Rows(3)("Product I D"))
    End Sub

    <Fact>
    Public Sub WindowsMenu_TilesAndCloseAllClosesEveryOrderWindow()
        Dim Main = StartMain()
        Open(Of frmOrders1)(Main, Main.OrdersToolStripMenuItem)
        Open(Of frmOrders2)(Main, Main.ToolStripMenuItem2)

        Main.TileVerticalToolStripMenuItem.PerformClick()
        Assert.Equal(Main.MdiChildren(0).Top, Main.MdiChildren(1).Top)
        Main.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(Main.MdiChildren)
    End Sub
End Class
