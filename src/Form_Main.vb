' Main window that connects to a measuring instrument over a serial port and opens the backup,
' restore, command test and option dialogs. On load it applies the language setting, lists COM
' ports found through WMI and puts the controls in the disconnected state. The open button builds
' an RS_232C connection from the chosen port and speed, checks the *IDN? reply for "3154" and runs
' InitCommand; any failure goes through the close handler. Two fields tie this together: rs holds
' the live connection used by every send and read wrapper, and isOpen gates the instrument
' dialogs.
Imports System.IO.Ports

Public Class Form_Main

    ''' <summary>
    ''' リソースファイルやシリアルポートの初期化
    ''' </summary>
    ''' <param name="sender">this</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The culture is set before anything else so that the My.Resources message strings shown
        ' later come out in the chosen language.
        Call LanguageSet()
        Call InitSerialPort()
        Call BtnStatus(False)

        ' BtnStatus(False) has just enabled the open button and both combos, so with an empty port
        ' list they are switched off again here.
        If Cbx_rs232c_port.Items.Count = 0 Then
            Btn_rs232c_open.Enabled = False
            Cbx_rs232c_speed.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 言語設定を行う。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LanguageSet()
        ' The value "AUTO" falls back to defaultlang; any other stored value is used directly as a
        ' culture name.
        If My.Resources.Settings.Default.Language = "AUTO" Then
            aplilang = defaultlang
        Else
            aplilang = My.Resources.Settings.Default.Language
        End If

        '上で決定した言語をリソースマネージャに適応する
        System.Threading.Thread.CurrentThread.CurrentCulture = _
            System.Globalization.CultureInfo.CreateSpecificCulture(aplilang)

        ' The UI culture is copied from the culture so that resource lookups and formatting use
        ' the same language.
        System.Threading.Thread.CurrentThread.CurrentUICulture = _
         System.Threading.Thread.CurrentThread.CurrentCulture

    End Sub

    ''' <summary>
    ''' True means connected: the open button and both combos are locked and the close button and
    ''' backup group are enabled; False is the reverse.
    ''' </summary>
    Private Sub BtnStatus(ByVal enable As Boolean)
        Btn_rs232c_open.Enabled = Not (enable)
        Cbx_rs232c_port.Enabled = Not (enable)
        Cbx_rs232c_speed.Enabled = Not (enable)
        Btn_rs232c_close.Enabled = enable
        Gbx_Backup.Enabled = enable
    End Sub

