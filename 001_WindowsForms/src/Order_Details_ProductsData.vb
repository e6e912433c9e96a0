' Builds a list of Order_Details_Products from frmMain's Products table, one entry per row in
' table order. Each entry copies the row's ProductID and ProductName.
Imports System.Data

Public Class Order_Details_ProductsData

    Public Shared Function List() As List(Of Order_Details_Products)

        Dim order_details_products_row As Order_Details_Products
        Dim order_details_products_list As New List(Of Order_Details_Products)
        Dim SELECT_order_details_products As IEnumerable(Of DataRow) =
            From rowProducts In frmMain.Products.AsEnumerable
            Select rowProducts

        For Each Record As DataRow In SELECT_order_details_products
            ' Field(Of Integer) throws on a DBNull ProductID, while Field(Of String) returns
            ' Nothing for a DBNull ProductName. Either call throws if its column is absent.
            order_details_products_row = New Order_Details_Products With {
                .ProductID = Record.Field(Of Integer)("ProductID"),
                .ProductName = Record.Field(Of String)("ProductName")}
            order_details_products_list.Add(order_details_products_row)
        Next
        Return order_details_products_list
    End Function

End Class
