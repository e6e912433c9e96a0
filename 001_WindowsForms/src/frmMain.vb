''' <summary>
''' Acts as the MDI parent window of the application. On load it runs Create_Table and then
''' Add_Records on six data objects; its menus then open order child forms inside it, arrange or
''' close those children, or open web pages. The DataTables, data objects and dirty flags are public
''' fields, so other code holding this form can reach them, and IsDirty writes the five flags
''' together. Each web menu handler first checks connectivity through InternetConnection, then
''' either starts the page or shows a message, and restores the cursor on both paths.
''' </summary>
Public Class frmMain

#Region "Class Variables"
    ''' <summary>
    ''' Each DataTable here is created empty when the form is constructed, before Load runs.
    ''' </summary>
    Public Orders As New DataTable
    Public Order_Details As New DataTable

    Public Customers As New DataTable

    Public Employees As New DataTable

    Public Shippers As New DataTable

    Public Products As New DataTable


    ''' <summary>
    ''' These data objects are created along with the form, so they already exist when frmMain_Load
    ''' calls into them.
    ''' </summary>
    Public clsNorthwindData As New NorthwindData
    Public clsOrdersData As New OrdersData
    Public clsOrder_DetailsData As New Order_DetailsData
    Public clsCustomersData As New CustomersData
    Public clsEmployeesData As New EmployeesData
    Public clsShippersData As New ShippersData
    Public clsProductsData As New ProductsData

    ''' <summary>
    ''' Dirty flags for the order views. Within this class only IsDirty writes them, and it always
    ''' sets all five to the same value.
    ''' </summary>
    Public IsDirty_Order1 As Boolean
    Public IsDirty_Order2 As Boolean
    Public IsDirty_Order3 As Boolean
    Public IsDirty_Order4 As Boolean

    Public IsDirty_Order As Boolean
#End Region

#Region "Methods"
    ''' <summary>
    ''' Every call sets all five flags to the IsDirty argument, so passing False clears them.
    ''' </summary>
    Public Sub IsDirty(ByVal IsDirty As Boolean)
        IsDirty_Order = IsDirty
        IsDirty_Order1 = IsDirty
        IsDirty_Order2 = IsDirty
        IsDirty_Order3 = IsDirty
        IsDirty_Order4 = IsDirty
    End Sub
#End Region

#Region "Form Events"

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor stays up for the whole load sequence and is restored only after the last
        ' Add_Records call returns.
        Me.Cursor = Cursors.WaitCursor

        ' For each table, Create_Table runs just before that table's Add_Records. The pairs run in
        ' this order: Orders, Order_Details, Customers, Employees, Shippers, Products. Keep each
        ' pair together and in this order when adding a table.
        clsOrdersData.Create_Table()
        clsOrdersData.Add_Records()
        clsOrder_DetailsData.Create_Table()
        clsOrder_DetailsData.Add_Records()
        clsCustomersData.Create_Table()
        clsCustomersData.Add_Records()
        clsEmployeesData.Create_Table()
        clsEmployeesData.Add_Records()
        clsShippersData.Create_Table()
        clsShippersData.Add_Records()
        clsProductsData.Create_Table()
        clsProductsData.Add_Records()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs once the form has closed and releases its resources.
        Me.Dispose(True)
    End Sub
#End Region

#Region "Menu Handlers"
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Asks each open child to close in turn; a child may handle its own closing events as part
        ' of this.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub OrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdersToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        ' Each click builds a new instance, so clicking twice opens two independent Orders
        ' windows.
        Dim frm As New frmOrders1

        ' Setting MdiParent before Show makes the window open inside this form's client area
        ' rather than as a separate top-level window.
        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Me.Cursor = Cursors.WaitCursor

        Dim frm As New frmOrders2

        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Me.Cursor = Cursors.WaitCursor

        Dim frm As New frmOrders3

        frm.MdiParent = Me
        frm.Show()


        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Me.Cursor = Cursors.WaitCursor

        Dim frm As New frmOrders4

        frm.MdiParent = Me
        frm.Show()


        Me.Cursor = Cursors.Default

    End Sub

    Private Sub MD1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MD1ToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        ' Opens frmOrders, a separate form from the numbered frmOrders1 to frmOrders4, using the
        ' same create, parent and show steps.
        Dim frm As New frmOrders

        frm.MdiParent = Me
        frm.Show()


        Me.Cursor = Cursors.Default

    End Sub
