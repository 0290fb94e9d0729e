' Starts the program as its Sub Main does, in a fresh working folder, and reaches its forms and message
' boxes. Under Mono a MsgBox is a modal form in Application.OpenForms, and WebClient's events reach only
' the first thread that ran Windows Forms: every run of the program takes place on that one thread.
Friend Class ProgramRun
    Implements IDisposable

    Private Shared ReadOnly Starts As New Concurrent.BlockingCollection(Of Action)

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Ended As New ManualResetEventSlim()
    Public ReadOnly Loading As Loading

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Starts.Add(Sub()
                       Call New My.MyApplication().Run({})
                       Ended.Set()
                   End Sub)
        Loading = WaitFor(Function() OpenLoading())
    End Sub

    Shared Sub New()
        Dim programThread As New Thread(Sub()
                                            For Each start In Starts.GetConsumingEnumerable()
                                                start()
                                            Next
                                        End Sub)
        programThread.IsBackground = True
        programThread.SetApartmentState(ApartmentState.STA)
        programThread.Start()
    End Sub

    ' The program's thread still runs while the list is read from the test's: a read it changes is tried again.
    Private Shared Function OpenLoading() As Loading
        Try
            Return Application.OpenForms.OfType(Of Loading)().FirstOrDefault(Function(f) f.IsHandleCreated)
        Catch ex As InvalidOperationException
            Return Nothing
        End Try
    End Function

    Public ReadOnly Property MainWindow As MainWindow
        Get
            Return WaitFor(Function() OpenForm(Function(f) TypeOf f Is MainWindow AndAlso f.Visible))
        End Get
    End Property

    Public Function MessageBox(title As String) As Form
        Return WaitFor(Function() OpenForm(Function(f) f.Modal AndAlso f.Text = title))
    End Function

    Public Function OpenForm(match As Func(Of Form, Boolean)) As Form
        Return Ui(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(match))
    End Function

    Public Function Message(box As Form) As String
        Return box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
    End Function

    Public Sub Answer(box As Form, result As DialogResult)
        Ui(Sub() box.DialogResult = result)
        WaitFor(Function() OpenForm(Function(f) f Is box) Is Nothing)
    End Sub

    ' Raises a control's event as the mouse would, without waiting for a message box that it opens.
    Public Sub Raise(control As Control, onEvent As String, e As EventArgs)
        Loading.BeginInvoke(New Action(Sub() GetType(Control).GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})))
    End Sub

    Public Function Ui(f As Func(Of Object)) As Object
        Return Loading.Invoke(f)
    End Function

    Public Sub Ui(action As Action)
        Loading.Invoke(action)
    End Sub

    Public Shared Function WaitFor(f As Func(Of Object)) As Object
        For tries = 1 To 300
            Dim value = f()
            If value IsNot Nothing AndAlso Not False.Equals(value) Then Return value
            Thread.Sleep(100)
        Next
        Throw New TimeoutException()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Ended.IsSet Then
            Dim main = OpenForm(Function(f) TypeOf f Is MainWindow)
            Ui(Sub() Call If(main, Loading).Close())
        End If
        Ended.Wait(10000)
    End Sub
End Class
