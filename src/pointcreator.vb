''' <summary>
''' The form Button51_Click opens; it is empty, as webbrowser is.
''' </summary>
Public Class pointcreator
    Inherits System.Windows.Forms.Form

End Class
