''' <summary>
''' Copies each customer's Customer I D and CompanyName from frmMain.Customers into a new list of
''' Orders_Customers, in table order.
''' </summary>
Public Class Orders_CustomersData

    Public Shared Function List() As List(Of Orders_Customers)

        Dim objOrders_Customers As Orders_Customers
        Dim Orders_CustomersBindingList As New List(Of Orders_Customers)

        ' No filter or ordering is applied; an empty table gives an empty list, not Nothing.
        Dim query = From rowCustomers In frmMain.Customers

        For Each qrowMain In query
            objOrders_Customers = New Orders_Customers
            objOrders_Customers.CustomerID = qrowMain.Field(Of String)("Customer I D")
            objOrders_Customers.CompanyName = qrowMain.Field(Of String)("CompanyName")

            Orders_CustomersBindingList.Add(objOrders_Customers)
        Next

        Return Orders_CustomersBindingList
    End Function

End Class
