' Turns every row of Main.Shippers into an Orders_Shippers with its ID and company name, and
' returns an empty list for an empty table.
Imports System.Data

Public Class Orders_ShippersData


  '************************************************************************
  ' Retrieve all Orders_Shippers from the collection.
  Public Shared Function List() As List(Of Orders_Shippers)
    Dim rt As List(Of Orders_Shippers) = New List(Of Orders_Shippers)
    ' No filter is applied, so the rows keep their source order.
    Dim sel = From rowShippers In Main.Shippers
    For Each row As DataRow In sel
      Dim rec As New Orders_Shippers
      rec.ShipperID = row.Field(Of Integer)("ShipperID")
      rec.CompanyName = row.Field(Of String)("CompanyName")
      rt.Add(rec)
    Next
    Return rt
  End Function 'List

End Class
