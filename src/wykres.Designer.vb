<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wykres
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.VCheckBox1 = New VIBlend.WinForms.Controls.vCheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(17, 212)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(210, 23)
        Me.Button1.TabIndex = 72
        Me.Button1.Text = "PAR scenario preview"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'VCheckBox1
        '
        Me.VCheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.VCheckBox1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.VCheckBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.VCheckBox1.Location = New System.Drawing.Point(27, 181)
        Me.VCheckBox1.Name = "VCheckBox1"
        Me.VCheckBox1.Size = New System.Drawing.Size(210, 24)
        Me.VCheckBox1.TabIndex = 71
        Me.VCheckBox1.Text = "Loaded to temporary memory"
        Me.VCheckBox1.UseVisualStyleBackColor = False
        Me.VCheckBox1.VIBlendTheme = CType(4, VIBlend.Utilities.VIBLEND_THEME)
        '
        'Button2
        '
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(17, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(210, 25)
        Me.Button2.TabIndex = 70
        Me.Button2.Text = "Send scenario to lamp memory"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(17, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(210, 25)
        Me.Button3.TabIndex = 66
        Me.Button3.Text = "Load PAR scenario from file"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(17, 88)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(210, 25)
        Me.Button4.TabIndex = 65
        Me.Button4.Text = "Save PAR scenario to file"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button5.Location = New System.Drawing.Point(17, 150)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(210, 25)
        Me.Button5.TabIndex = 69
        Me.Button5.Text = "PAR scenario online sharing"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(17, 119)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(210, 25)
        Me.Button6.TabIndex = 68
        Me.Button6.Text = "Get PAR scenario from WWW"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.VCheckBox1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 252)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Export/Import"
        '
        'wykres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 272)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "wykres"
        Me.Text = "Export/Import PAR files"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents VCheckBox1 As VIBlend.WinForms.Controls.vCheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
