' Wraps a serial port that opens with the name and speed kept by the constructor and then
' exchanges text lines ending in CR/LF. SendQueryMsg writes a line through SendMsg and reads the
' reply into a shared buffer. GetMsgBuf returns that buffer and ClearMsgBuf empties it, so it
' holds only the latest reply. Errors are shown in a message box and reported as a False return
' rather than thrown.
Imports System.IO.Ports

Public Class RS_232C

    Inherits SerialPort

    Private m_MsgBuf As String
    Private m_Port As String
    Private m_Speed As Integer

    ''' <summary>
    ''' Only stores the settings; the port is not touched until Open applies them.
    ''' </summary>
    Public Sub New(ByVal PortName As String, ByVal Speed As Integer)

        ' ポート情報保持
        m_Port = PortName
        m_Speed = Speed

    End Sub

    ''' <summary>
    ''' ポートオープン
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Open() As Boolean
        Dim ret As Boolean = False

        'シリアルポートオープン
        PortName = m_Port
        BaudRate = m_Speed
        ' WriteLine in SendMsg appends this CR/LF, which is the same terminator SendQueryMsg waits
        ' for.
        NewLine = vbCrLf
        Handshake = IO.Ports.Handshake.None
        ' A read that waits longer than 3000 ms throws, and SendQueryMsg catches it and reports
        ' False.
        ReadTimeout = 3000

        ' 受信バッファクリア
        ClearMsgBuf()
        ' ポートオープン
        Try
            MyBase.Open()
        Catch ex As Exception
            ' 例外エラーの場合
            MsgBox(ex.Message)
            ret = False
        End Try

        ' 接続確認
        If IsOpen = True Then
            ' The result comes from IsOpen rather than from whether the Try succeeded, so True
            ' means the port really is open.
            ret = True
        End If

        Return ret
    End Function

    ''' <summary>
    ''' ポートクローズ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Close() As Boolean
        Dim ret As Boolean = False

        Try
            ' Calling this on a port that is not open returns False and leaves the port alone.
            If IsOpen = True Then
                '切断
                MyBase.Close()
                ret = True
            End If
        Catch ex As Exception
            ' 例外エラーの場合
            MsgBox(ex.Message)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' メッセージ送信処理
    ''' </summary>
    ''' <param name="strMsg">送信するメッセージ</param>
    ''' <returns>正常に送信できた場合 TRUE　異常の場合 FALSE</returns>
    ''' <remarks></remarks>
    Public Function SendMsg(ByVal strMsg As String) As Boolean
        Dim bln As Boolean = False

        Try

            ' ポート出力(末尾に<CR><LF>が付く)
            WriteLine(strMsg)

            bln = True

        Catch ex As Exception
            ' 例外エラーの場合
            MsgBox(ex.Message)
            bln = False
        End Try

        Return bln
    End Function

    ''' <summary>
    ''' メッセージ送信処理(Query)
    ''' </summary>
    ''' <param name="strMsg">送信するメッセージ</param>
    ''' <returns>正常に送信できた場合 TRUE　異常の場合 FALSE</returns>
    ''' <remarks></remarks>
    Public Function SendQueryMsg(ByVal strMsg As String) As Boolean
        Dim bln As Boolean = False
        Dim Rbuf As Integer

        Try

            ' メッセージ送信
            bln = SendMsg(strMsg)

            ' 送信処理がOK なら
            If bln = True Then
                ' 受信バッファクリア
                m_MsgBuf = Nothing
                ' Reads one byte at a time until LF, dropping CR and appending every other byte as
                ' a character. A reply of OK followed by CR LF leaves "OK", while a reply of only
                ' CR LF leaves the buffer Nothing.
                Do
                    ' データを１バイト読む
                    Rbuf = ReadByte()

                    If Chr(Rbuf) = vbLf Then
                        bln = True
                        Exit Do
                    ElseIf Chr(Rbuf) = vbCr Then
                        Continue Do
                    Else
                        ' 受信メッセージ蓄積
                        m_MsgBuf = m_MsgBuf + Chr(Rbuf)
                    End If
                Loop
            End If

        Catch ex As Exception
            ' 例外エラーの場合
            MsgBox(ex.Message)
            bln = False
        End Try
        Return bln
    End Function

    ''' <summary>
    ''' 受信データをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearMsgBuf()
        ' バッファーをクリア
        m_MsgBuf = Nothing
    End Sub

    ''' <summary>
    ''' 受信データを取得する
    ''' </summary>
    ''' <returns>メッセージバッファ</returns>
    ''' <remarks></remarks>
    Public Function GetMsgBuf() As String
        Return m_MsgBuf
    End Function

End Class
