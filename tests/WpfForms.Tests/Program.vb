' Main.vb holds a NorthwindData for the windows' exports, which need WPF; the data tests don't use it.
Public Class NorthwindData
End Class

Friend Module Program
    ''' <summary>Fills the tables anew, as frmMain's Loaded does.</summary>
    Friend Sub Load()
        Main.Orders = New DataTable : Main.Order_Details = New DataTable : Main.Customers = New DataTable
        Main.Employees = New DataTable : Main.Shippers = New DataTable : Main.Products = New DataTable
        Main.clsOrdersData.Create_Table()
        Main.clsOrdersData.Add_Records()
        Main.clsOrder_DetailsData.Create_Table()
        Main.clsOrder_DetailsData.Add_Records()
        Main.clsCustomersData.Create_Table()
        Main.clsCustomersData.Add_Records()
        Main.clsEmployeesData.Create_Table()
        Main.clsEmployeesData.Add_Records()
        Main.clsShippersData.Create_Table()
        Main.clsShippersData.Add_Records()
        Main.clsProductsData.Create_Table()
        Main.clsProductsData.Add_Records()
    End Sub

    Friend Function Ids(Table As DataTable) As Integer()
        Return Table.AsEnumerable().Select(Function(Row) Row.Field(Of Integer)("Order I D")).ToArray()
    End Function
End Module
