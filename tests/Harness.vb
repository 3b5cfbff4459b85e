Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's body the way the program joins its forms, in a working folder holding a copy of the
''' Data files, with the date page served by stubs/DateSite through http_proxy.
''' </summary>
Public Module Harness
    Private ReadOnly sitePort As Integer = StartDateSite()
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartDateSite() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim site As New Thread(Sub() DateSite.DateSite.Main({port.ToString()})) With {.IsBackground = True}
        site.Start()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port.ToString())
        Return port
    End Function

    ''' <summary>
    ''' Mono's WinForms keeps some state with the first thread that uses it, so every test's forms
    ''' live on this one thread; disposing them lets My.Forms make new default instances.
    ''' </summary>
    Private Function StartUiThread() As Thread
        Dim t As New Thread(
            Sub()
                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                For Each job As Action In work.GetConsumingEnumerable()
                    job()
                Next
            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Friend Function Forms() As Global.islamicDates.My.MyProject.MyForms
        Return Global.islamicDates.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Shows Form1, as the program starts it, and waits until its page load has finished.
    ''' </summary>
    Public Function StartForm1() As Form1
        Dim f As Form1 = Forms().Form1
        f.Show()
        Do
            Application.DoEvents()
        Loop While f.BackgroundWorker1.IsBusy
        Return f
    End Function

    ''' <summary>
    ''' The sheet that Form1 last wrote to, in the Excel stand-in.
    ''' </summary>
    Public Function Sheet(f As Form1) As Microsoft.Office.Interop.Excel.Worksheet
        Return CType(GetType(Form1).GetField("sheet", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Microsoft.Office.Interop.Excel.Worksheet)
    End Function

    Public Sub Run(body As Action)
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Data"))
        For Each file As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"))
            IO.File.Copy(file, IO.Path.Combine(folder, "Data", IO.Path.GetFileName(file)))
        Next
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim()
        work.Add(
            Sub()
                Environment.CurrentDirectory = folder
                Try
                    Try
                        body()
                    Finally
                        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                            form.Dispose()
                        Next
                        ' Default instances that were made but never shown are not open forms.
                        Forms().Form1 = Nothing
                        Forms().Form2 = Nothing
                        Forms().Form3 = Nothing
                    End Try
                Catch ex As Exception
                    failure = ex
                Finally
                    finished.Set()
                End Try
            End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub
End Module
