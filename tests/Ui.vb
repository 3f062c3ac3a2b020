Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests on one UI thread, as the program runs and with its handler of Application.Idle, so that
''' My.Forms serves the same default instances to the tests and to the program's own code. The working
''' folder is made fresh once, behind the licence check: it holds the licence marker, pass.dat (no first
''' start), a price list, and cfgAPI.txt naming the amount file monto.txt, so Agregar Monto asks nothing.
''' </summary>
Friend Module Ui
    Friend ReadOnly Folder As String = MakeFolder()
    Private ReadOnly Context As SynchronizationContext = StartUiThread()

    Private Function MakeFolder() As String
        Dim work = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "work")
        If Directory.Exists(work) Then Directory.Delete(work, True)
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
        File.WriteAllText("C:\ProgramData\windows\windowsformb2.dll", "")
        File.WriteAllText("pass.dat", "12345678K" & vbLf & "clave" & vbLf)
        File.WriteAllText("cfgAPI.txt", "monto.txt" & vbLf & "1" & vbLf)
        File.WriteAllText("monto.txt", "1500" & vbLf)
        File.WriteAllLines("ListaPrecios.txt", {"c0001 Pan blanco 500", "c0002 Leche entera 900", "x9 Pan integral 700", "z7 Queso 1.200 "})
        Environment.SetEnvironmentVariable("STUB_LOG", Path.Combine(work, "stubs.log"))
        Return work
    End Function

    Private Function StartUiThread() As SynchronizationContext
        Dim ready As New ManualResetEventSlim()
        Dim uiContext As SynchronizationContext = Nothing
        Dim thread As New Thread(Sub()
                                     uiContext = New WindowsFormsSynchronizationContext()
                                     SynchronizationContext.SetSynchronizationContext(uiContext)
                                     AddHandler Application.Idle, AddressOf Global.VelbeFen.My.MyApplication.EnableUsableForms
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.Wait()
        Return uiContext
    End Function

    ''' <summary>Runs the body on the UI thread and rethrows what it threw.</summary>
    Friend Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Context.Send(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                     End Sub, Nothing)
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Lets the program's timers, posted calls and keys run until the condition holds.</summary>
    Friend Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Assert.True(condition(), "condition not met in " & seconds & " s")
    End Sub

    ''' <summary>The program's main window, shown once, as the program starts it.</summary>
    Friend Function MainWindow() As Global.VelbeFen.VelbeFen
        Dim main = Global.VelbeFen.My.MyProject.Forms.VelbeFen
        If Not main.Visible Then main.Show()
        Return main
    End Function

    ''' <summary>
    ''' Answers the program's next input or message boxes in turn, as a person would: types each answer (none for
    ''' a message box) and presses OK. Gives the titles of the boxes answered so far.
    ''' </summary>
    Friend Function Answer(ParamArray answers As String()) As List(Of String)
        Dim seen As New List(Of String)
        Dim person As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler person.Tick, Sub()
                                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Assembly IsNot GetType(Global.VelbeFen.VelbeFen).Assembly)
                                    If box Is Nothing Then Return
                                    Dim typed = box.Controls.OfType(Of TextBox)().FirstOrDefault()
                                    If typed IsNot Nothing Then typed.Text = answers(seen.Count)
                                    seen.Add(box.Text)
                                    If seen.Count = answers.Length Then person.Stop()
                                    CType(box.AcceptButton, Button).PerformClick()
                                End Sub
        person.Start()
        Return seen
    End Function

    Friend Function Script(main As Global.VelbeFen.VelbeFen, code As String) As String
        Return main.eBol.CoreWebView2.ExecuteScriptAsync(code).Result
    End Function
End Module
