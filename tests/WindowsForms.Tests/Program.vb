Imports Xunit

' Forms share frmMain's default instance, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its start does: a new default instance of frmMain, shown, whose Load
''' fills the six tables. Every screen reads frmMain's default instance, so each test begins anew.
''' </summary>
Friend Module Program
    Friend Function StartMain() As frmMain
        Global.WindowsForms.My.MyProject.Forms.frmMain = Nothing
        Dim Main As frmMain = Global.WindowsForms.My.MyProject.Forms.frmMain
        Main.Show()
        Return Main
    End Function

    ''' <summary>Clicks a menu item of frmMain and returns the order screen that it opened.</summary>
    Friend Function Open(Of T As Form)(Main As frmMain, Item As ToolStripMenuItem) As T
        Item.PerformClick()
        Application.DoEvents()
        Return Main.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Clicks a toolbar item as the mouse does: its ToolStrip raises ItemClicked, which the screens
    ''' handle, then the item raises Click. Mono's PerformClick raises only the second.
    ''' </summary>
    Friend Sub Click(Item As ToolStripItem)
        Raise(Item.Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(Item))
        Item.PerformClick()
    End Sub

    ''' <summary>Raises a control's event through its protected On method, as the control itself does.</summary>
    Friend Sub Raise(Control As Control, OnEvent As String, Args As EventArgs)
        Control.GetType().GetMethod(OnEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Control, {Args})
    End Sub

    ''' <summary>Answers the next message box with Reply, as the user would once it shows.</summary>
    Friend Sub Answer(Reply As DialogResult)
        Dim Waiting As New Timer With {.Interval = 50}
        AddHandler Waiting.Tick, Sub()
                                     For Each Box In Application.OpenForms.Cast(Of Form)().Where(Function(Shown) Shown.Modal).ToList()
                                         Waiting.Dispose()
                                         Box.DialogResult = Reply
                                     Next
                                 End Sub
        Waiting.Start()
    End Sub

    Friend Function Ids(Grid As DataGridView) As Integer()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray()
    End Function
End Module

