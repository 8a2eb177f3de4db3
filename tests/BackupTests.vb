''' <summary>
''' Checks backup through the real window. Dialogs presses the buttons of Form_Backup and accepts
''' its save dialog and message box, while the test connects, changes settings on the instrument and
''' starts the backup. The test then reads the written file and compares it line by line. Meas
''' builds the measurement block a backup holds, and RestoreTests reuses it to write its own backup
''' files.
''' </summary>
Public Class BackupTests

    ''' <summary>
    ''' The backup files are read with this encoding, and RestoreTests writes its file with the same
    ''' one.
    ''' </summary>
    Private Shared ReadOnly ShiftJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>The measurement settings as the stand-in holds them from its start, but the voltage.</summary>
    Friend Shared Function Meas(ByVal volt As String) As String()
        ' This is the order the backup file must hold, not the order of the instrument's own
        ' table, where COMP:BEEP comes before the thresholds. ":COMP? 25" is answered with a bare
        ' "OFF", so the program has to build ":COMP 25,OFF" itself.
        Return {":VOLT " & volt, ":MOHM:RANG AUTO", ":SPE FAST", ":TIM OFF", ":DEL OFF", ":COMP 25,OFF", ":COMP 50,OFF",
                ":COMP 100,OFF", ":COMP 250,OFF", ":COMP 500,OFF", ":COMP 1000,OFF", ":COMP:BEEP OFF"}
    End Function

    <Fact>
    Public Sub BackupWritesPanelsAndSettingsAndKeepsTheCurrentOnes()
        RunUi(
            Sub()
                ' The steps run in order. First the backup form's buttons are pressed, and the
                ' backup click opens the save dialog, which the next step accepts under its
                ' proposed name. Then the finish message box is answered OK, and only after that
                ' does Btn_close run.
                Using instrument As New InstrumentStandIn(), dialogs = New Dialogs().On(Of Form_Backup)(
                    Sub(f)
                        f.Btn_backup.PerformClick()
                        f.Btn_close.PerformClick()
                    End Sub).File(Function() Forms.Form_Backup.SaveFileDialog).Answer(DialogResult.OK)
                    Connect()
                    ' Panel 3 is stored while the voltage is 250, and the current voltage then
                    ' becomes 1000. This makes the PANEL and MEAS sections differ: 250 in one,
                    ' 1000 in the other.
                    Main.SendMsg(":VOLT 250")
                    Main.SendMsg(":SAVE 3")
                    Main.SendMsg(":VOLT 1000")
                    Main.Btn_Backup.PerformClick()
                    Assert.Equal({"バックアップを終了します。"}, dialogs.Messages)
                    ' The header is on after Connect, so the reply carries the name. After the
                    ' backup, the current voltage must still be 1000, not the 250 held in panel 3.
                    Assert.Equal(":VOLT 1000", Query(":VOLT?"))
                End Using
                ' Only panel 3 is stored, so only one panel section appears, numbered with two
                ' digits. The first line is "#" followed by the *IDN? reply.
                Dim expected As New List(Of String) From {"#BRILAVEL,3154,100000001,V1.10", "#[PANEL]03----------------------------------------"}
                expected.AddRange(Meas("250"))
                ' ":SAVE 3" closes the panel section, so a restore stores the settings above it
                ' back into panel 3.
                expected.AddRange({":SAVE 3", "#[MEAS]----------------------------------------"})
                expected.AddRange(Meas("1000"))
                ' Firmware 1.10 is at least 1.1, so the instrument holds VOLT:SIGN and AOUT:RANG,
                ' and they appear in the IO section.
                expected.AddRange({"#[SYS]----------------------------------------", ":KEY:BEEP ON",
                                   "#[IO]----------------------------------------", ":PROB OFF", ":IO:SIGN OFF", ":VOLT:SIGN OFF", ":AOUT:RANG AUTO"})
                ' The proposed name is the *IDN? fields joined by underscores, followed by the
                ' day's date.
                Dim name As String = "BRILAVEL_3154_100000001_V1.10_" & DateTime.Now.ToString("yyyy-MM-dd")
                Assert.Equal(expected, IO.File.ReadAllLines(name, ShiftJis))
            End Sub)
    End Sub

    <Fact>
    Public Sub OnlyTickedSectionsAndOlderFirmwaresIoSection()
        RunUi(
            Sub()
                ' Firmware "1.00" parses as 1.0, which is below 1.1, so this instrument has
                ' neither VOLT:SIGN nor AOUT:RANG.
                Using instrument As New InstrumentStandIn("3154", "1.00"), dialogs = New Dialogs().On(Of Form_Backup)(
                    Sub(f)
                        f.Cbx_panel.Checked = False
                        f.Cbx_meas.Checked = False
                        f.Cbx_sys.Checked = False
                        f.Cbx_io.Checked = False
                        ' With all four boxes unticked, backup is disabled; ticking IO alone
                        ' enables it again.
                        Assert.False(f.Btn_backup.Enabled)
                        f.Cbx_io.Checked = True
                        f.Btn_backup.PerformClick()
                        f.Btn_close.PerformClick()
                    End Sub).File(Function() Forms.Form_Backup.SaveFileDialog, "old.bak").Answer(DialogResult.OK)
                    Connect()
                    Main.BackupToolStripMenuItem.PerformClick()
                    ' A count of zero shows that every queued step ran, including the save dialog
                    ' and the message box.
                    Assert.Equal(0, dialogs.Pending)
                End Using
                ' The SYS line is absent, so only the ticked section is written.
                Assert.Equal({"#BRILAVEL,3154,100000001,V1.00", "#[IO]----------------------------------------", ":PROB OFF", ":IO:SIGN OFF"},
                             IO.File.ReadAllLines("old.bak", ShiftJis))
            End Sub)
    End Sub

End Class
