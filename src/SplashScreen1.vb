''' <summary>
''' Designer part docks the print preview control over the form.
''' </summary>
Public NotInheritable Class SplashScreen1

End Class
