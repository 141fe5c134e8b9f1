' Runs a login dialog where the user picks a language and either a plain entry or a service entry
' guarded by a stored password. On load the language list is preset from the thread culture. Each
' login click maps the chosen language to a culture name. A successful click closes the form; a
' failed one shows a localized message and keeps it open. After the form closes, callers read the
' outcome through the Check functions.
Imports System.Math
Imports System.Globalization
Imports System.Threading

Public Class StartLoginForm
    ''' <summary>
    ''' Only ButtonLogin_Click sets these two flags, so both stay False if the form is closed any
    ''' other way.
    ''' </summary>
    Dim LoginSuccess As Boolean = False
    Dim ServiceAccess As Boolean = False
    ''' <summary>
    ''' Load sets this from the thread culture, and each login click overwrites it from the selected
    ''' language.
    ''' </summary>
    Dim CurrentCultureUser As String
    Dim UserCultureIdx As Integer
    Dim LinguaSelezionata As Integer


    Private Sub ComboBoxLogin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLogin.SelectedIndexChanged
        ' Index 1 is the service entry, which needs a password; every other index hides the
        ' password field.
        If ComboBoxLogin.SelectedIndex = 1 Then
            TextBoxPWD.Visible = True
            LabelPWD.Visible = True
        Else
            TextBoxPWD.Visible = False
            LabelPWD.Visible = False
        End If

    End Sub

    Private Sub ButtonLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLogin.Click
        LinguaSelezionata = CmbBoxLang.SelectedIndex
        ' Example: index 2 gives "it-IT"; an index outside 0 to 4 keeps the previous culture name.
        Select Case LinguaSelezionata
            Case 0 : CurrentCultureUser = "en-US" 'English
            Case 1 : CurrentCultureUser = "fr-FR" 'French
            Case 2 : CurrentCultureUser = "it-IT" 'Italian
            Case 3 : CurrentCultureUser = "de-DE" 'German
            Case 4 : CurrentCultureUser = "es-ES" ' Spanish.

        End Select
        ' Index 0 logs in with no password check, so ServiceAccess stays False.
        If ComboBoxLogin.SelectedIndex = 0 Then
            LoginSuccess = True
            Me.Close()
        Else
            If String.Compare(TextBoxPWD.Text, My.Settings.ServicePassword) = 0 Then
                LoginSuccess = True
                ServiceAccess = True
                Me.Close()
            Else
                LinguaSelezionata = CmbBoxLang.SelectedIndex
                ' The failure message follows the selected language, and the form stays open for
                ' another try.
                Select Case LinguaSelezionata
                    Case 0 : CurrentCultureUser = "en-US" : MsgBox("Wrong password")
                    Case 1 : CurrentCultureUser = "fr-FR" : MsgBox("Mot de passe incorrect")
                    Case 2 : CurrentCultureUser = "it-IT" : MsgBox("Parola chiave errata")
                    Case 3 : CurrentCultureUser = "de-DE" : MsgBox("Falsches Passwort")
                    Case 4 : CurrentCultureUser = "es-ES" : MsgBox("Contraseña incorrecta")
                End Select
                LoginSuccess = False
            End If
        End If
    End Sub
    Function CheckLogin() As Boolean
        Return LoginSuccess
    End Function
    Function CheckServiceMode() As Boolean
        CheckServiceMode = False
        If ServiceAccess Then CheckServiceMode = True
    End Function

    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub StartLoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CurrentCultureUserIdx As Integer = 1
        Dim ci As CultureInfo = New CultureInfo(Thread.CurrentThread.CurrentCulture.ToString)

        CurrentCultureUser = ci.Name

        ' Example: a thread culture of "de-DE" selects index 3; any unlisted culture falls to
        ' index 0.
        If (StrComp(CurrentCultureUser, "en-EN") = 0) Then
            CurrentCultureUserIdx = 0 'English
        ElseIf (StrComp(CurrentCultureUser, "fr-FR") = 0) Then
            CurrentCultureUserIdx = 1 'French
        ElseIf (StrComp(CurrentCultureUser, "it-IT") = 0) Then
            CurrentCultureUserIdx = 2 'Italian
        ElseIf (StrComp(CurrentCultureUser, "de-DE") = 0) Then
            CurrentCultureUserIdx = 3 'German
        ElseIf (StrComp(CurrentCultureUser, "es-ES") = 0) Then
            CurrentCultureUserIdx = 4 ' Spanish
        Else
            CurrentCultureUserIdx = 0
        End If

        CmbBoxLang.SelectedIndex = CurrentCultureUserIdx

    End Sub
    Function CheckUserCulture() As String
        Return CurrentCultureUser
    End Function
    ''' <summary>
    ''' Returns the index from the last login click, which is 0 before any click.
    ''' </summary>
    Function CheckUserCultureIdx() As Integer
        Return LinguaSelezionata
    End Function


End Class
