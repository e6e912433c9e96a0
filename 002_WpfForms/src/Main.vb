''' <summary>
''' Holds program-wide shared state: one DataTable per entity plus one instance of each data class,
''' all created as module fields. EmployeesData fills the Employees table through this shared field.
''' IsDirty writes the same value to both order dirty flags, so they always change together.
''' </summary>
Module Main

  Public IsDirty_Order1 As Boolean
  Public IsDirty_Order As Boolean
  Public Orders As New DataTable
  Public Order_Details As New DataTable
  Public Customers As New DataTable
  Public Employees As New DataTable
  Public Shippers As New DataTable
  Public Products As New DataTable

  Public clsNorthwindData As New NorthwindData
  Public clsOrdersData As New OrdersData
  Public clsOrder_DetailsData As New Order_DetailsData
  Public clsCustomersData As New CustomersData
  Public clsEmployeesData As New EmployeesData
  Public clsShippersData As New ShippersData
  Public clsProductsData As New ProductsData

  Public Sub IsDirty(IsDirty As Boolean)
    IsDirty_Order = IsDirty
    IsDirty_Order1 = IsDirty
  End Sub

End Module
