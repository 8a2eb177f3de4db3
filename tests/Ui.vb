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

    Friend Sub RunUi(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "st5520-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        ' The program's start takes the system culture here; the tests run in Japanese.
        Variable.defaultlang = "ja-JP"
        Dim thread As New Threading.Thread(
            Sub()
                Try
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
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Shows the main form as the program's start does and lets its Load run.</summary>
    Friend Sub ShowMain()
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Shows the main form and connects it to the instrument stand-in.</summary>
    Friend Sub Connect()
        ShowMain()
        Main.Btn_rs232c_open.PerformClick()
    End Sub

End Module
