Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

' All tests share the forms' thread, the program's modules and the registry: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: every form lives on one thread, the registry starts empty, and the dialogs the
''' program shows are answered the way a user would.
''' </summary>
Module Ui
    Public Const Project As String = "Software\LANLARO\GlassClock"
    ' Texts of the message boxes answered, and "Form4" each time the trial notice was closed.
    Public ReadOnly Said As New List(Of String)
    ' Buttons to press in the next message boxes; OK, or the only button, when empty.
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ' The path typed into the next file dialog.
    Public FilePick As String
    Private ReadOnly Handlers As New Dictionary(Of String, Queue(Of Action(Of Form)))
    Private ReadOnly Busy As New HashSet(Of Form)
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartThread(Sub()
                                                        For Each job As Action In Jobs.GetConsumingEnumerable()
                                                            job()
                                                        Next
                                                    End Sub)

    Private Function StartThread(ByVal body As ThreadStart) As Thread
        Dim t As New Thread(body)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs a test body on the forms' thread, or on a thread of its own for one that ends the
    ''' program, on an empty registry.
    ''' </summary>
    Public Sub Run(ByVal body As Action, Optional ByVal ownThread As Boolean = False)
        Dim err As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        Dim job As Action = Sub()
                                Dim watcher As New Windows.Forms.Timer()
                                watcher.Interval = 100
                                AddHandler watcher.Tick, AddressOf Answer
                                watcher.Start()
                                Try
                                    Registry.CurrentUser.DeleteSubKeyTree("Software\LANLARO", False)
                                    Said.Clear()
                                    Answers.Clear()
                                    Handlers.Clear()
                                    body()
                                Catch ex As Exception
                                    err = ExceptionDispatchInfo.Capture(ex)
                                Finally
                                    watcher.Dispose()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        f.Dispose()
                                    Next
                                    done.Set()
                                End Try
                            End Sub
        If ownThread Then
            StartThread(Sub() job())
        Else
            Jobs.Add(job)
        End If
        done.Wait()
        If err IsNot Nothing Then err.Throw()
    End Sub

    ''' <summary>
    ''' What to do the next time a form of this type shows; it runs while the form is open.
    ''' </summary>
    Public Sub OnShow(ByVal typeName As String, ByVal act As Action(Of Form))
        If Not Handlers.ContainsKey(typeName) Then Handlers(typeName) = New Queue(Of Action(Of Form))
        Handlers(typeName).Enqueue(act)
    End Sub

    ''' <summary>
    ''' Starts the program as Main does: a new clock with new glass layers, shown.
    ''' </summary>
    Public Function StartClock() As Form1
        FormT = New Form3
        FormQ = New Form7
        Dim clock As New Form1
        clock.Show()
        Pump(300)
        Return clock
    End Function

    ''' <summary>
    ''' Lets the forms' timers and paint run for a while.
    ''' </summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Public Function Stored(ByVal key As String, ByVal name As String) As Object
        Using regi As RegistryKey = Registry.CurrentUser.OpenSubKey(key)
            Return If(regi Is Nothing, Nothing, regi.GetValue(name))
        End Using
    End Function

    Public Function Field(ByVal obj As Object, ByVal name As String) As Object
        Dim t As Type = obj.GetType()
        While t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            t = t.BaseType
        End While
        Return t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    ''' <summary>
    ''' Raises a protected Control event method such as OnMouseDown, as a user's action would.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>
    ''' Each answer is posted to the form's message loop, so that the watcher ticks again in the
    ''' dialogs the answer opens. A form that a plain answer closes is not answered again while it
    ''' closes; one that a test's handler leaves open gets the plain answer next.
    ''' </summary>
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Busy.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Busy.Contains(f) OrElse Not f.Visible Then Continue For
            Dim act As Action(Of Form) = Nothing
            Dim name As String = f.GetType().Name
            Dim handled As Boolean = Handlers.ContainsKey(name) AndAlso Handlers(name).Count > 0
            If handled Then
                act = Handlers(name).Dequeue()
            ElseIf name = "MessageBoxForm" Then
                act = AddressOf AnswerMessage
            ElseIf name = "DialogForm" Then
                act = AddressOf AnswerFile
            ElseIf name = "Form4" Then
                act = Sub(it)
                          Said.Add("Form4")
                          it.Close()
                      End Sub
            End If
            If act IsNot Nothing Then
                Dim target As Form = f
                Busy.Add(target)
                target.BeginInvoke(New MethodInvoker(Sub()
                                                         act(target)
                                                         If handled Then Busy.Remove(target)
                                                     End Sub))
            End If
        Next
    End Sub

    Private Sub AnswerMessage(ByVal f As Form)
        Said.Add(CStr(Field(f, "msgbox_text")))
        Dim want As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
        Dim buttons As List(Of Button) = f.Controls.OfType(Of Button)().ToList()
        Dim pick As Button = buttons.FirstOrDefault(Function(b) b.DialogResult = want)
        If pick Is Nothing Then pick = buttons(0)
        pick.PerformClick()
    End Sub

    Private Sub AnswerFile(ByVal f As Form)
        Dim dlg As Object = Field(f, "owner")
        CType(Field(dlg, "fileNameComboBox"), ComboBox).Text = FilePick
        CType(Field(dlg, "openSaveButton"), Button).PerformClick()
    End Sub
End Module
