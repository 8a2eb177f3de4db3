''' <summary>
''' Shared fields for language strings and a version, plus the constant 1.1.
''' </summary>
Module Variable

    Public defaultlang As String

    Public aplilang As String

    Public version As Double
    'ファームウェア Ver 1.1で仕様変更があったため定義する。
    Public Const NEW_CMD_VERSION As Double = 1.1

End Module
