Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Profile_Editor.ProfileEditor.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Checkmark() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Checkmark", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>The profile.cfg a new BCDx36HP profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_BCDx36HP() As String
            Get
                Return ResourceManager.GetString("Default_Profile_BCDx36HP", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new SDS100 profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_SDS100() As String
            Get
                Return ResourceManager.GetString("Default_Profile_SDS100", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new SDS150 profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_SDS150() As String
            Get
                Return ResourceManager.GetString("Default_Profile_SDS150", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new SDS200 profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_SDS200() As String
            Get
                Return ResourceManager.GetString("Default_Profile_SDS200", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new SDS100E profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_SDS100E() As String
            Get
                Return ResourceManager.GetString("Default_Profile_SDS100E", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new SDS200E profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_SDS200E() As String
            Get
                Return ResourceManager.GetString("Default_Profile_SDS200E", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new UBCD3600XLT profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_UBCD3600XLT() As String
            Get
                Return ResourceManager.GetString("Default_Profile_UBCD3600XLT", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new UBCDx36 profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_UBCDx36() As String
            Get
                Return ResourceManager.GetString("Default_Profile_UBCDx36", resourceCulture)
            End Get
        End Property

        ''' <summary>The profile.cfg a new USDS100 profile starts from.</summary>
        Friend ReadOnly Property Default_Profile_USDS100() As String
            Get
                Return ResourceManager.GetString("Default_Profile_USDS100", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
