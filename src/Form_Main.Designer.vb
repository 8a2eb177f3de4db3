<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.Gbx_rs232c = New System.Windows.Forms.GroupBox()
        Me.Btn_rs232c_close = New System.Windows.Forms.Button()
        Me.Btn_rs232c_open = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cbx_rs232c_speed = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cbx_rs232c_port = New System.Windows.Forms.ComboBox()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Btn_Backup = New System.Windows.Forms.Button()
        Me.Gbx_Backup = New System.Windows.Forms.GroupBox()
        Me.Btn_Restore = New System.Windows.Forms.Button()
        Me.Gbx_rs232c.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.Gbx_Backup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Gbx_rs232c
        '
        resources.ApplyResources(Me.Gbx_rs232c, "Gbx_rs232c")
        Me.Gbx_rs232c.Controls.Add(Me.Btn_rs232c_close)
        Me.Gbx_rs232c.Controls.Add(Me.Btn_rs232c_open)
        Me.Gbx_rs232c.Controls.Add(Me.Label2)
        Me.Gbx_rs232c.Controls.Add(Me.Cbx_rs232c_speed)
        Me.Gbx_rs232c.Controls.Add(Me.Label1)
        Me.Gbx_rs232c.Controls.Add(Me.Cbx_rs232c_port)
        Me.Gbx_rs232c.Name = "Gbx_rs232c"
        Me.Gbx_rs232c.TabStop = False
        '
        'Btn_rs232c_close
        '
        resources.ApplyResources(Me.Btn_rs232c_close, "Btn_rs232c_close")
        Me.Btn_rs232c_close.Name = "Btn_rs232c_close"
        Me.Btn_rs232c_close.UseVisualStyleBackColor = True
        '
        'Btn_rs232c_open
        '
        resources.ApplyResources(Me.Btn_rs232c_open, "Btn_rs232c_open")
        Me.Btn_rs232c_open.Name = "Btn_rs232c_open"
        Me.Btn_rs232c_open.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Cbx_rs232c_speed
        '
        resources.ApplyResources(Me.Cbx_rs232c_speed, "Cbx_rs232c_speed")
        Me.Cbx_rs232c_speed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_rs232c_speed.FormattingEnabled = True
        Me.Cbx_rs232c_speed.Items.AddRange(New Object() {resources.GetString("Cbx_rs232c_speed.Items")})
        Me.Cbx_rs232c_speed.Name = "Cbx_rs232c_speed"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Cbx_rs232c_port
        '
        resources.ApplyResources(Me.Cbx_rs232c_port, "Cbx_rs232c_port")
        Me.Cbx_rs232c_port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_rs232c_port.FormattingEnabled = True
        Me.Cbx_rs232c_port.Name = "Cbx_rs232c_port"
        '
        'MenuStrip
        '
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolToolStripMenuItem1, Me.HelpToolStripMenuItem1})
        Me.MenuStrip.Name = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ExitToolStripMenuItem1
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem1, "ExitToolStripMenuItem1")
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        '
        'ToolToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolToolStripMenuItem1, "ToolToolStripMenuItem1")
        Me.ToolToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandTestToolStripMenuItem, Me.BackupToolStripMenuItem, Me.RestoreToolStripMenuItem, Me.OptionToolStripMenuItem1})
        Me.ToolToolStripMenuItem1.Name = "ToolToolStripMenuItem1"
        '
        'CommandTestToolStripMenuItem
        '
        resources.ApplyResources(Me.CommandTestToolStripMenuItem, "CommandTestToolStripMenuItem")
        Me.CommandTestToolStripMenuItem.Name = "CommandTestToolStripMenuItem"
        '
        'BackupToolStripMenuItem
        '
        resources.ApplyResources(Me.BackupToolStripMenuItem, "BackupToolStripMenuItem")
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        '
        'RestoreToolStripMenuItem
        '
        resources.ApplyResources(Me.RestoreToolStripMenuItem, "RestoreToolStripMenuItem")
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        '
        'OptionToolStripMenuItem1
        '
        resources.ApplyResources(Me.OptionToolStripMenuItem1, "OptionToolStripMenuItem1")
        Me.OptionToolStripMenuItem1.Name = "OptionToolStripMenuItem1"
        '
        'HelpToolStripMenuItem1
        '
        resources.ApplyResources(Me.HelpToolStripMenuItem1, "HelpToolStripMenuItem1")
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        '
        'VersionToolStripMenuItem1
        '
        resources.ApplyResources(Me.VersionToolStripMenuItem1, "VersionToolStripMenuItem1")
        Me.VersionToolStripMenuItem1.Name = "VersionToolStripMenuItem1"
        '
        'ファイルToolStripMenuItem
        '
        resources.ApplyResources(Me.ファイルToolStripMenuItem, "ファイルToolStripMenuItem")
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ToolToolStripMenuItem
        '
        resources.ApplyResources(Me.ToolToolStripMenuItem, "ToolToolStripMenuItem")
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        '
        'OptionToolStripMenuItem
        '
        resources.ApplyResources(Me.OptionToolStripMenuItem, "OptionToolStripMenuItem")
        Me.OptionToolStripMenuItem.Name = "OptionToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'VersionToolStripMenuItem
        '
        resources.ApplyResources(Me.VersionToolStripMenuItem, "VersionToolStripMenuItem")
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'SaveFileDialog
        '
        resources.ApplyResources(Me.SaveFileDialog, "SaveFileDialog")
        '
        'Timer2
        '
        '
        'Btn_Backup
        '
        resources.ApplyResources(Me.Btn_Backup, "Btn_Backup")
        Me.Btn_Backup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Backup.Name = "Btn_Backup"
        Me.Btn_Backup.UseVisualStyleBackColor = False
        '
        'Gbx_Backup
        '
        resources.ApplyResources(Me.Gbx_Backup, "Gbx_Backup")
        Me.Gbx_Backup.Controls.Add(Me.Btn_Restore)
        Me.Gbx_Backup.Controls.Add(Me.Btn_Backup)
        Me.Gbx_Backup.Name = "Gbx_Backup"
        Me.Gbx_Backup.TabStop = False
        '
        'Btn_Restore
        '
        resources.ApplyResources(Me.Btn_Restore, "Btn_Restore")
        Me.Btn_Restore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Btn_Restore.Name = "Btn_Restore"
        Me.Btn_Restore.UseVisualStyleBackColor = False
        '
        'Form_Main
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Gbx_Backup)
        Me.Controls.Add(Me.Gbx_rs232c)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Main"
        Me.Gbx_rs232c.ResumeLayout(False)
        Me.Gbx_rs232c.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.Gbx_Backup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Gbx_rs232c As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cbx_rs232c_port As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_rs232c_speed As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_rs232c_close As System.Windows.Forms.Button
    Friend WithEvents Btn_rs232c_open As System.Windows.Forms.Button
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Btn_Backup As System.Windows.Forms.Button
    Friend WithEvents Gbx_Backup As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Restore As System.Windows.Forms.Button

End Class
