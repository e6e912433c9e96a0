''' <summary>
''' Builds two lookup tables held on frmMain and fills them with fixed rows: Products (integer ID,
''' name) and Shippers (integer ID, company name). Each class works on one table through two steps
''' that must run in order: Create_Table defines the columns, then Add_Records appends rows whose
''' values map to those columns by position. Nothing here reads data back, sorts rows or checks that
''' IDs are unique. The tables are shared state owned by frmMain, so any caller sees the rows as
''' soon as Add_Records returns.
''' </summary>
Public Class ProductsData
    ''' <summary>
    ''' Call once, before Add_Records. Column order matters because Add_Records passes bare values
    ''' in this same order. A second call would add the same column names again to a table that
    ''' already has them.
    ''' </summary>
    Public Sub Create_Table()
        frmMain.Products.Columns.Add("ProductID", GetType(System.Int32))
        frmMain.Products.Columns.Add("ProductName", GetType(System.String))
    End Sub
    ''' <summary>
    ''' Appends 77 rows in a fixed order that follows the names, not the IDs. No key is declared
    ''' here, so calling this twice adds a second copy of every row rather than replacing them.
    ''' </summary>
    Public Sub Add_Records()
        ' Values bind by position, so here ProductID = 17 and ProductName = the string. Swapping
        ' the arguments would put text into the Int32 column.
        frmMain.Products.Rows.Add(17, "Alice Mutton")
        frmMain.Products.Rows.Add(3, "Aniseed Syrup")
        frmMain.Products.Rows.Add(40, "Boston Crab Meat")
        frmMain.Products.Rows.Add(60, "Camembert Pierrot")
        frmMain.Products.Rows.Add(18, "Carnarvon Tigers")
        frmMain.Products.Rows.Add(1, "Chai")
        frmMain.Products.Rows.Add(2, "Chang")
        frmMain.Products.Rows.Add(39, "Chartreuse verte")
        frmMain.Products.Rows.Add(4, "Chef Anton's Cajun Seasoning")
        frmMain.Products.Rows.Add(5, "Chef Anton's Gumbo Mix")
        frmMain.Products.Rows.Add(48, "Chocolade")
        frmMain.Products.Rows.Add(38, "Côte de Blaye")
        frmMain.Products.Rows.Add(58, "Escargots de Bourgogne")
        frmMain.Products.Rows.Add(52, "Filo Mix")
        frmMain.Products.Rows.Add(71, "Flotemysost")
        frmMain.Products.Rows.Add(33, "Geitost")
        frmMain.Products.Rows.Add(31, "Gorgonzola Telino")
        frmMain.Products.Rows.Add(15, "Genen Shouyu")
        frmMain.Products.Rows.Add(6, "Grandma's Boysenberry Spread")
        frmMain.Products.Rows.Add(37, "Gravad lax")
        frmMain.Products.Rows.Add(24, "Guaraná Fantástica")
        frmMain.Products.Rows.Add(69, "Gudbrandsdalsost")
        frmMain.Products.Rows.Add(44, "Gula Malacca")
        frmMain.Products.Rows.Add(26, "Gumbär Gummibärchen")
        frmMain.Products.Rows.Add(56, "Gnocchi di nonna Alice")
        frmMain.Products.Rows.Add(22, "Gustaf's Knäckebröd")
        frmMain.Products.Rows.Add(10, "Ikura")
        frmMain.Products.Rows.Add(36, "Inlagd Sill")
        frmMain.Products.Rows.Add(43, "Ipoh Coffee")
        frmMain.Products.Rows.Add(41, "Jack's New England Clam Chowder")
        frmMain.Products.Rows.Add(13, "Konbu")
        frmMain.Products.Rows.Add(76, "Lakkalikööri")
        frmMain.Products.Rows.Add(67, "Laughing Lumberjack Lager")
        frmMain.Products.Rows.Add(74, "Longlife Tofu")
        frmMain.Products.Rows.Add(65, "Louisiana Fiery Hot Pepper Sauce")
        frmMain.Products.Rows.Add(66, "Louisiana Hot Spiced Okra")
        frmMain.Products.Rows.Add(51, "Manjimup Dried Apples")
        frmMain.Products.Rows.Add(32, "Mascarpone Fabioli")
        frmMain.Products.Rows.Add(49, "Maxilaku")
        frmMain.Products.Rows.Add(9, "Mishi Kobe Niku")
        frmMain.Products.Rows.Add(72, "Mozzarella di Giovanni")
        frmMain.Products.Rows.Add(25, "NuNuCa Nuß-Nougat-Creme")
        frmMain.Products.Rows.Add(30, "Nord-Ost Matjeshering")
        frmMain.Products.Rows.Add(8, "Northwoods Cranberry Sauce")
        frmMain.Products.Rows.Add(70, "Outback Lager")
        frmMain.Products.Rows.Add(77, "Original Frankfurter grüne Soße")
        frmMain.Products.Rows.Add(55, "Pâté chinois")
        frmMain.Products.Rows.Add(16, "Pavlova")
        frmMain.Products.Rows.Add(53, "Perth Pasties")
        frmMain.Products.Rows.Add(11, "Queso Cabrales")
        frmMain.Products.Rows.Add(12, "Queso Manchego La Pastora")
        frmMain.Products.Rows.Add(59, "Raclette Courdavault")
        frmMain.Products.Rows.Add(57, "Ravioli Angelo")
        frmMain.Products.Rows.Add(75, "Rhönbräu Klosterbier")
        frmMain.Products.Rows.Add(73, "Röd Kaviar")
        frmMain.Products.Rows.Add(45, "Rogede sild")
        frmMain.Products.Rows.Add(28, "Rössle Sauerkraut")
        frmMain.Products.Rows.Add(34, "Sasquatch Ale")
        frmMain.Products.Rows.Add(27, "Schoggi Schokolade")
        frmMain.Products.Rows.Add(68, "Scottish Longbreads")
        frmMain.Products.Rows.Add(42, "Singaporean Hokkien Fried Mee")
        frmMain.Products.Rows.Add(20, "Sir Rodney's Marmalade")
        frmMain.Products.Rows.Add(21, "Sir Rodney's Scones")
        frmMain.Products.Rows.Add(61, "Sirop d'érable")
        frmMain.Products.Rows.Add(46, "Spegesild")
        frmMain.Products.Rows.Add(35, "Steeleye Stout")
        frmMain.Products.Rows.Add(62, "Tarte au sucre")
        frmMain.Products.Rows.Add(19, "Teatime Chocolate Biscuits")
        frmMain.Products.Rows.Add(29, "Thüringer Rostbratwurst")
        frmMain.Products.Rows.Add(14, "Tofu")
        frmMain.Products.Rows.Add(54, "Tourtière")
        frmMain.Products.Rows.Add(23, "Tunnbröd")
        frmMain.Products.Rows.Add(7, "Uncle Bob's Organic Dried Pears")
        frmMain.Products.Rows.Add(50, "Valkoinen suklaa")
        frmMain.Products.Rows.Add(63, "Vegie-spread")
        frmMain.Products.Rows.Add(64, "Wimmers gute Semmelknödel")
        frmMain.Products.Rows.Add(47, "Zaanse koeken")
    End Sub
End Class

''' <summary>
''' Works the same way as ProductsData, but fills frmMain.Shippers. Its two methods have the same
''' ordering rule.
''' </summary>
Public Class ShippersData
    ''' <summary>
    ''' Must run before Add_Records, because the shipper rows depend on this column order for their
    ''' positional values.
    ''' </summary>
    Public Sub Create_Table()
        frmMain.Shippers.Columns.Add("ShipperID", GetType(System.Int32))
        frmMain.Shippers.Columns.Add("CompanyName", GetType(System.String))
    End Sub
    ''' <summary>
    ''' Appends three rows whose IDs (3, 1, 2) are not in numeric order. Callers that need ordering
    ''' must sort or look up by ShipperID themselves.
    ''' </summary>
    Public Sub Add_Records()
        ' ShipperID = 3 and CompanyName = the string, bound by position just like the product
        ' rows.
        frmMain.Shippers.Rows.Add(3, "Federal Shipping")
        frmMain.Shippers.Rows.Add(1, "Speedy Express")
        frmMain.Shippers.Rows.Add(2, "United Package")
    End Sub
End Class
