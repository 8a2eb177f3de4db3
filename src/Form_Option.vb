''' <summary>
''' Lets the user choose the interface language (automatic, Japanese or English), which is stored in
''' the Language setting. On load, the radio button that matches the stored value is selected, and
''' an unrecognised value falls back to automatic. OK maps the selection back to the stored value
''' and shows a restart notice only when the value changed. Cancel closes without saving.
''' </summary>
Public Class Form_Option

    Private Sub Form_Option_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'アプリケーション設定から以前の設定を取得
        If My.Resources.Settings.Default.Language = "AUTO" Then
            Rbtn_Lang_auto.Checked = True
        ElseIf My.Resources.Settings.Default.Language = "ja-JP" Then
            Rbtn_Lang_ja.Checked = True
        ElseIf My.Resources.Settings.Default.Language = "en-US" Then
            Rbtn_Lang_en.Checked = True
        Else
            Rbtn_Lang_auto.Checked = True
        End If

    End Sub

    Private Sub Btn_Option_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Option_OK.Click
        Dim buf As String

        ' This mapping is the reverse of the one in the Load handler. Settings are saved on OK
        ' whether or not the language changed.
        If Rbtn_Lang_auto.Checked Then
            buf = "AUTO"
        ElseIf Rbtn_Lang_ja.Checked Then
            buf = "ja-JP"
        ElseIf Rbtn_Lang_en.Checked Then
            buf = "en-US"
        Else
            ' 初期起動時はここへ来る
            buf = "AUTO"            '初期設定は全て"Auto"
        End If

        '言語に変更があるか調べる
        If buf <> My.Resources.Settings.Default.Language Then
            'Application再起動を促すメッセージ
            MsgBox(My.Resources.LangChange)
            ' 言語を変更
            '----------Change Language----------
            My.Resources.Settings.Default.Language = buf

        End If
        '終了したのでアプリケーション設定を保存
        My.Resources.Settings.Default.Save()
        Me.Close()
    End Sub

    Private Sub Btn_Option_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Option_Cancel.Click
        Me.Close()
    End Sub


End Class
