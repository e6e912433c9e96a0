''' <summary>
''' Builds and fills the Employees table kept on frmMain. Create_Table adds an integer "Employee I
''' D" column and a string "FirstName" column. Add_Records then adds nine rows, matching values to
''' columns by position, so Create_Table must run first.
''' </summary>
Public Class EmployeesData
    Public Sub Create_Table()
        frmMain.Employees.Columns.Add("Employee I D", GetType(Integer))
        frmMain.Employees.Columns.Add("FirstName", GetType(String))
    End Sub

    Public Sub Add_Records()
        frmMain.Employees.Rows.Add(2, "Andrew")
        frmMain.Employees.Rows.Add(9, "Anne")
        frmMain.Employees.Rows.Add(3, "Janet")
        frmMain.Employees.Rows.Add(8, "Laura")
        frmMain.Employees.Rows.Add(4, "Margaret")
        frmMain.Employees.Rows.Add(6, "Michael")
        frmMain.Employees.Rows.Add(1, "Nancy")
        frmMain.Employees.Rows.Add(7, "Robert")
        frmMain.Employees.Rows.Add(5, "Steven")
    End Sub
End Class
