Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>The uninstaller's texts (defaults.resx).</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module defaults

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("solvirio_uninstall.defaults", GetType(defaults).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property alert1_1() As String
            Get
                Return ResourceManager.GetString("alert1_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert1_2() As String
            Get
                Return ResourceManager.GetString("alert1_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert1_3() As String
            Get
                Return ResourceManager.GetString("alert1_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert1_4() As String
            Get
                Return ResourceManager.GetString("alert1_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert1_5() As String
            Get
                Return ResourceManager.GetString("alert1_5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert1_6() As String
            Get
                Return ResourceManager.GetString("alert1_6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert2_1() As String
            Get
                Return ResourceManager.GetString("alert2_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert2_2() As String
            Get
                Return ResourceManager.GetString("alert2_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert2_3() As String
            Get
                Return ResourceManager.GetString("alert2_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert2_4() As String
            Get
                Return ResourceManager.GetString("alert2_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property alert2_5() As String
            Get
                Return ResourceManager.GetString("alert2_5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg1() As String
            Get
                Return ResourceManager.GetString("msg1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg2() As String
            Get
                Return ResourceManager.GetString("msg2", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
