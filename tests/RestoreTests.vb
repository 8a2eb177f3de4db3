''' <summary>
''' Checks restore. Restore writes a backup file shaped like BackupTests' expected output, with IO
''' values that differ from the instrument's and no SYS section. It then drives the file dialog, the
''' restore form and two message boxes. The tests query the instrument afterwards to see which
''' sections reached it.
''' </summary>
Public Class RestoreTests

    ''' <summary>
    ''' The restore compares the file's first line with the connected instrument;
    ''' WrongHeaderSendsNothingFromTheFile changes the model to 3155 to break the match.
    ''' </summary>
    Private Const Header As String = "#BRILAVEL,3154,100000001,V1.10"

    ''' <summary>
    ''' Writes a backup file with a panel, MEAS and IO section (no SYS), restores it with the boxes
    ''' left as the file sets them but those that untick names, and returns the messages shown.
    ''' </summary>
    Private Shared Function Restore(ByVal firstLine As String, ParamArray untick() As String) As List(Of String)
        Dim lines As New List(Of String) From {firstLine, "#[PANEL]03----------------------------------------"}
        lines.AddRange(BackupTests.Meas("250"))
        lines.AddRange({":SAVE 3", "#[MEAS]----------------------------------------"})
        lines.AddRange(BackupTests.Meas("1000"))
        ' The instrument starts with OFF, OFF, OFF and AUTO, so any of these values shows that the
        ' IO section was sent.
        lines.AddRange({"#[IO]----------------------------------------", ":PROB ON", ":IO:SIGN ON", ":VOLT:SIGN ON", ":AOUT:RANG 2"})
        IO.File.WriteAllLines("x.bak", lines, Text.Encoding.GetEncoding("shift_jis"))
        Using dialogs = New Dialogs().On(Of Btn_file)(
            Sub(r)
                r.Button1.PerformClick()
                ' Only sections present in the file are enabled and ticked. SYS is absent, so its
                ' box is neither.
                Assert.Equal({True, True, False, True}, {r.Cbx_panel, r.Cbx_meas, r.Cbx_sys, r.Cbx_io}.Select(Function(c) c.Enabled And c.Checked))
                ' Boxes are unticked by their control Name, for example "Cbx_meas".
                For Each box As CheckBox In {r.Cbx_panel, r.Cbx_meas, r.Cbx_sys, r.Cbx_io}.Where(Function(c) untick.Contains(c.Name))
                    box.Checked = False
                Next
                r.Btn_restore.PerformClick()
                r.Btn_close.PerformClick()
            End Sub).File(Function() Forms.Btn_file.OpenFileDialog, "x.bak").Answer(DialogResult.OK).Answer(DialogResult.OK)
            Main.Btn_Restore.PerformClick()
            Assert.Equal(0, dialogs.Pending)
            Return dialogs.Messages
        End Using
    End Function

    <Fact>
    Public Sub RestoreSendsTheTickedSectionsAndStoresThePanels()
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn()
                    Connect()
                    ' The two texts are the confirmation and the finish message, which asks for a
                    ' new connection.
                    Assert.Equal({"復元を行います。" & vbLf & "よろしいですか?", "復元を終了します。再度接続してください。"}, Restore(Header))
                    ' The values come from different sections: 1000 from MEAS, ON and 2 from IO,
                    ' and "1" shows that panel 3 was stored.
                    Assert.Equal({":VOLT 1000", ":PROB ON", ":AOUT:RANG 2", "1"}, {":VOLT?", ":PROB?", ":AOUT:RANG?", ":SAVE? 3"}.Select(AddressOf Query))
                    Main.SendMsg(":LOAD 3")
                    ' Loading panel 3 brings back the 250 written in the panel section.
                    Assert.Equal(":VOLT 250", Query(":VOLT?"))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub UntickedMeasGetsTheSettingsCapturedBefore()
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn()
                    Connect()
                    ' Restoring the panel sends VOLT 250 and then SAVE 3. With MEAS unticked, the
                    ' voltage must still return to the 500 it had before, and PROB must stay OFF
                    ' because IO is unticked.
                    Restore(Header, "Cbx_meas", "Cbx_io")
                    Assert.Equal({":VOLT 500", ":PROB OFF", "1"}, {":VOLT?", ":PROB?", ":SAVE? 3"}.Select(AddressOf Query))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub WrongHeaderSendsNothingFromTheFile()
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn()
                    Connect()
                    ' Index 1 is the message after the confirmation, here a failure instead of the
                    ' finish message.
                    Assert.Equal("バックアップファイルの新規作成に失敗しました。", Restore("#BRILAVEL,3155,100000001,V1.10")(1))
                    Assert.DoesNotContain(":SAVE 3", instrument.Received)
                    ' The voltage stays 500, so no setting from the file was sent.
                    Assert.Equal(":VOLT 500", Query(":VOLT?"))
                End Using
            End Sub)
    End Sub

End Class
