<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartLoginForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartLoginForm))
        Me.ButtonLogin = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ComboBoxLogin = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBoxPWD = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelPWD = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmbBoxLang = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonLogin
        '
        Me.ButtonLogin.Location = New System.Drawing.Point(244, 225)
        Me.ButtonLogin.Name = "ButtonLogin"
        Me.ButtonLogin.Size = New System.Drawing.Size(82, 32)
        Me.ButtonLogin.TabIndex = 0
        Me.ButtonLogin.Text = "Login"
        Me.ButtonLogin.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(244, 279)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Exit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBoxLogin
        '
        Me.ComboBoxLogin.FormattingEnabled = True
        Me.ComboBoxLogin.Items.AddRange(New Object() {"USER", "SERVICE"})
        Me.ComboBoxLogin.Location = New System.Drawing.Point(244, 144)
        Me.ComboBoxLogin.Name = "ComboBoxLogin"
        Me.ComboBoxLogin.Size = New System.Drawing.Size(82, 21)
        Me.ComboBoxLogin.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(204, 299)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'TextBoxPWD
        '
        Me.TextBoxPWD.Location = New System.Drawing.Point(247, 188)
        Me.TextBoxPWD.Name = "TextBoxPWD"
        Me.TextBoxPWD.Size = New System.Drawing.Size(78, 20)
        Me.TextBoxPWD.TabIndex = 4
        Me.TextBoxPWD.Text = "*****"
        Me.TextBoxPWD.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(244, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "USER"
        '
        'LabelPWD
        '
        Me.LabelPWD.AutoSize = True
        Me.LabelPWD.Location = New System.Drawing.Point(244, 172)
        Me.LabelPWD.Name = "LabelPWD"
        Me.LabelPWD.Size = New System.Drawing.Size(70, 13)
        Me.LabelPWD.TabIndex = 6
        Me.LabelPWD.Text = "PASSWORD"
        Me.LabelPWD.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(234, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Software ver1.17"
        '
        'CmbBoxLang
        '
        Me.CmbBoxLang.FormattingEnabled = True
        Me.CmbBoxLang.Items.AddRange(New Object() {"English", "Français", "Italiano", "Deutsch", "Español"})
        Me.CmbBoxLang.Location = New System.Drawing.Point(243, 95)
        Me.CmbBoxLang.Name = "CmbBoxLang"
        Me.CmbBoxLang.Size = New System.Drawing.Size(82, 21)
        Me.CmbBoxLang.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(244, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Language"
        '
        'StartLoginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(349, 327)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbBoxLang)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelPWD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxPWD)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ComboBoxLogin)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ButtonLogin)
        Me.Name = "StartLoginForm"
        Me.Text = "Ixdabex Craft Terminal"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonLogin As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxLogin As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelPWD As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbBoxLang As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
