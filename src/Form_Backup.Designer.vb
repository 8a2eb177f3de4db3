<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Backup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Backup))
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Btn_backup = New System.Windows.Forms.Button()
        Me.Btn_close = New System.Windows.Forms.Button()
        Me.Cbx_meas = New System.Windows.Forms.CheckBox()
        Me.Cbx_panel = New System.Windows.Forms.CheckBox()
        Me.Cbx_sys = New System.Windows.Forms.CheckBox()
        Me.Cbx_io = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_backup
        '
        Me.Btn_backup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.Btn_backup, "Btn_backup")
        Me.Btn_backup.Name = "Btn_backup"
        Me.Btn_backup.UseVisualStyleBackColor = False
        '
        'Btn_close
        '
        resources.ApplyResources(Me.Btn_close, "Btn_close")
        Me.Btn_close.Name = "Btn_close"
        Me.Btn_close.UseVisualStyleBackColor = True
        '
        'Cbx_meas
        '
        resources.ApplyResources(Me.Cbx_meas, "Cbx_meas")
        Me.Cbx_meas.Checked = True
        Me.Cbx_meas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_meas.Name = "Cbx_meas"
        Me.Cbx_meas.UseVisualStyleBackColor = True
        '
        'Cbx_panel
        '
        resources.ApplyResources(Me.Cbx_panel, "Cbx_panel")
        Me.Cbx_panel.Checked = True
        Me.Cbx_panel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_panel.Name = "Cbx_panel"
        Me.Cbx_panel.UseVisualStyleBackColor = True
        '
        'Cbx_sys
        '
        resources.ApplyResources(Me.Cbx_sys, "Cbx_sys")
        Me.Cbx_sys.Checked = True
        Me.Cbx_sys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_sys.Name = "Cbx_sys"
        Me.Cbx_sys.UseVisualStyleBackColor = True
        '
        'Cbx_io
        '
        resources.ApplyResources(Me.Cbx_io, "Cbx_io")
        Me.Cbx_io.Checked = True
        Me.Cbx_io.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cbx_io.Name = "Cbx_io"
        Me.Cbx_io.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Cbx_meas)
        Me.GroupBox1.Controls.Add(Me.Cbx_panel)
        Me.GroupBox1.Controls.Add(Me.Cbx_io)
        Me.GroupBox1.Controls.Add(Me.Cbx_sys)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Form_Backup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Btn_close)
        Me.Controls.Add(Me.Btn_backup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Backup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Btn_backup As System.Windows.Forms.Button
    Friend WithEvents Btn_close As System.Windows.Forms.Button
    Friend WithEvents Cbx_meas As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_panel As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_sys As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_io As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
