' Restores instrument settings from a Shift-JIS backup file by sending its colon-prefixed command
' lines through Form_Main.SendMsg. Choosing a file runs CheckOption, which scans the file for the
' section markers #[PANEL], #[MEAS], #[SYS] and #[IO] and enables and ticks the checkbox for each
' marker found. Every checkbox change runs CheckCbx, which sets whether the restore button is
' enabled. After confirmation, Restore checks the header and replays only the commands under
' ticked sections. m_Measset carries values between Form_Backup and Restore.
Imports System.Text

Public Class Btn_file
    ''' <summary>
    ''' Filled by Form_Backup.InitMeasset on load and refreshed by GetValues at the start of
    ''' Restore. Restore passes it to SetValues at the end only when the MEAS section was not
    ''' replayed.
    ''' </summary>
    Dim m_Measset As New Dictionary(Of String, String)

    Private Sub Form_Restore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'メインオブジェクトが読み込んだ設定を利用
        Form_Backup.InitMeasset(m_Measset)
        ' Stays disabled until a file is chosen and CheckOption finds at least one section marker.
        Me.Btn_restore.Enabled = False
    End Sub

    Private Sub Btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_close.Click
        Me.Close()
    End Sub

    Private Sub Btn_restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_restore.Click
        Dim DGResult As New DialogResult

        ' Button2 is Cancel, so pressing Enter does not start a restore by accident.
        DGResult = MessageBox.Show(My.Resources.InfoRestoreCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If DGResult = Windows.Forms.DialogResult.OK Then
            Restore()
            MsgBox(My.Resources.InfoRestoreEnd)
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '↓OpenFileDialog の例

        '拡張子を設定(*.xはxで終わるファイル)
        OpenFileDialog.Filter = "Backup (*.bak)|*.bak"
        OpenFileDialog.Title = My.Resources.Restore
        'ダイアログを表示する
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Tbx_filename.Text = OpenFileDialog.FileName
            ' CheckOption reopens the file by its path. Its checkbox changes raise CheckedChanged,
            ' which updates the restore button.
            CheckOption()
        End If



    End Sub

    '内部関数

    Private Sub Restore()

        Dim strInput As String = ""

        Dim sp As String()
        Dim CommandFlg As Boolean = False
        'バックアップファイルを開く
        Form_Main.SendMsg(":HEAD ON")
        ' Takes the current values before any command is replayed, so that they can be handed back
        ' to SetValues at the end.
        Form_Backup.GetValues(m_Measset)
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(Tbx_filename.text, System.Text.Encoding.GetEncoding("shift_jis"))
        'データを読み込み

        strInput = sr.ReadLine
        ' The first line must start with "#BRILAVEL,3154"; the length check keeps sp(1) in range
        ' on a line without a comma.
        sp = strInput.Split(",")
        'チェック用切り分け
        If sp.Length > 1 AndAlso (sp(0) = "#BRILAVEL" And sp(1) = "3154") Then
            '
            While sr.Peek() > -1
                strInput = sr.ReadLine
                ' Any line containing "#" counts as a section marker. A ticked section turns
                ' CommandFlg on, and any other marker turns it off. For example, with MEAS
                ' unticked, commands after "#[MEAS]" are skipped until a ticked marker such as
                ' "#[SYS]" turns sending back on.
                If strInput.IndexOf("#") >= 0 Then
                    '
                    If strInput.IndexOf("#[PANEL]") >= 0 And Cbx_panel.Checked Then
                        CommandFlg = True
                    ElseIf strInput.IndexOf("#[MEAS]") >= 0 And Cbx_meas.Checked Then
                        'モードが少し大きく変わるためウェイトを掛ける
                        System.Threading.Thread.Sleep(500)
                        CommandFlg = True
                    ElseIf strInput.IndexOf("#[SYS]") >= 0 And Cbx_sys.Checked Then
                        CommandFlg = True
                    ElseIf strInput.IndexOf("#[IO]") >= 0 And Cbx_io.Checked Then
                        CommandFlg = True
                    Else
                        CommandFlg = False
                    End If
                Else
                    If CommandFlg Then
                        'コロンから始まるコマンドを送信
                        If strInput.IndexOf(":") = 0 Then
                            Form_Main.SendMsg(strInput)
                        End If
                    End If

                End If

            End While
        Else
            'ヘッダが違う場合は読み込みを行わない

            'エラーメッセージ
            MsgBox(My.Resources.ErrBackupfile)
        End If
        'ファイルを閉じる
        sr.Close()

        ' True when MEAS was absent from the file or unticked. The values taken before replay are
        ' then applied. When MEAS was replayed, the file's measurement settings are left as they
        ' are.
        If Cbx_meas.Enabled = False Or Cbx_meas.Checked = False Then
            '測定項目が変わる場合は測定を一度中止などが必要なので再実行
            '個別設定の読み込みは最後に行う
            System.Threading.Thread.Sleep(500)
            Form_Backup.SetValues(m_Measset)
        End If

    End Sub


    ''' <summary>
    ''' Resets all four boxes to disabled and unticked, then enables and ticks each box whose marker
    ''' appears anywhere in a line. A file with no markers leaves every box off and the restore
    ''' button disabled.
    ''' </summary>
    Private Sub CheckOption()
        Dim strInput As String = ""
        '
        'バックアップファイルを開く
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(Tbx_filename.text, System.Text.Encoding.GetEncoding("shift_jis"))
        ' 初期状態
        Cbx_panel.Enabled = False
        Cbx_meas.Enabled = False
        Cbx_sys.Enabled = False
        Cbx_io.Enabled = False
        Cbx_panel.Checked = False
        Cbx_meas.Checked = False
        Cbx_sys.Checked = False
        Cbx_io.Checked = False
        'データを読み込み
        While sr.Peek() > -1
            strInput = sr.ReadLine
            '
            If strInput.IndexOf("#[PANEL]") >= 0 Then
                Cbx_panel.Enabled = True
                Cbx_panel.Checked = True
            ElseIf strInput.IndexOf("#[MEAS]") >= 0 Then
                Cbx_meas.Enabled = True
                Cbx_meas.Checked = True
            ElseIf strInput.IndexOf("#[SYS]") >= 0 Then
                Cbx_sys.Enabled = True
                Cbx_sys.Checked = True
            ElseIf strInput.IndexOf("#[IO]") >= 0 Then
                Cbx_io.Enabled = True
                Cbx_io.Checked = True
            End If
        End While
        'ファイルを閉じる
        sr.Close()

    End Sub


    Private Sub Cbx_meas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_meas.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_sys_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_sys.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_panel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_panel.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_io_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_io.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_keylock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckCbx()
    End Sub

    ''' <summary>
    ''' Counting Enabled keeps a ticked box whose section is missing from the chosen file from
    ''' enabling the restore button.
    ''' </summary>
    Private Sub CheckCbx()
        '実行ボタンの状態変更

        Btn_restore.Enabled = (Cbx_meas.Checked And Cbx_meas.Enabled) Or _
        (Cbx_sys.Checked And Cbx_sys.Enabled) Or _
        (Cbx_io.Checked And Cbx_io.Enabled) Or _
        (Cbx_panel.Checked And Cbx_panel.Enabled)

    End Sub

End Class
