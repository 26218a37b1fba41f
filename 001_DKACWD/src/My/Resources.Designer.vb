Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the icons in My/Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DKACWD.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property IconActive() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("IconActive"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IconActiveError() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("IconActiveError"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IconInactive() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("IconInactive"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IconInactiveError() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("IconInactiveError"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
