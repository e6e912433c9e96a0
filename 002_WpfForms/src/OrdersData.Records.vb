''' <summary>
''' Record work and search over Main.Orders, keyed by Order I D, as Order_DetailsData does for the
''' order lines.
''' </summary>
Partial Public Class OrdersData

    ''' <summary>
    ''' One joined row of Search: an order with its customer, employee and shipper rows. The
    ''' compiled comparison filters of OrdersData.Filters.vb read it.
    ''' </summary>
    Friend Class SearchRow
        Public rowOrders As DataRow
        Public rowCustomers As DataRow
        Public rowEmployees As DataRow
        Public rowShippers As DataRow
    End Class

    ''' <summary>
    ''' SelectAll's shape, limited to the orders whose field sField meets sCondition for sValue.
    ''' Customer I D, Employee I D and Ship Via are compared by the names shown. Contains and
    ''' Starts with... compare trimmed, lowercased text; the other conditions compare values of the
    ''' field's type, so a value that does not convert, or an unknown field, gives no rows.
    ''' </summary>
    Public Function Search(ByVal sField As String, ByVal sCondition As String, ByVal sValue As String) As DataTable
        Dim Table As DataTable = SelectAll().Clone()

        Try
            Dim rows = From rowOrders In Main.Orders
                       Join rowCustomers In Main.Customers On rowOrders.Field(Of String)("Customer I D") Equals rowCustomers.Field(Of String)("Customer I D")
                       Join rowEmployees In Main.Employees On rowOrders.Field(Of Integer)("Employee I D") Equals rowEmployees.Field(Of Integer)("Employee I D")
                       Join rowShippers In Main.Shippers On rowOrders.Field(Of Integer)("Ship Via") Equals rowShippers.Field(Of Integer)("ShipperID")
                       Select New SearchRow With {.rowOrders = rowOrders, .rowCustomers = rowCustomers,
                                                  .rowEmployees = rowEmployees, .rowShippers = rowShippers}

            For Each item In rows.Where(Condition(sField, sCondition, sValue)).ToList()
                Dim Values As Object() = item.rowOrders.ItemArray
                Values(1) = item.rowCustomers("CompanyName")
                Values(2) = item.rowEmployees("FirstName")
                Values(6) = item.rowShippers("CompanyName")
                Table.LoadDataRow(Values, True)
            Next
        Catch
        End Try

        Return Table
    End Function

    Private Shared Function Condition(ByVal sField As String, ByVal sCondition As String, ByVal sValue As String) As Func(Of SearchRow, Boolean)
        ' The compiled filters cover these field and condition pairs.
        Select Case sCondition & "|" & sField
            Case "More than...|Freight"
                Dim Filter As New Filters.FreightMoreThan With {.Value = CDec(sValue)}
                Return AddressOf Filter.Matches
            Case "More than...|Ship Name"
                Dim Filter As New Filters.ShipNameMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "More than...|Ship Address"
                Dim Filter As New Filters.ShipAddressMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "More than...|Ship City"
                Dim Filter As New Filters.ShipCityMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "More than...|Ship Region"
                Dim Filter As New Filters.ShipRegionMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "More than...|Ship Postal Code"
                Dim Filter As New Filters.ShipPostalCodeMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "More than...|Ship Country"
                Dim Filter As New Filters.ShipCountryMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Order I D"
                Dim Filter As New Filters.OrderIDLessThan With {.Value = CInt(sValue)}
                Return AddressOf Filter.Matches
            Case "Less than...|Customer I D"
                Dim Filter As New Filters.CustomerIDLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Employee I D"
                Dim Filter As New Filters.EmployeeIDLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Order Date"
                Dim Filter As New Filters.OrderDateLessThan With {.Value = CDate(sValue)}
                Return AddressOf Filter.Matches
            Case "Less than...|Required Date"
                Dim Filter As New Filters.RequiredDateLessThan With {.Value = CDate(sValue)}
                Return AddressOf Filter.Matches
            Case "Less than...|Shipped Date"
                Dim Filter As New Filters.ShippedDateLessThan With {.Value = CDate(sValue)}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship Via"
                Dim Filter As New Filters.ShipViaLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Freight"
                Dim Filter As New Filters.FreightLessThan With {.Value = CDec(sValue)}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship Name"
                Dim Filter As New Filters.ShipNameLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship Address"
                Dim Filter As New Filters.ShipAddressLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship City"
                Dim Filter As New Filters.ShipCityLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship Region"
                Dim Filter As New Filters.ShipRegionLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship Postal Code"
                Dim Filter As New Filters.ShipPostalCodeLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Less than...|Ship Country"
                Dim Filter As New Filters.ShipCountryLessThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Order I D"
                Dim Filter As New Filters.OrderIDEqualOrMoreThan With {.Value = CInt(sValue)}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Customer I D"
                Dim Filter As New Filters.CustomerIDEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Employee I D"
                Dim Filter As New Filters.EmployeeIDEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Order Date"
                Dim Filter As New Filters.OrderDateEqualOrMoreThan With {.Value = CDate(sValue)}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Required Date"
                Dim Filter As New Filters.RequiredDateEqualOrMoreThan With {.Value = CDate(sValue)}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Shipped Date"
                Dim Filter As New Filters.ShippedDateEqualOrMoreThan With {.Value = CDate(sValue)}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship Via"
                Dim Filter As New Filters.ShipViaEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Freight"
                Dim Filter As New Filters.FreightEqualOrMoreThan With {.Value = CDec(sValue)}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship Name"
                Dim Filter As New Filters.ShipNameEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship Address"
                Dim Filter As New Filters.ShipAddressEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship City"
                Dim Filter As New Filters.ShipCityEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship Region"
                Dim Filter As New Filters.ShipRegionEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship Postal Code"
                Dim Filter As New Filters.ShipPostalCodeEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or more than...|Ship Country"
                Dim Filter As New Filters.ShipCountryEqualOrMoreThan With {.Value = sValue}
                Return AddressOf Filter.Matches
            Case "Equal or less than...|Order I D"
                Dim Filter As New Filters.OrderIDEqualOrLessThan With {.Value = CInt(sValue)}
                Return AddressOf Filter.Matches
        End Select

        Select Case sCondition
            Case "Contains"
                Return Function(item) Convert.ToString(Shown(item, sField)).Trim.ToLower.Contains(sValue.Trim.ToLower)
            Case "Starts with..."
                Return Function(item) Convert.ToString(Shown(item, sField)).Trim.ToLower.StartsWith(sValue.Trim.ToLower)
            Case "Equals"
                Return Function(item) (Compare(Shown(item, sField), sValue) = 0).GetValueOrDefault()
            Case "More than..."
                Return Function(item) (Compare(Shown(item, sField), sValue) > 0).GetValueOrDefault()
            Case "Less than..."
                Return Function(item) (Compare(Shown(item, sField), sValue) < 0).GetValueOrDefault()
            Case "Equal or more than..."
                Return Function(item) (Compare(Shown(item, sField), sValue) >= 0).GetValueOrDefault()
            Case "Equal or less than..."
                Return Function(item) (Compare(Shown(item, sField), sValue) <= 0).GetValueOrDefault()
        End Select
        Return Function(item) False
    End Function

    ' The value that the grid shows for the field: names for the three keys.
    Private Shared Function Shown(ByVal item As SearchRow, ByVal sField As String) As Object
        Select Case sField
            Case "Customer I D"
                Return item.rowCustomers("CompanyName")
            Case "Employee I D"
                Return item.rowEmployees("FirstName")
            Case "Ship Via"
                Return item.rowShippers("CompanyName")
            Case Else
                Return item.rowOrders(sField)
        End Select
    End Function

    ' Text compares as the compiled filters do (binary); other values are compared after sValue is
    ' converted to their type as the compiled filters' CInt, CDec and CDate do. An empty field gives
    ' Nothing, so it never matches.
    Private Shared Function Compare(ByVal Value As Object, ByVal sValue As String) As Integer?
        If IsDBNull(Value) Then Return Nothing
        If TypeOf Value Is String Then Return String.CompareOrdinal(CStr(Value), sValue)
        Return Comparer.Default.Compare(Value, CTypeDynamic(sValue, Value.GetType()))
    End Function

    ''' <summary>
    ''' Returns a new Orders filled from the row whose Order I D equals clsOrdersPara.OrderID. With
    ''' no match, the new object is returned as constructed.
    ''' </summary>
    Public Function Select_Record(ByVal clsOrdersPara As Orders) As Orders
        Dim clsOrdersProperty As Orders = New Orders
        For Each rowOrders As DataRow In Main.Orders.Rows
            If rowOrders.Field(Of Int32)("Order I D") = clsOrdersPara.OrderID Then
                With clsOrdersProperty
                    .OrderID = rowOrders.Field(Of Int32)("Order I D")
                    .CustomerID = rowOrders.Field(Of String)("Customer I D")
                    .EmployeeID = rowOrders.Field(Of Int32?)("Employee I D")
                    .OrderDate = rowOrders.Field(Of Date?)("Order Date")
                    .RequiredDate = rowOrders.Field(Of Date?)("Required Date")
                    .ShippedDate = rowOrders.Field(Of Date?)("Shipped Date")
                    .ShipVia = rowOrders.Field(Of Int32?)("Ship Via")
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
        Select_Record = clsOrdersProperty
    End Function

    ''' <summary>
    ''' Appends one order with values in column order. Nothing here checks that the ID is unused.
    ''' </summary>
    Public Function Add(ByVal clsOrders As Orders) As Boolean
        Main.Orders.Rows.Add(Values(clsOrders))
        Add = True
    End Function

    ''' <summary>
    ''' Finds the row by the old object's Order I D and overwrites the other columns from the new
    ''' object, so clsOrdersNew.OrderID has no effect. No match throws InvalidOperationException.
    ''' </summary>
    Public Function Update(ByVal clsOrdersOld As Orders, ByVal clsOrdersNew As Orders) As Boolean
        Dim rowReplace As DataRow = Find(clsOrdersOld.OrderID)
        Dim NewValues As Object() = Values(clsOrdersNew)
        NewValues(0) = rowReplace("Order I D")
        rowReplace.ItemArray = NewValues
        rowReplace.AcceptChanges()
        Update = True
    End Function

    ''' <summary>
    ''' Removes the row outright, so no row marked Deleted is left for Select_Record and the joins
    ''' to read. No match throws InvalidOperationException.
    ''' </summary>
    Public Function Delete(ByVal clsOrders As Orders) As Boolean
        Main.Orders.Rows.Remove(Find(clsOrders.OrderID))
        Delete = True
    End Function

    Private Function Find(ByVal OrderID As Int32) As DataRow
        Return Main.Orders.AsEnumerable().First(Function(rowOrders) rowOrders.Field(Of Int32)("Order I D") = OrderID)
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
