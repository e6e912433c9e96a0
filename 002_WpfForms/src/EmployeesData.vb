''' <summary>
''' Builds and fills the shared Employees table held in Main. Create_Table must run first: it adds
''' an integer ID column and a string name column, and Add_Records then adds nine rows whose two
''' values map to those columns by position, so calling it on an empty table, or twice, breaks that
''' pairing.
''' </summary>
Public Class EmployeesData

   Public Sub Create_Table()
      Employees.Columns.Add("Employee I D", GetType(Integer))
      Employees.Columns.Add("FirstName", GetType(String))
   End Sub

   Public Sub Add_Records()
      Employees.Rows.Add(2, "Andrew")
      Employees.Rows.Add(9, "Anne")
      Employees.Rows.Add(3, "Janet")
      Employees.Rows.Add(8, "Laura")
      Employees.Rows.Add(4, "Margaret")
      Employees.Rows.Add(6, "Michael")
      Employees.Rows.Add(1, "Nancy")
      Employees.Rows.Add(7, "Robert")
      Employees.Rows.Add(5, "Steven")
   End Sub

End Class
