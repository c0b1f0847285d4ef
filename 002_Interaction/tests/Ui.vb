Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program itself does, and
''' reaches the forms' private handlers and fields.
''' </summary>
Friend Module Ui
    Private invoker As Control
    Private uiFailure As Exception
    Public ReadOnly DataPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Ui).Assembly.Location), "data")

    Private Sub StartUiThread()
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                ' an exception in an event handler fails the running test instead of ending the loop
                                AddHandler Application.ThreadException, Sub(sender, e) uiFailure = e.Exception
                                Try
                                    Dim c As New Control()
                                    c.CreateControl()
                                    invoker = c
                                Catch ex As Exception
                                    ' no display: the tests fail instead of waiting for the thread
                                    uiFailure = ex
                                    Return
                                Finally
                                    ready.Set()
                                End Try
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs action on the UI thread; a dialog that opens meanwhile is closed and fails the test.</summary>
    Public Sub Run(ByVal action As Action)
        Dim titles = RunModal(action, Sub(f) f.Close())
        If titles.Count > 0 Then Throw New Xunit.Sdk.XunitException("Unexpected dialog: " & String.Join(", ", titles))
    End Sub

    Private Sub RunOnUiThread(ByVal action As Action)
        Dim failure As Exception = Nothing
        If invoker Is Nothing Then StartUiThread()
        If invoker Is Nothing Then Throw New Exception("The UI thread could not start.", uiFailure)
        invoker.Invoke(CType(Sub()
                                 Try
                                     action()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub, MethodInvoker))
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread; each modal form that opens meanwhile is handed once to
    ''' onDialog. Returns the titles of those forms.
    ''' </summary>
    Public Function RunModal(ByVal action As Action, ByVal onDialog As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of Form)
        Dim titles As New List(Of String)
        Dim failure As Exception = Nothing
        RunOnUiThread(Sub()
                Dim t As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                                               seen.Add(f)
                                               titles.Add(f.Text)
                                               ' posted, so that the timer can tick again for a dialog that onDialog opens
                                               invoker.BeginInvoke(CType(Sub()
                                                                             Try
                                                                                 onDialog(f)
                                                                             Catch ex As Exception
                                                                                 If failure Is Nothing Then failure = ex
                                                                                 f.Dispose()
                                                                             End Try
                                                                         End Sub, MethodInvoker))
                                           End If
                                       Next
                                   End Sub
                t.Start()
                Try
                    action()
                Finally
                    t.Dispose()
                End Try
            End Sub)
        If failure Is Nothing Then failure = uiFailure
        uiFailure = Nothing
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
        Return titles
    End Function

    ''' <summary>Clicks the form's button of that caption, or closes the form.</summary>
    Public Sub Answer(ByVal f As Form, ByVal caption As String)
        For Each b As Button In AllControls(f).OfType(Of Button)()
            If b.Text.Replace("&", "") = caption Then
                b.PerformClick()
                Return
            End If
        Next
        f.Close()
    End Sub

    Public Function AllControls(ByVal c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(AllControls(child))
        Next
        Return list
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Try
            Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>A control of the form by its name.</summary>
    Public Function Member(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>Clicks a handler of the form: handler(sender, EventArgs.Empty).</summary>
    Public Sub Click(ByVal target As Object, ByVal handler As String, Optional ByVal sender As Object = Nothing)
        CallPrivate(target, handler, sender, EventArgs.Empty)
    End Sub
End Module
