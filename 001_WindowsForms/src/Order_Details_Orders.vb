''' <summary>
''' Holds a single integer key, which is stored and returned unchanged through one property and is
''' zero until set.
''' </summary>
Public Class Order_Details_Orders

    Private m_OrderID As Integer


    Public Property OrderID() As Integer
        Get
            Return m_OrderID
        End Get
        Set(value As Integer)
            m_OrderID = Value
        End Set
    End Property


End Class