#Region " RS-232Cタブ"

    ''' <summary>
    ''' シリアルポートの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitSerialPort()
        ' The one-item placeholder is always replaced, because GetUseComNo assigns a new array
        ' through ByRef.
        Dim strPortAry() As String = {""}

        ''シリアルポートの取得
        GetUseComNo(strPortAry)

        ' WMI found no matching device, so the array is empty and the whole RS-232C group is
        ' disabled.
        If strPortAry.Count = 0 Then
            Gbx_rs232c.Enabled = False
        Else
            Gbx_rs232c.Enabled = True
            Cbx_rs232c_port.DataSource = strPortAry
            Cbx_rs232c_port.SelectedIndex = 0
            ' Assigning SelectedIndex raises the speed combo's SelectedIndexChanged handler, which
            ' writes the same index back to the settings and saves it.
            Cbx_rs232c_speed.SelectedIndex = My.Resources.Settings.Default.RS_speed
        End If
    End Sub

    ''' <summary>
    ''' 使用可能なCOMポートを取得する
    ''' </summary>
    ''' <param name="Rs_ary">ポート</param>
    ''' <remarks></remarks>
    Private Sub GetUseComNo(ByRef Rs_ary() As String)

        ' Each matching device's display name is collected as it stands, for example "USB Serial
        ' Port (COM3)"; SerialOpen later cuts the port name out of that text.
        Dim oc As New System.Collections.ArrayList

        Dim strPortName As String = "."
        Dim wmi, queryItems, x As Object
        Dim data As String
        ' The "." host makes the WMI query run against the local machine, through late-bound COM
        ' calls.
        wmi = GetObject("winmgmts:\\" & _
            strPortName & "\root\cimv2")
        'COM*が含まれるPNPデバイスに絞っている
        queryItems = wmi.ExecQuery("Select * from Win32_PNPEntity" & _
            " Where (ClassGuid = '{4D36E978-E325-11CE-BFC1-08002BE10318}')" & _
            " and (Name like '%(COM%)')")
        For Each x In queryItems
            data = x.Name
            oc.Add(data)
        Next
        ' This yields a typed String array, which is empty when the query returns nothing.
        Rs_ary = oc.ToArray(GetType(String))

    End Sub

#End Region

    ''' <summary>
    ''' 通信速度を設定を保存する
    ''' </summary>
    ''' <param name="sender">this</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub Cbx_rs232c_speed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_rs232c_speed.SelectedIndexChanged
        ' The speed index is saved on every change, so the next start restores the last choice.
        My.Resources.Settings.Default.RS_speed = Cbx_rs232c_speed.SelectedIndex
        My.Resources.Settings.Default.Save()
    End Sub

    ''' <summary>
    ''' 接続直後のコマンド設定
    ''' </summary>
    ''' <returns>コマンド実行結果</returns>
    ''' <remarks>接続直後のコマンドの設定</remarks>
    Private Function InitCommand() As Boolean
        Dim ret As Boolean = False
        ' CheckVersion runs before HEADER ON is sent, so the *IDN? reply it parses has no command
        ' header yet.
        Call CheckVersion()

        SendMsg(":HEADER ON") '返答にコマンドをつける

        ' *CLS clears the status registers first, so the following *ESR? must read exactly "0" for
        ' the connection to count as ready.
        SendMsg("*CLS")
        SendQueryMsg("*ESR?")
        If GetMsgBuf() = "0" Then
            ret = True
        Else
            MsgBox(My.Resources.ErrClearESR)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' STシリーズのバージョンを確認する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckVersion()
        Dim str As String = ""
        Call SendQueryMsg("*IDN?")
        ' The reply must have at least four comma-separated fields, and the fourth must be at
        ' least five characters long. For example, a fourth field "V1.02" gives Substring(1,4) =
        ' "1.02", which becomes the version number.
        str = GetMsgBuf().Split(",")(3)
        str = str.Substring(1, 4)
        version = str.StringToDouble(False)
    End Sub

    ''' <summary>
    ''' コマンドの設定と確認を行う
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="query">クエリー</param>
    ''' <returns>コマンド実行結果</returns>
    ''' <remarks></remarks>
    Private Function SetandCheck(ByVal command As String, ByVal query As String) As Boolean
        Dim ret As Boolean = False
        ' Headers are forced on so the query reply echoes the command name. The first *ESR? reads
        ' the event register before the command is sent.
        Call SendMsg(":HEAD ON")
        Call SendQueryMsg("*ESR?")
        Call SendMsg(command)
        Call SendQueryMsg(query)

        '実行の確認
        If command = GetMsgBuf() Then
            SendQueryMsg("*ESR?")
            If GetMsgBuf() = "0" Then
                ret = True
            End If
        End If
        Return ret
    End Function

    ''' <summary>
    ''' コマンドの設定と確認を行う(クエリーの１番目が返ってこない場合)
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="query">クエリー</param>
    ''' <returns>コマンド実行結果</returns>
    ''' <remarks></remarks>
    Private Function SetandCheck2(ByVal command As String, ByVal query As String) As Boolean
        Dim ret As Boolean = False
        ' The body is identical to SetandCheck: the same exact-match test of the reply and the
        ' same *ESR? check.
        Call SendMsg(":HEAD ON")
        Call SendQueryMsg("*ESR?")
        Call SendMsg(command)
        Call SendQueryMsg(query)

        '実行の確認
        If command = GetMsgBuf() Then
            SendQueryMsg("*ESR?")
            If GetMsgBuf() = "0" Then
                ret = True
            End If
        End If
        Return ret
    End Function

    ''' <summary>
    ''' STシリーズから情報を取得する
    ''' </summary>
    ''' <param name="query">クエリー</param>
    ''' <returns>クエリーの結果</returns>
    ''' <remarks></remarks>
    Private Function Getval(ByVal query As String) As String
        Dim Buf As String = ""
        Dim Cmd As String = ""
        Call SendQueryMsg(query)
        ' The header is stripped by turning "?" into a space. For example, the query ":ABC?" gives
        ' ":ABC ", so the reply ":ABC 5" returns "5". Every occurrence is removed, not only the
        ' leading one.
        Cmd = query.Replace("?", " ")
        Buf = GetMsgBuf().Replace(Cmd, "")
        Return Buf
    End Function


