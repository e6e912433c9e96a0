''' <summary>
''' Declares the application class; this code gives it no members.
''' </summary>
Class Application
End Class
