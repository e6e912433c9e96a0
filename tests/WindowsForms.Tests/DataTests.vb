Imports Xunit

Public Class DataTests

    <Fact>
    Public Sub Start_LoadsTheSixTablesAndTheMenus()
        Dim Main = StartMain()

        ' The counts follow the array's order: Orders, Order_Details, Customers, Employees,
        ' Shippers, Products; the ten orders run from 10251 to 10260, as the later tests show.
        Assert.Equal({10, 30, 91, 9, 3, 77}, {Main.Orders.Rows.Count, Main.Order_Details.Rows.Count, Main.Customers.Rows.Count,
                                              Main.Employees.Rows.Count, Main.Shippers.Rows.Count, Main.Products.Rows.Count})
        ' The ampersands only mark access keys, so they are stripped before the texts are
        ' compared.
        Assert.Equal({"File", "Forms", "Windows", "Videos", "About"},
                     Main.MenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(Item) Item.Text.Replace("&", "")).ToArray())
        Assert.True(Main.IsMdiContainer)
    End Sub

    <Fact>
    Public Sub SelectAll_ShowsNamesNotKeys()
        Dim Main = StartMain()

        ' SelectAll swaps each key for a name and keeps the spaced column names, so the filter
        ' must bracket them.
        Dim Row As DataRow = Main.clsOrdersData.SelectAll().Select("[Order I D] = 10253").Single()

        Assert.Equal({"Hanari Carnes", "Janet", "United Package"}, {Row("Customer I D"), Row("Employee I D"), Row("Ship Via")})
        ' Column 7 is the freight, held as a Decimal; without the D suffix the boxed values would
        ' not compare equal.
        Assert.Equal(58.17D, Row(7))
        Assert.Equal(10, Main.clsOrdersData.SelectAll().Rows.Count)
    End Sub

    <Fact>
    Public Sub AddUpdateDelete_ChangeTheOrdersTable()
        Dim Main = StartMain()
        Dim Data = Main.clsOrdersData
        ' 10261 is one past the highest loaded id, and the shipped date is left unset, so it must
        ' come back as null.
        Dim NewOrder As New Orders With {.OrderID = 10261, .CustomerID = "ALFKI", .EmployeeID = 1, .OrderDate = #1/2/1997#,
                                         .ShipVia = 3, .Freight = 12.5D, .ShipName = "Alfreds", .ShipCity = "Berlin"}

        Assert.True(Data.Add(NewOrder))
        Dim Stored = Data.Select_Record(New Orders With {.OrderID = 10261})
        Assert.Equal({"ALFKI", "Alfreds", "Berlin"}, {Stored.CustomerID, Stored.ShipName, Stored.ShipCity})
        Assert.Equal(#1/2/1997#, Stored.OrderDate.Value)
        Assert.Equal(12.5D, Stored.Freight.Value)
        Assert.Null(Stored.ShippedDate)

        Stored.ShipCity = "Hamburg"
        ' Though the new values carry id 1, the row is still found under 10261 below, so Update
        ' finds and keeps the row by the first argument's id.
        Stored.OrderID = 1
        Assert.True(Data.Update(New Orders With {.OrderID = 10261}, Stored))
        Dim Shown As DataRow = Data.SelectAll().Select("[Order I D] = 10261").Single()
        ' The keys ALFKI, 1 and 3 come back as Alfreds Futterkiste, Nancy and Federal Shipping,
        ' and the city shows the edit.
        Assert.Equal({"Alfreds Futterkiste", "Nancy", "Federal Shipping", "Hamburg"}, {Shown("Customer I D"), Shown("Employee I D"), Shown("Ship Via"), Shown("Ship City")})
        ' A freight of Nothing is stored as a null freight, not as zero.
        Stored.Freight = Nothing
        Data.Update(New Orders With {.OrderID = 10261}, Stored)
        Assert.Null(Data.Select_Record(New Orders With {.OrderID = 10261}).Freight)

        Assert.True(Data.Delete(New Orders With {.OrderID = 10261}))
        Assert.Equal(10, Main.Orders.Rows.Count)
        Assert.Equal(10, Data.SelectAll().Rows.Count)
        ' A missing order gives an Orders whose id is 0 rather than Nothing.
        Assert.Equal(0, Data.Select_Record(New Orders With {.OrderID = 10261}).OrderID)
    End Sub

    <Fact>
    Public Sub OpenAndSave_WriteEditsAddsWithTheNextIdAndDeletesBack_AndOpenDropsUnsavedEdits()
        Dim Main = StartMain()
        ' A grid on no form has no BindingContext, and binding needs one; Save later reads the
        ' edited rows through this grid.
        Dim Grid As New DataGridView With {.BindingContext = New BindingContext()}
        Grid.DataSource = Main.clsOrdersData.Open()
        Dim Table = CType(Grid.DataSource, DataTable)

        Table.Rows(0)("Ship City") = "Paris"
        Table.Select("[Order I D] = 10252").Single().Delete()
        ' The added row has no id; after Save it is found under 10261 with employee 2 shown as
        ' Andrew, one past the highest id.
        Table.Rows.Add(Nothing, "ALFKI", 2, #1/2/1997#, Nothing, Nothing, 1, 9D, "Alfreds")
        ' Open hands out a copy, so until Save neither the shared table nor a fresh Open sees the
        ' new city.
        Assert.Equal("Lyon", Main.Orders.Rows(0)("Ship City"))
        Assert.Equal("Lyon", Main.clsOrdersData.Open().Rows(0)("Ship City"))

        Main.clsOrdersData.Save(Grid)

        Assert.Equal("Paris", Main.Orders.Rows(0)("Ship City"))
        Assert.Empty(Main.Orders.Select("[Order I D] = 10252"))
        Assert.Equal("Andrew", Main.clsOrdersData.SelectAll().Select("[Order I D] = 10261").Single()("Employee I D"))
        ' The count stays ten: one order deleted, one added.
        Assert.Equal(10, Main.Orders.Rows.Count)
    End Sub

    <Fact>
    Public Sub CustomersList_ReadsTheCustomersTable()
        StartMain()

        ' List is called on the class itself and reads the Customers table that frmMain loaded,
        ' ALFKI first.
        Dim Customers = Orders_CustomersData.List()

        Assert.Equal(91, Customers.Count)
        Assert.Equal({"ALFKI", "Alfreds Futterkiste"}, {Customers(0).CustomerID, Customers(0).CompanyName})
    End Sub

    <Fact>
    Public Sub OrderLines_DeletingAnOrdersLinesRemovesThemAll_AndAnEditedLineCanBeDeleted()
        Dim Main = StartMain()
        Dim Lines = Main.clsOrder_DetailsData

        ' Given an order id, Delete removes every line of that order at once.
        Assert.True(Lines.Delete(10251))
        Assert.Empty(Lines.Select_Records(10251).Rows)

        Dim Line = Lines.Select_Record(New Order_Details With {.ID = 4})
        Line.Quantity = 5
        ' One object serves as both key and new values; deleting it afterwards must still find the
        ' edited line, leaving 5 and 6.
        Lines.Update(Line, Line)
        Lines.Delete(Line)
        Assert.Equal({5, 6}, Lines.Select_Records(10252).AsEnumerable().Select(Function(r) r.Field(Of Integer)("ID")).ToArray())
        ' A missing line comes back with ID 0, as a missing order does.
        Assert.Equal(0, Lines.Select_Record(New Order_Details With {.ID = 4}).ID)
    End Sub
End Class
