Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The program's images, read from its Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FtpSamples.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Updater_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Updater_64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Upgrade() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Upgrade"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property magic_wand() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("magic_wand"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property contract() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("contract"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
