''' <summary>
''' Drives Form_CommandTest against the instrument through Dialogs. The tests check what reaches the
''' instrument, what the log shows and which confirmations appear. The last test shows that the
''' tools refuse to open when the port has no instrument behind it.
''' </summary>
Public Class CommandTestTests

    <Fact>
    Public Sub SendsCommandsAndQueriesAndLogsThem()
        ' The log is copied out inside the step, because RunUi disposes every form before it
        ' returns.
        Dim log As String = Nothing
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn(), dialogs = New Dialogs().On(Of Form_CommandTest)(
                    Sub(f)
                        ' The first click sends the box's starting text; the expected log shows
                        ' that this is *IDN?.
                        f.Btn_sendandrcv.PerformClick()
                        ' Unticking the box sends ":HEADER OFF" at once, and the log shows it as a
                        ' sent line.
                        f.Cbx_queryheader.Checked = False
                        f.Cbx_command.Text = ":VOLT 250"
                        f.Btn_sendandrcv.PerformClick()
                        f.Cbx_command.Text = ":VOLT?"
                        ' With the header off, the reply is a bare "250".
                        f.Btn_sendandrcv.PerformClick()
                        f.Cbx_log_send.Checked = False
                        ' With send logging off, only the reply is logged, which gives the log its
                        ' second "250".
                        f.Btn_sendandrcv.PerformClick()
                        log = f.Tbx_log.Text
                        ' Clearing asks for confirmation first, and the Answer(OK) queued below
                        ' approves it.
                        f.Btn_clear.PerformClick()
                        Assert.Equal("", f.Tbx_log.Text)
                        f.Btn_close.PerformClick()
                    End Sub).Answer(DialogResult.OK)
                    Connect()
                    Main.CommandTestToolStripMenuItem.PerformClick()
                    Assert.Equal(0, dialogs.Pending)
                    Assert.Equal({"ログのクリアはCH4～10のみ実行されます。" & vbLf & "よろしいですか?"}, dialogs.Messages)
                    ' Closing the form turns the header back on, which the Query on the next line
                    ' needs in order to get ":VOLT 250".
                    Assert.Equal(":HEADER ON", instrument.Received.Last())
                    Assert.Equal(":VOLT 250", Query(":VOLT?"))
                End Using
            End Sub)
        ' Every log line ends with CR LF, so the trailing empty item gives the final line break.
        Assert.Equal(String.Join(vbCrLf, "*IDN?", "BRILAVEL,3154,100000001,V1.10", ":HEADER OFF", ":VOLT 250", ":VOLT?", "250", "250", ""), log)
    End Sub

    <Fact>
    Public Sub StarCommandAsksFirstAndCancelSendsNothing()
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn(), dialogs = New Dialogs().On(Of Form_CommandTest)(
                    Sub(f)
                        f.Cbx_command.Text = ":STAR"
                        f.Btn_sendandrcv.PerformClick()
                        ' Cancel on the confirmation leaves the log empty.
                        Assert.Equal("", f.Tbx_log.Text)
                        f.Btn_close.PerformClick()
                    End Sub).Answer(DialogResult.Cancel)
                    Connect()
                    Main.CommandTestToolStripMenuItem.PerformClick()
                    ' There is one message box, whose text joins the confirmation and a warning
                    ' with CR LF.
                    Assert.Equal({" " & vbLf & "サンプルアプリケーションを起動します。" & vbLf & "よろしいですか？" & vbCrLf & "Highで動作されている可能性があります。" & vbLf & "電源を切って確認してください。"}, dialogs.Messages)
                    ' Received waits before it copies the lines, so a late send would still show
                    ' up here.
                    Assert.DoesNotContain(":STAR", instrument.Received)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolsNeedAConnection()
        RunUi(
            Sub()
                Using dialogs As New Dialogs()
                    ' An empty file named COM3 is enough for the port to be listed, but nothing
                    ' answers on it.
                    IO.File.WriteAllText("COM3", "")
                    ShowMain()
                    Main.CommandTestToolStripMenuItem.PerformClick()
                    Main.BackupToolStripMenuItem.PerformClick()
                    Main.RestoreToolStripMenuItem.PerformClick()
                    ' Each of the three menu items shows the same failure message, the Japanese of
                    ' "Failed to open the file.", in that order.
                    Assert.Equal(Enumerable.Repeat("ファイルのオープンに失敗しました。", 3), dialogs.Messages)
                End Using
            End Sub)
    End Sub

End Class
