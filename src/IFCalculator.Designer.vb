<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IFCalculator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IFCalculator))
        Me.Label1 = New System.Windows.Forms.Label
        Me.MskTxtBoxRFreq = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBoxOL = New System.Windows.Forms.ComboBox
        Me.LabelIFFreq = New System.Windows.Forms.Label
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnCalcolaIF = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'MskTxtBoxRFreq
        '
        Me.MskTxtBoxRFreq.AccessibleDescription = Nothing
        Me.MskTxtBoxRFreq.AccessibleName = Nothing
        resources.ApplyResources(Me.MskTxtBoxRFreq, "MskTxtBoxRFreq")
        Me.MskTxtBoxRFreq.BackgroundImage = Nothing
        Me.MskTxtBoxRFreq.Font = Nothing
        Me.MskTxtBoxRFreq.Name = "MskTxtBoxRFreq"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'ComboBoxOL
        '
        Me.ComboBoxOL.AccessibleDescription = Nothing
        Me.ComboBoxOL.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboBoxOL, "ComboBoxOL")
        Me.ComboBoxOL.BackgroundImage = Nothing
        Me.ComboBoxOL.Font = Nothing
        Me.ComboBoxOL.FormattingEnabled = True
        Me.ComboBoxOL.Items.AddRange(New Object() {resources.GetString("ComboBoxOL.Items"), resources.GetString("ComboBoxOL.Items1")})
        Me.ComboBoxOL.Name = "ComboBoxOL"
        '
        'LabelIFFreq
        '
        Me.LabelIFFreq.AccessibleDescription = Nothing
        Me.LabelIFFreq.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelIFFreq, "LabelIFFreq")
        Me.LabelIFFreq.Name = "LabelIFFreq"
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.AccessibleDescription = Nothing
        Me.ButtonAnnulla.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonAnnulla, "ButtonAnnulla")
        Me.ButtonAnnulla.BackgroundImage = Nothing
        Me.ButtonAnnulla.Font = Nothing
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.AccessibleDescription = Nothing
        Me.ButtonOK.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.BackgroundImage = Nothing
        Me.ButtonOK.Font = Nothing
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'BtnCalcolaIF
        '
        Me.BtnCalcolaIF.AccessibleDescription = Nothing
        Me.BtnCalcolaIF.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnCalcolaIF, "BtnCalcolaIF")
        Me.BtnCalcolaIF.BackgroundImage = Nothing
        Me.BtnCalcolaIF.Font = Nothing
        Me.BtnCalcolaIF.Name = "BtnCalcolaIF"
        Me.BtnCalcolaIF.UseVisualStyleBackColor = True
        '
        'IFCalculator
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.BtnCalcolaIF)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.LabelIFFreq)
        Me.Controls.Add(Me.ComboBoxOL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MskTxtBoxRFreq)
        Me.Controls.Add(Me.Label1)
        Me.Font = Nothing
        Me.Icon = Nothing
        Me.Name = "IFCalculator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MskTxtBoxRFreq As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxOL As System.Windows.Forms.ComboBox
    Friend WithEvents LabelIFFreq As System.Windows.Forms.Label
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnCalcolaIF As System.Windows.Forms.Button
End Class
