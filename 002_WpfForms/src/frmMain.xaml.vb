' Handles the main window's menu commands and its startup. Menu items open the order windows as
' non-modal windows owned by this one, or open web pages in the default browser once
' InternetConnection confirms that a fixed address can be read. On load, six data classes each
' create their table and then add records, all under a wait cursor.
Imports System.Net
Imports System.Windows

Partial Public Class frmMain

  Private Sub Exit_Click(sender As Object, e As RoutedEventArgs) Handles [Exit].Click
    Close()
  End Sub

  Private Sub Orders_Click(sender As Object, e As RoutedEventArgs) Handles Orders.Click
    Dim frm = New frmOrders1
    ' Making this window the owner keeps the order window above it and closes the order window
    ' when this one closes.
    frm.Owner = Me
    frm.Show()
  End Sub

  Private Sub Orders_OrderDetails_Click(sender As Object, e As RoutedEventArgs) Handles Orders_OrderDetails.Click
    Dim frm = New frmOrders
    frm.Owner = Me
    frm.Show()
  End Sub

  Private Sub About_Click(sender As Object, e As RoutedEventArgs) Handles About.Click
    ' The connection check runs before the browser is started; if it fails, only a message is
    ' shown.
    If InternetConnection() Then
      Process.Start("http://www.sampleforms.example")
    Else
      MessageBox.Show("An Internet connection is required." & vbCrLf & "Please connect to the Internet and try again.",
                      "WPFForms", MessageBoxButton.OK, MessageBoxImage.Information)
    End If
  End Sub

  Private Sub Videos1_Click(sender As Object, e As RoutedEventArgs) Handles Videos1.Click
    If InternetConnection() Then
      Process.Start("http://www.sampleforms.example/vwpfone.htm")
    Else
      MessageBox.Show("An Internet connection is required." & vbCrLf & "Please connect to the Internet and try again.",
                      "WPFForms", MessageBoxButton.OK, MessageBoxImage.Information)
    End If
  End Sub

  Private Sub Videos2_Click(sender As Object, e As RoutedEventArgs) Handles Videos2.Click
    If InternetConnection() Then
      Process.Start("http://www.sampleforms.example/vwpfmdone.htm")
    Else
      MessageBox.Show("An Internet connection is required." & vbCrLf & "Please connect to the Internet and try again.",
                      "WPFForms", MessageBoxButton.OK, MessageBoxImage.Information)
    End If
  End Sub

  Private Sub frmMain_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
    ' Ensure the DB has been created and has records
    Using New WaitCursor
      ' For each table, Create_Table runs before Add_Records, and the same pair of calls is
      ' repeated for every data class.
      Main.clsOrdersData.Create_Table()
      Main.clsOrdersData.Add_Records()
      Main.clsOrder_DetailsData.Create_Table()
      Main.clsOrder_DetailsData.Add_Records()
      Main.clsCustomersData.Create_Table()
      Main.clsCustomersData.Add_Records()
      Main.clsEmployeesData.Create_Table()
      Main.clsEmployeesData.Add_Records()
      Main.clsShippersData.Create_Table()
      Main.clsShippersData.Add_Records()
      Main.clsProductsData.Create_Table()
      Main.clsProductsData.Add_Records()
    End Using
  End Sub

  Public Function InternetConnection() As Boolean
    Using New WaitCursor
      Try
        Using wc = New WebClient
          ' A connection counts as present if the read stream opens. No data is read, and both the
          ' stream and the client are disposed on return.
          Using instream = wc.OpenRead("http://www.google.com")
            Return True
          End Using
        End Using
      Catch
        ' Any exception, such as a failed name lookup, a timeout or an HTTP error, is reported as
        ' no connection.
        Return False
      End Try
    End Using
  End Function

End Class
