''' <summary>
''' Gives a manual console for instrument commands: each command goes through SendAndReceive to
''' Form_Main's send or query methods, and sent or received text is echoed to the log as the two
''' checkboxes allow. ":HEADER ON" is sent at load and again on closing by the button, and the
''' header checkbox sends ON or OFF in between. Commands containing STAR, in any case, need a
''' warning confirmation first.
''' </summary>
Public Class Form_CommandTest

	Private Sub Form_CommandTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sent before the log is cleared, so this command never remains in the log.
        SendAndReceive(":HEADER ON")
		Tbx_log.Clear()
		Cbx_command.Text = "*IDN?"
	End Sub

    Private Sub Btn_sendandrcv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_sendandrcv.Click
		If Cbx_command.Text <> "" Then
			' Matches anywhere in the text, ignoring case, so ":STARt" and ":star" both prompt;
			' Cancel is the default button.
			If Cbx_command.Text.IndexOf("STAR", StringComparison.OrdinalIgnoreCase) >= 0 Then
				Dim res As DialogResult
				res = MessageBox.Show(My.Resources.InfoStartCheck & vbCrLf & My.Resources.InfoHighVoltCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
				If res = DialogResult.Cancel Then
					Exit Sub
				End If
			End If
			SendAndReceive(Cbx_command.Text)
		End If
	End Sub

    Private Sub Btn_clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_clear.Click
		Dim res As DialogResult
		res = MessageBox.Show(My.Resources.InfoLogClearCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
		If res = DialogResult.OK Then
			Tbx_log.Clear()
		End If
	End Sub

    Private Sub Btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_close.Click
		SendAndReceive(":HEADER ON")
		Close()
	End Sub
	
	Private Sub SendAndReceive(ByVal command As String)
		Dim response As String = ""
		Dim res As Boolean = False
		
		If command = "" Then Exit Sub
		If Cbx_log_send.Checked = True Then
			Tbx_log.AppendText(command & vbCrLf)
		End If
		
		' Only a "?" after the first character makes a query: "*IDN?" has it at index 4 and reads
		' the reply, while a leading "?" goes through SendMsg with no reply read.
		If command.IndexOf("?") > 0 Then
			res = Form_Main.SendQueryMsg(command)
			If res = True Then
				response = Form_Main.GetMsgBuf()
				If Cbx_log_receive.Checked = True Then
					Tbx_log.AppendText(response & vbCrLf)
				End If
			End If
		Else
			Form_Main.SendMsg(command)
		End If
	End Sub

    Private Sub Cbx_queryheader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_queryheader.CheckedChanged
        If Cbx_queryheader.Checked = True Then
            SendAndReceive(":HEADER ON")
        Else
            SendAndReceive(":HEADER OFF")
        End If
    End Sub
End Class
