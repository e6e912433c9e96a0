Imports System.Data

''' <summary>
''' Order access over the shared frmMain.Orders table. The keys of customer, employee and shipper
''' are stored in the order; SelectAll joins them to the names that the grids show.
''' </summary>
Public Class OrdersData

    ''' <summary>
    ''' Must run once, before Add_Records. The column order fixes the positions that Add_Records,
    ''' Add and the grids of the order screens use; column 7 is Freight.
    ''' </summary>
    Public Sub Create_Table()
        frmMain.Orders.Columns.Add("Order I D", GetType(Integer))
        frmMain.Orders.Columns.Add("Customer I D", GetType(String))
        frmMain.Orders.Columns.Add("Employee I D", GetType(Integer))
        frmMain.Orders.Columns.Add("Order Date", GetType(Date))
        frmMain.Orders.Columns.Add("Required Date", GetType(Date))
        frmMain.Orders.Columns.Add("Shipped Date", GetType(Date))
        frmMain.Orders.Columns.Add("Ship Via", GetType(Integer))
        frmMain.Orders.Columns.Add("Freight", GetType(Decimal))
        frmMain.Orders.Columns.Add("Ship Name", GetType(String))
        frmMain.Orders.Columns.Add("Ship Address", GetType(String))
        frmMain.Orders.Columns.Add("Ship City", GetType(String))
        frmMain.Orders.Columns.Add("Ship Region", GetType(String))
        frmMain.Orders.Columns.Add("Ship Postal Code", GetType(String))
        frmMain.Orders.Columns.Add("Ship Country", GetType(String))
    End Sub

    ''' <summary>
    ''' Values go in column order. The column types turn the date strings into Date and the
    ''' freight literals into Decimal.
    ''' </summary>
    Public Sub Add_Records()
        frmMain.Orders.Rows.Add(New Object() {10251, "VICTE", 3, "1996-07-08 00:00:00.000", "1996-08-05 00:00:00.000", "1996-07-31 00:00:00.000", 1, 41.34, "Victuailles en stock", "2, rue du Commerce", "Lyon", "", "69004", "France"})
        frmMain.Orders.Rows.Add(New Object() {10252, "TOMSP", 4, "1996-07-09 00:00:00.000", "1996-07-09 00:00:00.000", "1996-07-11 00:00:00.000", 2, 51.3, "Suprêmes délices", "Boulevard Tirou, 255", "Charleroi", "", "B-6000", "Belgium"})
        frmMain.Orders.Rows.Add(New Object() {10253, "HANAR", 3, "1996-07-10 00:00:00.000", "1996-07-24 00:00:00.000", "1996-07-16 00:00:00.000", 2, 58.17, "Hanari Carnes", "Rua do Paço, 67", "Rio de Janeiro", "RJ", "05454-876", "Brazil"})
        frmMain.Orders.Rows.Add(New Object() {10254, "CHOPS", 5, "1996-07-11 00:00:00.000", "1996-08-08 00:00:00.000", "1996-07-23 00:00:00.000", 2, 22.98, "Chop-suey Chinese", "Hauptstr. 31", "Bern", "", "3012", "Switzerland"})
        frmMain.Orders.Rows.Add(New Object() {10255, "SIMOB", 9, "1996-07-12 00:00:00.000", "1996-08-09 00:00:00.000", "1996-07-15 00:00:00.000", 3, 148.33, "Richter Supermarkt", "Starenweg 5", "Genève", "", "1204", "Switzerland"})
        frmMain.Orders.Rows.Add(New Object() {10256, "WELLI", 3, "1996-07-15 00:00:00.000", "1996-08-12 00:00:00.000", "1996-07-17 00:00:00.000", 2, 13.97, "Wellington Importadora", "Rua do Mercado, 12", "Resende", "SP", "08737-363", "Brazil"})
        frmMain.Orders.Rows.Add(New Object() {10257, "HILAA", 4, "2012-12-31 00:00:00.000", "2012-12-15 00:00:00.000", "2012-12-08 00:00:00.000", 3, 81.19, "HILARION-Abastos", "Carrera 22 con Ave. Carlos Soublette #8-35", "San Cristóbal", "Táchira", "5022", "Venezuela"})
        frmMain.Orders.Rows.Add(New Object() {10258, "ERNSH", 1, "1996-07-17 00:00:00.000", "1996-08-14 00:00:00.000", "1996-07-23 00:00:00.000", 1, 140.51, "Ernst Handel", "Kirchgasse 6", "Graz", "", "8010", "Austria"})
        frmMain.Orders.Rows.Add(New Object() {10259, "CENTC", 4, "1996-07-18 00:00:00.000", "1996-08-15 00:00:00.000", "1996-07-25 00:00:00.000", 3, 3.25, "Centro comercial Moctezuma", "Sierras de Granada 9993", "México D.F.", "", "05022", "Mexico"})
        frmMain.Orders.Rows.Add(New Object() {10260, "OTTIK", 4, "1996-07-19 00:00:00.000", "1996-08-16 00:00:00.000", "1996-07-29 00:00:00.000", 1, 10260.0R, "Ottilies Käseladen", "Mehrheimerstr. 369", "Köln", "", "50739", "Germany"})
    End Sub

    ''' <summary>
    ''' Returns a detached table for display. "Customer I D", "Employee I D" and "Ship Via" are
    ''' Strings that hold the customer's company name, the employee's first name and the shipper's
    ''' company name. The joins are inner joins, so an order without a match is left out.
    ''' </summary>
    Public Function SelectAll() As DataTable
        Dim objOrdersDataTable As DataTable = frmMain.Orders.Clone()

        objOrdersDataTable.Columns("Employee I D").DataType = GetType(String)
        objOrdersDataTable.Columns("Ship Via").DataType = GetType(String)

        Dim queryJoin = From rowOrders In frmMain.Orders
                        Join rowCustomers In frmMain.Customers On rowOrders.Field(Of String)("Customer I D") Equals rowCustomers.Field(Of String)("Customer I D")
                        Join rowEmployees In frmMain.Employees On rowOrders.Field(Of Integer)("Employee I D") Equals rowEmployees.Field(Of Integer)("Employee I D")
                        Join rowShippers In frmMain.Shippers On rowOrders.Field(Of Integer)("Ship Via") Equals rowShippers.Field(Of Integer)("ShipperID")
                        Select rowOrders, rowCustomers, rowEmployees, rowShippers

        For Each qjoin In queryJoin
            Dim Values As Object() = qjoin.rowOrders.ItemArray
            Values(1) = qjoin.rowCustomers.Field(Of String)("CompanyName")
            Values(2) = qjoin.rowEmployees.Field(Of String)("FirstName")
            Values(6) = qjoin.rowShippers.Field(Of String)("CompanyName")
            objOrdersDataTable.LoadDataRow(Values, True)
        Next

        Return objOrdersDataTable
    End Function

    ''' <summary>
    ''' Only the OrderID of the argument is used. With no match, a blank Orders is returned.
    ''' </summary>
    Public Function Select_Record(clsOrdersPara As Orders) As Orders

        Dim clsOrders As New Orders

        For Each rowOrders As DataRow In frmMain.Orders.Rows
            If rowOrders.Field(Of Integer)("Order I D") = clsOrdersPara.OrderID Then
                With clsOrders
                    .OrderID = rowOrders.Field(Of Integer)("Order I D")
                    .CustomerID = rowOrders.Field(Of String)("Customer I D")
                    .EmployeeID = rowOrders.Field(Of Integer?)("Employee I D")
                    .OrderDate = rowOrders.Field(Of Date?)("Order Date")
                    .RequiredDate = rowOrders.Field(Of Date?)("Required Date")
                    .ShippedDate = rowOrders.Field(Of Date?)("Shipped Date")
                    .ShipVia = rowOrders.Field(Of Integer?)("Ship Via")
                    .Freight = rowOrders.Field(Of Decimal?)("Freight")
                    .ShipName = rowOrders.Field(Of String)("Ship Name")
                    .ShipAddress = rowOrders.Field(Of String)("Ship Address")
                    .ShipCity = rowOrders.Field(Of String)("Ship City")
                    .ShipRegion = rowOrders.Field(Of String)("Ship Region")
                    .ShipPostalCode = rowOrders.Field(Of String)("Ship Postal Code")
                    .ShipCountry = rowOrders.Field(Of String)("Ship Country")
                End With
            End If
        Next

        Return clsOrders
    End Function

    ''' <summary>
    ''' There is no check for a duplicate Order ID, and the result is always True.
    ''' </summary>
    Public Function [Add](ByVal clsOrders As Orders) As Boolean
        frmMain.Orders.Rows.Add(Values(clsOrders))

        Return True
    End Function

    ''' <summary>
    ''' Finds the row by the old Order ID and keeps that ID, since the new ID is never written. No
    ''' match throws InvalidOperationException.
    ''' </summary>
    Public Function Update(ByVal clsOrdersOld As Orders, ByVal clsOrdersNew As Orders) As Boolean
        Dim rowUpdate As DataRow = Find(clsOrdersOld.OrderID)
        Dim NewValues As Object() = Values(clsOrdersNew)

        NewValues(0) = rowUpdate("Order I D")
        rowUpdate.ItemArray = NewValues
        rowUpdate.AcceptChanges()

        Return True
    End Function

    ''' <summary>
    ''' Removes the row outright, so no row marked Deleted is left for the queries to read. No
    ''' match throws InvalidOperationException.
    ''' </summary>
    Public Function Delete(ByVal clsOrders As Orders) As Boolean
        frmMain.Orders.Rows.Remove(Find(clsOrders.OrderID))

        Return True
    End Function

    ''' <summary>
    ''' A copy of frmMain.Orders with its own keys, for the editable grid. Edits stay in the copy
    ''' until Save, so opening it again drops them.
    ''' </summary>
    Public Function Open() As DataTable
        Dim objOrdersDataTable As DataTable = frmMain.Orders.Copy()

        objOrdersDataTable.AcceptChanges()
        Return objOrdersDataTable
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted rows of the grid's table, as Open gave it, into
    ''' frmMain.Orders. Changed and deleted rows are found by their original Order ID.
    ''' </summary>
    Public Function Save(ByVal Grid As DataGridView) As Boolean
        Dim objOrdersDataTable As DataTable = CType(Grid.DataSource, DataTable)

        Grid.EndEdit()
        Grid.BindingContext(objOrdersDataTable).EndCurrentEdit()

        For Each rowGrid As DataRow In objOrdersDataTable.Rows
            Select Case rowGrid.RowState
                Case DataRowState.Added
                    ' A row saved before it was left has not had its key from the grid yet.
                    If IsDBNull(rowGrid("Order I D")) Then rowGrid("Order I D") = frmMain.Orders.AsEnumerable().Select(Function(rowOrders) rowOrders.Field(Of Integer)("Order I D")).DefaultIfEmpty().Max() + 1
                    frmMain.Orders.Rows.Add(rowGrid.ItemArray)
                Case DataRowState.Modified
                    Find(rowGrid.Field(Of Integer)("Order I D", DataRowVersion.Original)).ItemArray = rowGrid.ItemArray
                Case DataRowState.Deleted
                    frmMain.Orders.Rows.Remove(Find(rowGrid.Field(Of Integer)("Order I D", DataRowVersion.Original)))
            End Select
        Next
        objOrdersDataTable.AcceptChanges()

        Return True
    End Function

    Private Function Find(ByVal OrderID As Integer) As DataRow
        Return frmMain.Orders.AsEnumerable().First(Function(rowOrders) rowOrders.Field(Of Integer)("Order I D") = OrderID)
    End Function

    ' Values in column order; Nothing becomes DBNull, since a row's ItemArray skips Nothing.
    Private Function Values(ByVal clsOrders As Orders) As Object()
        With clsOrders
            Return New Object() {.OrderID, .CustomerID, .EmployeeID, .OrderDate, .RequiredDate, .ShippedDate, .ShipVia,
                                 .Freight, .ShipName, .ShipAddress, .ShipCity, .ShipRegion, .ShipPostalCode, .ShipCountry
                                }.Select(Function(Value) If(Value, DBNull.Value)).ToArray()
        End With
    End Function

End Class
