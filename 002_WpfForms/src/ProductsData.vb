' Builds and fills the shared Main.Products table. Create_Table adds the two columns, and
' Add_Records then adds one row per product. Add_Records needs Create_Table to have run first,
' because Rows.Add places its values by position, ProductID then ProductName, and throws if there
' are more values than columns. No primary key is set, so nothing here stops a second Add_Records
' call from adding every product again.
Imports System

Public Class ProductsData

    ''' <summary>
    ''' The column order is what Add_Records relies on: the first value of each Rows.Add goes to
    ''' ProductID and the second to ProductName. A second call throws, since a DataTable does not
    ''' accept two columns with the same name.
    ''' </summary>
    Public Sub Create_Table()
        Main.Products.Columns.Add("ProductID", GetType(Integer))
        Main.Products.Columns.Add("ProductName", GetType(String))
    End Sub

    ''' <summary>
    ''' Adds 77 rows whose ProductIDs cover each number from 1 to 77 once. The rows are listed by
    ''' product name, not by ID, so a row's position says nothing about its ID and lookups must go
    ''' by ProductID. For example, the first row holds ID 17, and Chai, ID 1, is the sixth.
    ''' </summary>
    Public Sub Add_Records()
        ' Each call passes a ParamArray of two values, an Integer literal for ProductID and a
        ' String for ProductName, which matches the column types.
        Main.Products.Rows.Add(17, "Alice Mutton")
        Main.Products.Rows.Add(3, "Aniseed Syrup")
        Main.Products.Rows.Add(40, "Boston Crab Meat")
        Main.Products.Rows.Add(60, "Camembert Pierrot")
        Main.Products.Rows.Add(18, "Carnarvon Tigers")
        Main.Products.Rows.Add(1, "Chai")
        Main.Products.Rows.Add(2, "Chang")
        Main.Products.Rows.Add(39, "Chartreuse verte")
        Main.Products.Rows.Add(4, "Chef Anton's Cajun Seasoning")
        Main.Products.Rows.Add(5, "Chef Anton's Gumbo Mix")
        Main.Products.Rows.Add(48, "Chocolade")
        Main.Products.Rows.Add(38, "Côte de Blaye")
        Main.Products.Rows.Add(58, "Escargots de Bourgogne")
        Main.Products.Rows.Add(52, "Filo Mix")
        Main.Products.Rows.Add(71, "Flotemysost")
        Main.Products.Rows.Add(33, "Geitost")
        Main.Products.Rows.Add(31, "Gorgonzola Telino")
        Main.Products.Rows.Add(15, "Genen Shouyu")
        Main.Products.Rows.Add(6, "Grandma's Boysenberry Spread")
        Main.Products.Rows.Add(37, "Gravad lax")
        Main.Products.Rows.Add(24, "Guaraná Fantástica")
        Main.Products.Rows.Add(69, "Gudbrandsdalsost")
        Main.Products.Rows.Add(44, "Gula Malacca")
        Main.Products.Rows.Add(26, "Gumbär Gummibärchen")
        Main.Products.Rows.Add(56, "Gnocchi di nonna Alice")
        Main.Products.Rows.Add(22, "Gustaf's Knäckebröd")
        Main.Products.Rows.Add(10, "Ikura")
        Main.Products.Rows.Add(36, "Inlagd Sill")
        Main.Products.Rows.Add(43, "Ipoh Coffee")
        Main.Products.Rows.Add(41, "Jack's New England Clam Chowder")
        Main.Products.Rows.Add(13, "Konbu")
        Main.Products.Rows.Add(76, "Lakkalikööri")
        Main.Products.Rows.Add(67, "Laughing Lumberjack Lager")
        Main.Products.Rows.Add(74, "Longlife Tofu")
        Main.Products.Rows.Add(65, "Louisiana Fiery Hot Pepper Sauce")
        Main.Products.Rows.Add(66, "Louisiana Hot Spiced Okra")
        Main.Products.Rows.Add(51, "Manjimup Dried Apples")
        Main.Products.Rows.Add(32, "Mascarpone Fabioli")
        Main.Products.Rows.Add(49, "Maxilaku")
        Main.Products.Rows.Add(9, "Mishi Kobe Niku")
        Main.Products.Rows.Add(72, "Mozzarella di Giovanni")
        Main.Products.Rows.Add(25, "NuNuCa Nuß-Nougat-Creme")
        Main.Products.Rows.Add(30, "Nord-Ost Matjeshering")
        Main.Products.Rows.Add(8, "Northwoods Cranberry Sauce")
        Main.Products.Rows.Add(70, "Outback Lager")
        Main.Products.Rows.Add(77, "Original Frankfurter grüne Soße")
        Main.Products.Rows.Add(55, "Pâté chinois")
        Main.Products.Rows.Add(16, "Pavlova")
        Main.Products.Rows.Add(53, "Perth Pasties")
        Main.Products.Rows.Add(11, "Queso Cabrales")
        Main.Products.Rows.Add(12, "Queso Manchego La Pastora")
        Main.Products.Rows.Add(59, "Raclette Courdavault")
        Main.Products.Rows.Add(57, "Ravioli Angelo")
        Main.Products.Rows.Add(75, "Rhönbräu Klosterbier")
        Main.Products.Rows.Add(73, "Röd Kaviar")
        Main.Products.Rows.Add(45, "Rogede sild")
        Main.Products.Rows.Add(28, "Rössle Sauerkraut")
        Main.Products.Rows.Add(34, "Sasquatch Ale")
        Main.Products.Rows.Add(27, "Schoggi Schokolade")
        Main.Products.Rows.Add(68, "Scottish Longbreads")
        Main.Products.Rows.Add(42, "Singaporean Hokkien Fried Mee")
        Main.Products.Rows.Add(20, "Sir Rodney's Marmalade")
        Main.Products.Rows.Add(21, "Sir Rodney's Scones")
        Main.Products.Rows.Add(61, "Sirop d'érable")
        Main.Products.Rows.Add(46, "Spegesild")
        Main.Products.Rows.Add(35, "Steeleye Stout")
        Main.Products.Rows.Add(62, "Tarte au sucre")
        Main.Products.Rows.Add(19, "Teatime Chocolate Biscuits")
        Main.Products.Rows.Add(29, "Thüringer Rostbratwurst")
        Main.Products.Rows.Add(14, "Tofu")
        Main.Products.Rows.Add(54, "Tourtière")
        Main.Products.Rows.Add(23, "Tunnbröd")
        Main.Products.Rows.Add(7, "Uncle Bob's Organic Dried Pears")
        Main.Products.Rows.Add(50, "Valkoinen suklaa")
        Main.Products.Rows.Add(63, "Vegie-spread")
        Main.Products.Rows.Add(64, "Wimmers gute Semmelknödel")
        ' This is the last of the 77 rows. A new product added here needs an ID that is not used
        ' yet, because no key constraint would catch a repeat.
        Main.Products.Rows.Add(47, "Zaanse koeken")
    End Sub
End Class
