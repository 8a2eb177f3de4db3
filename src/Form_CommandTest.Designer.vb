<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CommandTest
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_CommandTest))
        Me.Btn_sendandrcv = New System.Windows.Forms.Button()
        Me.Tbx_log = New System.Windows.Forms.TextBox()
        Me.Btn_close = New System.Windows.Forms.Button()
        Me.Btn_clear = New System.Windows.Forms.Button()
        Me.Cbx_log_send = New System.Windows.Forms.CheckBox()
        Me.Cbx_log_receive = New System.Windows.Forms.CheckBox()
        Me.Cbx_command = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Cbx_queryheader = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_sendandrcv
        '
        resources.ApplyResources(Me.Btn_sendandrcv, "Btn_sendandrcv")
        Me.Btn_sendandrcv.Name = "Btn_sendandrcv"
        Me.Btn_sendandrcv.UseVisualStyleBackColor = True
        '
        'Tbx_log
        '
        resources.ApplyResources(Me.Tbx_log, "Tbx_log")
        Me.Tbx_log.Name = "Tbx_log"
        '
        'Btn_close
        '
        resources.ApplyResources(Me.Btn_close, "Btn_close")
        Me.Btn_close.Name = "Btn_close"
        Me.Btn_close.UseVisualStyleBackColor = True
        '
        'Btn_clear
        '
        resources.ApplyResources(Me.Btn_clear, "Btn_clear")
        Me.Btn_clear.Name = "Btn_clear"
        Me.Btn_clear.UseVisualStyleBackColor = True
        '
        'Cbx_log_send
        '
        resources.ApplyResources(Me.Cbx_log_send, "Cbx_log_send")
        Me.Cbx_log_send.Checked = True
        Me.Cbx_log_send.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_log_send.Name = "Cbx_log_send"
        Me.Cbx_log_send.UseVisualStyleBackColor = True
        '
        'Cbx_log_receive
        '
        resources.ApplyResources(Me.Cbx_log_receive, "Cbx_log_receive")
        Me.Cbx_log_receive.Checked = True
        Me.Cbx_log_receive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_log_receive.Name = "Cbx_log_receive"
        Me.Cbx_log_receive.UseVisualStyleBackColor = True
        '
        'Cbx_command
        '
        Me.Cbx_command.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("Cbx_command.AutoCompleteCustomSource"), resources.GetString("Cbx_command.AutoCompleteCustomSource1"), resources.GetString("Cbx_command.AutoCompleteCustomSource2"), resources.GetString("Cbx_command.AutoCompleteCustomSource3"), resources.GetString("Cbx_command.AutoCompleteCustomSource4"), resources.GetString("Cbx_command.AutoCompleteCustomSource5"), resources.GetString("Cbx_command.AutoCompleteCustomSource6"), resources.GetString("Cbx_command.AutoCompleteCustomSource7"), resources.GetString("Cbx_command.AutoCompleteCustomSource8"), resources.GetString("Cbx_command.AutoCompleteCustomSource9"), resources.GetString("Cbx_command.AutoCompleteCustomSource10"), resources.GetString("Cbx_command.AutoCompleteCustomSource11"), resources.GetString("Cbx_command.AutoCompleteCustomSource12"), resources.GetString("Cbx_command.AutoCompleteCustomSource13"), resources.GetString("Cbx_command.AutoCompleteCustomSource14"), resources.GetString("Cbx_command.AutoCompleteCustomSource15"), resources.GetString("Cbx_command.AutoCompleteCustomSource16"), resources.GetString("Cbx_command.AutoCompleteCustomSource17"), resources.GetString("Cbx_command.AutoCompleteCustomSource18"), resources.GetString("Cbx_command.AutoCompleteCustomSource19"), resources.GetString("Cbx_command.AutoCompleteCustomSource20"), resources.GetString("Cbx_command.AutoCompleteCustomSource21"), resources.GetString("Cbx_command.AutoCompleteCustomSource22"), resources.GetString("Cbx_command.AutoCompleteCustomSource23"), resources.GetString("Cbx_command.AutoCompleteCustomSource24"), resources.GetString("Cbx_command.AutoCompleteCustomSource25"), resources.GetString("Cbx_command.AutoCompleteCustomSource26"), resources.GetString("Cbx_command.AutoCompleteCustomSource27"), resources.GetString("Cbx_command.AutoCompleteCustomSource28"), resources.GetString("Cbx_command.AutoCompleteCustomSource29"), resources.GetString("Cbx_command.AutoCompleteCustomSource30"), resources.GetString("Cbx_command.AutoCompleteCustomSource31"), resources.GetString("Cbx_command.AutoCompleteCustomSource32"), resources.GetString("Cbx_command.AutoCompleteCustomSource33"), resources.GetString("Cbx_command.AutoCompleteCustomSource34"), resources.GetString("Cbx_command.AutoCompleteCustomSource35"), resources.GetString("Cbx_command.AutoCompleteCustomSource36"), resources.GetString("Cbx_command.AutoCompleteCustomSource37"), resources.GetString("Cbx_command.AutoCompleteCustomSource38"), resources.GetString("Cbx_command.AutoCompleteCustomSource39"), resources.GetString("Cbx_command.AutoCompleteCustomSource40"), resources.GetString("Cbx_command.AutoCompleteCustomSource41"), resources.GetString("Cbx_command.AutoCompleteCustomSource42"), resources.GetString("Cbx_command.AutoCompleteCustomSource43"), resources.GetString("Cbx_command.AutoCompleteCustomSource44"), resources.GetString("Cbx_command.AutoCompleteCustomSource45"), resources.GetString("Cbx_command.AutoCompleteCustomSource46"), resources.GetString("Cbx_command.AutoCompleteCustomSource47"), resources.GetString("Cbx_command.AutoCompleteCustomSource48"), resources.GetString("Cbx_command.AutoCompleteCustomSource49"), resources.GetString("Cbx_command.AutoCompleteCustomSource50"), resources.GetString("Cbx_command.AutoCompleteCustomSource51"), resources.GetString("Cbx_command.AutoCompleteCustomSource52"), resources.GetString("Cbx_command.AutoCompleteCustomSource53"), resources.GetString("Cbx_command.AutoCompleteCustomSource54"), resources.GetString("Cbx_command.AutoCompleteCustomSource55"), resources.GetString("Cbx_command.AutoCompleteCustomSource56"), resources.GetString("Cbx_command.AutoCompleteCustomSource57"), resources.GetString("Cbx_command.AutoCompleteCustomSource58"), resources.GetString("Cbx_command.AutoCompleteCustomSource59"), resources.GetString("Cbx_command.AutoCompleteCustomSource60"), resources.GetString("Cbx_command.AutoCompleteCustomSource61"), resources.GetString("Cbx_command.AutoCompleteCustomSource62"), resources.GetString("Cbx_command.AutoCompleteCustomSource63"), resources.GetString("Cbx_command.AutoCompleteCustomSource64"), resources.GetString("Cbx_command.AutoCompleteCustomSource65"), resources.GetString("Cbx_command.AutoCompleteCustomSource66"), resources.GetString("Cbx_command.AutoCompleteCustomSource67"), resources.GetString("Cbx_command.AutoCompleteCustomSource68"), resources.GetString("Cbx_command.AutoCompleteCustomSource69"), resources.GetString("Cbx_command.AutoCompleteCustomSource70"), resources.GetString("Cbx_command.AutoCompleteCustomSource71"), resources.GetString("Cbx_command.AutoCompleteCustomSource72"), resources.GetString("Cbx_command.AutoCompleteCustomSource73"), resources.GetString("Cbx_command.AutoCompleteCustomSource74"), resources.GetString("Cbx_command.AutoCompleteCustomSource75"), resources.GetString("Cbx_command.AutoCompleteCustomSource76"), resources.GetString("Cbx_command.AutoCompleteCustomSource77"), resources.GetString("Cbx_command.AutoCompleteCustomSource78"), resources.GetString("Cbx_command.AutoCompleteCustomSource79"), resources.GetString("Cbx_command.AutoCompleteCustomSource80"), resources.GetString("Cbx_command.AutoCompleteCustomSource81"), resources.GetString("Cbx_command.AutoCompleteCustomSource82"), resources.GetString("Cbx_command.AutoCompleteCustomSource83"), resources.GetString("Cbx_command.AutoCompleteCustomSource84"), resources.GetString("Cbx_command.AutoCompleteCustomSource85"), resources.GetString("Cbx_command.AutoCompleteCustomSource86"), resources.GetString("Cbx_command.AutoCompleteCustomSource87"), resources.GetString("Cbx_command.AutoCompleteCustomSource88"), resources.GetString("Cbx_command.AutoCompleteCustomSource89"), resources.GetString("Cbx_command.AutoCompleteCustomSource90"), resources.GetString("Cbx_command.AutoCompleteCustomSource91"), resources.GetString("Cbx_command.AutoCompleteCustomSource92"), resources.GetString("Cbx_command.AutoCompleteCustomSource93"), resources.GetString("Cbx_command.AutoCompleteCustomSource94"), resources.GetString("Cbx_command.AutoCompleteCustomSource95")})
        Me.Cbx_command.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cbx_command.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.Cbx_command.FormattingEnabled = True
        Me.Cbx_command.Items.AddRange(New Object() {resources.GetString("Cbx_command.Items"), resources.GetString("Cbx_command.Items1"), resources.GetString("Cbx_command.Items2"), resources.GetString("Cbx_command.Items3")})
        resources.ApplyResources(Me.Cbx_command, "Cbx_command")
        Me.Cbx_command.Name = "Cbx_command"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Cbx_command)
        Me.GroupBox1.Controls.Add(Me.Btn_sendandrcv)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Cbx_queryheader
        '
        resources.ApplyResources(Me.Cbx_queryheader, "Cbx_queryheader")
        Me.Cbx_queryheader.Checked = True
        Me.Cbx_queryheader.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_queryheader.Name = "Cbx_queryheader"
        Me.Cbx_queryheader.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Cbx_queryheader)
        Me.GroupBox2.Controls.Add(Me.Tbx_log)
        Me.GroupBox2.Controls.Add(Me.Cbx_log_send)
        Me.GroupBox2.Controls.Add(Me.Btn_clear)
        Me.GroupBox2.Controls.Add(Me.Cbx_log_receive)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Form_CommandTest
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Btn_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_CommandTest"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_sendandrcv As System.Windows.Forms.Button
    Friend WithEvents Tbx_log As System.Windows.Forms.TextBox
    Friend WithEvents Btn_close As System.Windows.Forms.Button
    Friend WithEvents Btn_clear As System.Windows.Forms.Button
    Friend WithEvents Cbx_log_send As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_log_receive As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_command As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_queryheader As System.Windows.Forms.CheckBox
End Class
