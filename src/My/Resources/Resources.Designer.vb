Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ST5520SampleApplication.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  厳密に型指定されたこのリソース クラスを使用して、すべての検索リソースに対し、
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (CH1の接続に失敗しました。\n再度接続してください。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ConnectErr1() As String
            Get
                Return ResourceManager.GetString("ConnectErr1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (CH2の接続に失敗しました。\n再度接続してください。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ConnectErr2() As String
            Get
                Return ResourceManager.GetString("ConnectErr2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (CH3の接続に失敗しました。\n再度接続してください。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ConnectErr3() As String
            Get
                Return ResourceManager.GetString("ConnectErr3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (RS232Cの接続に失敗しました。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ConnectErrRs() As String
            Get
                Return ResourceManager.GetString("ConnectErrRs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (バックアップファイルの新規作成に失敗しました。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ErrBackupfile() As String
            Get
                Return ResourceManager.GetString("ErrBackupfile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (ESRの初期化に失敗しました。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ErrClearESR() As String
            Get
                Return ResourceManager.GetString("ErrClearESR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (ファイルのオープンに失敗しました。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property ErrNotOpen() As String
            Get
                Return ResourceManager.GetString("ErrNotOpen", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property brilavel_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brilavel_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property brilavel_logo1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brilavel_logo1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (バックアップを終了します。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property InfoBackupEnd() As String
            Get
                Return ResourceManager.GetString("InfoBackupEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (Highで動作されている可能性があります。
        '''電源を切って確認してください。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property InfoHighVoltCheck() As String
            Get
                Return ResourceManager.GetString("InfoHighVoltCheck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (ログのクリアはCH4～10のみ実行されます。
        '''よろしいですか?) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property InfoLogClearCheck() As String
            Get
                Return ResourceManager.GetString("InfoLogClearCheck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (復元を行います。
        '''よろしいですか?) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property InfoRestoreCheck() As String
            Get
                Return ResourceManager.GetString("InfoRestoreCheck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (復元を終了します。再度接続してください。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property InfoRestoreEnd() As String
            Get
                Return ResourceManager.GetString("InfoRestoreEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 ( 
        '''サンプルアプリケーションを起動します。
        '''よろしいですか？) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property InfoStartCheck() As String
            Get
                Return ResourceManager.GetString("InfoStartCheck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (言語の変更が行われました。
        '''サンプルアプリケーションを終了します。
        '''再起動してください。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property LangChange() As String
            Get
                Return ResourceManager.GetString("LangChange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (0復元) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property Restore() As String
            Get
                Return ResourceManager.GetString("Restore", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (RS232C通信機能がついていないモデルです。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property RS232CModelError() As String
            Get
                Return ResourceManager.GetString("RS232CModelError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 ('バックアップファイルへ保存) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property Saveas() As String
            Get
                Return ResourceManager.GetString("Saveas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた文字列 (が有効な文字列ではありません。) に類似しているストリングを検索します。
        '''</summary>
        Friend ReadOnly Property StrCheck() As String
            Get
                Return ResourceManager.GetString("StrCheck", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
