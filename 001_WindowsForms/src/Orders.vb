''' <summary>
''' Holds one order record as fourteen private fields behind matching properties that store and
''' return values unchanged, with no validation or cross-field checks. Among the numeric and date
''' fields, only the integer key is non-nullable. The others use Nullable, so a missing value stays
''' distinct from zero or a default date. Text fields start as Nothing, and the key starts at zero.
''' </summary>
Public Class Orders

    Private m_OrderID As Integer
 
    Private m_CustomerID As String
 
    ''' <summary>
    ''' An unset value has HasValue False, and reading Value then throws InvalidOperationException,
    ''' so readers must check HasValue or use GetValueOrDefault.
    ''' </summary>
    Private m_EmployeeID As Nullable(Of Integer)
 
    Private m_OrderDate As Nullable(Of DateTime)
 
    Private m_RequiredDate As Nullable(Of DateTime)
 
    Private m_ShippedDate As Nullable(Of DateTime)
 
    Private m_ShipVia As Nullable(Of Integer)
 
    ''' <summary>
    ''' Decimal keeps amounts such as 32.38 exact, without binary rounding. Nothing means no amount
    ''' was recorded, which is different from 0.
    ''' </summary>
    Private m_Freight As Nullable(Of Decimal)
 
    Private m_ShipName As String
 
    Private m_ShipAddress As String
 
    Private m_ShipCity As String
 
    ''' <summary>
    ''' Like every text field here, this starts as Nothing, so calling Trim or Length on it before
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Private m_ShipRegion As String
 
    Private m_ShipPostalCode As String
 
    Private m_ShipCountry As String


    Public Property OrderID() As Integer
        Get
            Return m_OrderID
        End Get
        Set(value As Integer)
            m_OrderID = Value
        End Set
    End Property

    Public Property CustomerID() As String
        Get
            Return m_CustomerID
        End Get
        Set(value As String)
            m_CustomerID = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Nothing clears the stored value. A plain Integer such as 5 widens implicitly to a
    ''' Nullable holding 5.
    ''' </summary>
    Public Property EmployeeID() As Nullable(Of Integer)
        Get
            Return m_EmployeeID
        End Get
        Set(value As Nullable(Of Integer))
            m_EmployeeID = Value
        End Set
    End Property

    Public Property OrderDate() As Nullable(Of DateTime)
        Get
            Return m_OrderDate
        End Get
        Set(value As Nullable(Of DateTime))
            m_OrderDate = Value
        End Set
    End Property

    Public Property RequiredDate() As Nullable(Of DateTime)
        Get
            Return m_RequiredDate
        End Get
        Set(value As Nullable(Of DateTime))
            m_RequiredDate = Value
        End Set
    End Property

    Public Property ShippedDate() As Nullable(Of DateTime)
        Get
            Return m_ShippedDate
        End Get
        Set(value As Nullable(Of DateTime))
            m_ShippedDate = Value
        End Set
    End Property

    Public Property ShipVia() As Nullable(Of Integer)
        Get
            Return m_ShipVia
        End Get
        Set(value As Nullable(Of Integer))
            m_ShipVia = Value
        End Set
    End Property

    Public Property Freight() As Nullable(Of Decimal)
        Get
            Return m_Freight
        End Get
        Set(value As Nullable(Of Decimal))
            m_Freight = Value
        End Set
    End Property

    Public Property ShipName() As String
        Get
            Return m_ShipName
        End Get
        Set(value As String)
            m_ShipName = Value
        End Set
    End Property

    Public Property ShipAddress() As String
        Get
            Return m_ShipAddress
        End Get
        Set(value As String)
            m_ShipAddress = Value
        End Set
    End Property

    Public Property ShipCity() As String
        Get
            Return m_ShipCity
        End Get
        Set(value As String)
            m_ShipCity = Value
        End Set
    End Property

    Public Property ShipRegion() As String
        Get
            Return m_ShipRegion
        End Get
        Set(value As String)
            m_ShipRegion = Value
        End Set
    End Property

    Public Property ShipPostalCode() As String
        Get
            Return m_ShipPostalCode
        End Get
        Set(value As String)
            m_ShipPostalCode = Value
        End Set
    End Property

    Public Property ShipCountry() As String
        Get
            Return m_ShipCountry
        End Get
        Set(value As String)
            m_ShipCountry = Value
        End Set
    End Property


End Class
