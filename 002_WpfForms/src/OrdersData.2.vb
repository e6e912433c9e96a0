Partial Public Class OrdersData
End Class
