<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputTextForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputTextForm))
        Me.BtnAnnulla = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.MskTxtBoxInput = New System.Windows.Forms.MaskedTextBox
        Me.LblITF_PrgName = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.AccessibleDescription = Nothing
        Me.BtnAnnulla.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnAnnulla, "BtnAnnulla")
        Me.BtnAnnulla.BackgroundImage = Nothing
        Me.BtnAnnulla.Font = Nothing
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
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
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'MskTxtBoxInput
        '
        Me.MskTxtBoxInput.AccessibleDescription = Nothing
        Me.MskTxtBoxInput.AccessibleName = Nothing
        resources.ApplyResources(Me.MskTxtBoxInput, "MskTxtBoxInput")
        Me.MskTxtBoxInput.BackgroundImage = Nothing
        Me.MskTxtBoxInput.Font = Nothing
        Me.MskTxtBoxInput.Name = "MskTxtBoxInput"
        '
        'LblITF_PrgName
        '
        Me.LblITF_PrgName.AccessibleDescription = Nothing
        Me.LblITF_PrgName.AccessibleName = Nothing
        resources.ApplyResources(Me.LblITF_PrgName, "LblITF_PrgName")
        Me.LblITF_PrgName.Font = Nothing
        Me.LblITF_PrgName.Name = "LblITF_PrgName"
        '
        'InputTextForm
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.LblITF_PrgName)
        Me.Controls.Add(Me.MskTxtBoxInput)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Font = Nothing
        Me.Icon = Nothing
        Me.Name = "InputTextForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MskTxtBoxInput As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblITF_PrgName As System.Windows.Forms.Label
End Class
