''' <summary>
''' Declares an empty class that defines no fields, methods or events.
''' </summary>
Public Class frmSync

End Class
