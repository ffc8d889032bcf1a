Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The part's text resources (My\Resources.resx), read through one ResourceManager: the updated
    ''' title report layouts and the option keys kept out of the options audit, which the
    ''' migrations' Seed writes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BrateNo.DataAccess.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property OptionKeyAuditExclusions() As String
            Get
                Return ResourceManager.GetString("OptionKeyAuditExclusions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UpdatedTitleLien() As String
            Get
                Return ResourceManager.GetString("UpdatedTitleLien", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UpdatedWyomingTitle() As String
            Get
                Return ResourceManager.GetString("UpdatedWyomingTitle", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
