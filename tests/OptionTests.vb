''' <summary>
''' Covers the option, version and exit menu items. It checks that the chosen language is saved and
''' applied at the next start, and that a start saves the settings. It also checks the version
''' form's contents and that exit closes the main form. RunUi's language argument sets the saved
''' Language before each run, and Nothing keeps what the previous run saved.
''' </summary>
Public Class OptionTests

    Private Shared ReadOnly Property Settings As Global.ST5520SampleApplication.My.Resources.Settings
        Get
            Return Global.ST5520SampleApplication.My.Resources.Settings.Default
        End Get
    End Property

    <Fact>
    Public Sub ChosenLanguageIsSavedAndUsedAtTheNextStart()
        RunUi(
            Sub()
                Using dialogs = New Dialogs().On(Of Form_Option)(
                    Sub(f)
                        ' RunUi's default "AUTO" shows as the automatic choice.
                        Assert.True(f.Rbtn_Lang_auto.Checked)
                        f.Rbtn_Lang_en.Checked = True
                        f.Btn_Option_OK.PerformClick()
                    End Sub).Answer(DialogResult.OK)
                    ShowMain()
                    Main.OptionToolStripMenuItem1.PerformClick()
                    ' Changing the language shows a message asking for a restart; Answer(OK)
                    ' closes it.
                    Assert.Equal({"言語の変更が行われました。" & vbLf & "サンプルアプリケーションを終了します。" & vbLf & "再起動してください。"}, dialogs.Messages)
                End Using
            End Sub)
        ' Reload reads the settings back from disk, so the check covers what was written and not a
        ' value held in memory.
        Settings.Reload()
        Assert.Equal("en-US", Settings.Language)
        ' Nothing keeps the saved "en-US". The window texts and the failure message must then be
        ' English, although the thread's culture is still ja-JP.
        RunUi(
            Sub()
                Using dialogs As New Dialogs()
                    ShowMain()
                    Assert.Equal("ST5520 Sample Application", Main.Text)
                    Assert.Equal("Connect", Main.Btn_rs232c_open.Text)
                    Main.CommandTestToolStripMenuItem.PerformClick()
                    Assert.Equal({"Failed to open the file."}, dialogs.Messages)
                End Using
            End Sub, Nothing)
    End Sub

    <Fact>
    Public Sub UnknownLanguageShowsAsAutoAndAnUnchangedOkSavesSilently()
        ' An empty Language counts as unknown and shows as automatic, while "ja-JP" shows as
        ' Japanese.
        For Each saved As String In {"", "ja-JP"}
            RunUi(
                Sub()
                    Using dialogs = New Dialogs().On(Of Form_Option)(
                        Sub(f)
                            ' The expected row is: automatic ticked only for "", Japanese ticked
                            ' only for "ja-JP", and English never ticked.
                            Assert.Equal({saved = "", saved = "ja-JP", False}, {f.Rbtn_Lang_auto.Checked, f.Rbtn_Lang_ja.Checked, f.Rbtn_Lang_en.Checked})
                            ' Cancel, and OK with the choice unchanged, must both leave Language
                            ' as it was and show no message.
                            If saved = "" Then f.Btn_Option_Cancel.PerformClick() Else f.Btn_Option_OK.PerformClick()
                        End Sub)
                        ShowMain()
                        Main.OptionToolStripMenuItem1.PerformClick()
                        Assert.Empty(dialogs.Messages)
                        Assert.Equal(saved, Settings.Language)
                    End Using
                End Sub, saved)
        Next
    End Sub

    ''' <summary>The start selects the saved speed, which saves the settings: the speed, and Language as "AUTO".</summary>
    <Fact>
    Public Sub StartSavesTheSpeedAndKeepsAutoSaved()
        ' Mono keeps the saved settings in a user.config of a folder named after the test assembly.
        Dim files As Func(Of String()) = Function() IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories).
            Where(Function(f) f.Contains(GetType(OptionTests).Assembly.GetName().Name & "_")).ToArray()
        ' Earlier saved files are removed, so that Single below finds only the file this start
        ' writes.
        Array.ForEach(files(), AddressOf IO.File.Delete)
        ' Reloading after the delete makes the settings object start from its defaults, not from
        ' values of earlier tests.
        Settings.Reload()
        ' Nothing leaves Language unset, so what ends up saved comes from the start alone.
        RunUi(
            Sub()
                IO.File.WriteAllText("COM3", "")
                ShowMain()
            End Sub, Nothing)
        ' RS_speed appears in the file only if the start saved the settings.
        Assert.Contains("<setting name=""RS_speed"" serializeAs=""String"">", IO.File.ReadAllText(files().Single()))
        Settings.Reload()
        Assert.Equal("AUTO", Settings.Language)
    End Sub

    <Fact>
    Public Sub VersionShowsTheAssemblyVersionIconAndLogo()
        RunUi(
            Sub()
                Using dialogs = New Dialogs().On(Of Form_Version)(
                    Sub(f)
                        ' The label must show the program's assembly version after "Version ".
                        Assert.Equal("Version " & GetType(Form_Version).Assembly.GetName().Version.ToString(), f.Lbl_Ver.Text)
                        Assert.Equal(32, f.Icon.Width)
                        Assert.NotNull(f.PictureBox1.Image)
                        f.Btn_OK.PerformClick()
                    End Sub)
                    ShowMain()
                    Main.VersionToolStripMenuItem1.PerformClick()
                    ' A count of zero shows that the version form opened and its step ran.
                    Assert.Equal(0, dialogs.Pending)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainForm()
        RunUi(
            Sub()
                ShowMain()
                ' The reference is kept because reading Main again after the form is disposed
                ' would create a fresh default instance.
                Dim form As Form_Main = Main
                form.ExitToolStripMenuItem1.PerformClick()
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub

End Class
