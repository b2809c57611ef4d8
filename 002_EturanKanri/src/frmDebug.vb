''' <summary>
''' Declares the frmDebug form, with no fields, methods or event handlers in its body here.
''' </summary>
Public Class frmDebug

End Class
