''' <summary>
''' Pairs an integer key with a text label, both stored and returned unchanged. The key is zero and
''' the label is Nothing until assigned.
''' </summary>
Public Class Order_Details_Products

    Private m_ProductID As Integer

    Private m_ProductName As String


    Public Property ProductID() As Integer
        Get
            Return m_ProductID
        End Get
        Set(value As Integer)
            m_ProductID = Value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return m_ProductName
        End Get
        Set(value As String)
            m_ProductName = Value
        End Set
    End Property


End Class
