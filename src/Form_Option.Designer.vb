<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Option
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Option))
        Me.Gbx_Language = New System.Windows.Forms.GroupBox
        Me.Rbtn_Lang_auto = New System.Windows.Forms.RadioButton
        Me.Rbtn_Lang_ja = New System.Windows.Forms.RadioButton
        Me.Rbtn_Lang_en = New System.Windows.Forms.RadioButton
        Me.Btn_Option_OK = New System.Windows.Forms.Button
        Me.Btn_Option_Cancel = New System.Windows.Forms.Button
        Me.Gbx_Language.SuspendLayout()
        Me.SuspendLayout()
        '
        'Gbx_Language
        '
        Me.Gbx_Language.Controls.Add(Me.Rbtn_Lang_auto)
        Me.Gbx_Language.Controls.Add(Me.Rbtn_Lang_ja)
        Me.Gbx_Language.Controls.Add(Me.Rbtn_Lang_en)
        resources.ApplyResources(Me.Gbx_Language, "Gbx_Language")
        Me.Gbx_Language.Name = "Gbx_Language"
        Me.Gbx_Language.TabStop = False
        '
        'Rbtn_Lang_auto
        '
        resources.ApplyResources(Me.Rbtn_Lang_auto, "Rbtn_Lang_auto")
        Me.Rbtn_Lang_auto.Name = "Rbtn_Lang_auto"
        Me.Rbtn_Lang_auto.TabStop = True
        Me.Rbtn_Lang_auto.UseVisualStyleBackColor = True
        '
        'Rbtn_Lang_ja
        '
        resources.ApplyResources(Me.Rbtn_Lang_ja, "Rbtn_Lang_ja")
        Me.Rbtn_Lang_ja.Name = "Rbtn_Lang_ja"
        Me.Rbtn_Lang_ja.TabStop = True
        Me.Rbtn_Lang_ja.UseVisualStyleBackColor = True
        '
        'Rbtn_Lang_en
        '
        resources.ApplyResources(Me.Rbtn_Lang_en, "Rbtn_Lang_en")
        Me.Rbtn_Lang_en.Name = "Rbtn_Lang_en"
        Me.Rbtn_Lang_en.TabStop = True
        Me.Rbtn_Lang_en.UseVisualStyleBackColor = True
        '
        'Btn_Option_OK
        '
        resources.ApplyResources(Me.Btn_Option_OK, "Btn_Option_OK")
        Me.Btn_Option_OK.Name = "Btn_Option_OK"
        Me.Btn_Option_OK.UseVisualStyleBackColor = True
        '
        'Btn_Option_Cancel
        '
        resources.ApplyResources(Me.Btn_Option_Cancel, "Btn_Option_Cancel")
        Me.Btn_Option_Cancel.Name = "Btn_Option_Cancel"
        Me.Btn_Option_Cancel.UseVisualStyleBackColor = True
        '
        'Form_Option
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Gbx_Language)
        Me.Controls.Add(Me.Btn_Option_OK)
        Me.Controls.Add(Me.Btn_Option_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form_Option"
        Me.Gbx_Language.ResumeLayout(False)
        Me.Gbx_Language.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gbx_Language As System.Windows.Forms.GroupBox
    Friend WithEvents Rbtn_Lang_auto As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_Lang_ja As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_Lang_en As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Option_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Option_Cancel As System.Windows.Forms.Button
End Class
