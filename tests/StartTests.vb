''' <summary>
''' Checks the main form at start, with and without a COM3 entry in the working folder, which the
''' WMI module reports as a port.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormListsThePortsOfItsFolder()
        RunUi(
            Sub()
                IO.File.WriteAllText("COM3", "")
                ShowMain()
                Assert.Equal("ST5520 サンプルアプリケーション", Main.Text)
                Assert.Equal("接続", Main.Btn_rs232c_open.Text)
                Assert.True(Main.Gbx_rs232c.Enabled)
                ' The port shows under its Windows-style name, the only entry in the list.
                Assert.Equal({"Communications Port (COM3)"}, Main.Cbx_rs232c_port.Items.Cast(Of String)())
                ' The speed box starts at 9600.
                Assert.Equal("9600", Main.Cbx_rs232c_speed.Text)
                Assert.False(Main.Gbx_Backup.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub NoPortDisablesTheRs232cGroup()
        RunUi(
            Sub()
                ' The fresh folder has no COM entry, so the RS-232C group starts disabled.
                ShowMain()
                Assert.False(Main.Gbx_rs232c.Enabled)
            End Sub)
    End Sub

End Class
