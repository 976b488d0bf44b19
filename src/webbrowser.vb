''' <summary>
''' Declares the public class webbrowser; this declaration adds no fields, methods or behavior.
''' </summary>
Public Class webbrowser

End Class
