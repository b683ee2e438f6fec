Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor3() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor4() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor4"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor5() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor5"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor6() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor6"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor7() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor7"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property LeftColor8() As Global.System.Drawing.Color
            Get
                Return CType(Me("LeftColor8"),Global.System.Drawing.Color)
            End Get
            Set
                Me("LeftColor8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor3() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor4() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor4"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor5() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor5"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor6() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor6"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor7() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor7"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property RightColor8() As Global.System.Drawing.Color
            Get
                Return CType(Me("RightColor8"),Global.System.Drawing.Color)
            End Get
            Set
                Me("RightColor8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Autoeffect() As Integer
            Get
                Return CType(Me("Autoeffect"),Integer)
            End Get
            Set
                Me("Autoeffect") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property Speed() As Integer
            Get
                Return CType(Me("Speed"),Integer)
            End Get
            Set
                Me("Speed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Level() As Integer
            Get
                Return CType(Me("Level"),Integer)
            End Get
            Set
                Me("Level") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Seconds() As Decimal
            Get
                Return CType(Me("Seconds"),Decimal)
            End Get
            Set
                Me("Seconds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Numb_eff() As Integer
            Get
                Return CType(Me("Numb_eff"),Integer)
            End Get
            Set
                Me("Numb_eff") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
