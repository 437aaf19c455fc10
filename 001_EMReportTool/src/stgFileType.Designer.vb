Option Strict On
Option Explicit On


<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Friend NotInheritable Class stgFileType
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As stgFileType = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New stgFileType),stgFileType)
    
    Public Shared ReadOnly Property [Default]() As stgFileType
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("WebDLBOX_SETTING")>  _
    Public Property Machinery_name() As String
        Get
            Return CType(Me("Machinery_name"),String)
        End Get
        Set
            Me("Machinery_name") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("nippou(yyyymmdd_%).csv")>  _
    Public Property File_name_format() As String
        Get
            Return CType(Me("File_name_format"),String)
        End Get
        Set
            Me("File_name_format") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
    Public Property ID_Gyou_number() As String
        Get
            Return CType(Me("ID_Gyou_number"),String)
        End Get
        Set
            Me("ID_Gyou_number") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property Date_Retsu_number() As String
        Get
            Return CType(Me("Date_Retsu_number"),String)
        End Get
        Set
            Me("Date_Retsu_number") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("yyyy/mm/dd,HH:MM:SS")>  _
    Public Property Date_format() As String
        Get
            Return CType(Me("Date_format"),String)
        End Get
        Set
            Me("Date_format") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
    Public Property Data_Origin_Gyou_number() As String
        Get
            Return CType(Me("Data_Origin_Gyou_number"),String)
        End Get
        Set
            Me("Data_Origin_Gyou_number") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
    Public Property Data_Origin_Retsu_number() As String
        Get
            Return CType(Me("Data_Origin_Retsu_number"),String)
        End Get
        Set
            Me("Data_Origin_Retsu_number") = value
        End Set
    End Property
End Class
