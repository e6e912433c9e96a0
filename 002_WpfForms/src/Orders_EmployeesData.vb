' Builds a fresh list of Orders_Employees from the rows of Main.Employees, keeping only each row's
' ID and first name.
Imports System.Data

Public Class Orders_EmployeesData


  '************************************************************************
  ' Retrieve all Orders_Employees from the collection.
  Public Shared Function List() As List(Of Orders_Employees)
    Dim rt As List(Of Orders_Employees) = New List(Of Orders_Employees)
    Dim sel = From rowEmployees In Main.Employees
    For Each row As DataRow In sel
      Dim rec As New Orders_Employees
      ' Field(Of Integer) throws InvalidCastException if this cell holds DBNull.
      rec.EmployeeID = row.Field(Of Integer)("Employee I D")
      rec.FirstName = row.Field(Of String)("FirstName")
      rt.Add(rec)
    Next
    Return rt
  End Function 'List

End Class
