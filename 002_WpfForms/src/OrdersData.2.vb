''' <summary>
''' Record work and search over Main.Orders, keyed by Order I D, as Order_DetailsData does for the
''' order lines.
''' </summary>
Partial Public Class OrdersData

    ''' <summary>
    ''' One joined row of Search: an order with its customer, employee and shipper rows. The
    ''' compiled comparison filters of OrdersData.Designer.vb read it.
    ''' </summary>
    Friend Class am(Of TOrders As DataRow, TCustomers As DataRow, TEmployees As DataRow, TShippers As DataRow)
        Public rowOrders As TOrders
        Public rowCustomers As TCustomers
        Public rowEmployees As TEmployees
        Public rowShippers As TShippers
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
                       Select New am(Of DataRow, DataRow, DataRow, DataRow) With {.rowOrders = rowOrders, .rowCustomers = rowCustomers,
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

    Private Shared Function Condition(ByVal sField As String, ByVal sCondition As String, ByVal sValue As String) As Func(Of am(Of DataRow, DataRow, DataRow, DataRow), Boolean)
        ' The compiled filters cover these field and condition pairs.
        Select Case sCondition & "|" & sField
            Case "More than...|Freight"
                Dim Compiled As New an.bk With {.ana = CDec(sValue)}
                Return AddressOf Compiled.anb
            Case "More than...|Ship Name"
                Dim Compiled As New an.bl With {.anc = sValue}
                Return AddressOf Compiled.ane
            Case "More than...|Ship Address"
                Dim Compiled As New an.bm With {.anf = sValue}
                Return AddressOf Compiled.ang
            Case "More than...|Ship City"
                Dim Compiled As New an.bn With {.anh = sValue}
                Return AddressOf Compiled.ani
            Case "More than...|Ship Region"
                Dim Compiled As New an.bo With {.anj = sValue}
                Return AddressOf Compiled.ank
            Case "More than...|Ship Postal Code"
                Dim Compiled As New an.bp With {.anl = sValue}
                Return AddressOf Compiled.anm
            Case "More than...|Ship Country"
                Dim Compiled As New an.bq With {.ann = sValue}
                Return AddressOf Compiled.ano
            Case "Less than...|Order I D"
                Dim Compiled As New an.br With {.anp = CInt(sValue)}
                Return AddressOf Compiled.anq
            Case "Less than...|Customer I D"
                Dim Compiled As New an.bs With {.anr = sValue}
                Return AddressOf Compiled.ans
            Case "Less than...|Employee I D"
                Dim Compiled As New an.bt With {.ant = sValue}
                Return AddressOf Compiled.anu
            Case "Less than...|Order Date"
                Dim Compiled As New an.bu With {.anv = CDate(sValue)}
                Return AddressOf Compiled.anw
            Case "Less than...|Required Date"
                Dim Compiled As New an.bv With {.anx = CDate(sValue)}
                Return AddressOf Compiled.any
            Case "Less than...|Shipped Date"
                Dim Compiled As New an.bw With {.anz = CDate(sValue)}
                Return AddressOf Compiled.aoa
            Case "Less than...|Ship Via"
                Dim Compiled As New an.bx With {.aob = sValue}
                Return AddressOf Compiled.aoc
            Case "Less than...|Freight"
                Dim Compiled As New an.bz With {.aod = CDec(sValue)}
                Return AddressOf Compiled.aoe
            Case "Less than...|Ship Name"
                Dim Compiled As New an.ca With {.aof = sValue}
                Return AddressOf Compiled.aog
            Case "Less than...|Ship Address"
                Dim Compiled As New an.cb With {.aoh = sValue}
                Return AddressOf Compiled.aoi
            Case "Less than...|Ship City"
                Dim Compiled As New an.cc With {.aoj = sValue}
                Return AddressOf Compiled.aok
            Case "Less than...|Ship Region"
                Dim Compiled As New an.cd With {.aol = sValue}
                Return AddressOf Compiled.aom
            Case "Less than...|Ship Postal Code"
                Dim Compiled As New an.ce With {.aon = sValue}
                Return AddressOf Compiled.aoo
            Case "Less than...|Ship Country"
                Dim Compiled As New an.cf With {.aop = sValue}
                Return AddressOf Compiled.aoq
            Case "Equal or more than...|Order I D"
                Dim Compiled As New an.cg With {.aor = CInt(sValue)}
                Return AddressOf Compiled.aos
            Case "Equal or more than...|Customer I D"
                Dim Compiled As New an.ch With {.aot = sValue}
                Return AddressOf Compiled.aou
            Case "Equal or more than...|Employee I D"
                Dim Compiled As New an.ci With {.aov = sValue}
                Return AddressOf Compiled.aow
            Case "Equal or more than...|Order Date"
                Dim Compiled As New an.cj With {.aox = CDate(sValue)}
                Return AddressOf Compiled.aoy
            Case "Equal or more than...|Required Date"
                Dim Compiled As New an.ck With {.aoz = CDate(sValue)}
                Return AddressOf Compiled.apa
            Case "Equal or more than...|Shipped Date"
                Dim Compiled As New an.cl With {.apb = CDate(sValue)}
                Return AddressOf Compiled.apc
            Case "Equal or more than...|Ship Via"
                Dim Compiled As New an.cm With {.apd = sValue}
                Return AddressOf Compiled.ape
            Case "Equal or more than...|Freight"
                Dim Compiled As New an.cn With {.apf = CDec(sValue)}
                Return AddressOf Compiled.apg
            Case "Equal or more than...|Ship Name"
                Dim Compiled As New an.co With {.aph = sValue}
                Return AddressOf Compiled.api
            Case "Equal or more than...|Ship Address"
                Dim Compiled As New an.cp With {.apj = sValue}
                Return AddressOf Compiled.apk
            Case "Equal or more than...|Ship City"
                Dim Compiled As New an.cq With {.apl = sValue}
                Return AddressOf Compiled.apm
            Case "Equal or more than...|Ship Region"
                Dim Compiled As New an.cr With {.apn = sValue}
                Return AddressOf Compiled.apo
            Case "Equal or more than...|Ship Postal Code"
                Dim Compiled As New an.cs With {.app = sValue}
                Return AddressOf Compiled.apq
            Case "Equal or more than...|Ship Country"
                Dim Compiled As New an.ct With {.apr = sValue}
                Return AddressOf Compiled.aps
            Case "Equal or less than...|Order I D"
                Dim Compiled As New an.cu With {.apt = CInt(sValue)}
                Return AddressOf Compiled.apu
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
    Private Shared Function Shown(ByVal item As am(Of DataRow, DataRow, DataRow, DataRow), ByVal sField As String) As Object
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
