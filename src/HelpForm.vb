''' <summary>
''' Form class that declares no fields, methods or event handlers.
''' </summary>
Public Class HelpForm
End Class
