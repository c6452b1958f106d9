''' <summary>
''' Declares the Dialog class, with no members in this declaration.
''' </summary>
Public Class Dialog

End Class
