''' <summary>
''' Checks connecting and disconnecting. AssertConnected compares Form_Main's private port object
''' and isOpen flag, read by reflection, with its buttons and group. Each test gives the instrument
''' a model, a firmware or refused commands that lead to one outcome.
''' </summary>
Public Class ConnectTests

    Private Shared Function MainField(ByVal name As String) As Object
        ' Both fields are private instance fields of Form_Main, so their names must match the
        ' form's exactly.
        Return GetType(Form_Main).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main)
    End Function

    Private Shared Sub AssertConnected(ByVal connected As Boolean)
        Assert.Equal(connected, CType(MainField("rs"), RS_232C).IsOpen)
        Assert.Equal(connected, Main.Btn_rs232c_close.Enabled)
        Assert.Equal(connected, Main.Gbx_Backup.Enabled)
        ' The open button is always the opposite of the close button and the Backup group.
        Assert.Equal(Not connected, Main.Btn_rs232c_open.Enabled)
        Assert.Equal(connected, MainField("isOpen"))
    End Sub

    <Fact>
    Public Sub ConnectIdentifiesTheInstrumentAndSetsItUp()
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn(), dialogs As New Dialogs()
                    Connect()
                    AssertConnected(True)
                    ' The firmware "1.10" from *IDN? is read as the number 1.1.
                    Assert.Equal(1.1, Variable.version)
                    ' The exact sequence is checked, so any extra or reordered command during the
                    ' connection fails the test.
                    Assert.Equal({"*IDN?", "*IDN?", ":HEADER ON", "*CLS", "*ESR?"}, instrument.Received)
                    Assert.Empty(dialogs.Messages)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePortAndConnectWorksAgain()
        RunUi(
            Sub()
                Using instrument As New InstrumentStandIn()
                    Connect()
                    Main.Btn_rs232c_close.PerformClick()
                    AssertConnected(False)
                    Main.Btn_rs232c_open.PerformClick()
                    AssertConnected(True)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub WrongModelIsRefusedAndThePortClosed()
        RunUi(
            Sub()
                ' Model 3155 is refused after *IDN?; the error box is answered OK, and the port
                ' must end up closed.
                Using instrument As New InstrumentStandIn("3155"), dialogs = New Dialogs().Answer(DialogResult.OK)
                    Connect()
                    Assert.Equal({"RS232C通信機能がついていないモデルです。"}, dialogs.Messages)
                    AssertConnected(False)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub StatusErrorAfterClearingIsReportedAndThePortClosed()
        RunUi(
            Sub()
                ' A refused *CLS goes to the instrument's fallback branch, which sets bit 32 and
                ' sends no reply. The *ESR? that follows then reads 32 instead of 0, and the
                ' program reports the failure.
                Using instrument As New InstrumentStandIn("3154", "1.10", "*CLS"), dialogs = New Dialogs().Answer(DialogResult.OK)
                    Connect()
                    Assert.Equal({"ESRの初期化に失敗しました。"}, dialogs.Messages)
                    AssertConnected(False)
                End Using
            End Sub)
    End Sub

End Class
