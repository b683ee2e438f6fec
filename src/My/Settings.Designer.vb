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
            Global.SettingsAccess.SettingsAccessor.Settings.Save()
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
                Return CType(Me("L1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("L2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor3() As Global.System.Drawing.Color
            Get
                Return CType(Me("L3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor4() As Global.System.Drawing.Color
            Get
                Return CType(Me("L4"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor5() As Global.System.Drawing.Color
            Get
                Return CType(Me("L5"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor6() As Global.System.Drawing.Color
            Get
                Return CType(Me("L6"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property LeftColor7() As Global.System.Drawing.Color
            Get
                Return CType(Me("L7"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property LeftColor8() As Global.System.Drawing.Color
            Get
                Return CType(Me("L8"),Global.System.Drawing.Color)
            End Get
            Set
                Me("L8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("R1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("R2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor3() As Global.System.Drawing.Color
            Get
                Return CType(Me("R3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor4() As Global.System.Drawing.Color
            Get
                Return CType(Me("R4"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor5() As Global.System.Drawing.Color
            Get
                Return CType(Me("R5"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor6() As Global.System.Drawing.Color
            Get
                Return CType(Me("R6"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 192")>  _
        Public Property RightColor7() As Global.System.Drawing.Color
            Get
                Return CType(Me("R7"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property RightColor8() As Global.System.Drawing.Color
            Get
                Return CType(Me("R8"),Global.System.Drawing.Color)
            End Get
            Set
                Me("R8") = value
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

Namespace SettingsAccess
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module SettingsAccessor
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
