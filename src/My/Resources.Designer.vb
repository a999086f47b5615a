Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's own resources (My\Resources.resx): the images that the screens read
    ''' through My.Resources.Resources.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Garravel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property CommLightOff1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CommLightOff1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CommLightOn1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CommLightOn1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Customize() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Customize", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WBT306() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WBT306", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
