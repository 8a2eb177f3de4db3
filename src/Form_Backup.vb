''' <summary>
''' Backs up an instrument's settings to a Shift-JIS text file by sending query commands through
''' Form_Main and writing the replies. Each dictionary maps a query command to its latest reply:
''' GetValues fills the replies, WriteValues writes them one per line, and SetValues sends the
''' stored replies back. Loading the form adds the keys and sends ":HEAD ON"; the backup button
''' reads the identity for a default file name, then Backup writes one section per ticked box. Panel
''' backup loads each saved panel in turn, so the current measurement settings are read first and
''' resent afterwards.
''' </summary>
Public Class Form_Backup
    Private m_Idn As New Dictionary(Of String, String)
    Private m_Measset As New Dictionary(Of String, String)
    Private m_MeassetPanel As New Dictionary(Of String, String)
    Private m_Sysset As New Dictionary(Of String, String)
    Private m_Iosset As New Dictionary(Of String, String)

    Private Sub Form_Backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設定項目（設定のみの時に使う）

        'Idn
        InitIdn(m_Idn)

        'MEAS
        InitMeasset(m_Measset)

        'PANEL
        InitMeasset(m_MeassetPanel)

        'SYS
        InitSysset(m_Sysset)

        'IO
        InitIoset(m_Iosset)

        Form_Main.SendMsg(":HEAD ON")
    End Sub

    Private Sub Btn_backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_backup.Click
        Dim savetime As String
        Dim savename As String = ""
        Dim filename As String = ""

        Form_Main.SendMsg(":HEAD ON")

        '機種名取得
        GetValues(m_Idn)
        ' Commas in the identity reply become underscores for the default file name, so "A,B,1"
        ' gives "A_B_1".
        filename = m_Idn("*IDN?").Replace(",", "_")

        savetime = DateTime.Now.ToString("yyyy-MM-dd")

        SaveFileDialog.Filter = "Backup (*.bak)|*.bak"
        SaveFileDialog.Title = My.Resources.Resources.Saveas
        ' The suggested name is the identity, an underscore, then today's date as yyyy-MM-dd.
        SaveFileDialog.FileName = filename & "_" & savetime

        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            savename = SaveFileDialog.FileName
            Backup(savename)
            ' The message only shows if Backup returns; an exception from a query or the file
            ' skips it.
            MsgBox(My.Resources.Resources.InfoBackupEnd)
        End If
    End Sub

    Private Sub Btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_close.Click
        Me.Close()
    End Sub

    Private Sub InitIdn(ByRef dic As Dictionary(Of String, String))
        dic.Add("*IDN?", "")
    End Sub

    ''' <summary>
    ''' Public and used for both m_Measset and m_MeassetPanel, so both hold the same keys; Add
    ''' throws on a duplicate key, so each dictionary may be filled only once.
    ''' </summary>
    Public Sub InitMeasset(ByRef dic As Dictionary(Of String, String))
        dic.Add(":VOLT?", "")
        dic.Add(":MOHM:RANG?", "")
        dic.Add(":SPE?", "")
        dic.Add(":TIM?", "")
        dic.Add(":DEL?", "")
        ' The argument is kept in the key so that GetValues can put it in front of the reply.
        dic.Add(":COMP? 25", "")
        dic.Add(":COMP? 50", "")
        dic.Add(":COMP? 100", "")
        dic.Add(":COMP? 250", "")
        dic.Add(":COMP? 500", "")
        dic.Add(":COMP? 1000", "")
        dic.Add(":COMP:BEEP?", "")
    End Sub

    Private Sub InitSysset(ByRef dic As Dictionary(Of String, String))
        dic.Add(":KEY:BEEP?", "")
    End Sub

    Private Sub InitIoset(ByRef dic As Dictionary(Of String, String))
        dic.Add(":PROB?", "")
        dic.Add(":IO:SIGN?", "")

        'ST5520NV用コマンド追加
        If (version >= NEW_CMD_VERSION) Then
            dic.Add(":VOLT:SIGN?", "")
            dic.Add(":AOUT:RANG?", "")
        End If
    End Sub

    ''' <summary>
    ''' Sends the replies, not the keys, so GetValues must have filled dic first; otherwise empty
    ''' messages are sent.
    ''' </summary>
    Public Sub SetValues(ByRef dic As Dictionary(Of String, String))
        Dim values() As String = Nothing
        values = dic.Values.ToArray
        For i As Integer = 1 To values.Length
            Form_Main.SendMsg(values(i - 1))
        Next
    End Sub

    Public Sub GetValues(ByRef dic As Dictionary(Of String, String))
        Dim keys() As String = Nothing
        Dim value As String = ""
        keys = dic.Keys.ToArray
        For i As Integer = 1 To keys.Length
            Form_Main.SendQueryMsg(keys(i - 1))
            value = Form_Main.GetMsgBuf()
            If (keys(i - 1).IndexOf(":COMP?") >= 0) Then
                ' For ":COMP? 25" with reply "X" the stored value becomes ":COMP 25,X".
                value = keys(i - 1).Replace("?", "") + "," + value
            End If
            ' Writing to an existing key only replaces its value, so the key set stays as
            ' initialized.
            dic(keys(i - 1)) = value
        Next
    End Sub

    Private Sub WriteValues(ByRef dic As Dictionary(Of String, String), ByVal fp As System.IO.StreamWriter)
        Dim values() As String = Nothing
        Dim value As String = ""
        values = dic.Values.ToArray
        For i As Integer = 1 To values.Length
            value = values(i - 1)
            If (value.IndexOf(":COMP?") >= 0) Then
                value = values(i - 1).Replace("?", "") + "," + value
            End If
            fp.Write(value + vbCrLf)
        Next
    End Sub

    Private Sub Backup(ByVal filename As String)
        Dim fp As IO.StreamWriter
        ' False overwrites any existing file instead of appending.
        fp = New IO.StreamWriter(filename, False, System.Text.Encoding.GetEncoding("shift_jis"))

        Try
            '装置名
            fp.Write("#")
            ' The identity line uses m_Idn as filled in the button handler, so GetValues(m_Idn)
            ' must run before Backup.
            WriteValues(m_Idn, fp)

            'PANEL
            GetValues(m_Measset)
            ' Each :LOAD below replaces the current measurement settings, which is why m_Measset
            ' was read just before this loop.
            If Cbx_panel.Checked = True Then
                For i As Integer = 1 To 10
                    Form_Main.SendQueryMsg(":SAVE? " & i.ToString("0"))
                    ' Only panels whose ":SAVE? n" reply is exactly "1" are loaded and written;
                    ' the others are skipped.
                    If (Form_Main.GetMsgBuf = "1") Then
                        Form_Main.SendMsg(":LOAD " & i.ToString("0"))
                        ' The number is padded to two digits in the header, so panel 3 gives
                        ' "#[PANEL]03".
                        fp.Write("#[PANEL]" & i.ToString("00") & "----------------------------------------" + vbCrLf)
                        GetValues(m_MeassetPanel)
                        WriteValues(m_MeassetPanel, fp)
                        ' Closes the panel's block with a save command such as ":SAVE 3" or ":SAVE
                        ' 10".
                        fp.Write(":SAVE " & i.ToString("0") + vbCrLf)
                    End If
                Next

            End If
            ' Restores the settings read before the panel loop; it runs even when the panel box is
            ' unticked.
            SetValues(m_Measset)

            'MEAS
            If Cbx_meas.Checked = True Then
                fp.Write("#[MEAS]----------------------------------------" + vbCrLf)
                ' Writes the values read before the panel loop without querying them again.
                WriteValues(m_Measset, fp)
            End If

            'SYS 
            If Cbx_sys.Checked = True Then
                fp.Write("#[SYS]----------------------------------------" + vbCrLf)
                GetValues(m_Sysset)
                WriteValues(m_Sysset, fp)
            End If

            'IO
            If Cbx_io.Checked = True Then
                fp.Write("#[IO]----------------------------------------" + vbCrLf)
                GetValues(m_Iosset)
                WriteValues(m_Iosset, fp)
            End If

        Finally
            ' The file is closed even when a query throws, leaving a partly written file.
            fp.Close()
        End Try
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

    Private Sub CheckCbx()
        ' The identity line is always written, so the button needs at least one of the four
        ' section boxes ticked.
        Btn_backup.Enabled = (Cbx_meas.Checked Or Cbx_sys.Checked Or Cbx_io.Checked Or Cbx_panel.Checked)
    End Sub
End Class
