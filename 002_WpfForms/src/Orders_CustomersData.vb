' Copies each row of Main.Customers into a new Orders_Customers holding its ID and company name,
' and returns them as a fresh list.
Imports System.Data

Public Class Orders_CustomersData


  '************************************************************************
  ' Retrieve all Orders_Customers from the collection.
  Public Shared Function List() As List(Of Orders_Customers)
    Dim rt As List(Of Orders_Customers) = New List(Of Orders_Customers)
    Dim sel = From rowCustomers In Main.Customers
    For Each row As DataRow In sel
      Dim rec As New Orders_Customers
      ' Field(Of String) gives Nothing for a DBNull cell.
      rec.CustomerID = row.Field(Of String)("Customer I D")
      rec.CompanyName = row.Field(Of String)("CompanyName")
      rt.Add(rec)
    Next
    Return rt
  End Function 'List

End Class
