Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests the orders and order-line data classes held on Main against the sample rows that Load puts
''' into Main's shared tables. Every test calls Load first, so it starts from the same ten orders,
''' 10251 to 10260, whatever earlier tests added or deleted. Because those tables are shared, the
''' assembly attribute runs the tests one at a time. Rows are matched through the "Order I D"
''' column, with Ids reading that column.
''' </summary>
Public Class OrdersDataTests

    <Fact>
    Public Sub SelectAll_JoinsShippersOnShipperID_AndShowsNames()
        Load()

        Dim Table = Main.clsOrdersData.SelectAll()

        Assert.Equal(10, Table.Rows.Count)
        Dim Row = Table.Select("[Order I D] = 10255").Single()
        ' The customer, employee and shipper IDs of order 10255 must come back as names, so a
        ' broken join would show up here as raw IDs.
        Assert.Equal({"Simons bistro", "Anne", "Federal Shipping"}, {Row("Customer I D"), Row("Employee I D"), Row("Ship Via")})
    End Sub

    <Fact>
    Public Sub SelectRecord_Add_Update_Delete_WorkOnMainOrders_AndIsDirtySetsTheReloadFlagsAsAsked()
        Load()
        Dim Data = Main.clsOrdersData

        ' 10261 is one past the highest sample ID, so the new order cannot clash with a loaded
        ' row.
        Data.Add(New Orders With {.OrderID = 10261, .CustomerID = "WOLZA", .EmployeeID = 6, .ShipVia = 1, .Freight = 7D, .ShipCity = "Warszawa"})
        Assert.Equal("Warszawa", Data.Select_Record(New Orders With {.OrderID = 10261}).ShipCity)
        ' The customer ID WOLZA must resolve to its stored name, double space included.
        Assert.Equal("Wolski  Zajazd", Data.SelectAll().Select("[Order I D] = 10261").Single()("Customer I D"))

        ' The first argument picks the record. The second argument's OrderID of 99 is expected to
        ' be ignored, because the record is read back under 10261.
        Data.Update(New Orders With {.OrderID = 10261}, New Orders With {.OrderID = 99, .CustomerID = "WOLZA", .EmployeeID = 6, .ShipVia = 2, .ShipCity = "Opole"})
        Dim Stored = Data.Select_Record(New Orders With {.OrderID = 10261})
        Assert.Equal({"Opole", "2"}, {Stored.ShipCity, CStr(Stored.ShipVia)})
        ' Freight is missing from the update, so it is expected to be cleared rather than kept at
        ' 7.
        Assert.Null(Stored.Freight)

        Data.Delete(New Orders With {.OrderID = 10261})
        Assert.Equal(10, Main.Orders.Rows.Count)
        ' A missing order comes back as an Orders with OrderID 0, not as Nothing.
        Assert.Equal(0, Data.Select_Record(New Orders With {.OrderID = 10261}).OrderID)

        Main.IsDirty(True)
        Main.IsDirty(False)
        ' After IsDirty(True) and then IsDirty(False), both flags must be False, so the last call
        ' decides.
        Assert.False(Main.IsDirty_Order Or Main.IsDirty_Order1)
    End Sub

    <Theory>
    <InlineData("Order I D", "Contains", "5", New Integer() {10251, 10252, 10253, 10254, 10255, 10256, 10257, 10258, 10259})>
    <InlineData("Order I D", "Starts with...", "1026", New Integer() {10260})>
    <InlineData("Order I D", "Equals", "10254", New Integer() {10254})>
    <InlineData("Order I D", "More than...", "10258", New Integer() {10259, 10260})>
    <InlineData("Order I D", "Less than...", "10253", New Integer() {10251, 10252})>
    <InlineData("Order I D", "Equal or more than...", "10259", New Integer() {10259, 10260})>
    <InlineData("Order I D", "Equal or less than...", "10252", New Integer() {10251, 10252})>
    <InlineData("Customer I D", "Contains", "carnes", New Integer() {10253})>
    <InlineData("Customer I D", "Equals", "Ernst Handel", New Integer() {10258})>
    <InlineData("Customer I D", "Less than...", "D", New Integer() {10254, 10259})>
    <InlineData("Customer I D", "Equal or more than...", "V", New Integer() {10251, 10256})>
    <InlineData("Ship Via", "Equals", "Federal Shipping", New Integer() {10255, 10257, 10259})>
    <InlineData("Order Date", "More than...", "7/18/1996", New Integer() {10257, 10260})>
    <InlineData("Order Date", "Less than...", "7/10/1996", New Integer() {10251, 10252})>
    <InlineData("Order Date", "Equals", "7/17/1996", New Integer() {10258})>
    <InlineData("Freight", "More than...", "140.51", New Integer() {10255, 10260})>
    <InlineData("Freight", "Equal or less than...", "13.97", New Integer() {10256, 10259})>
    <InlineData("Freight", "Starts with...", "58", New Integer() {10253})>
    <InlineData("Ship Country", "Less than...", "Brazil", New Integer() {10258, 10252})>
    Public Sub Search_FiltersByFieldAndCondition(Field As String, Condition As String, Value As String, Expected As Integer())
        Load()

        ' Both sides are sorted because this test does not check the order of Search's rows.
        Assert.Equal(Expected.OrderBy(Function(Id) Id), Ids(Main.clsOrdersData.Search(Field, Condition, Value)).OrderBy(Function(Id) Id))
    End Sub

    <Fact>
    Public Sub Search_AnEmptyFieldDoesNotMatch_AndTheValueReadsAlikeForEveryCondition()
        Load()
        Main.Orders.Select("[Order I D] = 10256").Single()("Freight") = DBNull.Value

        ' Before the blanking, 10256 matched "Equal or less than..." 13.97 in the theory above.
        ' Now only 10259 does, so an empty cell must not be read as zero.
        Assert.Equal({10259}, Ids(Main.clsOrdersData.Search("Freight", "Equals", "3.25")))
        Assert.Equal({10259}, Ids(Main.clsOrdersData.Search("Freight", "Equal or less than...", "13.97")))
        ' "Less than..." on Order I D is a compiled filter, "Equals" is not.
        Assert.Equal({10254}, Ids(Main.clsOrdersData.Search("Order I D", "Equals", "10253.5")))
        Assert.Equal({10251, 10252, 10253}, Ids(Main.clsOrdersData.Search("Order I D", "Less than...", "10253.5")))
    End Sub

    <Fact>
    Public Sub Search_AValueOfTheWrongTypeOrAnUnknownField_GivesAnEmptyTableOfSelectAllsShape()
        Load()

        Dim Table = Main.clsOrdersData.Search("Freight", "More than...", "a lot")
        Assert.Empty(Table.Rows)
        ' A value that cannot be parsed still gives the same 14 columns that SelectAll returns.
        Assert.Equal(14, Table.Columns.Count)
        Assert.Empty(Main.clsOrdersData.Search("Weight", "Equals", "1").Rows)
        ' An unknown field or an unknown condition gives an empty result instead of an exception.
        Assert.Empty(Main.clsOrdersData.Search("Ship Name", "Is like", "Ernst").Rows)
    End Sub

    <Fact>
    Public Sub OrderLines_DeletingAnOrdersLinesRemovesThemAll_AndAnEditedLineCanBeDeleted()
        Load()
        Dim Lines = Main.clsOrder_DetailsData

        ' Deleting by order ID removes every line of that order. Deleting by record, below,
        ' removes one line.
        Lines.Delete(10251)
        Assert.Empty(Lines.Select_Records(10251).Rows)

        Dim Line = Lines.Select_Record(New Order_Details With {.ID = 4})
        Lines.Update(Line, Line)
        Lines.Delete(Line)
        Assert.Equal(2, Lines.Select_Records(10252).Rows.Count)
        ' An empty "Contains" value matches every line, so the count equals that of
        ' Select_Records.
        Assert.Equal(2, Lines.Search(10252, "ID", "Contains", "").Rows.Count)
    End Sub
End Class
