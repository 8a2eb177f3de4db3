<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Btn_file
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Btn_file))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Btn_close = New System.Windows.Forms.Button
        Me.Cbx_io = New System.Windows.Forms.CheckBox
        Me.Cbx_sys = New System.Windows.Forms.CheckBox
        Me.Cbx_panel = New System.Windows.Forms.CheckBox
        Me.Cbx_meas = New System.Windows.Forms.CheckBox
        Me.Btn_restore = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Tbx_filename = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'Btn_close
        '
        resources.ApplyResources(Me.Btn_close, "Btn_close")
        Me.Btn_close.Name = "Btn_close"
        Me.Btn_close.UseVisualStyleBackColor = True
        '
        'Cbx_io
        '
        resources.ApplyResources(Me.Cbx_io, "Cbx_io")
        Me.Cbx_io.Name = "Cbx_io"
        Me.Cbx_io.UseVisualStyleBackColor = True
        '
        'Cbx_sys
        '
        resources.ApplyResources(Me.Cbx_sys, "Cbx_sys")
        Me.Cbx_sys.Name = "Cbx_sys"
        Me.Cbx_sys.UseVisualStyleBackColor = True
        '
        'Cbx_panel
        '
        resources.ApplyResources(Me.Cbx_panel, "Cbx_panel")
        Me.Cbx_panel.Name = "Cbx_panel"
        Me.Cbx_panel.UseVisualStyleBackColor = True
        '
        'Cbx_meas
        '
        resources.ApplyResources(Me.Cbx_meas, "Cbx_meas")
        Me.Cbx_meas.Name = "Cbx_meas"
        Me.Cbx_meas.UseVisualStyleBackColor = True
        '
        'Btn_restore
        '
        Me.Btn_restore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Btn_restore, "Btn_restore")
        Me.Btn_restore.Name = "Btn_restore"
        Me.Btn_restore.UseVisualStyleBackColor = False
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Tbx_filename
        '
        resources.ApplyResources(Me.Tbx_filename, "Tbx_filename")
        Me.Tbx_filename.Name = "Tbx_filename"
        Me.Tbx_filename.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Cbx_meas)
        Me.GroupBox1.Controls.Add(Me.Cbx_panel)
        Me.GroupBox1.Controls.Add(Me.Cbx_sys)
        Me.GroupBox1.Controls.Add(Me.Cbx_io)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Btn_file
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Tbx_filename)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Btn_restore)
        Me.Controls.Add(Me.Btn_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Btn_file"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Btn_close As System.Windows.Forms.Button
    Friend WithEvents Cbx_io As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_sys As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_panel As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_meas As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_restore As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Tbx_filename As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
