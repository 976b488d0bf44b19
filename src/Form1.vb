' Fills ComboBox1 with the serial ports found at load time, reads the port name, enable_tcrit and
' lamp_ip from MIREREX.ini in the program folder, and sets the schedule fields and arrays to fixed
' defaults. On closing, only the port name and enable_tcrit are written back to the same file, so
' other values changed at run time are not saved there. Exit goes through Close, so it also
' triggers that save.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents VTrackBar21 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar19 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar16 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar14 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar15 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar18 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar17 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar13 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar12 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar11 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox

    Public portcomname As String
    Public lamp_ip As String
    ''' <summary>
    ''' Indices run from 0 to 31, but Load only fills 1 to 31, so element 0 keeps its default of 0.
    ''' </summary>
    Public monthday(31) As Integer
    ''' <summary>
    ''' Holds 0 to 40, and Load fills only 1 to 40.
    ''' </summary>
    Public timeofday(40) As Integer
    Public levelofday(40) As Integer

    Public styczen, luty, marzec, kwiecien, maj, czerwiec, lipiec, sierpien, wrzesien, listopad, pazdziernik, grudzien As Integer
    Public enable_tcrit As Byte

    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox


    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds, so calling it on the UI
    ''' thread freezes the form for that time.
    ''' </summary>
    Sub pause(ByVal time As Integer)
        System.Threading.Thread.Sleep(time)
    End Sub

    'do zapisania nastawów przy zamykaniu programu
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Any error while saving shows a message and returns, and the form still closes because
        ' e.Cancel is never set.
        On Error GoTo errorhandler

        Dim zapisdane As New IniFile(My.Application.Info.DirectoryPath & "\MIREREX.ini")

        ' An empty port name is saved as the text "null", which Load later reads back into
        ' portcomname and ComboBox1.
        If portcomname = "" Then portcomname = "null"

        zapisdane.WriteString("Settings", "Comportname", portcomname)
        zapisdane.WriteString("Settings", "Enable_tcrit", enable_tcrit)

        Exit Sub

errorhandler:
        MsgBox((Err.Description))
        Err.Clear()

    End Sub
    'do funkcji przewijania tekstu na dół

    Public Sub scrolldown()
        On Error GoTo errorhandler
        ' Putting the caret after the last character makes the end of the text the current
        ' position.
        RTB1.SelectionStart = RTB1.Text.Length
        Exit Sub
errorhandler:

        MsgBox((Err.Description))
        Err.Clear()
    End Sub

    'To jest funkcja ładowania formy
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VIBlend.Utilities.Licensing.LicenseContent = "YOUR_VIBLEND_LICENSE_KEY"
        ' A Byte is enough here because the loops below count no higher than 40.
        Dim index As Byte
        Dim ini As IniFile
        Dim comname As String
        Me.Text = My.Application.Info.Title + " " + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString


        ' The list reflects only the ports present when the form loads.
        For Each comname In System.IO.Ports.SerialPort.GetPortNames()
            ComboBox1.Items.Add(comname)
        Next comname

        default_table()
        ' Wczytanie nastawow z pliku MIREREX.ini (nastawy dla dzialania sterownika w przypadku braku komunikacji z komputerem)


        ini = New IniFile(My.Application.Info.DirectoryPath & "\MIREREX.ini")
        Dim setting As String


        ' If the key is missing, "no data" becomes the port name and is written back on close,
        ' because it is not empty.
        setting = ini.GetString("Settings", "Comportname", "no data")
        portcomname = setting
        ComboBox1.Text = setting

        setting = ini.GetString("Settings", "Enable_tcrit", "no data")
        ' Val reads the leading number of the text, so the fallback "no data" gives 0.
        enable_tcrit = Val(setting)

        ' The TCP clients connect to this address; the lamp answers at 169.254.1.1 unless the file
        ' names another.
        lamp_ip = ini.GetString("Settings", "Lamp_ip", "169.254.1.1")


        ' These month values are fixed at 100 on every load and are not read from the INI file.
        styczen = 100
        luty = 100
        marzec = 100
        kwiecien = 100
        maj = 100
        czerwiec = 100
        lipiec = 100
        sierpien = 100
        wrzesien = 100
        pazdziernik = 100
        listopad = 100
        grudzien = 100


        For index = 1 To 31
            monthday(index) = 100
        Next index

        ' Every slot starts at time 0 with level 100, so all 40 entries are alike until they are
        ' changed.
        For index = 1 To 40
            timeofday(index) = 0
            levelofday(index) = 100
        Next index

    End Sub

    'Menu Exit Click
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Close raises FormClosing, which saves the settings.
        Me.Close()
    End Sub

    'Menu About Click
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Show opens the window without blocking, so Form1 stays usable.
        firmware.Show()
    End Sub

    'Menu Technical Support Click
    Private Sub TechnicalSupportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TechnicalSupportToolStripMenuItem.Click
        ' With the .NET Framework default of shell execution, starting a URL opens it in the
        ' default browser.
        Dim myProcess As New Process()
        Dim myProcessStartInfo As New ProcessStartInfo("http://www.vendor-support.example/")
        myProcess.StartInfo = myProcessStartInfo
        myProcess.Start()
    End Sub

End Class
