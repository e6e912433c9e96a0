''' <summary>
''' Pairs an integer key with a text name. Both properties store and return values unchanged, with
''' the key at zero and the name Nothing until set.
''' </summary>
Public Class Orders_Shippers

    Private m_ShipperID As Integer

    Private m_CompanyName As String


    Public Property ShipperID() As Integer
        Get
            Return m_ShipperID
        End Get
        Set(value As Integer)
            m_ShipperID = Value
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
