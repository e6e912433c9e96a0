''' <summary>
''' Builds one Order_Details_Orders per row of Main.Orders, in table order, copying only the integer
''' "Order I D" field into OrderID.
''' </summary>
Public Class Order_Details_OrdersData
    Public Shared Function List() As List(Of Order_Details_Orders)
        Dim results As New List(Of Order_Details_Orders)()
        For Each row_Orders As DataRow In From rowOrders In Main.Orders
            Dim NewEntry As New Order_Details_Orders()
            NewEntry.OrderID = row_Orders.Field(Of Integer)("Order I D")
            results.Add(NewEntry)
        Next
        Return results
    End Function
End Class
