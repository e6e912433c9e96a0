''' <summary>
''' Pairs an integer key, zero until set, with a text name that stays Nothing until assigned. Both
''' values pass through unchanged.
''' </summary>
Public Class Orders_Employees

    Private m_EmployeeID As Integer

    Private m_FirstName As String


    Public Property EmployeeID() As Integer
        Get
            Return m_EmployeeID
        End Get
        Set(value As Integer)
            m_EmployeeID = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return m_FirstName
        End Get
        Set(value As String)
            m_FirstName = Value
        End Set
    End Property


End Class
