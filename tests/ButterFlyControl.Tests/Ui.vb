Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one thread that owns all the forms, pumping its messages while it
''' waits, and answers the modal dialogs that the program opens.
''' </summary>
Friend Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)

    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each item In Work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        failure?.Throw()
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the timeout.</summary>
    Sub WaitFor(condition As Func(Of Boolean), Optional what As String = "condition", Optional seconds As Integer = 10)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > deadline Then Throw New TimeoutException("Timed out waiting for " & what)
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>Pumps messages for a while, as time passes for a user.</summary>
    Sub Pump(milliseconds As Integer)
        Dim deadline As Date = Date.Now.AddMilliseconds(milliseconds)
        WaitFor(Function() Date.Now > deadline)
    End Sub

    ''' <summary>
    ''' Does the action, answering each modal dialog that it opens with the next answer in turn.
    ''' Returns the texts that each dialog showed.
    ''' </summary>
    Function Answering(action As Action, ParamArray answers As DialogResult()) As List(Of String)
        Dim shown As New List(Of String)
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        Dim watcher As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not before.Contains(f) AndAlso f.Visible)
                                     If dialog Is Nothing OrElse shown.Count >= answers.Length Then Return
                                     before.Add(dialog)
                                     shown.Add(TextsOf(dialog))
                                     dialog.DialogResult = answers(shown.Count - 1)
                                 End Sub
        watcher.Start()
        Try
            action()
        Finally
            watcher.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>A dialog's caption, its controls' texts and its own string fields, where a message box keeps its message.</summary>
    Private Function TextsOf(dialog As Form) As String
        Dim texts As New List(Of String) From {dialog.Text}
        Dim pending As New Queue(Of Control)(dialog.Controls.Cast(Of Control))
        While pending.Count > 0
            Dim c As Control = pending.Dequeue()
            texts.Add(c.Text)
            For Each child As Control In c.Controls
                pending.Enqueue(child)
            Next
        End While
        Dim type As Type = dialog.GetType
        While type IsNot GetType(Form)
            For Each field In type.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                If field.FieldType Is GetType(String) Then texts.Add(CStr(field.GetValue(dialog)))
            Next
            type = type.BaseType
        End While
        Return String.Join(vbLf, texts)
    End Function

    ''' <summary>Calls a private member of the program's code.</summary>
    Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ''' <summary>Raises a control's protected event method, as a key press or mouse press does.</summary>
    Sub Raise(control As Control, method As String, args As EventArgs)
        control.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {args})
    End Sub
End Module
