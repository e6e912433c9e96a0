''' <summary>
''' Keeps order lines in the shared frmMain.Order_Details table and offers seeding, queries and
''' edits over it. Create_Table must run before anything else, since every other method reads or
''' writes columns by the names it defines and Rows.Add fills them by position. SelectAll and
''' Select_Records join the lines with frmMain.Products and return a fresh table whose Product I D
''' column holds the product name instead of the number. Select_Record, Add, Update and both Delete
''' overloads work on the live table, keyed by the ID column, and each Boolean one returns True
''' whenever it finishes without throwing.
''' </summary>
Public Class Order_DetailsData

    Public Sub Create_Table()
        frmMain.Order_Details.Columns.Add("ID", GetType(Integer))
        frmMain.Order_Details.Columns.Add("Order I D", GetType(Integer))
        frmMain.Order_Details.Columns.Add("Product I D", GetType(Integer))
        frmMain.Order_Details.Columns.Add("Unit Price", GetType(Decimal))
        frmMain.Order_Details.Columns.Add("Quantity", GetType(Integer))
        frmMain.Order_Details.Columns.Add("Discount", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' Seeds 30 lines, three per order for orders 10251 to 10260, with values given in the column
    ''' order set by Create_Table.
    ''' </summary>
    Public Sub Add_Records()

        frmMain.Order_Details.Rows.Add(1, 10251, 1, 10, 10, 10)
        frmMain.Order_Details.Rows.Add(2, 10251, 11, 10, 10, 10)
        frmMain.Order_Details.Rows.Add(3, 10251, 12, 10, 10, 10)
        frmMain.Order_Details.Rows.Add(4, 10252, 2, 20, 10, 10)
        frmMain.Order_Details.Rows.Add(5, 10252, 21, 20, 10, 10)
        frmMain.Order_Details.Rows.Add(6, 10252, 22, 20, 10, 10)
        frmMain.Order_Details.Rows.Add(7, 10253, 3, 30, 10, 10)
        frmMain.Order_Details.Rows.Add(8, 10253, 31, 30, 10, 10)
        frmMain.Order_Details.Rows.Add(9, 10253, 32, 30, 10, 10)
        frmMain.Order_Details.Rows.Add(10, 10254, 4, 40, 10, 10)
        frmMain.Order_Details.Rows.Add(11, 10254, 41, 40, 10, 10)
        frmMain.Order_Details.Rows.Add(12, 10254, 42, 40, 10, 10)
        frmMain.Order_Details.Rows.Add(13, 10255, 5, 50, 10, 10)
        frmMain.Order_Details.Rows.Add(14, 10255, 51, 50, 10, 10)
        frmMain.Order_Details.Rows.Add(15, 10255, 52, 50, 10, 10)
        frmMain.Order_Details.Rows.Add(16, 10256, 6, 60, 10, 10)
        frmMain.Order_Details.Rows.Add(17, 10256, 61, 60, 10, 10)
        frmMain.Order_Details.Rows.Add(18, 10256, 62, 60, 10, 10)
        frmMain.Order_Details.Rows.Add(19, 10257, 7, 70, 10, 10)
        frmMain.Order_Details.Rows.Add(20, 10257, 71, 70, 10, 10)
        frmMain.Order_Details.Rows.Add(21, 10257, 72, 70, 10, 10)
        frmMain.Order_Details.Rows.Add(22, 10258, 8, 80, 10, 10)
        frmMain.Order_Details.Rows.Add(23, 10258, 18, 80, 10, 10)
        frmMain.Order_Details.Rows.Add(24, 10258, 28, 80, 10, 10)
        frmMain.Order_Details.Rows.Add(25, 10259, 9, 90, 10, 10)
        frmMain.Order_Details.Rows.Add(26, 10259, 19, 90, 10, 10)
        frmMain.Order_Details.Rows.Add(27, 10259, 29, 90, 10, 10)
        frmMain.Order_Details.Rows.Add(28, 10260, 10, 100, 10, 10)
        frmMain.Order_Details.Rows.Add(29, 10260, 20, 100, 10, 10)
        frmMain.Order_Details.Rows.Add(30, 10260, 30, 100, 10, 10)

    End Sub

    ''' <summary>
    ''' Returns each line whose product is found in frmMain.Products; it is an inner join, so a line
    ''' with no matching ProductID is left out.
    ''' </summary>
    Public Function SelectAll() As DataTable
        Dim objOrder_DetailsDataTable As New DataTable

        objOrder_DetailsDataTable.Columns.Add("ID", GetType(Integer))
        objOrder_DetailsDataTable.Columns.Add("Order I D", GetType(Integer))
        ' Typed String rather than Integer because this column receives ProductName, not the
        ' product number.
        objOrder_DetailsDataTable.Columns.Add("Product I D", GetType(String))
        objOrder_DetailsDataTable.Columns.Add("Unit Price", GetType(Decimal))
        objOrder_DetailsDataTable.Columns.Add("Quantity", GetType(Integer))
        objOrder_DetailsDataTable.Columns.Add("Discount", GetType(Decimal))

        Dim queryJoin = From rowOrder_Details In frmMain.Order_Details
                        Join rowProducts In frmMain.Products
                        On rowOrder_Details.Field(Of Integer)("Product I D") Equals rowProducts.Field(Of Integer)("ProductID")
                        Select rowOrder_Details, rowProducts

        For Each qjoin In queryJoin
            ' LoadDataRow with True adds each row already accepted, so the new table starts with
            ' every row Unchanged. With no primary key on this table, no row is merged into an
            ' earlier one. Quantity and Discount are read as nullable, so a DBNull there passes
            ' through as an empty cell.
            objOrder_DetailsDataTable.LoadDataRow(New Object() _
                                {qjoin.rowOrder_Details.Field(Of Integer)("ID"),
                                qjoin.rowOrder_Details.Field(Of Integer)("Order I D"),
                                qjoin.rowProducts.Field(Of String)("ProductName"),
                                qjoin.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                qjoin.rowOrder_Details.Field(Of Integer?)("Quantity"), _
                                qjoin.rowOrder_Details.Field(Of Decimal?)("Discount")}, True)
        Next

        Return objOrder_DetailsDataTable
    End Function

    Public Function Select_Records(OrderID As Integer) As DataTable

        Dim objOrder_DetailsDataTable As New DataTable

        objOrder_DetailsDataTable.Columns.Add("ID", GetType(Integer))
        objOrder_DetailsDataTable.Columns.Add("Order I D", GetType(Integer))
        objOrder_DetailsDataTable.Columns.Add("Product I D", GetType(String))
        objOrder_DetailsDataTable.Columns.Add("Unit Price", GetType(Decimal))
        objOrder_DetailsDataTable.Columns.Add("Quantity", GetType(Integer))
        objOrder_DetailsDataTable.Columns.Add("Discount", GetType(Decimal))

        Dim queryJoin = From rowOrder_Details In frmMain.Order_Details
                        Join rowProducts In frmMain.Products
                        On rowOrder_Details.Field(Of Integer)("Product I D") Equals rowProducts.Field(Of Integer)("ProductID")
                        Where rowOrder_Details.Field(Of Integer)("Order I D") = OrderID
                        Select rowOrder_Details, rowProducts

        For Each qjoin In queryJoin
            objOrder_DetailsDataTable.LoadDataRow(New Object() _
                                {qjoin.rowOrder_Details.Field(Of Integer)("ID"),
                                qjoin.rowOrder_Details.Field(Of Integer)("Order I D"),
                                qjoin.rowProducts.Field(Of String)("ProductName"),
                                qjoin.rowOrder_Details.Field(Of Decimal)("Unit Price"), _
                                qjoin.rowOrder_Details.Field(Of Integer?)("Quantity"), _
                                qjoin.rowOrder_Details.Field(Of Decimal?)("Discount")}, True)
        Next

        Return objOrder_DetailsDataTable
    End Function


    Public Function Select_Record(clsOrder_DetailsPara As Order_Details) As Order_Details

        Dim clsOrder_Details As New Order_Details

        ' Scans every row without stopping, so if two rows share the ID the later one wins; with
        ' no match the fresh Order_Details comes back unfilled.
        For i = 0 To frmMain.Order_Details.Rows.Count - 1
            If CType(frmMain.Order_Details.Rows(i).Item("ID").ToString, Integer) = clsOrder_DetailsPara.ID Then
                With clsOrder_Details
                    .ID = Convert.ToInt32(frmMain.Order_Details.Rows(i).Item("ID"))
                    .OrderID = Convert.ToInt32(frmMain.Order_Details.Rows(i).Item("Order I D"))
                    .ProductID = Convert.ToInt32(frmMain.Order_Details.Rows(i).Item("Product I D"))
                    .UnitPrice = Convert.ToDecimal(frmMain.Order_Details.Rows(i).Item("Unit Price"))
                    ' Quantity is narrowed to a 16-bit value, so a stored quantity above 32767
                    ' throws an OverflowException.
                    .Quantity = Convert.ToInt16(frmMain.Order_Details.Rows(i).Item("Quantity"))
                    .Discount = Convert.ToDecimal(frmMain.Order_Details.Rows(i).Item("Discount"))
                End With
            End If
        Next

        Return clsOrder_Details
    End Function

    Public Function [Add](ByVal clsOrder_Details As Order_Details) As Boolean
        ' Values go in by position in Create_Table's column order; nothing checks whether the ID
        ' is already in use.
        frmMain.Order_Details.Rows.Add(clsOrder_Details.ID, _
                                clsOrder_Details.OrderID, _
                                clsOrder_Details.ProductID, _
                                clsOrder_Details.UnitPrice, _
                                clsOrder_Details.Quantity, _
                                clsOrder_Details.Discount)

        Return True
    End Function

    Public Function Update(ByVal clsOrder_DetailsOld As Order_Details, ByVal clsOrder_DetailsNew As Order_Details) As Boolean
        ' Finds the row by the old object's ID; an empty match array makes rowUpdate(0) throw, and
        ' if several rows share the ID only the first is changed.
        Dim rowUpdate As DataRow() = frmMain.Order_Details.Select("ID = " & clsOrder_DetailsOld.ID)

        ' The ID column itself is not written, so the new object's ID is ignored and the row keeps
        ' the old one.
        rowUpdate(0)("Order I D") = clsOrder_DetailsNew.OrderID
        rowUpdate(0)("Product I D") = clsOrder_DetailsNew.ProductID
        rowUpdate(0)("Unit Price") = clsOrder_DetailsNew.UnitPrice
        rowUpdate(0)("Quantity") = clsOrder_DetailsNew.Quantity
        rowUpdate(0)("Discount") = clsOrder_DetailsNew.Discount

        ' Accepting the row right away returns its state to Unchanged, so the edit leaves no
        ' pending change behind.
        rowUpdate(0).AcceptChanges()

        Return True
    End Function

    ''' <summary>
    ''' The row is removed outright, accepted or not, so no row marked Deleted is left for the
    ''' queries to read. No match throws.
    ''' </summary>
    Public Function Delete(ByVal clsOrder_Details As Order_Details) As Boolean
        ' Only the first row carrying this ID is removed.
        Dim rowDelete As DataRow() = frmMain.Order_Details.Select("ID = " & clsOrder_Details.ID)

        frmMain.Order_Details.Rows.Remove(rowDelete(0))
        Return True
    End Function

    Public Function Delete(ByVal OrderID As Integer) As Boolean
        ' Brackets are needed in the filter because the column name contains spaces. An order with
        ' no lines gives an empty array, and the method still returns True.
        Dim rowDelete As DataRow() = frmMain.Order_Details.Select("[Order I D] = " & OrderID)

        ' Removing inside the loop works because the loop walks the array returned by Select, not
        ' the Rows collection.
        For Each rowLine As DataRow In rowDelete
            frmMain.Order_Details.Rows.Remove(rowLine)
        Next
        Return True
    End Function

End Class
