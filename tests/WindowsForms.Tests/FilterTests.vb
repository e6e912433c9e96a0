Imports Xunit

Public Class FilterTests

    <Fact>
    Public Sub AColumnHeaderMenu_FiltersTheOrdersByAValue_AndShowAllClearsIt()
        Dim Main = StartMain()
        Dim Grid = Open(Of frmOrders1)(Main, Main.OrdersToolStripMenuItem).gridCode
        Dim Menu = Grid.Columns("Customer I D").HeaderCell.ContextMenuStrip

        ' Showing the menu raises Opening, which fills the items from the whole table; item 0 is
        ' "(Show All)", and clicking it brings back all ten orders.
        Menu.Show(Grid, 0, 0)
        Menu.Items.Cast(Of ToolStripItem)().Single(Function(Item) Item.Text = "Hanari Carnes").PerformClick()
        Assert.Equal({10253}, Ids(Grid))

        Menu.Show(Grid, 0, 0)
        Menu.Items(0).PerformClick()
        Assert.Equal(10, Ids(Grid).Length)
    End Sub
End Class
