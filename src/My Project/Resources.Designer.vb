Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's images, from My Project\Resources.resx. The art is a blank placeholder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Colocación_Bloques_1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property connectar_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connectar-OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hardware_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hardware_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fitxers_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fitxers_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property visualitzacio_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("visualitzacio_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ganguil_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ganguil_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property vertidos_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("vertidos_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property geodesia_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("geodesia_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property centrargps_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("centrargps-OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property posicio_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("posicio_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mesurar_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mesurar-OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property capturar_punt_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("capturar_punt-OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property go_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("go-OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property girar_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("girar_1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RecordNormalRed() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RecordNormalRed", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property re_leer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("re_leer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_netune_boat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("splash_netune_boat", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editor_creu_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editor_creu_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property carpeta_OK_OEM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("carpeta_OK_OEM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
