Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>Strongly typed access to the images in Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ForceSensor_EvaluationProgram.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property Controller() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Controller", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MultiFinger3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MultiFinger3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPI1_Shield() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPI1_Shield", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property light_off() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("light_off", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Light_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Light_on", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yellow_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yellow_on", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_on", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reg_lighat_off() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reg_lighat_off", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
