<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlarm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAlarm))
        Me.ListBoxAlarm = New System.Windows.Forms.ListBox
        Me.BtnAlarmOK = New System.Windows.Forms.Button
        Me.BtnShowListAlarm = New System.Windows.Forms.Button
        Me.BtnSaveAlarm = New System.Windows.Forms.Button
        Me.SaveFileDialogEvents = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'ListBoxAlarm
        '
        Me.ListBoxAlarm.AccessibleDescription = Nothing
        Me.ListBoxAlarm.AccessibleName = Nothing
        resources.ApplyResources(Me.ListBoxAlarm, "ListBoxAlarm")
        Me.ListBoxAlarm.BackgroundImage = Nothing
        Me.ListBoxAlarm.Font = Nothing
        Me.ListBoxAlarm.FormattingEnabled = True
        Me.ListBoxAlarm.Name = "ListBoxAlarm"
        '
        'BtnAlarmOK
        '
        Me.BtnAlarmOK.AccessibleDescription = Nothing
        Me.BtnAlarmOK.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnAlarmOK, "BtnAlarmOK")
        Me.BtnAlarmOK.BackgroundImage = Nothing
        Me.BtnAlarmOK.Font = Nothing
        Me.BtnAlarmOK.Name = "BtnAlarmOK"
        Me.BtnAlarmOK.UseVisualStyleBackColor = True
        '
        'BtnShowListAlarm
        '
        Me.BtnShowListAlarm.AccessibleDescription = Nothing
        Me.BtnShowListAlarm.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnShowListAlarm, "BtnShowListAlarm")
        Me.BtnShowListAlarm.BackgroundImage = Nothing
        Me.BtnShowListAlarm.Font = Nothing
        Me.BtnShowListAlarm.Name = "BtnShowListAlarm"
        Me.BtnShowListAlarm.UseVisualStyleBackColor = True
        '
        'BtnSaveAlarm
        '
        Me.BtnSaveAlarm.AccessibleDescription = Nothing
        Me.BtnSaveAlarm.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnSaveAlarm, "BtnSaveAlarm")
        Me.BtnSaveAlarm.BackgroundImage = Nothing
        Me.BtnSaveAlarm.Font = Nothing
        Me.BtnSaveAlarm.Name = "BtnSaveAlarm"
        Me.BtnSaveAlarm.UseVisualStyleBackColor = True
        '
        'SaveFileDialogEvents
        '
        resources.ApplyResources(Me.SaveFileDialogEvents, "SaveFileDialogEvents")
        '
        'FormAlarm
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.BtnSaveAlarm)
        Me.Controls.Add(Me.BtnShowListAlarm)
        Me.Controls.Add(Me.BtnAlarmOK)
        Me.Controls.Add(Me.ListBoxAlarm)
        Me.Font = Nothing
        Me.Icon = Nothing
        Me.Name = "FormAlarm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBoxAlarm As System.Windows.Forms.ListBox
    Friend WithEvents BtnAlarmOK As System.Windows.Forms.Button
    Friend WithEvents BtnShowListAlarm As System.Windows.Forms.Button
    Friend WithEvents BtnSaveAlarm As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialogEvents As System.Windows.Forms.SaveFileDialog
End Class
