Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")>  _
    Partial Friend NotInheritable Class Settings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' The Synchronized wrapper makes access to this shared instance thread-safe.
        ''' </summary>
        Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings()),Settings)
        
        ''' <summary>
        ''' No Shutdown handler is attached here, so changes persist only if Save is called.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As Settings
            Get
                Return defaultInstance
            End Get
        End Property
        
        ''' <summary>
        ''' User-scoped, so the value is stored per Windows user. It stays "AUTO" until another
        ''' language is saved.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AUTO")>  _
        Public Property Language() As String
            Get
                Return CType(Me("Language"),String)
            End Get
            Set
                Me("Language") = value
            End Set
        End Property
        
        ''' <summary>
        ''' This stays 0 until a speed is saved.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RS_speed() As Integer
            Get
                Return CType(Me("RS_speed"),Integer)
            End Get
            Set
                Me("RS_speed") = value
            End Set
        End Property
    End Class
End Namespace
