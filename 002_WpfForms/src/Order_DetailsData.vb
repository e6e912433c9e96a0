''' <summary>
''' Keeps order-detail lines in the shared Main.Order_Details DataTable and answers queries over it.
''' Create_Table defines the six columns and must run before Add_Records, Add or any query, because
''' every row is built by position and every lookup names these columns exactly. Select_Records and
''' Search inner-join the lines with Main.Products and return a new table whose Product I D column
''' holds the product name as text. Select_Record copies one raw row, numeric product ID included,
''' into an Order_Details object. Add, Update and both Delete overloads edit Main.Order_Details in
''' place and return True whenever they finish without throwing.
''' </summary>
Public Class Order_DetailsData
#Region "Methods"
    ''' <summary>
    ''' Adds the columns in the exact order that Add_Records and Add pass their values, so Rows.Add
    ''' maps each value by position; reordering them here would shift data into the wrong columns.
    ''' Running this a second time on the same table throws, because the column collection rejects a
    ''' duplicate column name.
    ''' </summary>
    Public Sub Create_Table()
        Main.Order_Details.Columns.Add("ID", GetType(System.Int32))
        ' The spaced names such as "Order I D" are the keys that every query, Select_Record and
        ' the Select filters in Update and Delete use verbatim. Inside a filter expression a
        ' spaced name has to be wrapped in brackets, as Delete(OrderID) does.
        Main.Order_Details.Columns.Add("Order I D", GetType(System.Int32))
        Main.Order_Details.Columns.Add("Product I D", GetType(System.Int32))
        Main.Order_Details.Columns.Add("Unit Price", GetType(System.Decimal))
        Main.Order_Details.Columns.Add("Quantity", GetType(System.Int32))
        Main.Order_Details.Columns.Add("Discount", GetType(System.Decimal))
    End Sub
    
    ''' <summary>
    ''' Seeds thirty lines: ten orders, 10251 through 10260, with three lines each and IDs 1 to 30
    ''' in sequence. Unit Price is ten times the order's position in that range, so the lines of
    ''' order 10253 cost 30, while Quantity and Discount are 10 on every line. The DataTable
    ''' converts the integer literals for the Decimal columns when each row is inserted. The rows
    ''' are left in the Added state.
    ''' </summary>
    Public Sub Add_Records()
        ' A line appears in Select_Records or Search only if its Product I D exists as a ProductID
        ' in Main.Products, since both inner-join on it. Select_Record reads the line either way.
        Main.Order_Details.Rows.Add(1, 10251, 1, 10, 10, 10)
        Main.Order_Details.Rows.Add(2, 10251, 11, 10, 10, 10)
        Main.Order_Details.Rows.Add(3, 10251, 12, 10, 10, 10)
        Main.Order_Details.Rows.Add(4, 10252, 2, 20, 10, 10)
        Main.Order_Details.Rows.Add(5, 10252, 21, 20, 10, 10)
        Main.Order_Details.Rows.Add(6, 10252, 22, 20, 10, 10)
        Main.Order_Details.Rows.Add(7, 10253, 3, 30, 10, 10)
        Main.Order_Details.Rows.Add(8, 10253, 31, 30, 10, 10)
        Main.Order_Details.Rows.Add(9, 10253, 32, 30, 10, 10)
        Main.Order_Details.Rows.Add(10, 10254, 4, 40, 10, 10)
        Main.Order_Details.Rows.Add(11, 10254, 41, 40, 10, 10)
        Main.Order_Details.Rows.Add(12, 10254, 42, 40, 10, 10)
        Main.Order_Details.Rows.Add(13, 10255, 5, 50, 10, 10)
        Main.Order_Details.Rows.Add(14, 10255, 51, 50, 10, 10)
        Main.Order_Details.Rows.Add(15, 10255, 52, 50, 10, 10)
        Main.Order_Details.Rows.Add(16, 10256, 6, 60, 10, 10)
        Main.Order_Details.Rows.Add(17, 10256, 61, 60, 10, 10)
        Main.Order_Details.Rows.Add(18, 10256, 62, 60, 10, 10)
        Main.Order_Details.Rows.Add(19, 10257, 7, 70, 10, 10)
        Main.Order_Details.Rows.Add(20, 10257, 71, 70, 10, 10)
        Main.Order_Details.Rows.Add(21, 10257, 72, 70, 10, 10)
        Main.Order_Details.Rows.Add(22, 10258, 8, 80, 10, 10)
        Main.Order_Details.Rows.Add(23, 10258, 18, 80, 10, 10)
        Main.Order_Details.Rows.Add(24, 10258, 28, 80, 10, 10)
        Main.Order_Details.Rows.Add(25, 10259, 9, 90, 10, 10)
        Main.Order_Details.Rows.Add(26, 10259, 19, 90, 10, 10)
        Main.Order_Details.Rows.Add(27, 10259, 29, 90, 10, 10)
        Main.Order_Details.Rows.Add(28, 10260, 10, 100, 10, 10)
        Main.Order_Details.Rows.Add(29, 10260, 20, 100, 10, 10)
        Main.Order_Details.Rows.Add(30, 10260, 30, 100, 10, 10)
    End Sub
    
    ''' <summary>
    ''' Returns every line of one order, joined to its product, as a new DataTable;
    ''' Main.Order_Details itself is not changed. The result keeps the same six column names, but
    ''' Product I D is a String column filled with ProductName, so these rows carry names rather
    ''' than the numeric IDs that Add and Update store. An OrderID with no lines, or whose lines
    ''' name products missing from Main.Products, yields a table with the columns and no rows.
    ''' </summary>
    Public Function Select_Records(ByVal OrderID As Int32) As DataTable
        Dim Table As DataTable = New DataTable
        
        ' Search declares this schema again. Both must keep the same column order, because
        ' LoadDataRow below fills the values by position.
        Table.Columns.Add("ID", GetType(System.Int32))
        Table.Columns.Add("Order I D", GetType(System.Int32))
        Table.Columns.Add("Product I D", GetType(System.String))
        Table.Columns.Add("Unit Price", GetType(System.Decimal))
        Table.Columns.Add("Quantity", GetType(System.Int32))
        Table.Columns.Add("Discount", GetType(System.Decimal))
        
        Dim rows = From rowOrder_Details In Main.Order_Details
                   Join rowProducts In Main.Products
                   On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                   Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID
        
        For Each rowID In rows
            ' LoadDataRow with True adds the row and accepts it at once, leaving it Unchanged.
            ' Table has no primary key, so each call adds a new row instead of updating one.
            ' Quantity and Discount are read as nullable so that a DBNull in those cells is read
            ' without an InvalidCastException.
            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
        Next
        
        Select_Records = Table
    End Function
    
    ''' <summary>
    ''' Filters one order's lines by a single field, using a comparison chosen by name, and returns
    ''' a new table shaped like the one from Select_Records. sField must match one of the six column
    ''' names exactly, spaces and case included. sCondition must be one of the seven phrases tested
    ''' below, trailing dots included. Any other value matches no branch and returns the empty
    ''' table. sValue is parsed into the field's type only in the Equals and ordering branches;
    ''' Contains and Starts with... compare text.
    ''' </summary>
    Public Function Search(ByVal OrderID As Int32, ByVal sField As String, ByVal sCondition As String, ByVal sValue As String) As DataTable
        Dim Table As DataTable = New DataTable
        
        ' Same columns in the same order as in Select_Records, with Product I D again holding the
        ' product name as text.
        Table.Columns.Add("ID", GetType(System.Int32))
        Table.Columns.Add("Order I D", GetType(System.Int32))
        Table.Columns.Add("Product I D", GetType(System.String))
        Table.Columns.Add("Unit Price", GetType(System.Decimal))
        Table.Columns.Add("Quantity", GetType(System.Int32))
        Table.Columns.Add("Discount", GetType(System.Decimal))
        
        
        ' Any exception raised inside is caught and discarded, such as a FormatException or
        ' OverflowException from the Convert calls below. Each branch converts the value before it
        ' queries, so a value that cannot be parsed and a value that matches nothing both yield an
        ' empty table.
        Try
            ' Nothing is the only value skipped here. An empty or blank sValue still reaches the
            ' branches. Contains and Starts with... trim it to an empty string, which every cell
            ' text contains and starts with, so every line of the order matches. The numeric
            ' branches throw on it and return the empty table.
            If sValue IsNot Nothing Then
                If sCondition = "Contains" Then
                    ' Sort for all columns begin 
                    Dim rows = From rowOrder_Details In Main.Order_Details
                           Join rowProducts In Main.Products
                           On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                           Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                And (("ID".ToString.Equals(sField) And rowOrder_Details.Field(Of Int32)("ID").ToString.Trim.ToLower.Contains(sValue.Trim.ToLower)) _
                                    Or ("Order I D".ToString.Equals(sField) And rowOrder_Details.Field(Of Int32)("Order I D").ToString.Trim.ToLower.Contains(sValue.Trim.ToLower)) _
                                    Or ("Product I D".ToString.Equals(sField) And rowProducts.Field(Of String)("ProductName").ToString.Trim.ToLower.Contains(sValue.Trim.ToLower)) _
                                    Or ("Unit Price".ToString.Equals(sField) And rowOrder_Details.Field(Of Decimal)("Unit Price").ToString.Trim.ToLower.Contains(sValue.Trim.ToLower)) _
                                    Or ("Quantity".ToString.Equals(sField) And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity").ToString.Trim.ToLower.Contains(sValue.Trim.ToLower)) _
                                    Or ("Discount".ToString.Equals(sField) And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount").ToString.Trim.ToLower.Contains(sValue.Trim.ToLower)))
                    ' Sort for all columns end 
                    For Each rowID In rows
                        ' The loaded values come from the joined rows, not from the lowered
                        ' strings used in the filter, so the result keeps the original casing and
                        ' types.
                        Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                        rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                        rowID.rowProducts.Field(Of String)("ProductName"), _
                                                        rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                        rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                        rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                    Next
                    
                ElseIf sCondition = "Starts with..." Then
                    ' Sort for all columns begin 
                    Dim rows = From rowOrder_Details In Main.Order_Details
                           Join rowProducts In Main.Products
                           On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                           Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                And (("ID".ToString.Equals(sField) And rowOrder_Details.Field(Of Int32)("ID").ToString.Trim.ToLower.StartsWith(sValue.Trim.ToLower)) _
                                    Or ("Order I D".ToString.Equals(sField) And rowOrder_Details.Field(Of Int32)("Order I D").ToString.Trim.ToLower.StartsWith(sValue.Trim.ToLower)) _
                                    Or ("Product I D".ToString.Equals(sField) And rowProducts.Field(Of String)("ProductName").ToString.Trim.ToLower.StartsWith(sValue.Trim.ToLower)) _
                                    Or ("Unit Price".ToString.Equals(sField) And rowOrder_Details.Field(Of Decimal)("Unit Price").ToString.Trim.ToLower.StartsWith(sValue.Trim.ToLower)) _
                                    Or ("Quantity".ToString.Equals(sField) And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity").ToString.Trim.ToLower.StartsWith(sValue.Trim.ToLower)) _
                                    Or ("Discount".ToString.Equals(sField) And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount").ToString.Trim.ToLower.StartsWith(sValue.Trim.ToLower)))
                    ' Sort for all columns end 
                    For Each rowID In rows
                        Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                        rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                        rowID.rowProducts.Field(Of String)("ProductName"), _
                                                        rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                        rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                        rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        
                    Next
                    
                ElseIf sCondition = "Equals" Then
                    ' This branch and the ordering branches below parse sValue into the field's
                    ' own type with Convert before querying; Decimal parsing follows the current
                    ' culture. A value that does not parse throws into the Catch and yields the
                    ' empty table. An sField outside the six names falls through every ElseIf and
                    ' adds nothing.
                    If "ID".Equals(sField) Then
                        ' Sort for ID field begin 
                        Dim intValueID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("ID") = intValueID
                        ' Sort for ID field end
                        For Each rowID In rows
                            ' Each ElseIf builds its own deferred query, so only the branch chosen
                            ' by sField runs against the data. This load code is repeated in every
                            ' branch, and each copy must change along with Select_Records if the
                            ' columns change.
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Order I D".Equals(sField) Then
                        ' Sort for Order I D field begin 
                        Dim intValueOrderID As Int32 = Convert.ToInt32(sValue)
                        ' Both conditions test the same column, so the result is all or nothing.
                        ' With OrderID 10253, value "10253" returns that order's three lines, and
                        ' any other number returns none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("Order I D") = intValueOrderID
                        ' Sort for Order I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Product I D".Equals(sField) Then
                        ' Sort for Product I D field begin
                        Dim strValueProductID As String = Convert.ToString(sValue)
                        ' The value is compared with ProductName, not the numeric product ID,
                        ' which matches what the result's Product I D column shows. The = operator
                        ' on strings follows the project's Option Compare setting. Unlike
                        ' Contains, it does not trim the value, and case may matter.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowProducts.Field(Of String)("ProductName") = strValueProductID
                        ' Sort for Product I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Unit Price".Equals(sField) Then
                        ' Sort for Unit Price field begin
                        Dim decValueUnitPrice As Decimal = Convert.ToDecimal(sValue)
                        ' Unit Price is compared as a Decimal. With the seed data, OrderID 10255
                        ' and value "50" return its three lines, while "51" returns none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Decimal)("Unit Price") = decValueUnitPrice
                        ' Sort for Unit Price field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Quantity".Equals(sField) Then
                        ' Sort for Quantity field begin
                        Dim shortValueQuantity As Int16 = Convert.ToInt16(sValue)
                        ' Quantity is parsed as Int16, so a value outside -32768 to 32767 throws
                        ' OverflowException into the Catch even though the column is Int32. The
                        ' nullable cell is widened for the comparison. A line whose Quantity is
                        ' null compares to Nothing, which the Where clause treats as no match.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity") = shortValueQuantity
                        ' Sort for Quantity field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Discount".Equals(sField) Then
                        ' Sort for Discount field begin
                        Dim decValueDiscount As Decimal = Convert.ToDecimal(sValue)
                        ' Works like Unit Price but reads a nullable value, so lines with a null
                        ' Discount never match. Every seed line has Discount 10, so value "10"
                        ' returns all of the chosen order's lines.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount") = decValueDiscount
                        ' Sort for Discount field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    End If
                    
                ElseIf sCondition = "More than..." Then
                    ' More than... applies a strict greater-than to the parsed value in each field
                    ' branch, still limited to the one order.
                    If "ID".Equals(sField) Then
                        ' Sort for ID field begin
                        Dim intValueID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("ID") > intValueID
                        ' Sort for ID field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Order I D".Equals(sField) Then
                        ' Sort for Order I D field begin
                        Dim intValueOrderID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("Order I D") > intValueOrderID
                        ' Sort for Order I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                    ElseIf "Product I D".Equals(sField) Then
                        ' Sort for Product I D field begin
                        Dim strValueProductID As String = Convert.ToString(sValue)
                        ' Product names are ordered by Visual Basic string comparison under the
                        ' project's Option Compare setting, not by the trimmed, lowercased text
                        ' that Contains uses. An empty value returns every line whose name is not
                        ' empty.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowProducts.Field(Of String)("ProductName") > strValueProductID
                        ' Sort for Product I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Unit Price".Equals(sField) Then
                        ' Sort for Unit Price field begin
                        Dim decValueUnitPrice As Decimal = Convert.ToDecimal(sValue)
                        ' Every line of OrderID 10258 costs 80, so value "79" returns all three
                        ' lines and "80" returns none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Decimal)("Unit Price") > decValueUnitPrice
                        ' Sort for Unit Price field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Quantity".Equals(sField) Then
                        ' Sort for Quantity field begin
                        Dim shortValueQuantity As Int16 = Convert.ToInt16(sValue)
                        ' Same Int16 parse and null handling as in the Equals branch. Every seed
                        ' line has Quantity 10, so value "9" returns the whole order and "10"
                        ' returns none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity") > shortValueQuantity
                        ' Sort for Quantity field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Discount".Equals(sField) Then
                        ' Sort for Discount field begin
                        Dim decValueDiscount As Decimal = Convert.ToDecimal(sValue)
                        ' Every seed Discount is 10, so value "5" returns the order's lines. A
                        ' null Discount never satisfies the comparison.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount") > decValueDiscount
                        ' Sort for Discount field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    End If
                    
                ElseIf sCondition = "Less than..." Then
                    ' Less than... mirrors More than... with a strict less-than. The same parse
                    ' rules apply, and the OrderID filter still holds.
                    If "ID".Equals(sField) Then
                        ' Sort for ID field begin
                        Dim intValueID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("ID") < intValueID
                        ' Sort for ID field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Order I D".Equals(sField) Then
                        ' Sort for Order I D field begin
                        Dim intValueOrderID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("Order I D") < intValueOrderID
                        ' Sort for Order I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Product I D".Equals(sField) Then
                        ' Sort for Product I D field begin
                        Dim strValueProductID As String = Convert.ToString(sValue)
                        ' Keeps lines whose product name sorts before the value. An empty value
                        ' keeps none, because no string sorts before an empty string.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowProducts.Field(Of String)("ProductName") < strValueProductID
                        ' Sort for Product I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Unit Price".Equals(sField) Then
                        ' Sort for Unit Price field begin
                        Dim decValueUnitPrice As Decimal = Convert.ToDecimal(sValue)
                        ' Every line of order 10251 has Unit Price 10, so value "11" returns all
                        ' three lines and "10" returns none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Decimal)("Unit Price") < decValueUnitPrice
                        ' Sort for Unit Price field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Quantity".Equals(sField) Then
                        ' Sort for Quantity field begin
                        Dim shortValueQuantity As Int16 = Convert.ToInt16(sValue)
                        ' Int16 parse as above. Every seed line has Quantity 10, so value "11"
                        ' returns the whole order.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity") < shortValueQuantity
                        ' Sort for Quantity field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Discount".Equals(sField) Then
                        ' Sort for Discount field begin
                        Dim decValueDiscount As Decimal = Convert.ToDecimal(sValue)
                        ' Strict less-than on the nullable Discount. Value "10" returns nothing
                        ' from the seed data, where every Discount is exactly 10.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount") < decValueDiscount
                        ' Sort for Discount field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    End If
                    
                ElseIf sCondition = "Equal or more than..." Then
                    ' Equal or more than... includes the boundary, so it returns what More than...
                    ' returns plus the lines equal to the value.
                    If "ID".Equals(sField) Then
                        ' Sort for ID field begin
                        Dim intValueID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("ID") >= intValueID
                        ' Sort for ID field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Order I D".Equals(sField) Then
                        ' Sort for Order I D field begin
                        Dim intValueOrderID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("Order I D") >= intValueOrderID
                        ' Sort for Order I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Product I D".Equals(sField) Then
                        ' Sort for Product I D field begin
                        Dim strValueProductID As String = Convert.ToString(sValue)
                        ' A line whose product name compares equal to the value under Option
                        ' Compare is kept here, though More than... would drop it.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowProducts.Field(Of String)("ProductName") >= strValueProductID
                        ' Sort for Product I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Unit Price".Equals(sField) Then
                        ' Sort for Unit Price field begin
                        Dim decValueUnitPrice As Decimal = Convert.ToDecimal(sValue)
                        ' Every line of order 10254 costs 40, so value "40" returns all three
                        ' lines here, while More than... returns none for the same value.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Decimal)("Unit Price") >= decValueUnitPrice
                        ' Sort for Unit Price field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Quantity".Equals(sField) Then
                        ' Sort for Quantity field begin
                        Dim shortValueQuantity As Int16 = Convert.ToInt16(sValue)
                        ' Every seed line has Quantity 10, so value "10" returns the whole order.
                        ' Null quantities still never match.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity") >= shortValueQuantity
                        ' Sort for Quantity field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Discount".Equals(sField) Then
                        ' Sort for Discount field begin
                        Dim decValueDiscount As Decimal = Convert.ToDecimal(sValue)
                        ' Value "10" returns every line of the order from the seed data, because
                        ' the boundary is included.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount") >= decValueDiscount
                        ' Sort for Discount field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    End If
                    
                ElseIf sCondition = "Equal or less than..." Then
                    ' Equal or less than... includes the boundary on the low side: it returns what
                    ' Less than... returns plus the lines equal to the value.
                    If "ID".Equals(sField) Then
                        ' Sort for ID field begin
                        Dim intValueID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("ID") <= intValueID
                        ' Sort for ID field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Order I D".Equals(sField) Then
                        ' Sort for Order I D field begin
                        Dim intValueOrderID As Int32 = Convert.ToInt32(sValue)
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Int32)("Order I D") <= intValueOrderID
                        ' Sort for Order I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Product I D".Equals(sField) Then
                        ' Sort for Product I D field begin
                        Dim strValueProductID As String = Convert.ToString(sValue)
                        ' An empty value keeps only lines whose product name compares equal to an
                        ' empty string.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowProducts.Field(Of String)("ProductName") <= strValueProductID
                        ' Sort for Product I D field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Unit Price".Equals(sField) Then
                        ' Sort for Unit Price field begin
                        Dim decValueUnitPrice As Decimal = Convert.ToDecimal(sValue)
                        ' Every line of order 10260 costs 100, so value "100" keeps all three
                        ' lines and "99" keeps none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of Decimal)("Unit Price") <= decValueUnitPrice
                        ' Sort for Unit Price field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Quantity".Equals(sField) Then
                        ' Sort for Quantity field begin
                        Dim shortValueQuantity As Int16 = Convert.ToInt16(sValue)
                        ' A value below the seed Quantity, such as "9", returns nothing, while
                        ' "10" returns the whole order.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity") <= shortValueQuantity
                        ' Sort for Quantity field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    ElseIf "Discount".Equals(sField) Then
                        ' Sort for Discount field begin
                        Dim decValueDiscount As Decimal = Convert.ToDecimal(sValue)
                        ' Every seed Discount equals 10, so a value of "10" or more returns the
                        ' whole order, and anything lower returns none.
                        Dim rows = From rowOrder_Details In Main.Order_Details
                               Join rowProducts In Main.Products
                               On rowOrder_Details.Field(Of Int32)("Product I D") Equals rowProducts.Field(Of Int32)("ProductID")
                               Where rowOrder_Details.Field(Of Int32)("Order I D") = OrderID _
                                    And rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount") <= decValueDiscount
                        ' Sort for Discount field end
                        For Each rowID In rows
                            Table.LoadDataRow(New Object() {rowID.rowOrder_Details.Field(Of Int32)("ID"), _
                                                            rowID.rowOrder_Details.Field(Of Int32)("Order I D"), _
                                                            rowID.rowProducts.Field(Of String)("ProductName"), _
                                                            rowID.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Int32))("Quantity"), _
                                                            rowID.rowOrder_Details.Field(Of System.Nullable(Of Decimal))("Discount")}, True)
                        Next
                        
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        ' Table is created before the Try and returned on every path, including a skipped or
        ' failed search, so callers receive a table with the six columns rather than Nothing.
        Search = Table
    End Function
    
    ''' <summary>
    ''' Looks up one line by the ID of the object passed in and copies that row's raw values into a
    ''' new Order_Details, including the numeric Product I D rather than the product name. The scan
    ''' visits every row without stopping, so if two rows share the ID, the last one wins. If none
    ''' matches, the new object is returned as constructed, and the caller has to recognise that
    ''' case. The object passed in is only read.
    ''' </summary>
    Public Function Select_Record(ByVal clsOrder_DetailsPara As Order_Details) As Order_Details
        Dim clsOrder_DetailsProperty As Order_Details = New Order_Details
        ' The loop walks Rows by index. Rows removed by either Delete are no longer in Rows, so
        ' they cannot be found here.
        For intRow As Int32 = 0 To Main.Order_Details.Rows.Count - 1
            ' The ID cell is turned into text and back with CInt, so a DBNull or non-numeric ID
            ' throws instead of being skipped.
            If CInt(Main.Order_Details.Rows(intRow)("ID").ToString) = clsOrder_DetailsPara.ID Then
                ' Show details begin
                With clsOrder_DetailsProperty
                    .ID = Convert.ToInt32(Main.Order_Details.Rows(intRow)("ID"))
                    .OrderID = Convert.ToInt32(Main.Order_Details.Rows(intRow)("Order I D"))
                    .ProductID = Convert.ToInt32(Main.Order_Details.Rows(intRow)("Product I D"))
                    .UnitPrice = Convert.ToDecimal(Main.Order_Details.Rows(intRow)("Unit Price"))
                    ' Quantity is narrowed from the Int32 column to Int16, so a stored quantity
                    ' above 32767 throws OverflowException. A DBNull in this or any other
                    ' converted cell throws InvalidCastException.
                    .Quantity = Convert.ToInt16(Main.Order_Details.Rows(intRow)("Quantity"))
                    .Discount = Convert.ToDecimal(Main.Order_Details.Rows(intRow)("Discount"))
                End With
                ' Show details end
            End If
        Next
        Select_Record = clsOrder_DetailsProperty
    End Function
    
    ''' <summary>
    ''' Appends a row to Main.Order_Details, passing the six properties in the column order
    ''' Create_Table set up, and leaves the row in the Added state. Nothing checks that the ID is
    ''' new or that the product exists. With a duplicate ID, Select_Record returns the last matching
    ''' row, while Update and Delete act on the first row that Select returns. A line with an
    ''' unknown product is left out of Select_Records and Search. A value the column cannot convert
    ''' makes Rows.Add throw, and no result is returned.
    ''' </summary>
    Public Function Add(ByVal clsOrder_Details As Order_Details) As Boolean
        Main.Order_Details.Rows.Add(clsOrder_Details.ID, _
                                    clsOrder_Details.OrderID, _
                                    clsOrder_Details.ProductID, _
                                    clsOrder_Details.UnitPrice, _
                                    clsOrder_Details.Quantity, _
                                    clsOrder_Details.Discount)
        Add = True
    End Function
    
    ''' <summary>
    ''' Finds the row by the old object's ID and overwrites the other five columns from the new
    ''' object. The new object's ID is ignored, so a line's ID cannot be changed here. The ID goes
    ''' into the filter as a bare number, which works without brackets because the column name has
    ''' no spaces.
    ''' </summary>
    Public Function Update(ByVal clsOrder_DetailsOld As Order_Details, ByVal clsOrder_DetailsNew As Order_Details) As Boolean
        ' Edit details begin
        Dim rowReplace() As DataRow
        ' If no row has that ID, Select returns an empty array and indexing it on the next line
        ' throws IndexOutOfRangeException before anything is written.
        rowReplace = Main.Order_Details.Select("ID = " & clsOrder_DetailsOld.ID)
        ' Only the first matching row is written; any other row with the same ID keeps its old
        ' values.
        rowReplace(0).Item("Order I D") = clsOrder_DetailsNew.OrderID
        rowReplace(0).Item("Product I D") = clsOrder_DetailsNew.ProductID
        rowReplace(0).Item("Unit Price") = clsOrder_DetailsNew.UnitPrice
        rowReplace(0).Item("Quantity") = clsOrder_DetailsNew.Quantity
        rowReplace(0).Item("Discount") = clsOrder_DetailsNew.Discount
        ' Accepting the row makes it Unchanged, so GetChanges no longer reports it as new or
        ' modified.
        rowReplace(0).AcceptChanges()
        Update = True
        ' Edit details end
    End Function
    
    ''' <summary>
    ''' Removes the first row whose ID equals the passed object's ID; the object's other fields are
    ''' not compared. With no match, the empty array is indexed and IndexOutOfRangeException is
    ''' thrown before anything is removed.
    ''' </summary>
    Public Function Delete(ByVal clsOrder_Details As Order_Details) As Boolean
        ' Delete details begin
        Dim rowDelete() As DataRow
        rowDelete = Main.Order_Details.Select("ID = " & clsOrder_Details.ID)
        ' The row is removed from Rows outright, accepted or not, because Select_Record reads
        ' every row in Rows.
        Main.Order_Details.Rows.Remove(rowDelete(0))
        Delete = True
        ' Delete details end
    End Function

    Public Function Delete(ByVal OrderID As Int32) As Boolean
        ' Delete details begin
        Dim rowDelete() As DataRow
        ' The brackets are required because the column name contains spaces; without them the
        ' filter expression fails to parse. Select skips rows already marked Deleted. Every line of
        ' the order is deleted; an order without lines deletes nothing.
        rowDelete = Main.Order_Details.Select("[Order I D] = " & OrderID)
        ' The loop walks the array that Select returned, not Rows, so removing each row does not
        ' disturb the enumeration. Removing rows while enumerating Rows directly would throw
        ' InvalidOperationException.
        For Each rowLine As DataRow In rowDelete
            Main.Order_Details.Rows.Remove(rowLine)
        Next
        Delete = True
        ' Delete details end
    End Function
#End Region
    
End Class
