Option Strict Off
Option Explicit On

Partial Public Class OrdersData
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Holds the compiled comparison classes that Condition in OrdersData.Records.vb picks by
    ''' condition and field. Each keeps its typed operand in Value and exposes Matches, whose
    ''' signature fits Func(Of SearchRow, Boolean), so AddressOf Filter.Matches binds the instance
    ''' together with its Value.
    ''' </summary>
    Friend Class Filters
        
        ''' <summary>
        ''' Condition sets Value from CDec(sValue). Text that does not convert throws there, inside
        ''' Search's Try, so Search returns its empty table before any row is read.
        ''' </summary>
        Friend Class FreightMoreThan
            
            Public Value As Decimal
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' Field(Of Decimal?) gives Nothing for an empty Freight, the lifted > then gives
                ' Nothing, and GetValueOrDefault turns that into False. For example, Freight 32.38
                ' against Value 30 matches, while an empty Freight never does.
                Return (item.rowOrders.Field(Of Decimal?)("Freight") > Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        ''' <summary>
        ''' Text filters use the VB &gt; operator. Under Option Compare Binary, the default, that
        ''' compares by character code, so "apple" &gt; "Zebra" is True because lowercase letters
        ''' follow uppercase.
        ''' </summary>
        Friend Class ShipNameMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' An empty Ship Name reads as Nothing, and VB string comparison treats Nothing as
                ' "", so such a row never passes any More than... filter.
                Return (item.rowOrders.Field(Of String)("Ship Name") > Me.Value)
            End Function
        End Class
        
        Friend Class ShipAddressMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Address") > Me.Value)
            End Function
        End Class
        
        Friend Class ShipCityMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship City") > Me.Value)
            End Function
        End Class
        
        Friend Class ShipRegionMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' The same Nothing-as-empty rule as Ship Name applies, so an order with no Ship
                ' Region never passes this filter.
                Return (item.rowOrders.Field(Of String)("Ship Region") > Me.Value)
            End Function
        End Class
        
        Friend Class ShipPostalCodeMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Postal Code") > Me.Value)
            End Function
        End Class
        
        Friend Class ShipCountryMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Country") > Me.Value)
            End Function
        End Class
        
        ''' <summary>
        ''' Condition sets Value from CInt(sValue), which rounds fractional text, so "10.6" becomes
        ''' 11 before any comparison.
        ''' </summary>
        Friend Class OrderIDLessThan
            
            Public Value As Integer
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' Field(Of Integer) is not nullable, so a DBNull Order I D throws
                ' InvalidCastException. Search runs ToList before loading any row, so its Catch
                ' then returns the empty table.
                Return (item.rowOrders.Field(Of Integer)("Order I D") < Me.Value)
            End Function
        End Class
        
        ''' <summary>
        ''' The comparison is on the joined customer's CompanyName, the same name Search writes into
        ''' column 1, so Value holds a name rather than a customer key.
        ''' </summary>
        Friend Class CustomerIDLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' Search's inner join has already dropped orders with no matching customer, so
                ' rowCustomers is set for each item that reaches here.
                Return (item.rowCustomers.Field(Of String)("CompanyName") < Me.Value)
            End Function
        End Class
        
        ''' <summary>
        ''' Compares the employee's FirstName, the text Search writes into column 2, not the numeric
        ''' Employee I D.
        ''' </summary>
        Friend Class EmployeeIDLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowEmployees.Field(Of String)("FirstName") < Me.Value)
            End Function
        End Class
        
        ''' <summary>
        ''' Condition sets Value from CDate(sValue), which parses with the current culture, so the
        ''' same text can name a different day under another date order.
        ''' </summary>
        Friend Class OrderDateLessThan
            
            Public Value As Date
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' An empty Order Date gives Nothing, which GetValueOrDefault makes False. Stored
                ' times take part in the comparison, so a date later on the same day as a midnight
                ' Value is not less than it.
                Return (item.rowOrders.Field(Of Date?)("Order Date") < Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class RequiredDateLessThan
            
            Public Value As Date
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Required Date") < Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ShippedDateLessThan
            
            Public Value As Date
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Shipped Date") < Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        ''' <summary>
        ''' Compares the shipper's CompanyName, found by Search's join of Ship Via to ShipperID, the
        ''' name Search puts in column 6.
        ''' </summary>
        Friend Class ShipViaLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowShippers.Field(Of String)("CompanyName") < Me.Value)
            End Function
        End Class
        
        Friend Class FreightLessThan
            
            Public Value As Decimal
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' An empty Freight never matches, because the lifted comparison gives Nothing and
                ' GetValueOrDefault makes it False.
                Return (item.rowOrders.Field(Of Decimal?)("Freight") < Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ShipNameLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' Here an empty Ship Name, read as "", is less than any non-empty Value, so such
                ' rows pass. By contrast, an empty Order Date never passes its Less than...
                ' filter.
                Return (item.rowOrders.Field(Of String)("Ship Name") < Me.Value)
            End Function
        End Class
        
        Friend Class ShipAddressLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Address") < Me.Value)
            End Function
        End Class
        
        Friend Class ShipCityLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship City") < Me.Value)
            End Function
        End Class
        
        Friend Class ShipRegionLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' With any non-empty Value, every order without a Ship Region passes this filter.
                Return (item.rowOrders.Field(Of String)("Ship Region") < Me.Value)
            End Function
        End Class
        
        Friend Class ShipPostalCodeLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Postal Code") < Me.Value)
            End Function
        End Class
        
        Friend Class ShipCountryLessThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Country") < Me.Value)
            End Function
        End Class
        
        ''' <summary>
        ''' &gt;= keeps the bound itself: with Value 5, orders 5 and 6 match and order 4 does not.
        ''' </summary>
        Friend Class OrderIDEqualOrMoreThan
            
            Public Value As Integer
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of Integer)("Order I D") >= Me.Value)
            End Function
        End Class
        
        Friend Class CustomerIDEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' A Value of "" matches every joined row, since every name is >= "".
                Return (item.rowCustomers.Field(Of String)("CompanyName") >= Me.Value)
            End Function
        End Class
        
        Friend Class EmployeeIDEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowEmployees.Field(Of String)("FirstName") >= Me.Value)
            End Function
        End Class
        
        Friend Class OrderDateEqualOrMoreThan
            
            Public Value As Date
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' As with the other date filters, an empty Order Date never matches, whatever
                ' Value holds.
                Return (item.rowOrders.Field(Of Date?)("Order Date") >= Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class RequiredDateEqualOrMoreThan
            
            Public Value As Date
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Required Date") >= Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ShippedDateEqualOrMoreThan
            
            Public Value As Date
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Shipped Date") >= Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ShipViaEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' Uses binary order, so a Value starting with a lowercase letter excludes every
                ' shipper name that starts with an uppercase one.
                Return (item.rowShippers.Field(Of String)("CompanyName") >= Me.Value)
            End Function
        End Class
        
        Friend Class FreightEqualOrMoreThan
            
            Public Value As Decimal
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' With Value 0, all orders with a Freight of zero or more match, and those with no
                ' Freight do not.
                Return (item.rowOrders.Field(Of Decimal?)("Freight") >= Me.Value).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ShipNameEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Name") >= Me.Value)
            End Function
        End Class
        
        Friend Class ShipAddressEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Address") >= Me.Value)
            End Function
        End Class
        
        Friend Class ShipCityEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship City") >= Me.Value)
            End Function
        End Class
        
        Friend Class ShipRegionEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Region") >= Me.Value)
            End Function
        End Class
        
        Friend Class ShipPostalCodeEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Postal Code") >= Me.Value)
            End Function
        End Class
        
        Friend Class ShipCountryEqualOrMoreThan
            
            Public Value As String
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' An empty Value passes every row here, because every string, an empty field
                ' included, is >= "".
                Return (item.rowOrders.Field(Of String)("Ship Country") >= Me.Value)
            End Function
        End Class
        
        ''' <summary>
        ''' Only Order I D has a compiled Equal or less than... filter. Condition sends that
        ''' condition on any other field, and every Equals, Contains and Starts with... search, to
        ''' its generic Compare or text path.
        ''' </summary>
        Friend Class OrderIDEqualOrLessThan
            
            Public Value As Integer
            
            Public Function Matches(ByVal item As SearchRow) As Boolean
                ' <= keeps the bound: with Value 5, orders 5 and lower match.
                Return (item.rowOrders.Field(Of Integer)("Order I D") <= Me.Value)
            End Function
        End Class
        
    End Class
    
End Class
