' Builds an in-memory orders table filled with fixed sample rows, and returns a flattened view in
' which the customer, employee and shipper keys are replaced by names. Create_Table must run once
' before Add_Records, because rows are added by position into the columns it creates on
' Main.Orders. SelectAll then reads Main.Orders by column name and joins it with Customers,
' Employees and Shippers on their keys. Main.Orders is the state all three methods share;
' SelectAll builds a new table on every call and leaves the source rows untouched.
Partial Public Class OrdersData
  Public Sub Create_Table()
    ' A second call throws, because a DataColumnCollection rejects a duplicate column name. The
    ' order of these columns is the order Add_Records relies on, since its arrays fill columns by
    ' position.
    Main.Orders.Columns.Add("Order I D", GetType(Integer))
    Main.Orders.Columns.Add("Customer I D", GetType(String))
    Main.Orders.Columns.Add("Employee I D", GetType(Integer))
    Main.Orders.Columns.Add("Order Date", GetType(Date))
    Main.Orders.Columns.Add("Required Date", GetType(Date))
    Main.Orders.Columns.Add("Shipped Date", GetType(Date))
    Main.Orders.Columns.Add("Ship Via", GetType(Integer))
    Main.Orders.Columns.Add("Freight", GetType(Decimal))
    Main.Orders.Columns.Add("Ship Name", GetType(String))
    Main.Orders.Columns.Add("Ship Address", GetType(String))
    Main.Orders.Columns.Add("Ship City", GetType(String))
    Main.Orders.Columns.Add("Ship Region", GetType(String))
    Main.Orders.Columns.Add("Ship Postal Code", GetType(String))
    Main.Orders.Columns.Add("Ship Country", GetType(String))

  End Sub
  Public Sub Add_Records()
    ' Each array fills the columns by position. The table converts the date strings to Date and
    ' the Double freight values to Decimal, and a value that cannot be converted throws. An empty
    ' region is stored as an empty string, not DBNull.
    Main.Orders.Rows.Add(New Object() {10251, "VICTE", 3, "1996-07-08 00:00:00.000", "1996-08-05 00:00:00.000", "1996-07-31 00:00:00.000", 1, 41.34, "Victuailles en stock", "2, rue du Commerce", "Lyon", "", "69004", "France"})
    Main.Orders.Rows.Add(New Object() {10252, "TOMSP", 4, "1996-07-09 00:00:00.000", "1996-07-09 00:00:00.000", "1996-07-11 00:00:00.000", 2, 51.3, "Suprêmes délices", "Boulevard Tirou, 255", "Charleroi", "", "B-6000", "Belgium"})
    Main.Orders.Rows.Add(New Object() {10253, "HANAR", 3, "1996-07-10 00:00:00.000", "1996-07-24 00:00:00.000", "1996-07-16 00:00:00.000", 2, 58.17, "Hanari Carnes", "Rua do Paço, 67", "Rio de Janeiro", "RJ", "05454-876", "Brazil"})
    Main.Orders.Rows.Add(New Object() {10254, "CHOPS", 5, "1996-07-11 00:00:00.000", "1996-08-08 00:00:00.000", "1996-07-23 00:00:00.000", 2, 22.98, "Chop-suey Chinese", "Hauptstr. 31", "Bern", "", "3012", "Switzerland"})
    Main.Orders.Rows.Add(New Object() {10255, "SIMOB", 9, "1996-07-12 00:00:00.000", "1996-08-09 00:00:00.000", "1996-07-15 00:00:00.000", 3, 148.33, "Richter Supermarkt", "Starenweg 5", "Genève", "", "1204", "Switzerland"})
    Main.Orders.Rows.Add(New Object() {10256, "WELLI", 3, "1996-07-15 00:00:00.000", "1996-08-12 00:00:00.000", "1996-07-17 00:00:00.000", 2, 13.97, "Wellington Importadora", "Rua do Mercado, 12", "Resende", "SP", "08737-363", "Brazil"})
    Main.Orders.Rows.Add(New Object() {10257, "HILAA", 4, "2012-12-31 00:00:00.000", "2012-12-15 00:00:00.000", "2012-12-08 00:00:00.000", 3, 81.19, "HILARION-Abastos", "Carrera 22 con Ave. Carlos Soublette #8-35", "San Cristóbal", "Táchira", "5022", "Venezuela"})
    Main.Orders.Rows.Add(New Object() {10258, "ERNSH", 1, "1996-07-17 00:00:00.000", "1996-08-14 00:00:00.000", "1996-07-23 00:00:00.000", 1, 140.51, "Ernst Handel", "Kirchgasse 6", "Graz", "", "8010", "Austria"})
    Main.Orders.Rows.Add(New Object() {10259, "CENTC", 4, "1996-07-18 00:00:00.000", "1996-08-15 00:00:00.000", "1996-07-25 00:00:00.000", 3, 3.25, "Centro comercial Moctezuma", "Sierras de Granada 9993", "México D.F.", "", "05022", "Mexico"})
    Main.Orders.Rows.Add(New Object() {10260, "OTTIK", 4, "1996-07-19 00:00:00.000", "1996-08-16 00:00:00.000", "1996-07-29 00:00:00.000", 1, 10260.0R, "Ottilies Käseladen", "Mehrheimerstr. 369", "Köln", "", "50739", "Germany"})
  End Sub
  ''' <summary>
  ''' Each call returns a new table with one row per order that finds a match in all three lookup
  ''' tables.
  ''' </summary>
  Function SelectAll() As DataTable
    Dim Table As New DataTable

    Table.Columns.Add("Order I D", GetType(Integer))
    Table.Columns.Add("Customer I D", GetType(String))
    ' Employee I D and Ship Via are String here, unlike in Main.Orders, because they hold the
    ' employee's first name and the shipper's company name instead of the numeric keys.
    Table.Columns.Add("Employee I D", GetType(String))
    Table.Columns.Add("Order Date", GetType(Date))
    Table.Columns.Add("Required Date", GetType(Date))
    Table.Columns.Add("Shipped Date", GetType(Date))
    Table.Columns.Add("Ship Via", GetType(String))
    Table.Columns.Add("Freight", GetType(Decimal))
    Table.Columns.Add("Ship Name", GetType(String))
    Table.Columns.Add("Ship Address", GetType(String))
    Table.Columns.Add("Ship City", GetType(String))
    Table.Columns.Add("Ship Region", GetType(String))
    Table.Columns.Add("Ship Postal Code", GetType(String))
    Table.Columns.Add("Ship Country", GetType(String))

    ' These are inner joins, so an order with no matching customer, employee or shipper is
    ' dropped, and a key that repeats in a lookup table gives one result per match. For example,
    ' an order whose Ship Via is 2 pairs with every shipper row whose ShipperID is 2. Field(Of
    ' Integer) throws if a key cell is DBNull.
    Dim rows = From rowOrders In Main.Orders _
                Join rowCustomers In Customers On rowOrders.Field(Of String)("Customer I D") Equals rowCustomers.Field(Of String)("Customer I D") _
                Join rowEmployees In Employees On rowOrders.Field(Of Integer)("Employee I D") Equals rowEmployees.Field(Of Integer)("Employee I D") _
                Join rowShippers In Shippers On rowOrders.Field(Of Integer)("Ship Via") Equals rowShippers.Field(Of Integer)("ShipperID") _
                Select rowOrders, rowCustomers, rowEmployees, rowShippers

    For Each i In rows
            Dim order_id = i.rowOrders.Field(Of Integer)("Order I D")
            ' The CompanyName from the matched customer takes the place of the customer key in the
            ' output.
            Dim company = i.rowCustomers.Field(Of String)("CompanyName")
            Dim employee = i.rowEmployees.Field(Of String)("FirstName")
            ' The nullable reads return Nothing for a DBNull cell, so a missing date or freight
            ' passes through instead of throwing.
            Dim orders_date = i.rowOrders.Field(Of Date?)("Order Date")
            Dim req_date = i.rowOrders.Field(Of Date?)("Required Date")
            Dim shipped_date = i.rowOrders.Field(Of Date?)("Shipped Date")
            Dim shipper = i.rowShippers.Field(Of String)("CompanyName")
            Dim freight = i.rowOrders.Field(Of Decimal?)("Freight")
            Dim Ship_Name = i.rowOrders.Field(Of String)("Ship Name")
            Dim addr = i.rowOrders.Field(Of String)("Ship Address")
            Dim city = i.rowOrders.Field(Of String)("Ship City")
            Dim region = i.rowOrders.Field(Of String)("Ship Region")
            Dim postal = i.rowOrders.Field(Of String)("Ship Postal Code")
            Dim country = i.rowOrders.Field(Of String)("Ship Country")

            ' The array must follow the column order of Table. The result table has no primary key,
            ' so LoadDataRow always adds a new row. Passing True leaves each row Unchanged.
            Table.LoadDataRow(New Object() {order_id, company, employee, orders_date, req_date, shipped_date, shipper, freight, Ship_Name, addr, city, region, postal, country}, True)
        Next

      ' The caller gets a table detached from Main.Orders, so edits to it do not reach the source
      ' rows.
      Return Table
  End Function

End Class
