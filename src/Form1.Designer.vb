<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PołożeniePlikuiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TechnicalSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TS3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.VProgressBar1 = New VIBlend.WinForms.Controls.vProgressBar()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.VTrackBar1 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker8 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker9 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker20 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker19 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker22 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker21 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker24 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker23 = New System.Windows.Forms.DateTimePicker()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.VCheckBox9 = New VIBlend.WinForms.Controls.vCheckBox()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.VCheckBox8 = New VIBlend.WinForms.Controls.vCheckBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label300 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label302 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label301 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label303 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label316 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label299 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label304 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DateTimePicker6 = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DateTimePicker7 = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.Label297 = New System.Windows.Forms.Label()
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.Label298 = New System.Windows.Forms.Label()
        Me.NumericUpDown12 = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown()
        Me.VCircularProgressBar1 = New VIBlend.WinForms.Controls.vCircularProgressBar()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Button99 = New System.Windows.Forms.Button()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.VTrackBar19 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.VTrackBar21 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.VTrackBar14 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.VTrackBar13 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.VTrackBar11 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.VTrackBar17 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.VTrackBar12 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.VTrackBar18 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.VTrackBar16 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.VTrackBar5 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.VTrackBar8 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.VTrackBar7 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.VTrackBar10 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.VTrackBar4 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.VTrackBar9 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.VTrackBar6 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.VTrackBar2 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.VTrackBar20 = New VIBlend.WinForms.Controls.vTrackBar()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.VCheckBox3 = New VIBlend.WinForms.Controls.vCheckBox()
        Me.VCheckBox7 = New VIBlend.WinForms.Controls.vCheckBox()
        Me.VProgressBar2 = New VIBlend.WinForms.Controls.vProgressBar()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.VTabControl1 = New VIBlend.WinForms.Controls.vTabControl()
        Me.VTabPage1 = New VIBlend.WinForms.Controls.vTabPage()
        Me.VTabPage7 = New VIBlend.WinForms.Controls.vTabPage()
        Me.VTabPage8 = New VIBlend.WinForms.Controls.vTabPage()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.VCheckBox2 = New VIBlend.WinForms.Controls.vCheckBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.DateTimePicker16 = New System.Windows.Forms.DateTimePicker()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.DateTimePicker17 = New System.Windows.Forms.DateTimePicker()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.VNumericUpDown1 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.VNumericUpDown2 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.VNumericUpDown3 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.VNumericUpDown4 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.VNumericUpDown5 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.VNumericUpDown6 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.VNumericUpDown7 = New VIBlend.WinForms.Controls.vNumericUpDown()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.DateTimePicker10 = New System.Windows.Forms.DateTimePicker()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.DateTimePicker11 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.VComboBox3 = New VIBlend.WinForms.Controls.vComboBox()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.NumericUpDown23 = New System.Windows.Forms.NumericUpDown()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker12 = New System.Windows.Forms.DateTimePicker()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker13 = New System.Windows.Forms.DateTimePicker()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker14 = New System.Windows.Forms.DateTimePicker()
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker15 = New System.Windows.Forms.DateTimePicker()
        Me.ProgressBar4 = New System.Windows.Forms.ProgressBar()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.VTabControl1.SuspendLayout()
        Me.VTabPage1.SuspendLayout()
        Me.VTabPage7.SuspendLayout()
        Me.VTabPage8.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1180, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PołożeniePlikuiniToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'PołożeniePlikuiniToolStripMenuItem
        '
        Me.PołożeniePlikuiniToolStripMenuItem.Name = "PołożeniePlikuiniToolStripMenuItem"
        Me.PołożeniePlikuiniToolStripMenuItem.Text = "INI file location"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TechnicalSupportToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'TechnicalSupportToolStripMenuItem
        '
        Me.TechnicalSupportToolStripMenuItem.Name = "TechnicalSupportToolStripMenuItem"
        Me.TechnicalSupportToolStripMenuItem.Text = "Technical support"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL2, Me.TS3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 748)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1180, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'TSL2
        '
        Me.TSL2.Name = "TSL2"
        Me.TSL2.Text = "Disconnected"
        '
        'TS3
        '
        Me.TS3.Name = "TS3"
        Me.TS3.Text = ""
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(12, 36)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(36, 15)
        Me.Label100.TabIndex = 2
        Me.Label100.Text = "Port"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(50, 33)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 62)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 25)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Connect"
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(133, 62)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(117, 25)
        Me.Button49.TabIndex = 5
        Me.Button49.Text = "Emergency connect"
        '
        'Button83
        '
        Me.Button83.Enabled = False
        Me.Button83.Location = New System.Drawing.Point(12, 92)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(115, 25)
        Me.Button83.TabIndex = 6
        Me.Button83.Text = "Disconnect"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.VProgressBar1)
        Me.GroupBox27.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(238, 56)
        Me.GroupBox27.TabIndex = 7
        Me.GroupBox27.Text = "Progress"
        '
        'VProgressBar1
        '
        Me.VProgressBar1.Location = New System.Drawing.Point(10, 22)
        Me.VProgressBar1.Name = "VProgressBar1"
        Me.VProgressBar1.Size = New System.Drawing.Size(218, 20)
        Me.VProgressBar1.TabIndex = 8
        '
        'RTB1
        '
        Me.RTB1.Location = New System.Drawing.Point(12, 190)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(238, 550)
        Me.RTB1.TabIndex = 9
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(262, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(906, 716)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label101)
        Me.TabPage1.Controls.Add(Me.DateTimePicker1)
        Me.TabPage1.Controls.Add(Me.Label102)
        Me.TabPage1.Controls.Add(Me.DateTimePicker2)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.NumericUpDown5)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.NumericUpDown1)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.Label121)
        Me.TabPage1.Controls.Add(Me.VTrackBar1)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.GroupBox21)
        Me.TabPage1.Controls.Add(Me.GroupBox24)
        Me.TabPage1.Controls.Add(Me.VCheckBox9)
        Me.TabPage1.Controls.Add(Me.Button73)
        Me.TabPage1.Controls.Add(Me.Button74)
        Me.TabPage1.Controls.Add(Me.VCheckBox8)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button18)
        Me.TabPage1.Controls.Add(Me.Chart1)
        Me.TabPage1.Controls.Add(Me.CheckBox8)
        Me.TabPage1.Controls.Add(Me.CheckBox9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(898, 690)
        Me.TabPage1.TabIndex = 11
        Me.TabPage1.Text = "Day settings"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox25)
        Me.TabPage2.Controls.Add(Me.GroupBox26)
        Me.TabPage2.Controls.Add(Me.GroupBox29)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(898, 690)
        Me.TabPage2.TabIndex = 12
        Me.TabPage2.Text = "Clock and moon"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListBox1)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.DateTimePicker6)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.DateTimePicker7)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.NumericUpDown4)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.NumericUpDown14)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.NumericUpDown6)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.NumericUpDown9)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.NumericUpDown8)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.NumericUpDown10)
        Me.TabPage3.Controls.Add(Me.Label297)
        Me.TabPage3.Controls.Add(Me.NumericUpDown11)
        Me.TabPage3.Controls.Add(Me.Label298)
        Me.TabPage3.Controls.Add(Me.NumericUpDown12)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.NumericUpDown13)
        Me.TabPage3.Controls.Add(Me.VCircularProgressBar1)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button67)
        Me.TabPage3.Controls.Add(Me.Button68)
        Me.TabPage3.Controls.Add(Me.Button66)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.Button28)
        Me.TabPage3.Controls.Add(Me.Button62)
        Me.TabPage3.Controls.Add(Me.Button61)
        Me.TabPage3.Controls.Add(Me.Chart2)
        Me.TabPage3.Controls.Add(Me.CheckBox10)
        Me.TabPage3.Controls.Add(Me.CheckBox11)
        Me.TabPage3.Controls.Add(Me.CheckBox13)
        Me.TabPage3.Controls.Add(Me.CheckBox14)
        Me.TabPage3.Controls.Add(Me.CheckBox15)
        Me.TabPage3.Controls.Add(Me.CheckBox12)
        Me.TabPage3.Controls.Add(Me.CheckBox17)
        Me.TabPage3.Controls.Add(Me.CheckBox16)
        Me.TabPage3.Controls.Add(Me.CheckBox18)
        Me.TabPage3.Controls.Add(Me.Chart4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(898, 690)
        Me.TabPage3.TabIndex = 13
        Me.TabPage3.Text = "PAR table"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.CheckBox3)
        Me.TabPage4.Controls.Add(Me.Button99)
        Me.TabPage4.Controls.Add(Me.Label308)
        Me.TabPage4.Controls.Add(Me.VTrackBar19)
        Me.TabPage4.Controls.Add(Me.Label309)
        Me.TabPage4.Controls.Add(Me.VTrackBar21)
        Me.TabPage4.Controls.Add(Me.Label70)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.VTrackBar14)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.VTrackBar13)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.VTrackBar11)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.VTrackBar17)
        Me.TabPage4.Controls.Add(Me.Label72)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.VTrackBar12)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.Label49)
        Me.TabPage4.Controls.Add(Me.VTrackBar18)
        Me.TabPage4.Controls.Add(Me.Label74)
        Me.TabPage4.Controls.Add(Me.Label56)
        Me.TabPage4.Controls.Add(Me.VTrackBar16)
        Me.TabPage4.Controls.Add(Me.Label75)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(898, 690)
        Me.TabPage4.TabIndex = 14
        Me.TabPage4.Text = "Live override"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label58)
        Me.TabPage5.Controls.Add(Me.VTrackBar5)
        Me.TabPage5.Controls.Add(Me.Label23)
        Me.TabPage5.Controls.Add(Me.Label59)
        Me.TabPage5.Controls.Add(Me.VTrackBar8)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.Label61)
        Me.TabPage5.Controls.Add(Me.VTrackBar7)
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.Label62)
        Me.TabPage5.Controls.Add(Me.VTrackBar10)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Controls.Add(Me.Label63)
        Me.TabPage5.Controls.Add(Me.VTrackBar4)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.Label64)
        Me.TabPage5.Controls.Add(Me.VTrackBar9)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.Label65)
        Me.TabPage5.Controls.Add(Me.VTrackBar6)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.Label66)
        Me.TabPage5.Controls.Add(Me.VTrackBar2)
        Me.TabPage5.Controls.Add(Me.Label38)
        Me.TabPage5.Controls.Add(Me.Label67)
        Me.TabPage5.Controls.Add(Me.VTrackBar20)
        Me.TabPage5.Controls.Add(Me.Label89)
        Me.TabPage5.Controls.Add(Me.Button39)
        Me.TabPage5.Controls.Add(Me.Button40)
        Me.TabPage5.Controls.Add(Me.Chart3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(898, 690)
        Me.TabPage5.TabIndex = 15
        Me.TabPage5.Text = "Channels"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.RichTextBox1)
        Me.TabPage6.Controls.Add(Me.VCheckBox3)
        Me.TabPage6.Controls.Add(Me.VCheckBox7)
        Me.TabPage6.Controls.Add(Me.VProgressBar2)
        Me.TabPage6.Controls.Add(Me.Button46)
        Me.TabPage6.Controls.Add(Me.Button19)
        Me.TabPage6.Controls.Add(Me.Button55)
        Me.TabPage6.Controls.Add(Me.Button54)
        Me.TabPage6.Controls.Add(Me.Button20)
        Me.TabPage6.Controls.Add(Me.Button45)
        Me.TabPage6.Controls.Add(Me.Button53)
        Me.TabPage6.Controls.Add(Me.Button27)
        Me.TabPage6.Controls.Add(Me.Button44)
        Me.TabPage6.Controls.Add(Me.RichTextBox2)
        Me.TabPage6.Controls.Add(Me.Button24)
        Me.TabPage6.Controls.Add(Me.CheckBox5)
        Me.TabPage6.Controls.Add(Me.RichTextBox3)
        Me.TabPage6.Controls.Add(Me.Button34)
        Me.TabPage6.Controls.Add(Me.ListBox2)
        Me.TabPage6.Controls.Add(Me.Button32)
        Me.TabPage6.Controls.Add(Me.Label88)
        Me.TabPage6.Controls.Add(Me.Button9)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(898, 690)
        Me.TabPage6.TabIndex = 16
        Me.TabPage6.Text = "PAR scenario"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.VTabControl1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(898, 690)
        Me.TabPage9.TabIndex = 17
        Me.TabPage9.Text = "More"
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(10, 15)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(55, 15)
        Me.Label101.TabIndex = 18
        Me.Label101.Text = "Sunrise"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.CustomFormat = "HH:mm"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Location = New System.Drawing.Point(65, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker1.TabIndex = 19
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(150, 15)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(50, 15)
        Me.Label102.TabIndex = 20
        Me.Label102.Text = "Sunset"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.CustomFormat = "HH:mm"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Location = New System.Drawing.Point(200, 12)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker2.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(285, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Ramp [min]"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Minimum = 0
        Me.NumericUpDown5.Maximum = 1440
        Me.NumericUpDown5.Location = New System.Drawing.Point(355, 12)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown5.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(430, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 15)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Power [%]"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(490, 12)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown1.TabIndex = 25
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(560, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(120, 20)
        Me.CheckBox1.TabIndex = 26
        Me.CheckBox1.Text = "Power off"
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(10, 53)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(110, 15)
        Me.Label121.TabIndex = 27
        Me.Label121.Text = "Colour temperature"
        '
        'VTrackBar1
        '
        Me.VTrackBar1.TickFrequency = 10
        Me.VTrackBar1.Minimum = 20
        Me.VTrackBar1.Maximum = 100
        Me.VTrackBar1.Value = 20
        Me.VTrackBar1.Location = New System.Drawing.Point(120, 45)
        Me.VTrackBar1.Name = "VTrackBar1"
        Me.VTrackBar1.Size = New System.Drawing.Size(220, 45)
        Me.VTrackBar1.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(345, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = ""
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.DateTimePicker8)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker9)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker20)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker19)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker22)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker21)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker24)
        Me.GroupBox21.Controls.Add(Me.DateTimePicker23)
        Me.GroupBox21.Controls.Add(Me.Label45)
        Me.GroupBox21.Location = New System.Drawing.Point(10, 95)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(430, 110)
        Me.GroupBox21.TabIndex = 30
        Me.GroupBox21.Text = "Timer windows (start - end)"
        '
        'DateTimePicker8
        '
        Me.DateTimePicker8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker8.CustomFormat = "HH:mm"
        Me.DateTimePicker8.ShowUpDown = True
        Me.DateTimePicker8.Location = New System.Drawing.Point(10, 22)
        Me.DateTimePicker8.Name = "DateTimePicker8"
        Me.DateTimePicker8.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker8.TabIndex = 31
        '
        'DateTimePicker9
        '
        Me.DateTimePicker9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker9.CustomFormat = "HH:mm"
        Me.DateTimePicker9.ShowUpDown = True
        Me.DateTimePicker9.Location = New System.Drawing.Point(85, 22)
        Me.DateTimePicker9.Name = "DateTimePicker9"
        Me.DateTimePicker9.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker9.TabIndex = 32
        '
        'DateTimePicker20
        '
        Me.DateTimePicker20.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker20.CustomFormat = "HH:mm"
        Me.DateTimePicker20.ShowUpDown = True
        Me.DateTimePicker20.Location = New System.Drawing.Point(10, 50)
        Me.DateTimePicker20.Name = "DateTimePicker20"
        Me.DateTimePicker20.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker20.TabIndex = 33
        '
        'DateTimePicker19
        '
        Me.DateTimePicker19.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker19.CustomFormat = "HH:mm"
        Me.DateTimePicker19.ShowUpDown = True
        Me.DateTimePicker19.Location = New System.Drawing.Point(85, 50)
        Me.DateTimePicker19.Name = "DateTimePicker19"
        Me.DateTimePicker19.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker19.TabIndex = 34
        '
        'DateTimePicker22
        '
        Me.DateTimePicker22.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker22.CustomFormat = "HH:mm"
        Me.DateTimePicker22.ShowUpDown = True
        Me.DateTimePicker22.Location = New System.Drawing.Point(200, 22)
        Me.DateTimePicker22.Name = "DateTimePicker22"
        Me.DateTimePicker22.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker22.TabIndex = 35
        '
        'DateTimePicker21
        '
        Me.DateTimePicker21.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker21.CustomFormat = "HH:mm"
        Me.DateTimePicker21.ShowUpDown = True
        Me.DateTimePicker21.Location = New System.Drawing.Point(275, 22)
        Me.DateTimePicker21.Name = "DateTimePicker21"
        Me.DateTimePicker21.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker21.TabIndex = 36
        '
        'DateTimePicker24
        '
        Me.DateTimePicker24.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker24.CustomFormat = "HH:mm"
        Me.DateTimePicker24.ShowUpDown = True
        Me.DateTimePicker24.Location = New System.Drawing.Point(200, 50)
        Me.DateTimePicker24.Name = "DateTimePicker24"
        Me.DateTimePicker24.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker24.TabIndex = 37
        '
        'DateTimePicker23
        '
        Me.DateTimePicker23.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker23.CustomFormat = "HH:mm"
        Me.DateTimePicker23.ShowUpDown = True
        Me.DateTimePicker23.Location = New System.Drawing.Point(275, 50)
        Me.DateTimePicker23.Name = "DateTimePicker23"
        Me.DateTimePicker23.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker23.TabIndex = 38
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(10, 82)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(100, 15)
        Me.Label45.TabIndex = 39
        Me.Label45.Text = ""
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Button87)
        Me.GroupBox24.Controls.Add(Me.Label122)
        Me.GroupBox24.Controls.Add(Me.Label107)
        Me.GroupBox24.Controls.Add(Me.Label123)
        Me.GroupBox24.Controls.Add(Me.Label109)
        Me.GroupBox24.Controls.Add(Me.Label124)
        Me.GroupBox24.Controls.Add(Me.Label111)
        Me.GroupBox24.Controls.Add(Me.Label125)
        Me.GroupBox24.Controls.Add(Me.Label113)
        Me.GroupBox24.Location = New System.Drawing.Point(455, 95)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(330, 110)
        Me.GroupBox24.TabIndex = 40
        Me.GroupBox24.Text = "Status"
        '
        'Button87
        '
        Me.Button87.Location = New System.Drawing.Point(10, 18)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(120, 25)
        Me.Button87.TabIndex = 41
        Me.Button87.Text = "Check status"
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(10, 53)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(110, 15)
        Me.Label122.TabIndex = 42
        Me.Label122.Text = "Program mounted"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(120, 53)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(40, 15)
        Me.Label107.TabIndex = 43
        Me.Label107.Text = "No"
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(165, 53)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(110, 15)
        Me.Label123.TabIndex = 44
        Me.Label123.Text = "Preset mode"
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(275, 53)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(40, 15)
        Me.Label109.TabIndex = 45
        Me.Label109.Text = "No"
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(10, 81)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(110, 15)
        Me.Label124.TabIndex = 46
        Me.Label124.Text = "Moon light"
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(120, 81)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(40, 15)
        Me.Label111.TabIndex = 47
        Me.Label111.Text = "No"
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(165, 81)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(110, 15)
        Me.Label125.TabIndex = 48
        Me.Label125.Text = "Channel limit"
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(275, 81)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(40, 15)
        Me.Label113.TabIndex = 49
        Me.Label113.Text = "No"
        '
        'VCheckBox9
        '
        Me.VCheckBox9.Location = New System.Drawing.Point(10, 215)
        Me.VCheckBox9.Name = "VCheckBox9"
        Me.VCheckBox9.Size = New System.Drawing.Size(170, 22)
        Me.VCheckBox9.TabIndex = 50
        Me.VCheckBox9.Text = "Timer windows on"
        '
        'Button73
        '
        Me.Button73.Location = New System.Drawing.Point(185, 213)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(75, 25)
        Me.Button73.TabIndex = 51
        Me.Button73.Text = "Read"
        '
        'Button74
        '
        Me.Button74.Location = New System.Drawing.Point(265, 213)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(75, 25)
        Me.Button74.TabIndex = 52
        Me.Button74.Text = "Write"
        '
        'VCheckBox8
        '
        Me.VCheckBox8.Location = New System.Drawing.Point(360, 215)
        Me.VCheckBox8.Name = "VCheckBox8"
        Me.VCheckBox8.Size = New System.Drawing.Size(120, 22)
        Me.VCheckBox8.TabIndex = 53
        Me.VCheckBox8.Text = "Preset mode"
        '
        'Button16
        '
        Me.Button16.Enabled = False
        Me.Button16.Location = New System.Drawing.Point(10, 250)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(130, 25)
        Me.Button16.TabIndex = 54
        Me.Button16.Text = "Read settings"
        '
        'Button18
        '
        Me.Button18.Enabled = False
        Me.Button18.Location = New System.Drawing.Point(150, 250)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(130, 25)
        Me.Button18.TabIndex = 55
        Me.Button18.Text = "Write settings"
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Name = "UART"
        Me.Chart1.Series.Add(Series1)
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Name = "T5"
        Me.Chart1.Series.Add(Series2)
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Name = "T5_2"
        Me.Chart1.Series.Add(Series3)
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Name = "T5_3"
        Me.Chart1.Series.Add(Series4)
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Name = "T5_4"
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Location = New System.Drawing.Point(10, 290)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(870, 330)
        Me.Chart1.TabIndex = 56
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(10, 630)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox8.TabIndex = 57
        Me.CheckBox8.Text = "Day curve"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(120, 630)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(120, 20)
        Me.CheckBox9.TabIndex = 58
        Me.CheckBox9.Text = "Timer windows"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label126)
        Me.GroupBox25.Controls.Add(Me.DateTimePicker4)
        Me.GroupBox25.Controls.Add(Me.Label127)
        Me.GroupBox25.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox25.Controls.Add(Me.CheckBox4)
        Me.GroupBox25.Controls.Add(Me.Button5)
        Me.GroupBox25.Controls.Add(Me.Button84)
        Me.GroupBox25.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(420, 120)
        Me.GroupBox25.TabIndex = 59
        Me.GroupBox25.Text = "Lamp clock"
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(10, 28)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(40, 15)
        Me.Label126.TabIndex = 60
        Me.Label126.Text = "Date"
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker4.Location = New System.Drawing.Point(55, 25)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker4.TabIndex = 61
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(170, 28)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(40, 15)
        Me.Label127.TabIndex = 62
        Me.Label127.Text = "Time"
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.CustomFormat = "HH:mm:ss"
        Me.DateTimePicker3.ShowUpDown = True
        Me.DateTimePicker3.Location = New System.Drawing.Point(215, 25)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker3.TabIndex = 63
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(10, 55)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(120, 20)
        Me.CheckBox4.TabIndex = 64
        Me.CheckBox4.Text = "Manual time"
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(10, 85)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(130, 25)
        Me.Button5.TabIndex = 65
        Me.Button5.Text = "Set lamp clock"
        '
        'Button84
        '
        Me.Button84.Location = New System.Drawing.Point(150, 85)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(200, 25)
        Me.Button84.TabIndex = 66
        Me.Button84.Text = "Set clock and time registers"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label128)
        Me.GroupBox26.Controls.Add(Me.DateTimePicker5)
        Me.GroupBox26.Controls.Add(Me.Label129)
        Me.GroupBox26.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox26.Controls.Add(Me.CheckBox7)
        Me.GroupBox26.Controls.Add(Me.CheckBox2)
        Me.GroupBox26.Controls.Add(Me.CheckBox19)
        Me.GroupBox26.Controls.Add(Me.Button17)
        Me.GroupBox26.Controls.Add(Me.Button4)
        Me.GroupBox26.Controls.Add(Me.PictureBox2)
        Me.GroupBox26.Controls.Add(Me.Label52)
        Me.GroupBox26.Controls.Add(Me.Label53)
        Me.GroupBox26.Controls.Add(Me.Label55)
        Me.GroupBox26.Location = New System.Drawing.Point(10, 140)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(420, 230)
        Me.GroupBox26.TabIndex = 67
        Me.GroupBox26.Text = "Moon"
        '
        'Label128
        '
        Me.Label128.Location = New System.Drawing.Point(10, 28)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(40, 15)
        Me.Label128.TabIndex = 68
        Me.Label128.Text = "Date"
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker5.Location = New System.Drawing.Point(55, 25)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker5.TabIndex = 69
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(170, 28)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(95, 15)
        Me.Label129.TabIndex = 70
        Me.Label129.Text = "Moon power [%]"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(270, 25)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown2.TabIndex = 71
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(10, 55)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox7.TabIndex = 72
        Me.CheckBox7.Text = "Moon light"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(150, 55)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox2.TabIndex = 73
        Me.CheckBox2.Text = "Night light"
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(290, 55)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(120, 20)
        Me.CheckBox19.TabIndex = 74
        Me.CheckBox19.Text = "Moon cycle"
        '
        'Button17
        '
        Me.Button17.Enabled = False
        Me.Button17.Location = New System.Drawing.Point(10, 85)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(120, 25)
        Me.Button17.TabIndex = 75
        Me.Button17.Text = "Write moon"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(140, 85)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 25)
        Me.Button4.TabIndex = 76
        Me.Button4.Text = "Read moon"
        '
        'PictureBox2
        '
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(10, 120)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.TabIndex = 77
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(85, 125)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(200, 15)
        Me.Label52.TabIndex = 78
        Me.Label52.Text = ""
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(85, 145)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(200, 15)
        Me.Label53.TabIndex = 79
        Me.Label53.Text = ""
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(85, 165)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(200, 15)
        Me.Label55.TabIndex = 80
        Me.Label55.Text = ""
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Button85)
        Me.GroupBox29.Controls.Add(Me.Button86)
        Me.GroupBox29.Controls.Add(Me.Button88)
        Me.GroupBox29.Controls.Add(Me.Label131)
        Me.GroupBox29.Controls.Add(Me.Label300)
        Me.GroupBox29.Controls.Add(Me.Label132)
        Me.GroupBox29.Controls.Add(Me.Label302)
        Me.GroupBox29.Controls.Add(Me.Label133)
        Me.GroupBox29.Controls.Add(Me.Label301)
        Me.GroupBox29.Controls.Add(Me.Label134)
        Me.GroupBox29.Controls.Add(Me.Label303)
        Me.GroupBox29.Controls.Add(Me.Label17)
        Me.GroupBox29.Controls.Add(Me.Label316)
        Me.GroupBox29.Controls.Add(Me.Label18)
        Me.GroupBox29.Controls.Add(Me.Label299)
        Me.GroupBox29.Controls.Add(Me.Label19)
        Me.GroupBox29.Controls.Add(Me.Label304)
        Me.GroupBox29.Location = New System.Drawing.Point(450, 10)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(420, 170)
        Me.GroupBox29.TabIndex = 81
        Me.GroupBox29.Text = "Clock drift"
        '
        'Button85
        '
        Me.Button85.Location = New System.Drawing.Point(10, 22)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(130, 25)
        Me.Button85.TabIndex = 82
        Me.Button85.Text = "Measure drift"
        '
        'Button86
        '
        Me.Button86.Location = New System.Drawing.Point(150, 22)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(130, 25)
        Me.Button86.TabIndex = 83
        Me.Button86.Text = "Write correction"
        '
        'Button88
        '
        Me.Button88.Location = New System.Drawing.Point(290, 22)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(120, 25)
        Me.Button88.TabIndex = 84
        Me.Button88.Text = "Clear correction"
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(10, 63)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(110, 15)
        Me.Label131.TabIndex = 85
        Me.Label131.Text = "Stored [s]"
        '
        'Label300
        '
        Me.Label300.Location = New System.Drawing.Point(125, 63)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(70, 15)
        Me.Label300.TabIndex = 86
        Me.Label300.Text = "0"
        '
        'Label132
        '
        Me.Label132.Location = New System.Drawing.Point(10, 88)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(110, 15)
        Me.Label132.TabIndex = 87
        Me.Label132.Text = "Lamp [s]"
        '
        'Label302
        '
        Me.Label302.Location = New System.Drawing.Point(125, 88)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(70, 15)
        Me.Label302.TabIndex = 88
        Me.Label302.Text = "0"
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(10, 113)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(110, 15)
        Me.Label133.TabIndex = 89
        Me.Label133.Text = "PC [s]"
        '
        'Label301
        '
        Me.Label301.Location = New System.Drawing.Point(125, 113)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(70, 15)
        Me.Label301.TabIndex = 90
        Me.Label301.Text = "0"
        '
        'Label134
        '
        Me.Label134.Location = New System.Drawing.Point(10, 138)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(110, 15)
        Me.Label134.TabIndex = 91
        Me.Label134.Text = "Difference [s]"
        '
        'Label303
        '
        Me.Label303.Location = New System.Drawing.Point(125, 138)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(70, 15)
        Me.Label303.TabIndex = 92
        Me.Label303.Text = "0"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(215, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 15)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "Elapsed [s]"
        '
        'Label316
        '
        Me.Label316.Location = New System.Drawing.Point(330, 63)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(70, 15)
        Me.Label316.TabIndex = 94
        Me.Label316.Text = "0"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(215, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 15)
        Me.Label18.TabIndex = 95
        Me.Label18.Text = "Correction [min]"
        '
        'Label299
        '
        Me.Label299.Location = New System.Drawing.Point(330, 88)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(70, 15)
        Me.Label299.TabIndex = 96
        Me.Label299.Text = "0"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(215, 113)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(110, 15)
        Me.Label19.TabIndex = 97
        Me.Label19.Text = "Correction [s]"
        '
        'Label304
        '
        Me.Label304.Location = New System.Drawing.Point(330, 113)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(70, 15)
        Me.Label304.TabIndex = 98
        Me.Label304.Text = "0"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(10, 10)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(560, 264)
        Me.ListBox1.TabIndex = 99
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(585, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 15)
        Me.Label20.TabIndex = 100
        Me.Label20.Text = "Start"
        '
        'DateTimePicker6
        '
        Me.DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker6.CustomFormat = "HH:mm"
        Me.DateTimePicker6.ShowUpDown = True
        Me.DateTimePicker6.Location = New System.Drawing.Point(650, 10)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker6.TabIndex = 101
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(585, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 15)
        Me.Label21.TabIndex = 102
        Me.Label21.Text = "End"
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker7.CustomFormat = "HH:mm"
        Me.DateTimePicker7.ShowUpDown = True
        Me.DateTimePicker7.Location = New System.Drawing.Point(650, 38)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker7.TabIndex = 103
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(585, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 15)
        Me.Label24.TabIndex = 104
        Me.Label24.Text = "White"
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(650, 70)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown4.TabIndex = 105
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(585, 99)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 15)
        Me.Label25.TabIndex = 106
        Me.Label25.Text = "Yellow"
        '
        'NumericUpDown14
        '
        Me.NumericUpDown14.Location = New System.Drawing.Point(650, 96)
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown14.TabIndex = 107
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(585, 125)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 15)
        Me.Label26.TabIndex = 108
        Me.Label26.Text = "Blue 1"
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Location = New System.Drawing.Point(650, 122)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown6.TabIndex = 109
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(585, 151)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 15)
        Me.Label27.TabIndex = 110
        Me.Label27.Text = "Blue 2"
        '
        'NumericUpDown9
        '
        Me.NumericUpDown9.Location = New System.Drawing.Point(650, 148)
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown9.TabIndex = 111
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(585, 177)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 15)
        Me.Label28.TabIndex = 112
        Me.Label28.Text = "Blue 3"
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Location = New System.Drawing.Point(650, 174)
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown8.TabIndex = 113
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(740, 73)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 15)
        Me.Label29.TabIndex = 114
        Me.Label29.Text = "UV"
        '
        'NumericUpDown10
        '
        Me.NumericUpDown10.Location = New System.Drawing.Point(805, 70)
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown10.TabIndex = 115
        '
        'Label297
        '
        Me.Label297.Location = New System.Drawing.Point(740, 99)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(60, 15)
        Me.Label297.TabIndex = 116
        Me.Label297.Text = "Orange"
        '
        'NumericUpDown11
        '
        Me.NumericUpDown11.Location = New System.Drawing.Point(805, 96)
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown11.TabIndex = 117
        '
        'Label298
        '
        Me.Label298.Location = New System.Drawing.Point(740, 125)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(60, 15)
        Me.Label298.TabIndex = 118
        Me.Label298.Text = "Green"
        '
        'NumericUpDown12
        '
        Me.NumericUpDown12.Location = New System.Drawing.Point(805, 122)
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.NumericUpDown12.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown12.TabIndex = 119
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(740, 151)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 15)
        Me.Label30.TabIndex = 120
        Me.Label30.Text = "Red"
        '
        'NumericUpDown13
        '
        Me.NumericUpDown13.Location = New System.Drawing.Point(805, 148)
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown13.TabIndex = 121
        '
        'VCircularProgressBar1
        '
        Me.VCircularProgressBar1.Location = New System.Drawing.Point(740, 200)
        Me.VCircularProgressBar1.Name = "VCircularProgressBar1"
        Me.VCircularProgressBar1.Size = New System.Drawing.Size(150, 20)
        Me.VCircularProgressBar1.TabIndex = 122
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 282)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 25)
        Me.Button3.TabIndex = 123
        Me.Button3.Text = "Update row"
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(115, 282)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(100, 25)
        Me.Button67.TabIndex = 124
        Me.Button67.Text = "Insert row"
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(220, 282)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(100, 25)
        Me.Button68.TabIndex = 125
        Me.Button68.Text = "Delete row"
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(325, 282)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(110, 25)
        Me.Button66.TabIndex = 126
        Me.Button66.Text = "Add row after"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(440, 282)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 25)
        Me.Button8.TabIndex = 127
        Me.Button8.Text = "Reset table"
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(10, 312)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 25)
        Me.Button6.TabIndex = 128
        Me.Button6.Text = "Read table"
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(115, 312)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 25)
        Me.Button7.TabIndex = 129
        Me.Button7.Text = "Send table"
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(220, 312)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(135, 25)
        Me.Button28.TabIndex = 130
        Me.Button28.Text = "Table to scenario"
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(360, 312)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(100, 25)
        Me.Button62.TabIndex = 131
        Me.Button62.Text = "Draw table"
        '
        'Button61
        '
        Me.Button61.Location = New System.Drawing.Point(465, 312)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(100, 25)
        Me.Button61.TabIndex = 132
        Me.Button61.Text = "Spectrum"
        '
        'Chart2
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Name = "white"
        Me.Chart2.Series.Add(Series6)
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Name = "yellow"
        Me.Chart2.Series.Add(Series7)
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Name = "blue1"
        Me.Chart2.Series.Add(Series8)
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Name = "blue2"
        Me.Chart2.Series.Add(Series9)
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Name = "blue3"
        Me.Chart2.Series.Add(Series10)
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Name = "uv"
        Me.Chart2.Series.Add(Series11)
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series12.Name = "orange"
        Me.Chart2.Series.Add(Series12)
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.Name = "green"
        Me.Chart2.Series.Add(Series13)
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series14.Name = "red"
        Me.Chart2.Series.Add(Series14)
        Me.Chart2.Location = New System.Drawing.Point(10, 345)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Size = New System.Drawing.Size(570, 295)
        Me.Chart2.TabIndex = 133
        '
        'CheckBox10
        '
        Me.CheckBox10.Checked = True
        Me.CheckBox10.Location = New System.Drawing.Point(10, 648)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox10.TabIndex = 134
        Me.CheckBox10.Text = "White"
        '
        'CheckBox11
        '
        Me.CheckBox11.Checked = True
        Me.CheckBox11.Location = New System.Drawing.Point(73, 648)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox11.TabIndex = 135
        Me.CheckBox11.Text = "Yellow"
        '
        'CheckBox13
        '
        Me.CheckBox13.Checked = True
        Me.CheckBox13.Location = New System.Drawing.Point(136, 648)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox13.TabIndex = 136
        Me.CheckBox13.Text = "Blue 1"
        '
        'CheckBox14
        '
        Me.CheckBox14.Checked = True
        Me.CheckBox14.Location = New System.Drawing.Point(199, 648)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox14.TabIndex = 137
        Me.CheckBox14.Text = "Blue 2"
        '
        'CheckBox15
        '
        Me.CheckBox15.Checked = True
        Me.CheckBox15.Location = New System.Drawing.Point(262, 648)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox15.TabIndex = 138
        Me.CheckBox15.Text = "Blue 3"
        '
        'CheckBox12
        '
        Me.CheckBox12.Checked = True
        Me.CheckBox12.Location = New System.Drawing.Point(325, 648)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox12.TabIndex = 139
        Me.CheckBox12.Text = "UV"
        '
        'CheckBox17
        '
        Me.CheckBox17.Checked = True
        Me.CheckBox17.Location = New System.Drawing.Point(388, 648)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox17.TabIndex = 140
        Me.CheckBox17.Text = "Orange"
        '
        'CheckBox16
        '
        Me.CheckBox16.Checked = True
        Me.CheckBox16.Location = New System.Drawing.Point(451, 648)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox16.TabIndex = 141
        Me.CheckBox16.Text = "Green"
        '
        'CheckBox18
        '
        Me.CheckBox18.Checked = True
        Me.CheckBox18.Location = New System.Drawing.Point(514, 648)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(62, 20)
        Me.CheckBox18.TabIndex = 142
        Me.CheckBox18.Text = "Red"
        '
        'Chart4
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chart4.ChartAreas.Add(ChartArea4)
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series16.Name = "spektrum"
        Me.Chart4.Series.Add(Series16)
        Me.Chart4.Location = New System.Drawing.Point(590, 345)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Size = New System.Drawing.Size(295, 295)
        Me.Chart4.TabIndex = 143
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox3.TabIndex = 144
        Me.CheckBox3.Text = "Live"
        '
        'Button99
        '
        Me.Button99.Location = New System.Drawing.Point(100, 8)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(100, 25)
        Me.Button99.TabIndex = 145
        Me.Button99.Text = "Live off"
        '
        'Label308
        '
        Me.Label308.Location = New System.Drawing.Point(10, 48)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(85, 15)
        Me.Label308.TabIndex = 146
        Me.Label308.Text = "White"
        '
        'VTrackBar19
        '
        Me.VTrackBar19.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar19.TickFrequency = 25
        Me.VTrackBar19.Minimum = 0
        Me.VTrackBar19.Maximum = 250
        Me.VTrackBar19.Location = New System.Drawing.Point(10, 68)
        Me.VTrackBar19.Name = "VTrackBar19"
        Me.VTrackBar19.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar19.TabIndex = 147
        '
        'Label309
        '
        Me.Label309.Location = New System.Drawing.Point(105, 48)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(85, 15)
        Me.Label309.TabIndex = 148
        Me.Label309.Text = "Yellow"
        '
        'VTrackBar21
        '
        Me.VTrackBar21.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar21.TickFrequency = 25
        Me.VTrackBar21.Minimum = 0
        Me.VTrackBar21.Maximum = 250
        Me.VTrackBar21.Location = New System.Drawing.Point(105, 68)
        Me.VTrackBar21.Name = "VTrackBar21"
        Me.VTrackBar21.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar21.TabIndex = 149
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(105, 325)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(60, 15)
        Me.Label70.TabIndex = 150
        Me.Label70.Text = ""
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(200, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(85, 15)
        Me.Label31.TabIndex = 151
        Me.Label31.Text = "Blue 1"
        '
        'VTrackBar14
        '
        Me.VTrackBar14.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar14.TickFrequency = 25
        Me.VTrackBar14.Minimum = 0
        Me.VTrackBar14.Maximum = 250
        Me.VTrackBar14.Location = New System.Drawing.Point(200, 68)
        Me.VTrackBar14.Name = "VTrackBar14"
        Me.VTrackBar14.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar14.TabIndex = 152
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(200, 325)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(60, 15)
        Me.Label69.TabIndex = 153
        Me.Label69.Text = ""
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(295, 48)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(85, 15)
        Me.Label36.TabIndex = 154
        Me.Label36.Text = "Blue 2"
        '
        'VTrackBar13
        '
        Me.VTrackBar13.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar13.TickFrequency = 25
        Me.VTrackBar13.Minimum = 0
        Me.VTrackBar13.Maximum = 250
        Me.VTrackBar13.Location = New System.Drawing.Point(295, 68)
        Me.VTrackBar13.Name = "VTrackBar13"
        Me.VTrackBar13.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar13.TabIndex = 155
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(295, 325)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(60, 15)
        Me.Label68.TabIndex = 156
        Me.Label68.Text = ""
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(390, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(85, 15)
        Me.Label39.TabIndex = 157
        Me.Label39.Text = "Blue 3"
        '
        'VTrackBar11
        '
        Me.VTrackBar11.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar11.TickFrequency = 25
        Me.VTrackBar11.Minimum = 0
        Me.VTrackBar11.Maximum = 250
        Me.VTrackBar11.Location = New System.Drawing.Point(390, 68)
        Me.VTrackBar11.Name = "VTrackBar11"
        Me.VTrackBar11.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar11.TabIndex = 158
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(390, 325)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(60, 15)
        Me.Label71.TabIndex = 159
        Me.Label71.Text = ""
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(485, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(85, 15)
        Me.Label42.TabIndex = 160
        Me.Label42.Text = "UV"
        '
        'VTrackBar17
        '
        Me.VTrackBar17.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar17.TickFrequency = 25
        Me.VTrackBar17.Minimum = 0
        Me.VTrackBar17.Maximum = 250
        Me.VTrackBar17.Location = New System.Drawing.Point(485, 68)
        Me.VTrackBar17.Name = "VTrackBar17"
        Me.VTrackBar17.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar17.TabIndex = 161
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(485, 325)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(60, 15)
        Me.Label72.TabIndex = 162
        Me.Label72.Text = ""
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(580, 48)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(85, 15)
        Me.Label48.TabIndex = 163
        Me.Label48.Text = "Orange"
        '
        'VTrackBar12
        '
        Me.VTrackBar12.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar12.TickFrequency = 25
        Me.VTrackBar12.Minimum = 0
        Me.VTrackBar12.Maximum = 250
        Me.VTrackBar12.Location = New System.Drawing.Point(580, 68)
        Me.VTrackBar12.Name = "VTrackBar12"
        Me.VTrackBar12.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar12.TabIndex = 164
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(580, 325)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(60, 15)
        Me.Label73.TabIndex = 165
        Me.Label73.Text = ""
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(675, 48)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(85, 15)
        Me.Label49.TabIndex = 166
        Me.Label49.Text = "Green"
        '
        'VTrackBar18
        '
        Me.VTrackBar18.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar18.TickFrequency = 25
        Me.VTrackBar18.Minimum = 0
        Me.VTrackBar18.Maximum = 250
        Me.VTrackBar18.Location = New System.Drawing.Point(675, 68)
        Me.VTrackBar18.Name = "VTrackBar18"
        Me.VTrackBar18.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar18.TabIndex = 167
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(675, 325)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(60, 15)
        Me.Label74.TabIndex = 168
        Me.Label74.Text = ""
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(770, 48)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(85, 15)
        Me.Label56.TabIndex = 169
        Me.Label56.Text = "Red"
        '
        'VTrackBar16
        '
        Me.VTrackBar16.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar16.TickFrequency = 25
        Me.VTrackBar16.Minimum = 0
        Me.VTrackBar16.Maximum = 250
        Me.VTrackBar16.Location = New System.Drawing.Point(770, 68)
        Me.VTrackBar16.Name = "VTrackBar16"
        Me.VTrackBar16.Size = New System.Drawing.Size(45, 250)
        Me.VTrackBar16.TabIndex = 170
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(770, 325)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(60, 15)
        Me.Label75.TabIndex = 171
        Me.Label75.Text = ""
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(10, 13)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(85, 15)
        Me.Label58.TabIndex = 172
        Me.Label58.Text = "400 nm"
        '
        'VTrackBar5
        '
        Me.VTrackBar5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar5.TickFrequency = 25
        Me.VTrackBar5.Minimum = 0
        Me.VTrackBar5.Maximum = 100
        Me.VTrackBar5.Location = New System.Drawing.Point(10, 33)
        Me.VTrackBar5.Name = "VTrackBar5"
        Me.VTrackBar5.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar5.TabIndex = 173
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 240)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 15)
        Me.Label23.TabIndex = 174
        Me.Label23.Text = ""
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(105, 13)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(85, 15)
        Me.Label59.TabIndex = 175
        Me.Label59.Text = "450 nm"
        '
        'VTrackBar8
        '
        Me.VTrackBar8.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar8.TickFrequency = 25
        Me.VTrackBar8.Minimum = 0
        Me.VTrackBar8.Maximum = 100
        Me.VTrackBar8.Location = New System.Drawing.Point(105, 33)
        Me.VTrackBar8.Name = "VTrackBar8"
        Me.VTrackBar8.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar8.TabIndex = 176
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(105, 240)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.TabIndex = 177
        Me.Label43.Text = ""
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(200, 13)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(85, 15)
        Me.Label61.TabIndex = 178
        Me.Label61.Text = "465 nm"
        '
        'VTrackBar7
        '
        Me.VTrackBar7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar7.TickFrequency = 25
        Me.VTrackBar7.Minimum = 0
        Me.VTrackBar7.Maximum = 100
        Me.VTrackBar7.Location = New System.Drawing.Point(200, 33)
        Me.VTrackBar7.Name = "VTrackBar7"
        Me.VTrackBar7.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar7.TabIndex = 179
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(200, 240)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(60, 15)
        Me.Label40.TabIndex = 180
        Me.Label40.Text = ""
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(295, 13)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(85, 15)
        Me.Label62.TabIndex = 181
        Me.Label62.Text = "475 nm"
        '
        'VTrackBar10
        '
        Me.VTrackBar10.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar10.TickFrequency = 25
        Me.VTrackBar10.Minimum = 0
        Me.VTrackBar10.Maximum = 100
        Me.VTrackBar10.Location = New System.Drawing.Point(295, 33)
        Me.VTrackBar10.Name = "VTrackBar10"
        Me.VTrackBar10.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar10.TabIndex = 182
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(295, 240)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(60, 15)
        Me.Label37.TabIndex = 183
        Me.Label37.Text = ""
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(390, 13)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(85, 15)
        Me.Label63.TabIndex = 184
        Me.Label63.Text = "530 nm"
        '
        'VTrackBar4
        '
        Me.VTrackBar4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar4.TickFrequency = 25
        Me.VTrackBar4.Minimum = 0
        Me.VTrackBar4.Maximum = 100
        Me.VTrackBar4.Location = New System.Drawing.Point(390, 33)
        Me.VTrackBar4.Name = "VTrackBar4"
        Me.VTrackBar4.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar4.TabIndex = 185
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(390, 240)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 15)
        Me.Label14.TabIndex = 186
        Me.Label14.Text = ""
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(485, 13)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(85, 15)
        Me.Label64.TabIndex = 187
        Me.Label64.Text = "610 nm"
        '
        'VTrackBar9
        '
        Me.VTrackBar9.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar9.TickFrequency = 25
        Me.VTrackBar9.Minimum = 0
        Me.VTrackBar9.Maximum = 100
        Me.VTrackBar9.Location = New System.Drawing.Point(485, 33)
        Me.VTrackBar9.Name = "VTrackBar9"
        Me.VTrackBar9.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar9.TabIndex = 188
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(485, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 15)
        Me.Label16.TabIndex = 189
        Me.Label16.Text = ""
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(580, 13)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(85, 15)
        Me.Label65.TabIndex = 190
        Me.Label65.Text = "630 nm"
        '
        'VTrackBar6
        '
        Me.VTrackBar6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar6.TickFrequency = 25
        Me.VTrackBar6.Minimum = 0
        Me.VTrackBar6.Maximum = 100
        Me.VTrackBar6.Location = New System.Drawing.Point(580, 33)
        Me.VTrackBar6.Name = "VTrackBar6"
        Me.VTrackBar6.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar6.TabIndex = 191
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(580, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 192
        Me.Label1.Text = ""
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(675, 13)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(85, 15)
        Me.Label66.TabIndex = 193
        Me.Label66.Text = "White"
        '
        'VTrackBar2
        '
        Me.VTrackBar2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar2.TickFrequency = 25
        Me.VTrackBar2.Minimum = 0
        Me.VTrackBar2.Maximum = 100
        Me.VTrackBar2.Location = New System.Drawing.Point(675, 33)
        Me.VTrackBar2.Name = "VTrackBar2"
        Me.VTrackBar2.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar2.TabIndex = 194
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(675, 240)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(60, 15)
        Me.Label38.TabIndex = 195
        Me.Label38.Text = ""
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(770, 13)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(85, 15)
        Me.Label67.TabIndex = 196
        Me.Label67.Text = "White 2"
        '
        'VTrackBar20
        '
        Me.VTrackBar20.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VTrackBar20.TickFrequency = 25
        Me.VTrackBar20.Minimum = 0
        Me.VTrackBar20.Maximum = 100
        Me.VTrackBar20.Location = New System.Drawing.Point(770, 33)
        Me.VTrackBar20.Name = "VTrackBar20"
        Me.VTrackBar20.Size = New System.Drawing.Size(45, 200)
        Me.VTrackBar20.TabIndex = 197
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(770, 240)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(60, 15)
        Me.Label89.TabIndex = 198
        Me.Label89.Text = ""
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(10, 268)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(130, 25)
        Me.Button39.TabIndex = 199
        Me.Button39.Text = "Write channels"
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(150, 268)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(130, 25)
        Me.Button40.TabIndex = 200
        Me.Button40.Text = "Read channels"
        '
        'Chart3
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series15.Name = "spektrum"
        Me.Chart3.Series.Add(Series15)
        Me.Chart3.Location = New System.Drawing.Point(10, 305)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Size = New System.Drawing.Size(870, 340)
        Me.Chart3.TabIndex = 201
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(10, 10)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(560, 200)
        Me.RichTextBox1.TabIndex = 202
        '
        'VCheckBox3
        '
        Me.VCheckBox3.Location = New System.Drawing.Point(585, 10)
        Me.VCheckBox3.Name = "VCheckBox3"
        Me.VCheckBox3.Size = New System.Drawing.Size(220, 22)
        Me.VCheckBox3.TabIndex = 203
        Me.VCheckBox3.Text = "Scenario file loaded"
        '
        'VCheckBox7
        '
        Me.VCheckBox7.Location = New System.Drawing.Point(585, 35)
        Me.VCheckBox7.Name = "VCheckBox7"
        Me.VCheckBox7.Size = New System.Drawing.Size(220, 22)
        Me.VCheckBox7.TabIndex = 204
        Me.VCheckBox7.Text = "Loaded to temporary memory"
        '
        'VProgressBar2
        '
        Me.VProgressBar2.Location = New System.Drawing.Point(585, 62)
        Me.VProgressBar2.Name = "VProgressBar2"
        Me.VProgressBar2.Size = New System.Drawing.Size(290, 20)
        Me.VProgressBar2.TabIndex = 205
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(10, 220)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(180, 25)
        Me.Button46.TabIndex = 206
        Me.Button46.Text = "Read and save"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(10, 250)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(180, 25)
        Me.Button19.TabIndex = 207
        Me.Button19.Text = "Read first rows and save"
        '
        'Button55
        '
        Me.Button55.Location = New System.Drawing.Point(10, 280)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(180, 25)
        Me.Button55.TabIndex = 208
        Me.Button55.Text = "Read all and save"
        '
        'Button54
        '
        Me.Button54.Location = New System.Drawing.Point(200, 220)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(180, 25)
        Me.Button54.TabIndex = 209
        Me.Button54.Text = "Open to temporary memory"
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(200, 250)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(180, 25)
        Me.Button20.TabIndex = 210
        Me.Button20.Text = "Open scenario"
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(200, 280)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(180, 25)
        Me.Button45.TabIndex = 211
        Me.Button45.Text = "Open scenario file"
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(390, 220)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(180, 25)
        Me.Button53.TabIndex = 212
        Me.Button53.Text = "Send from temporary memory"
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(390, 250)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(180, 25)
        Me.Button27.TabIndex = 213
        Me.Button27.Text = "Send scenario"
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(390, 280)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(180, 25)
        Me.Button44.TabIndex = 214
        Me.Button44.Text = "Send scenario file"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(10, 320)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(280, 150)
        Me.RichTextBox2.TabIndex = 215
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(10, 475)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(130, 25)
        Me.Button24.TabIndex = 216
        Me.Button24.Text = "Mount program"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(150, 478)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox5.TabIndex = 217
        Me.CheckBox5.Text = "Program mounted"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.Location = New System.Drawing.Point(300, 320)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Size = New System.Drawing.Size(280, 150)
        Me.RichTextBox3.TabIndex = 218
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(300, 475)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(130, 25)
        Me.Button34.TabIndex = 219
        Me.Button34.Text = "Unmount program"
        '
        'ListBox2
        '
        Me.ListBox2.Items.AddRange(New Object() {"Preset 1", "Preset 2", "Preset 3", "Preset 4", "Preset 5", "Preset 6", "Preset 7", "Preset 8"})
        Me.ListBox2.Location = New System.Drawing.Point(600, 320)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(150, 120)
        Me.ListBox2.TabIndex = 220
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(600, 445)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(150, 25)
        Me.Button32.TabIndex = 221
        Me.Button32.Text = "Send preset"
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(760, 450)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(60, 15)
        Me.Label88.TabIndex = 222
        Me.Label88.Text = ""
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(600, 475)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(150, 25)
        Me.Button9.TabIndex = 223
        Me.Button9.Text = "Set mode from list"
        '
        'VTabControl1
        '
        Me.VTabControl1.Controls.Add(Me.VTabPage1)
        Me.VTabControl1.Controls.Add(Me.VTabPage7)
        Me.VTabControl1.Controls.Add(Me.VTabPage8)
        Me.VTabControl1.Location = New System.Drawing.Point(6, 6)
        Me.VTabControl1.Name = "VTabControl1"
        Me.VTabControl1.Size = New System.Drawing.Size(884, 676)
        Me.VTabControl1.TabIndex = 224
        '
        'VTabPage1
        '
        Me.VTabPage1.Controls.Add(Me.GroupBox30)
        Me.VTabPage1.Controls.Add(Me.GroupBox31)
        Me.VTabPage1.Controls.Add(Me.GroupBox34)
        Me.VTabPage1.Controls.Add(Me.GroupBox35)
        Me.VTabPage1.Location = New System.Drawing.Point(4, 22)
        Me.VTabPage1.Name = "VTabPage1"
        Me.VTabPage1.Size = New System.Drawing.Size(876, 650)
        Me.VTabPage1.TabIndex = 225
        Me.VTabPage1.Text = "Effects"
        '
        'VTabPage7
        '
        Me.VTabPage7.Controls.Add(Me.GroupBox36)
        Me.VTabPage7.Controls.Add(Me.RichTextBox5)
        Me.VTabPage7.Controls.Add(Me.GroupBox37)
        Me.VTabPage7.Location = New System.Drawing.Point(4, 22)
        Me.VTabPage7.Name = "VTabPage7"
        Me.VTabPage7.Size = New System.Drawing.Size(876, 650)
        Me.VTabPage7.TabIndex = 226
        Me.VTabPage7.Text = "Service"
        '
        'VTabPage8
        '
        Me.VTabPage8.Controls.Add(Me.Button79)
        Me.VTabPage8.Controls.Add(Me.Button77)
        Me.VTabPage8.Controls.Add(Me.Button82)
        Me.VTabPage8.Controls.Add(Me.Button75)
        Me.VTabPage8.Controls.Add(Me.Button76)
        Me.VTabPage8.Controls.Add(Me.Label99)
        Me.VTabPage8.Controls.Add(Me.TextBox1)
        Me.VTabPage8.Controls.Add(Me.Label10)
        Me.VTabPage8.Controls.Add(Me.TextBox2)
        Me.VTabPage8.Location = New System.Drawing.Point(4, 22)
        Me.VTabPage8.Name = "VTabPage8"
        Me.VTabPage8.Size = New System.Drawing.Size(876, 650)
        Me.VTabPage8.TabIndex = 227
        Me.VTabPage8.Text = "TCP/IP"
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Label82)
        Me.GroupBox30.Controls.Add(Me.TrackBar1)
        Me.GroupBox30.Controls.Add(Me.Label118)
        Me.GroupBox30.Controls.Add(Me.Label83)
        Me.GroupBox30.Controls.Add(Me.TrackBar2)
        Me.GroupBox30.Controls.Add(Me.Label117)
        Me.GroupBox30.Controls.Add(Me.Label84)
        Me.GroupBox30.Controls.Add(Me.ComboBox5)
        Me.GroupBox30.Controls.Add(Me.NumericUpDown22)
        Me.GroupBox30.Controls.Add(Me.VCheckBox2)
        Me.GroupBox30.Controls.Add(Me.Label85)
        Me.GroupBox30.Controls.Add(Me.DateTimePicker16)
        Me.GroupBox30.Controls.Add(Me.Label86)
        Me.GroupBox30.Controls.Add(Me.DateTimePicker17)
        Me.GroupBox30.Controls.Add(Me.Button70)
        Me.GroupBox30.Controls.Add(Me.Button71)
        Me.GroupBox30.Controls.Add(Me.Button72)
        Me.GroupBox30.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(420, 260)
        Me.GroupBox30.TabIndex = 228
        Me.GroupBox30.Text = "Clouds"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(10, 28)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(80, 15)
        Me.Label82.TabIndex = 229
        Me.Label82.Text = "Cloud cover"
        '
        'TrackBar1
        '
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.Minimum = 0
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Location = New System.Drawing.Point(95, 22)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(200, 45)
        Me.TrackBar1.TabIndex = 230
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(300, 28)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(100, 15)
        Me.Label118.TabIndex = 231
        Me.Label118.Text = ""
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(10, 78)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(80, 15)
        Me.Label83.TabIndex = 232
        Me.Label83.Text = "Cloud speed"
        '
        'TrackBar2
        '
        Me.TrackBar2.TickFrequency = 10
        Me.TrackBar2.Minimum = 0
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Location = New System.Drawing.Point(95, 72)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(200, 45)
        Me.TrackBar2.TabIndex = 233
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(300, 78)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(100, 15)
        Me.Label117.TabIndex = 234
        Me.Label117.Text = ""
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(10, 128)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(80, 15)
        Me.Label84.TabIndex = 235
        Me.Label84.Text = "Transition"
        '
        'ComboBox5
        '
        Me.ComboBox5.Items.AddRange(New Object() {"Fast Cloud Transition", "Slow Cloud Transition", "Custom Cloud Transition"})
        Me.ComboBox5.Location = New System.Drawing.Point(95, 122)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox5.TabIndex = 236
        '
        'NumericUpDown22
        '
        Me.NumericUpDown22.Minimum = 0
        Me.NumericUpDown22.Maximum = 255
        Me.NumericUpDown22.Location = New System.Drawing.Point(305, 122)
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.NumericUpDown22.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown22.TabIndex = 237
        '
        'VCheckBox2
        '
        Me.VCheckBox2.Location = New System.Drawing.Point(10, 152)
        Me.VCheckBox2.Name = "VCheckBox2"
        Me.VCheckBox2.Size = New System.Drawing.Size(150, 22)
        Me.VCheckBox2.TabIndex = 238
        Me.VCheckBox2.Text = "Clouds on"
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(10, 183)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(40, 15)
        Me.Label85.TabIndex = 239
        Me.Label85.Text = "From"
        '
        'DateTimePicker16
        '
        Me.DateTimePicker16.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker16.CustomFormat = "HH:mm"
        Me.DateTimePicker16.ShowUpDown = True
        Me.DateTimePicker16.Location = New System.Drawing.Point(55, 180)
        Me.DateTimePicker16.Name = "DateTimePicker16"
        Me.DateTimePicker16.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker16.TabIndex = 240
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(140, 183)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(30, 15)
        Me.Label86.TabIndex = 241
        Me.Label86.Text = "To"
        '
        'DateTimePicker17
        '
        Me.DateTimePicker17.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker17.CustomFormat = "HH:mm"
        Me.DateTimePicker17.ShowUpDown = True
        Me.DateTimePicker17.Location = New System.Drawing.Point(175, 180)
        Me.DateTimePicker17.Name = "DateTimePicker17"
        Me.DateTimePicker17.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker17.TabIndex = 242
        '
        'Button70
        '
        Me.Button70.Location = New System.Drawing.Point(10, 215)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(90, 25)
        Me.Button70.TabIndex = 243
        Me.Button70.Text = "Read"
        '
        'Button71
        '
        Me.Button71.Location = New System.Drawing.Point(105, 215)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(90, 25)
        Me.Button71.TabIndex = 244
        Me.Button71.Text = "Write"
        '
        'Button72
        '
        Me.Button72.Location = New System.Drawing.Point(200, 215)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(100, 25)
        Me.Button72.TabIndex = 245
        Me.Button72.Text = "Cloud test"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown1)
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown2)
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown3)
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown4)
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown5)
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown6)
        Me.GroupBox31.Controls.Add(Me.VNumericUpDown7)
        Me.GroupBox31.Controls.Add(Me.Button52)
        Me.GroupBox31.Controls.Add(Me.Button58)
        Me.GroupBox31.Location = New System.Drawing.Point(450, 10)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(420, 100)
        Me.GroupBox31.TabIndex = 246
        Me.GroupBox31.Text = "Storm"
        '
        'VNumericUpDown1
        '
        Me.VNumericUpDown1.Minimum = 0
        Me.VNumericUpDown1.Maximum = 65535
        Me.VNumericUpDown1.Location = New System.Drawing.Point(10, 25)
        Me.VNumericUpDown1.Name = "VNumericUpDown1"
        Me.VNumericUpDown1.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown1.TabIndex = 247
        '
        'VNumericUpDown2
        '
        Me.VNumericUpDown2.Minimum = 0
        Me.VNumericUpDown2.Maximum = 65535
        Me.VNumericUpDown2.Location = New System.Drawing.Point(67, 25)
        Me.VNumericUpDown2.Name = "VNumericUpDown2"
        Me.VNumericUpDown2.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown2.TabIndex = 248
        '
        'VNumericUpDown3
        '
        Me.VNumericUpDown3.Minimum = 0
        Me.VNumericUpDown3.Maximum = 65535
        Me.VNumericUpDown3.Location = New System.Drawing.Point(124, 25)
        Me.VNumericUpDown3.Name = "VNumericUpDown3"
        Me.VNumericUpDown3.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown3.TabIndex = 249
        '
        'VNumericUpDown4
        '
        Me.VNumericUpDown4.Minimum = 0
        Me.VNumericUpDown4.Maximum = 65535
        Me.VNumericUpDown4.Location = New System.Drawing.Point(181, 25)
        Me.VNumericUpDown4.Name = "VNumericUpDown4"
        Me.VNumericUpDown4.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown4.TabIndex = 250
        '
        'VNumericUpDown5
        '
        Me.VNumericUpDown5.Minimum = 0
        Me.VNumericUpDown5.Maximum = 65535
        Me.VNumericUpDown5.Location = New System.Drawing.Point(238, 25)
        Me.VNumericUpDown5.Name = "VNumericUpDown5"
        Me.VNumericUpDown5.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown5.TabIndex = 251
        '
        'VNumericUpDown6
        '
        Me.VNumericUpDown6.Minimum = 0
        Me.VNumericUpDown6.Maximum = 65535
        Me.VNumericUpDown6.Location = New System.Drawing.Point(295, 25)
        Me.VNumericUpDown6.Name = "VNumericUpDown6"
        Me.VNumericUpDown6.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown6.TabIndex = 252
        '
        'VNumericUpDown7
        '
        Me.VNumericUpDown7.Minimum = 0
        Me.VNumericUpDown7.Maximum = 65535
        Me.VNumericUpDown7.Location = New System.Drawing.Point(352, 25)
        Me.VNumericUpDown7.Name = "VNumericUpDown7"
        Me.VNumericUpDown7.Size = New System.Drawing.Size(52, 20)
        Me.VNumericUpDown7.TabIndex = 253
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(10, 60)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(90, 25)
        Me.Button52.TabIndex = 254
        Me.Button52.Text = "Write"
        '
        'Button58
        '
        Me.Button58.Location = New System.Drawing.Point(105, 60)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(90, 25)
        Me.Button58.TabIndex = 255
        Me.Button58.Text = "Read"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Label90)
        Me.GroupBox34.Controls.Add(Me.DateTimePicker10)
        Me.GroupBox34.Controls.Add(Me.Label91)
        Me.GroupBox34.Controls.Add(Me.DateTimePicker11)
        Me.GroupBox34.Controls.Add(Me.CheckBox6)
        Me.GroupBox34.Controls.Add(Me.Button59)
        Me.GroupBox34.Controls.Add(Me.Button60)
        Me.GroupBox34.Location = New System.Drawing.Point(450, 120)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(420, 120)
        Me.GroupBox34.TabIndex = 256
        Me.GroupBox34.Text = "Daily pulse"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(10, 28)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(40, 15)
        Me.Label90.TabIndex = 257
        Me.Label90.Text = "Start"
        '
        'DateTimePicker10
        '
        Me.DateTimePicker10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker10.CustomFormat = "HH:mm"
        Me.DateTimePicker10.ShowUpDown = True
        Me.DateTimePicker10.Location = New System.Drawing.Point(55, 25)
        Me.DateTimePicker10.Name = "DateTimePicker10"
        Me.DateTimePicker10.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker10.TabIndex = 258
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(140, 28)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(40, 15)
        Me.Label91.TabIndex = 259
        Me.Label91.Text = "Stop"
        '
        'DateTimePicker11
        '
        Me.DateTimePicker11.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker11.CustomFormat = "HH:mm"
        Me.DateTimePicker11.ShowUpDown = True
        Me.DateTimePicker11.Location = New System.Drawing.Point(185, 25)
        Me.DateTimePicker11.Name = "DateTimePicker11"
        Me.DateTimePicker11.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker11.TabIndex = 260
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(10, 55)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox6.TabIndex = 261
        Me.CheckBox6.Text = "Daily pulse on"
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(10, 85)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(90, 25)
        Me.Button59.TabIndex = 262
        Me.Button59.Text = "Read"
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(105, 85)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(90, 25)
        Me.Button60.TabIndex = 263
        Me.Button60.Text = "Write"
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.ComboBox3)
        Me.GroupBox35.Controls.Add(Me.Button50)
        Me.GroupBox35.Controls.Add(Me.VComboBox3)
        Me.GroupBox35.Controls.Add(Me.Button33)
        Me.GroupBox35.Controls.Add(Me.Label92)
        Me.GroupBox35.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox35.Controls.Add(Me.Button11)
        Me.GroupBox35.Controls.Add(Me.Button13)
        Me.GroupBox35.Controls.Add(Me.Button12)
        Me.GroupBox35.Controls.Add(Me.Button63)
        Me.GroupBox35.Controls.Add(Me.Button64)
        Me.GroupBox35.Controls.Add(Me.Label93)
        Me.GroupBox35.Controls.Add(Me.NumericUpDown23)
        Me.GroupBox35.Controls.Add(Me.Button81)
        Me.GroupBox35.Location = New System.Drawing.Point(10, 280)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(860, 130)
        Me.GroupBox35.TabIndex = 264
        Me.GroupBox35.Text = "Modes"
        '
        'ComboBox3
        '
        Me.ComboBox3.Items.AddRange(New Object() {"Off", "Dusk to dawn"})
        Me.ComboBox3.Location = New System.Drawing.Point(10, 25)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox3.TabIndex = 265
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(165, 23)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(90, 25)
        Me.Button50.TabIndex = 266
        Me.Button50.Text = "Write mode"
        '
        'VComboBox3
        '
        Me.VComboBox3.Items.AddRange(New Object() {"Off", "On"})
        Me.VComboBox3.Location = New System.Drawing.Point(270, 25)
        Me.VComboBox3.Name = "VComboBox3"
        Me.VComboBox3.Size = New System.Drawing.Size(100, 21)
        Me.VComboBox3.TabIndex = 267
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(375, 23)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(90, 25)
        Me.Button33.TabIndex = 268
        Me.Button33.Text = "Write 30"
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(10, 63)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(80, 15)
        Me.Label92.TabIndex = 269
        Me.Label92.Text = "Register 920"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Minimum = 0
        Me.NumericUpDown3.Maximum = 255
        Me.NumericUpDown3.Location = New System.Drawing.Point(95, 58)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown3.TabIndex = 270
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(160, 56)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 25)
        Me.Button11.TabIndex = 271
        Me.Button11.Text = "Write"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(245, 56)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 25)
        Me.Button13.TabIndex = 272
        Me.Button13.Text = "Read"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(340, 56)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(100, 25)
        Me.Button12.TabIndex = 273
        Me.Button12.Text = "Light test"
        '
        'Button63
        '
        Me.Button63.Location = New System.Drawing.Point(10, 92)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(120, 25)
        Me.Button63.TabIndex = 274
        Me.Button63.Text = "1032 off"
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(135, 92)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(120, 25)
        Me.Button64.TabIndex = 275
        Me.Button64.Text = "1032 on"
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(270, 100)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(100, 15)
        Me.Label93.TabIndex = 276
        Me.Label93.Text = "Correction 1040"
        '
        'NumericUpDown23
        '
        Me.NumericUpDown23.Minimum = 0
        Me.NumericUpDown23.Maximum = 255
        Me.NumericUpDown23.Location = New System.Drawing.Point(375, 95)
        Me.NumericUpDown23.Name = "NumericUpDown23"
        Me.NumericUpDown23.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown23.TabIndex = 277
        '
        'Button81
        '
        Me.Button81.Location = New System.Drawing.Point(440, 92)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(90, 25)
        Me.Button81.TabIndex = 278
        Me.Button81.Text = "Write"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Button23)
        Me.GroupBox36.Controls.Add(Me.Button25)
        Me.GroupBox36.Controls.Add(Me.Button26)
        Me.GroupBox36.Controls.Add(Me.Button1)
        Me.GroupBox36.Controls.Add(Me.Button65)
        Me.GroupBox36.Controls.Add(Me.Button78)
        Me.GroupBox36.Controls.Add(Me.Button21)
        Me.GroupBox36.Controls.Add(Me.Button22)
        Me.GroupBox36.Controls.Add(Me.Button14)
        Me.GroupBox36.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(420, 125)
        Me.GroupBox36.TabIndex = 279
        Me.GroupBox36.Text = "Lamp"
        '
        'Button23
        '
        Me.Button23.Enabled = False
        Me.Button23.Location = New System.Drawing.Point(10, 22)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(130, 25)
        Me.Button23.TabIndex = 280
        Me.Button23.Text = "Reset lamp"
        '
        'Button25
        '
        Me.Button25.Enabled = False
        Me.Button25.Location = New System.Drawing.Point(145, 22)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(130, 25)
        Me.Button25.TabIndex = 281
        Me.Button25.Text = "Upload firmware"
        '
        'Button26
        '
        Me.Button26.Enabled = False
        Me.Button26.Location = New System.Drawing.Point(280, 22)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(130, 25)
        Me.Button26.TabIndex = 282
        Me.Button26.Text = "Erase memory"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(10, 55)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 25)
        Me.Button1.TabIndex = 283
        Me.Button1.Text = "Factory defaults"
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(145, 55)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(130, 25)
        Me.Button65.TabIndex = 284
        Me.Button65.Text = "Backup"
        '
        'Button78
        '
        Me.Button78.Location = New System.Drawing.Point(280, 55)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(130, 25)
        Me.Button78.TabIndex = 285
        Me.Button78.Text = "Restore"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(10, 88)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(130, 25)
        Me.Button21.TabIndex = 286
        Me.Button21.Text = "Firmware"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(145, 88)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(130, 25)
        Me.Button22.TabIndex = 287
        Me.Button22.Text = "About firmware"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(280, 88)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(130, 25)
        Me.Button14.TabIndex = 288
        Me.Button14.Text = "Firmware (new lamp)"
        '
        'RichTextBox5
        '
        Me.RichTextBox5.Location = New System.Drawing.Point(10, 145)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.Size = New System.Drawing.Size(420, 300)
        Me.RichTextBox5.TabIndex = 289
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.CheckBox21)
        Me.GroupBox37.Controls.Add(Me.DateTimePicker12)
        Me.GroupBox37.Controls.Add(Me.ProgressBar1)
        Me.GroupBox37.Controls.Add(Me.CheckBox22)
        Me.GroupBox37.Controls.Add(Me.DateTimePicker13)
        Me.GroupBox37.Controls.Add(Me.ProgressBar2)
        Me.GroupBox37.Controls.Add(Me.CheckBox23)
        Me.GroupBox37.Controls.Add(Me.DateTimePicker14)
        Me.GroupBox37.Controls.Add(Me.ProgressBar3)
        Me.GroupBox37.Controls.Add(Me.CheckBox24)
        Me.GroupBox37.Controls.Add(Me.DateTimePicker15)
        Me.GroupBox37.Controls.Add(Me.ProgressBar4)
        Me.GroupBox37.Controls.Add(Me.Button69)
        Me.GroupBox37.Controls.Add(Me.Button51)
        Me.GroupBox37.Location = New System.Drawing.Point(450, 10)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(420, 190)
        Me.GroupBox37.TabIndex = 290
        Me.GroupBox37.Text = "Lamp wear"
        '
        'CheckBox21
        '
        Me.CheckBox21.Location = New System.Drawing.Point(10, 25)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox21.TabIndex = 291
        Me.CheckBox21.Text = "Lamp 1"
        '
        'DateTimePicker12
        '
        Me.DateTimePicker12.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker12.Enabled = False
        Me.DateTimePicker12.Location = New System.Drawing.Point(95, 25)
        Me.DateTimePicker12.Name = "DateTimePicker12"
        Me.DateTimePicker12.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker12.TabIndex = 292
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(205, 25)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 20)
        Me.ProgressBar1.TabIndex = 293
        '
        'CheckBox22
        '
        Me.CheckBox22.Location = New System.Drawing.Point(10, 55)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox22.TabIndex = 294
        Me.CheckBox22.Text = "Lamp 2"
        '
        'DateTimePicker13
        '
        Me.DateTimePicker13.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker13.Enabled = False
        Me.DateTimePicker13.Location = New System.Drawing.Point(95, 55)
        Me.DateTimePicker13.Name = "DateTimePicker13"
        Me.DateTimePicker13.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker13.TabIndex = 295
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(205, 55)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(200, 20)
        Me.ProgressBar2.TabIndex = 296
        '
        'CheckBox23
        '
        Me.CheckBox23.Location = New System.Drawing.Point(10, 85)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox23.TabIndex = 297
        Me.CheckBox23.Text = "Lamp 3"
        '
        'DateTimePicker14
        '
        Me.DateTimePicker14.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker14.Enabled = False
        Me.DateTimePicker14.Location = New System.Drawing.Point(95, 85)
        Me.DateTimePicker14.Name = "DateTimePicker14"
        Me.DateTimePicker14.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker14.TabIndex = 298
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Location = New System.Drawing.Point(205, 85)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(200, 20)
        Me.ProgressBar3.TabIndex = 299
        '
        'CheckBox24
        '
        Me.CheckBox24.Location = New System.Drawing.Point(10, 115)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox24.TabIndex = 300
        Me.CheckBox24.Text = "Lamp 4"
        '
        'DateTimePicker15
        '
        Me.DateTimePicker15.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker15.Enabled = False
        Me.DateTimePicker15.Location = New System.Drawing.Point(95, 115)
        Me.DateTimePicker15.Name = "DateTimePicker15"
        Me.DateTimePicker15.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker15.TabIndex = 301
        '
        'ProgressBar4
        '
        Me.ProgressBar4.Location = New System.Drawing.Point(205, 115)
        Me.ProgressBar4.Name = "ProgressBar4"
        Me.ProgressBar4.Size = New System.Drawing.Size(200, 20)
        Me.ProgressBar4.TabIndex = 302
        '
        'Button69
        '
        Me.Button69.Location = New System.Drawing.Point(10, 150)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(110, 25)
        Me.Button69.TabIndex = 303
        Me.Button69.Text = "Write dates"
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(125, 150)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(110, 25)
        Me.Button51.TabIndex = 304
        Me.Button51.Text = "Read dates"
        '
        'Button79
        '
        Me.Button79.Location = New System.Drawing.Point(10, 10)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(150, 25)
        Me.Button79.TabIndex = 305
        Me.Button79.Text = "Connect"
        '
        'Button77
        '
        Me.Button77.Location = New System.Drawing.Point(10, 40)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(150, 25)
        Me.Button77.TabIndex = 306
        Me.Button77.Text = "Send reset"
        '
        'Button82
        '
        Me.Button82.Location = New System.Drawing.Point(170, 40)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(150, 25)
        Me.Button82.TabIndex = 307
        Me.Button82.Text = "Send reset"
        '
        'Button75
        '
        Me.Button75.Location = New System.Drawing.Point(10, 70)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(150, 25)
        Me.Button75.TabIndex = 308
        Me.Button75.Text = "Reset for upload"
        '
        'Button76
        '
        Me.Button76.Location = New System.Drawing.Point(10, 100)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(150, 25)
        Me.Button76.TabIndex = 309
        Me.Button76.Text = "Choose file"
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(10, 133)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 15)
        Me.Label99.TabIndex = 310
        Me.Label99.Text = "File"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(65, 130)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(300, 20)
        Me.TextBox1.TabIndex = 311
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 15)
        Me.Label10.TabIndex = 312
        Me.Label10.Text = "Folder"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(65, 157)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(300, 20)
        Me.TextBox2.TabIndex = 313
        '
        'SerialPort1
        '
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        '
        'OpenFileDialog1
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1180, 770)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button49)
        Me.Controls.Add(Me.Button83)
        Me.Controls.Add(Me.GroupBox27)
        Me.Controls.Add(Me.RTB1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form1"
        Me.Text = "DrasaRex"
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.VTabPage8.ResumeLayout(False)
        Me.VTabPage7.ResumeLayout(False)
        Me.VTabPage1.ResumeLayout(False)
        Me.VTabControl1.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents VNumericUpDown3 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents VNumericUpDown2 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents VNumericUpDown1 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents VCheckBox8 As VIBlend.WinForms.Controls.vCheckBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents VTabPage1 As VIBlend.WinForms.Controls.vTabPage
    Friend WithEvents VGroupBox1 As VIBlend.WinForms.Controls.vGroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents VTextBox4 As VIBlend.WinForms.Controls.vTextBox
    Friend WithEvents VTextBox1 As VIBlend.WinForms.Controls.vTextBox
    Friend WithEvents VTextBox3 As VIBlend.WinForms.Controls.vTextBox
    Friend WithEvents VTextBox2 As VIBlend.WinForms.Controls.vTextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents VComboBox1 As VIBlend.WinForms.Controls.vComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents VComboBox2 As VIBlend.WinForms.Controls.vComboBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents VLabel18 As VIBlend.WinForms.Controls.vLabel
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents VTrackBar20 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTabPage8 As VIBlend.WinForms.Controls.vTabPage
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker11 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents VCircularProgressBar1 As VIBlend.WinForms.Controls.vCircularProgressBar
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart4 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox

    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents VProgressBar2 As VIBlend.WinForms.Controls.vProgressBar
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PołożeniePlikuiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TechnicalSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents VTabControl1 As VIBlend.WinForms.Controls.vTabControl
    Friend WithEvents VTabPage7 As VIBlend.WinForms.Controls.vTabPage
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents VNumericUpDown4 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents VNumericUpDown5 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents VNumericUpDown6 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents VNumericUpDown7 As VIBlend.WinForms.Controls.vNumericUpDown
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
