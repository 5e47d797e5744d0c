Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's own resources, from My/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ClassDll.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property DeviceConfig() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("DeviceConfig"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
