''' <summary>
''' A help window class that declares no members or event handlers.
''' </summary>
Public Class HelpForm

End Class
