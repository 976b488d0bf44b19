''' <summary>
''' Shows the program's title and version and the firmware version of the connected lamp,
''' which Form1 keeps in frmver when it connects.
''' </summary>
Public Class firmware

    Private Sub firmware_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString()
        Label2.Text = "Lamp firmware version: " & Form1.frmver
    End Sub

End Class
