Imports COMPortTerminal

''' <summary>
''' Messages come in the language chosen at login.
''' </summary>
Public Class LanguageTests
    Implements IDisposable

    ''' <summary>
    ''' Besides closing the program, the thread's UI culture is reset to invariant, so a language
    ''' change is not carried into later tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RunOnUi(AddressOf CloseProgram)
        Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.InvariantCulture
    End Sub

    <Fact>
    Public Sub ItalianLoginShowsItalianMessages()
        RunOnUi(Sub()
                    StartBoard()
                    ' Language index 2 in the login combo gives Italian texts, as the port button
                    ' shows at once.
                    Dim form As MainForm = StartProgram(language:=2)
                    Assert.Equal("Chiudi porta", form.btnOpenOrClosePort.Text)
                    ' The DFU button leads to a message box, which is read back in the chosen
                    ' language.
                    form.BtnDFUmode.PerformClick()
                    WaitUntil(Function() Messages.Contains("La scheda è in modo aggiornamento (DFU). Chiudere questo programma, avviare lo strumento di aggiornamento, poi riavviare la scheda."), "the message in Italian")
                End Sub)
    End Sub
End Class
