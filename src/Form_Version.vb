''' <summary>
''' Shows an about dialog: on load it reads the running assembly's version, sets the form icon from
''' resources and writes "Version " plus that version into the label, and the OK button closes the
''' form.
''' </summary>
Public Class Form_Version
    '----ASSEMBLU INFO------
    Private Sub Form_Version_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim asm As System.Reflection.Assembly
        Dim asmName As System.Reflection.AssemblyName
        Dim asmVersion As Version
        ' 実行中のアセンブリ情報
        asm = System.Reflection.Assembly.GetExecutingAssembly()
        ' The version comes from the executing assembly's metadata, so the label follows whatever
        ' version the build stamps in.
        asmName = asm.GetName()
        ' バージョンの取得
        asmVersion = asmName.Version
        ' アイコンのコピー
        Me.Icon = My.Resources.icon
        ' バージョンのセット
        Lbl_Ver.Text = "Version " & asmVersion.ToString()

    End Sub

    Private Sub Btn_OK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Me.Close()
    End Sub
End Class
