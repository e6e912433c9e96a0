' Shows the wait cursor for the life of a Using block. The constructor saves the current override
' and Dispose restores it, so nested blocks unwind in reverse order.
Imports System.Windows

Public Class WaitCursor
    Implements IDisposable
    Private _previousCursor As Input.Cursor

    Public Sub New()
        _previousCursor = Input.Mouse.OverrideCursor
        Input.Mouse.OverrideCursor = Input.Cursors.Wait
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Input.Mouse.OverrideCursor = _previousCursor
    End Sub
End Class