#End Region

#Region "Online Menu's"
    ''' <summary>
    ''' Reports True only if a stream to a public site opens. Any exception, such as a DNS failure
    ''' or timeout, is caught and turned into False. This runs on the UI thread, so the form does
    ''' not respond until the request finishes or fails.
    ''' </summary>
    Function InternetConnection() As Boolean
        Try
            Using myWebClient As New System.Net.WebClient()
                Using myStream As System.IO.Stream = myWebClient.OpenRead("http://www.google.com")

                    ' Returning from inside both Using blocks still disposes the stream and then
                    ' the WebClient.
                    Return True

                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    Private Sub WwwzenverencomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WwwzenverencomToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        ' On success the web page is opened; otherwise the user gets a notice instead of a failed
        ' launch.
        If InternetConnection() = True Then
            System.Diagnostics.Process.Start("http://www.zenveren.example")

        Else
            ' The cursor is reset before MsgBox so the dialog shows a normal pointer. The reset
            ' after End If covers the success path.
            Me.Cursor = Cursors.Default

            MsgBox("An Internet connection is required." & vbCrLf & _
                   "Please connect to the Internet and try again.", vbInformation)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Me.Cursor = Cursors.WaitCursor

        If InternetConnection() = True Then
            ' Follows the same check, launch or notify pattern as the handler above, only with a
            ' different page.
            System.Diagnostics.Process.Start("http://www.zenveren.example/vwinone.htm")

        Else
            Me.Cursor = Cursors.Default

            MsgBox("An Internet connection is required." & vbCrLf & _
                   "Please connect to the Internet and try again.", vbInformation)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click

        Me.Cursor = Cursors.WaitCursor

        If InternetConnection() = True Then
            ' Follows the same pattern again, each menu item mapping to one fixed page.
            System.Diagnostics.Process.Start("http://www.zenveren.example/vwintwo.htm")

        Else
            Me.Cursor = Cursors.Default

            MsgBox("An Internet connection is required." & vbCrLf & _
                   "Please connect to the Internet and try again.", vbInformation)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Me.Cursor = Cursors.WaitCursor

        If InternetConnection() = True Then
            ' Follows the same connectivity check and fallback message, so changes to the message
            ' text must be repeated in every handler.
            System.Diagnostics.Process.Start("http://www.zenveren.example/vwinthree.htm")

        Else
            Me.Cursor = Cursors.Default

            MsgBox("An Internet connection is required." & vbCrLf & _
                   "Please connect to the Internet and try again.", vbInformation)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Me.Cursor = Cursors.WaitCursor

        If InternetConnection() = True Then
            ' Follows the same pattern. The check and the launch are separate requests, so the
            ' page can still fail to load if the connection drops between them.
            System.Diagnostics.Process.Start("http://www.zenveren.example/vwinfour.htm")

        Else
            Me.Cursor = Cursors.Default

            MsgBox("An Internet connection is required." & vbCrLf & _
                   "Please connect to the Internet and try again.", vbInformation)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MD1ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MD1ToolStripMenuItem1.Click
        Me.Cursor = Cursors.WaitCursor

        If InternetConnection() = True Then
            ' The last web handler, identical in flow to the others. The cursor is reset on both
            ' branches before the sub exits.
            System.Diagnostics.Process.Start("http://www.zenveren.example/vwinfive.htm")

        Else
            Me.Cursor = Cursors.Default

            MsgBox("An Internet connection is required." & vbCrLf & _
                   "Please connect to the Internet and try again.", vbInformation)
        End If

        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
