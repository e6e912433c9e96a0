''' <summary>
''' Pairs a text key with a text name, both stored and returned unchanged and both Nothing until
''' assigned.
''' </summary>
Public Class Orders_Customers

    Private m_CustomerID As String

    Private m_CompanyName As String


    Public Property CustomerID() As String
        Get
            Return m_CustomerID
        End Get
        Set(value As String)
            m_CustomerID = Value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return m_CompanyName
        End Get
        Set(value As String)
            m_CompanyName = Value
        End Set
    End Property


End Class
