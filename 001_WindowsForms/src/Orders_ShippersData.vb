''' <summary>
''' Copies each shipper's ShipperID and CompanyName from frmMain.Shippers into a new list of
''' Orders_Shippers, in table order.
''' </summary>
Public Class Orders_ShippersData

    Public Shared Function List() As List(Of Orders_Shippers)

        Dim objOrders_Shippers As Orders_Shippers
        Dim Orders_ShippersBindingList As New List(Of Orders_Shippers)

        ' No filter or ordering is applied; an empty table gives an empty list.
        Dim query = From rowShippers In frmMain.Shippers

        For Each qrowMain In query
            objOrders_Shippers = New Orders_Shippers
            objOrders_Shippers.ShipperID = qrowMain.Field(Of Integer)("ShipperID")
            objOrders_Shippers.CompanyName = qrowMain.Field(Of String)("CompanyName")

            Orders_ShippersBindingList.Add(objOrders_Shippers)
        Next

        Return Orders_ShippersBindingList
    End Function

End Class
