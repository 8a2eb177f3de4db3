<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test the way the program runs: on a UI thread of its own (the program's default form
''' instances are per thread, so each test starts with fresh ones), in a fresh working folder.
''' </summary>
Friend Module Ui

    Friend ReadOnly Property Main As Form_Main
        Get
            Return Global.ST5520SampleApplication.My.MyProject.Forms.Form_Main
        End Get
    End Property

    Friend ReadOnly Property Forms As Global.ST5520SampleApplication.My.MyProject.MyForms
        Get
            Return Global.ST5520SampleApplication.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Asks the instrument through the program's own connection.</summary>
    Friend Function Query(ByVal text As String) As String
        Main.SendQueryMsg(text)
        Return Main.GetMsgBuf()
    End Function

    ''' <summary>
    ''' Runs body on a UI thread whose culture, the system's, is Japanese; language is the saved
    ''' Language setting to start with (Nothing keeps the one saved last).
    ''' </summary>
    Friend Sub RunUi(ByVal body As Action, Optional ByVal language As String = "AUTO")
        Dim failure As Exception = Nothing
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "st5520-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        If language IsNot Nothing Then Global.ST5520SampleApplication.My.Resources.Settings.Default.Language = language
        Dim thread As New Threading.Thread(
            Sub()
                Try
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
                    body()
                Catch ex As Exception
                    failure = ex
                Finally
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Dispose()
                    Next
                End Try
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("A window of the job was left open.")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Starts as the program does: its Startup handler, then the main form and its Load.</summary>
    Friend Sub ShowMain()
        GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnStartup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Global.ST5520SampleApplication.My.MyProject.Application, {New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}))})
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Shows the main form and connects it to the instrument stand-in.</summary>
    Friend Sub Connect()
        ShowMain()
        Main.Btn_rs232c_open.PerformClick()
    End Sub

End Module
