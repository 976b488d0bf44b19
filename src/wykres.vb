''' <summary>
''' Declares the public class wykres; this declaration adds no fields, methods or behavior.
''' </summary>
Public Class wykres

End Class
