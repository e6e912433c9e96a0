''' <summary>
''' Builds one Order_Details_Products per row of Main.Products, copying ProductID and ProductName.
''' Field(Of Integer) throws on a null ProductID, while a null name stays Nothing.
''' </summary>
Public Class Order_Details_ProductsData
    Public Shared Function List() As List(Of Order_Details_Products)
        Dim results As New List(Of Order_Details_Products)()
        For Each row_Products As DataRow In From rowProducts In Main.Products
            Dim NewEntry As New Order_Details_Products()
            NewEntry.ProductID = row_Products.Field(Of Integer)("ProductID")
            NewEntry.ProductName = row_Products.Field(Of String)("ProductName")
            results.Add(NewEntry)
        Next
        Return results
    End Function
End Class
