Namespace My.Resources
    ''' <summary>Strongly typed access to Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("CryptTest.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property carpeta_segura() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("carpeta_segura"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property documento_cifrado() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("documento_cifrado"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property et_encrypt_icon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("et_encrypt_icon"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property fondo_etencrypt() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fondo_etencrypt"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
