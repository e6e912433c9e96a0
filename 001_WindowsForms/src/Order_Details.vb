''' <summary>
''' Holds one line-item record as six private fields. Each field is read and written unchanged and
''' unchecked through a matching property, and a new instance starts with every numeric field at
''' zero.
''' </summary>
Public Class Order_Details

    Private m_ID As Integer
 
    Private m_OrderID As Integer
 
    Private m_ProductID As Integer
 
    Private m_UnitPrice As Decimal
 
    Private m_Quantity As Short
 
    Private m_Discount As Decimal


    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(value As Integer)
            m_ID = Value
        End Set
    End Property

    Public Property OrderID() As Integer
        Get
            Return m_OrderID
        End Get
        Set(value As Integer)
            m_OrderID = Value
        End Set
    End Property

    Public Property ProductID() As Integer
        Get
            Return m_ProductID
        End Get
        Set(value As Integer)
            m_ProductID = Value
        End Set
    End Property

    Public Property UnitPrice() As Decimal
        Get
            Return m_UnitPrice
        End Get
        Set(value As Decimal)
            m_UnitPrice = Value
        End Set
    End Property

    ''' <summary>
    ''' Short limits quantity to -32768 through 32767, so a caller converting a larger Integer such
    ''' as 40000 gets an overflow before the setter runs.
    ''' </summary>
    Public Property Quantity() As Short
        Get
            Return m_Quantity
        End Get
        Set(value As Short)
            m_Quantity = Value
        End Set
    End Property

    ''' <summary>
    ''' No range is enforced here, so values such as 0.15 or 15 are both stored exactly as given.
    ''' </summary>
    Public Property Discount() As Decimal
        Get
            Return m_Discount
        End Get
        Set(value As Decimal)
            m_Discount = Value
        End Set
    End Property


End Class
