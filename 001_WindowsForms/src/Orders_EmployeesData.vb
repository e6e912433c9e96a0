''' <summary>
''' Copies each employee's Employee I D and FirstName from frmMain.Employees into a new list of
''' Orders_Employees, in table order.
''' </summary>
Public Class Orders_EmployeesData

    Public Shared Function List() As List(Of Orders_Employees)

        Dim objOrders_Employees As Orders_Employees
        Dim Orders_EmployeesBindingList As New List(Of Orders_Employees)

        Dim query = From rowEmployees In frmMain.Employees

        For Each qrowMain In query
            objOrders_Employees = New Orders_Employees
            ' Read as Integer, so a DBNull in this column throws an InvalidCastException.
            objOrders_Employees.EmployeeID = qrowMain.Field(Of Integer)("Employee I D")
            objOrders_Employees.FirstName = qrowMain.Field(Of String)("FirstName")

            Orders_EmployeesBindingList.Add(objOrders_Employees)
        Next

        Return Orders_EmployeesBindingList
    End Function

End Class