#Region " RS-232Cボタン"

    ''' <summary>
    ''' RS-232C open
    ''' </summary>
    ''' <param name="sender">this</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub Btn_rs232c_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_rs232c_open.Click
        Dim ret As Boolean = False

        ' The combos are locked while the port is being opened; the close handler unlocks them
        ' again if anything fails.
        Cbx_rs232c_port.Enabled = False
        Cbx_rs232c_speed.Enabled = False
        ret = SerialOpen()

        If ret = True Then
            ret = SendQueryMsg("*IDN?")
            If ret = True Then
                Dim c As String = GetMsgBuf()
                ' IndexOf must be greater than 0, so "3154" counts only when it appears after the
                ' first character of the reply.
                If c.IndexOf("3154") > 0 Then
                    'コマンド設定
                    If InitCommand() Then
                        BtnStatus(True)
                        ret = True
                    Else
                        ret = False
                    End If
                Else
                    '3154以外を接続している場合はエラー
                    MsgBox(My.Resources.RS232CModelError)
                    ret = False
                End If
            Else
                MsgBox(My.Resources.ConnectErr1 + ControlChars.CrLf + _
                       My.Resources.ConnectErr2 + ControlChars.CrLf + _
                       My.Resources.ConnectErr3 + ControlChars.CrLf + My.Resources.ConnectErrRs)
            End If
        End If
        ' Each failure path, including a failed *IDN? send where ret is already False, closes the
        ' port and resets the controls through the close handler.
        If (ret = False) Then
            Call Btn_rs232c_close_Click(sender, e)
        End If

        ' isOpen becomes True only after the model check and InitCommand have both succeeded.
        isOpen = ret
    End Sub

    ''' <summary>
    ''' RS-232C close
    ''' </summary>
    ''' <param name="sender">this</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub Btn_rs232c_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_rs232c_close.Click

        ' rs is assigned only in SerialOpen, so this handler relies on an open attempt having been
        ' made first.
        SerialClose()
        Cbx_rs232c_port.Enabled = True
        Cbx_rs232c_speed.Enabled = True
        ' BtnStatus(False) switches the controls back to the disconnected layout.
        BtnStatus(False)
        isOpen = False

    End Sub

    ''' <summary>
    ''' STシリーズへ接続する
    ''' </summary>
    ''' <returns>True(成功) False(失敗)</returns>
    ''' <remarks></remarks>
    Private Function SerialOpen() As Boolean
        Dim ret As Boolean = False

        Dim first, last As Integer
        Dim comstring As String
        Dim baud As Integer

        first = Cbx_rs232c_port.Text.IndexOf("(COM")
        last = Cbx_rs232c_port.Text.LastIndexOf(")")
        ' With "USB Serial Port (COM3)", first is 16 and last is 21, so Substring(17, 4) gives
        ' "COM3".
        comstring = Cbx_rs232c_port.Text.Substring(first + 1, last - first - 1)

        ' The speed combo text must be a whole number, such as "9600"; any other text makes
        ' Integer.Parse throw.
        baud = Integer.Parse(Cbx_rs232c_speed.Text)

        ' A new RS_232C replaces the previous reference on every open attempt.
        rs = New RS_232C(comstring, baud)

        ret = rs.Open()
        Return ret
    End Function

    ''' <summary>
    ''' STシリーズとのモジュール接続を解除する
    ''' </summary>
    ''' <returns>True(成功) False(失敗)</returns>
    ''' <remarks></remarks>
    Private Function SerialClose() As Boolean
        Return rs.Close()
    End Function

    ''' <summary>
    ''' 測定機器に命令を送る
    ''' </summary>
    ''' <param name="strMsg">送信するコマンド</param>
    ''' <remarks></remarks>
    Public Function SendMsg(ByVal strMsg As String)
        ' The wrappers declare no return type, so rs's result comes back as Object; the open
        ' handler compares it with True.
        Return rs.SendMsg(strMsg)
    End Function

    ''' <summary>
    ''' 測定器に問い合わせ命令を送る
    ''' </summary>
    ''' <param name="strMsg">送信する問い合わせコマンド</param>
    ''' <remarks></remarks>
    Public Function SendQueryMsg(ByVal strMsg As String)
        Return rs.SendQueryMsg(strMsg)
    End Function

    ''' <summary>
    ''' 測定器からの応答を戻す
    ''' </summary>
    ''' <returns>測定器からの応答</returns>
    ''' <remarks></remarks>
    Public Function GetMsgBuf() As String
        Return rs.GetMsgBuf()
    End Function

#End Region

#Region "メニュー関連"

    Private Sub OptionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionToolStripMenuItem1.Click
        ' Each dialog is shown modally, centred on this form, and disposed once it closes.
        Form_Option.StartPosition = FormStartPosition.CenterParent
        Form_Option.ShowDialog()
        Form_Option.Dispose()

        ' The language setting is re-applied in case the option dialog changed it.
        Call LanguageSet()
        Me.Refresh()

    End Sub

    Private Sub CommandTestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandTestToolStripMenuItem.Click
        ' The instrument dialogs open only while isOpen is set; otherwise an error message is
        ' shown.
        If isOpen Then
            Form_CommandTest.StartPosition = FormStartPosition.CenterParent
            Form_CommandTest.ShowDialog()
            Form_CommandTest.Dispose()
            Me.Refresh()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If

    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        If isOpen Then
            Form_Backup.StartPosition = FormStartPosition.CenterParent
            Form_Backup.ShowDialog()
            Form_Backup.Dispose()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If

    End Sub

    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        If isOpen Then
            ' Btn_file is the form shown for restore, both here and in Btn_Restore_Click.
            Btn_file.StartPosition = FormStartPosition.CenterParent
            Btn_file.ShowDialog()
            Btn_file.Dispose()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If
    End Sub

    Private Sub VersionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionToolStripMenuItem1.Click
        Form_Version.StartPosition = FormStartPosition.CenterParent
        Form_Version.ShowDialog()
        Form_Version.Dispose()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Btn_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Backup.Click
        If isOpen Then
            Form_Backup.StartPosition = FormStartPosition.CenterParent
            Form_Backup.ShowDialog()
            Form_Backup.Dispose()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If
    End Sub

    Private Sub Btn_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Restore.Click
        If isOpen Then
            Btn_file.StartPosition = FormStartPosition.CenterParent
            Btn_file.ShowDialog()
            Btn_file.Dispose()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' rs is the single connection that the open, close, send and read methods all go through.
    ''' </summary>
    Dim rs As RS_232C
    Private isOpen As Boolean = False

End Class
