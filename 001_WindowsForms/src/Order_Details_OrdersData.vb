' Builds a list of Order_Details_Orders from frmMain's Orders table, one entry per row in table
' order, copying only the integer "Order I D" value.
Imports System.Data

Public Class Order_Details_OrdersData

    Public Shared Function List() As List(Of Order_Details_Orders)

        Dim order_details_orders_row As Order_Details_Orders
        Dim order_details_orders_list As New List(Of Order_Details_Orders)
        Dim SELECT_order_details_orders As IEnumerable(Of DataRow) =
            From rowOrders In frmMain.Orders.AsEnumerable
            Select rowOrders

        For Each Record As DataRow In SELECT_order_details_orders
            ' Field(Of Integer) throws if a row holds DBNull in "Order I D" or if that column is
            ' absent.
            order_details_orders_row = New Order_Details_Orders With {
                .OrderID = Record.Field(Of Integer)("Order I D")}
            order_details_orders_list.Add(order_details_orders_row)
        Next
        Return order_details_orders_list
    End Function

End Class
