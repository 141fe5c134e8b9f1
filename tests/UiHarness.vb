Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Test helper: runs every test body on one UI thread, pumps its messages while waiting, answers
''' the program's modal dialogs and closes its message boxes, keeping their texts.
''' </summary>
Public Module UiHarness
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private DialogTimer As System.Windows.Forms.Timer
    Private ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Public ReadOnly Messages As New List(Of String)
    Public Diag As Func(Of String) = Function() ""

    Public Sub RunOnUi(ByVal body As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(Sub()
                                          For Each item As Action In Work.GetConsumingEnumerable()
                                              item()
                                          Next
                                      End Sub)
                UiThread.IsBackground = True
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         If DialogTimer Is Nothing Then
                             DialogTimer = New System.Windows.Forms.Timer With {.Interval = 50}
                             AddHandler DialogTimer.Tick, AddressOf AnswerDialogs
                             DialogTimer.Start()
                         End If
                         Messages.Clear()
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         finished.Set()
                     End Try
                 End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Answers the next dialog of type T that shows.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>
    ''' Answers the next showing of a file dialog with the given file name, as a user types it, or
    ''' cancels it when the name is Nothing.
    ''' </summary>
    Public Sub AnswerFileDialog(ByVal dialog As FileDialog, ByVal fileName As String)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f Is field("form"),
            Sub(f)
                If fileName Is Nothing Then
                    CType(field("cancelButton"), Button).PerformClick()
                    Return
                End If
                CType(field("fileNameComboBox"), ComboBox).Text = fileName
                CType(field("openSaveButton"), Button).PerformClick()
            End Sub))
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not open.Visible Then Continue For
            If open.GetType().Name = "MessageBoxForm" Then
                Dim field = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(CStr(field.GetValue(open)))
                open.Close()
                Continue For
            End If
            Dim index As Integer = Answers.FindIndex(Function(a) a.Key(open))
            If index >= 0 Then
                Dim act As Action(Of Form) = Answers(index).Value
                Answers.RemoveAt(index)
                ' Run after this tick returns, so the timer keeps ticking in any dialog the answer opens.
                Dim answered As Form = open
                answered.BeginInvoke(New Action(Sub() act(answered)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pumps messages until the condition holds; fails after the given seconds.
    ''' </summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 15)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Assert.True(False, "Timed out waiting for " & what & ". Messages: " & String.Join(" | ", Messages) & Diag())
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub
End Module
