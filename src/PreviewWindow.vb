''' <summary>
''' An empty sealed class; no other class can inherit from it.
''' </summary>
Public NotInheritable Class PreviewWindow

End Class
