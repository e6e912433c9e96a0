' Defines and fills Main.Shippers, the table whose ShipperID column the order joins match against
' Ship Via to get a company name.
Imports System

Public Class ShippersData

    Public Sub Create_Table()
        Main.Shippers.Columns.Add("ShipperID", GetType(Integer))
        Main.Shippers.Columns.Add("CompanyName", GetType(String))
    End Sub

    Public Sub Add_Records()
        Main.Shippers.Rows.Add(3, "Federal Shipping")
        Main.Shippers.Rows.Add(1, "Speedy Express")
        Main.Shippers.Rows.Add(2, "United Package")
    End Sub
End Class
