Namespace My.Resources

    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class defaults

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("solvirio.defaults", GetType(defaults).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property bienvenido() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bienvenido", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property export_msg1() As String
            Get
                Return ResourceManager.GetString("export_msg1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filters_black_1() As String
            Get
                Return ResourceManager.GetString("filters_black_1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filters_white_0() As String
            Get
                Return ResourceManager.GetString("filters_white_0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filters_white_1() As String
            Get
                Return ResourceManager.GetString("filters_white_1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filters_white_2() As String
            Get
                Return ResourceManager.GetString("filters_white_2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filters_white_3() As String
            Get
                Return ResourceManager.GetString("filters_white_3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filters_white_4() As String
            Get
                Return ResourceManager.GetString("filters_white_4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property import_msg1() As String
            Get
                Return ResourceManager.GetString("import_msg1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property import_msg2() As String
            Get
                Return ResourceManager.GetString("import_msg2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_autenticacion1() As String
            Get
                Return ResourceManager.GetString("login_autenticacion1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_autenticacion2() As String
            Get
                Return ResourceManager.GetString("login_autenticacion2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_caption() As String
            Get
                Return ResourceManager.GetString("login_caption", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_conectando() As String
            Get
                Return ResourceManager.GetString("login_conectando", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_creando() As String
            Get
                Return ResourceManager.GetString("login_creando", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_sugerencias() As String
            Get
                Return ResourceManager.GetString("login_sugerencias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_version() As String
            Get
                Return ResourceManager.GetString("login_version", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon2() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon3() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon4() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon5() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon6() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxBallon7() As String
            Get
                Return ResourceManager.GetString("login_warningBoxBallon7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText2() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText3() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText4() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText5() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText6() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login_warningBoxText7() As String
            Get
                Return ResourceManager.GetString("login_warningBoxText7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_messageAlertView() As String
            Get
                Return ResourceManager.GetString("loginBrain_messageAlertView", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_messageAlertView2() As String
            Get
                Return ResourceManager.GetString("loginBrain_messageAlertView2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_messageAlertView3() As String
            Get
                Return ResourceManager.GetString("loginBrain_messageAlertView3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_messageAlertView4() As String
            Get
                Return ResourceManager.GetString("loginBrain_messageAlertView4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_testConnectionResult() As String
            Get
                Return ResourceManager.GetString("loginBrain_testConnectionResult", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_testConnectionResult2() As String
            Get
                Return ResourceManager.GetString("loginBrain_testConnectionResult2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_testConnectionResult3() As String
            Get
                Return ResourceManager.GetString("loginBrain_testConnectionResult3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_testConnectionResult4() As String
            Get
                Return ResourceManager.GetString("loginBrain_testConnectionResult4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult2() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult3() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult4() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult5() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult6() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loginBrain_ValidarCamposResult7() As String
            Get
                Return ResourceManager.GetString("loginBrain_ValidarCamposResult7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_alertMail1() As String
            Get
                Return ResourceManager.GetString("main_alertMail1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_alertMail2() As String
            Get
                Return ResourceManager.GetString("main_alertMail2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_alertMail3() As String
            Get
                Return ResourceManager.GetString("main_alertMail3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_alertMail4() As String
            Get
                Return ResourceManager.GetString("main_alertMail4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_alertMail5() As String
            Get
                Return ResourceManager.GetString("main_alertMail5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_0() As String
            Get
                Return ResourceManager.GetString("main_applications_0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewAñadirAplicacion() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewAñadirAplicacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewAñadirAplicacion2() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewAñadirAplicacion2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewAñadirAplicacion3() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewAñadirAplicacion3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewAñadirAplicacion4() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewAñadirAplicacion4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewAñadirAplicacion5() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewAñadirAplicacion5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewEliminarAplicacion() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewEliminarAplicacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewEliminarAplicacion2() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewEliminarAplicacion2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewEliminarAplicacion3() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewEliminarAplicacion3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewEliminarAplicacion4() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewEliminarAplicacion4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_alertViewEliminarAplicacion5() As String
            Get
                Return ResourceManager.GetString("main_applications_alertViewEliminarAplicacion5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_ups() As String
            Get
                Return ResourceManager.GetString("main_applications_ups", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_ups2() As String
            Get
                Return ResourceManager.GetString("main_applications_ups2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_applications_ups3() As String
            Get
                Return ResourceManager.GetString("main_applications_ups3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_balloon_title() As String
            Get
                Return ResourceManager.GetString("main_balloon_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_cbGenerarInforme() As String
            Get
                Return ResourceManager.GetString("main_cbGenerarInforme", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_changeLanguage() As String
            Get
                Return ResourceManager.GetString("main_changeLanguage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewAñadirCarpeta1() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewAñadirCarpeta1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewAñadirCarpeta2() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewAñadirCarpeta2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewAñadirCarpeta3() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewAñadirCarpeta3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewAñadirCarpeta4() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewAñadirCarpeta4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewAñadirCarpeta5() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewAñadirCarpeta5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarCarpeta() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarCarpeta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarCarpeta2() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarCarpeta2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarCarpeta3() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarCarpeta3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarCarpeta4() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarCarpeta4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarCarpeta5() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarCarpeta5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarUSB() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarUSB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarUSB2() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarUSB2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarUSB3() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarUSB3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_alertViewEliminarUSB4() As String
            Get
                Return ResourceManager.GetString("main_files_alertViewEliminarUSB4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_Desktop() As String
            Get
                Return ResourceManager.GetString("main_files_Desktop", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_Documents() As String
            Get
                Return ResourceManager.GetString("main_files_Documents", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_Downloads() As String
            Get
                Return ResourceManager.GetString("main_files_Downloads", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_Msg1() As String
            Get
                Return ResourceManager.GetString("main_files_Msg1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_Msg2() As String
            Get
                Return ResourceManager.GetString("main_files_Msg2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_tooltip() As String
            Get
                Return ResourceManager.GetString("main_files_tooltip", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_files_USB() As String
            Get
                Return ResourceManager.GetString("main_files_USB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia10() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia2() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia3() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia4() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia5() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia6() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia7() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia8() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelModoLicencia9() As String
            Get
                Return ResourceManager.GetString("main_labelModoLicencia9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelRegistrarAplicacion() As String
            Get
                Return ResourceManager.GetString("main_labelRegistrarAplicacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_labelRegistrarAplicacion2() As String
            Get
                Return ResourceManager.GetString("main_labelRegistrarAplicacion2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports() As String
            Get
                Return ResourceManager.GetString("main_reports", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports_decrypted() As String
            Get
                Return ResourceManager.GetString("main_reports_decrypted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports_encrypted() As String
            Get
                Return ResourceManager.GetString("main_reports_encrypted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports_equipoNoLicenciado() As String
            Get
                Return ResourceManager.GetString("main_reports_equipoNoLicenciado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports_usuarioNoLicenciado() As String
            Get
                Return ResourceManager.GetString("main_reports_usuarioNoLicenciado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports10() As String
            Get
                Return ResourceManager.GetString("main_reports10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports11() As String
            Get
                Return ResourceManager.GetString("main_reports11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports12() As String
            Get
                Return ResourceManager.GetString("main_reports12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports13() As String
            Get
                Return ResourceManager.GetString("main_reports13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports14() As String
            Get
                Return ResourceManager.GetString("main_reports14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports15() As String
            Get
                Return ResourceManager.GetString("main_reports15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports16() As String
            Get
                Return ResourceManager.GetString("main_reports16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports17() As String
            Get
                Return ResourceManager.GetString("main_reports17", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports18() As String
            Get
                Return ResourceManager.GetString("main_reports18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports19() As String
            Get
                Return ResourceManager.GetString("main_reports19", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports2() As String
            Get
                Return ResourceManager.GetString("main_reports2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports20() As String
            Get
                Return ResourceManager.GetString("main_reports20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports22() As String
            Get
                Return ResourceManager.GetString("main_reports22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports23() As String
            Get
                Return ResourceManager.GetString("main_reports23", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports24() As String
            Get
                Return ResourceManager.GetString("main_reports24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports25() As String
            Get
                Return ResourceManager.GetString("main_reports25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports26() As String
            Get
                Return ResourceManager.GetString("main_reports26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports3() As String
            Get
                Return ResourceManager.GetString("main_reports3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports4() As String
            Get
                Return ResourceManager.GetString("main_reports4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports5() As String
            Get
                Return ResourceManager.GetString("main_reports5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports6() As String
            Get
                Return ResourceManager.GetString("main_reports6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports7() As String
            Get
                Return ResourceManager.GetString("main_reports7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports8() As String
            Get
                Return ResourceManager.GetString("main_reports8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_reports9() As String
            Get
                Return ResourceManager.GetString("main_reports9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_activate() As String
            Get
                Return ResourceManager.GetString("main_summary_activate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_btnVerInformesMsg() As String
            Get
                Return ResourceManager.GetString("main_summary_btnVerInformesMsg", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_btnVerInformesMsg2() As String
            Get
                Return ResourceManager.GetString("main_summary_btnVerInformesMsg2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_btnVerInformesMsg3() As String
            Get
                Return ResourceManager.GetString("main_summary_btnVerInformesMsg3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelActivoDetenido() As String
            Get
                Return ResourceManager.GetString("main_summary_labelActivoDetenido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelActivoDetenido2() As String
            Get
                Return ResourceManager.GetString("main_summary_labelActivoDetenido2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelActivoDetenido3() As String
            Get
                Return ResourceManager.GetString("main_summary_labelActivoDetenido3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelActivoDetenido4() As String
            Get
                Return ResourceManager.GetString("main_summary_labelActivoDetenido4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelActivoDetenido5() As String
            Get
                Return ResourceManager.GetString("main_summary_labelActivoDetenido5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelActivoDetenido6() As String
            Get
                Return ResourceManager.GetString("main_summary_labelActivoDetenido6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo1_1() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo1_1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo1_2() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo1_2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo1_3() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo1_3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo1_4() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo1_4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo2_1() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo2_1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo2_2() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo2_2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo2_3() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo2_3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo2_4() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo2_4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo3_1() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo3_1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_labelInfo3_2() As String
            Get
                Return ResourceManager.GetString("main_summary_labelInfo3_2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_serviceActiveLabel() As String
            Get
                Return ResourceManager.GetString("main_summary_serviceActiveLabel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_serviceStoppedLabel() As String
            Get
                Return ResourceManager.GetString("main_summary_serviceStoppedLabel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_summary_stop() As String
            Get
                Return ResourceManager.GetString("main_summary_stop", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_web_alertAñadirWeb() As String
            Get
                Return ResourceManager.GetString("main_web_alertAñadirWeb", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_web_alertAñadirWeb2() As String
            Get
                Return ResourceManager.GetString("main_web_alertAñadirWeb2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_web_alertAñadirWeb3() As String
            Get
                Return ResourceManager.GetString("main_web_alertAñadirWeb3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_web_alertAñadirWeb4() As String
            Get
                Return ResourceManager.GetString("main_web_alertAñadirWeb4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property main_web_alertAñadirWeb5() As String
            Get
                Return ResourceManager.GetString("main_web_alertAñadirWeb5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg1() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg10() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg2() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg3() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg4() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg5() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg6() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg7() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg8() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manage_Users_msg9() As String
            Get
                Return ResourceManager.GetString("manage_Users_msg9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_addUser_alert1() As String
            Get
                Return ResourceManager.GetString("manageUsers_addUser_alert1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_addUser_alert2() As String
            Get
                Return ResourceManager.GetString("manageUsers_addUser_alert2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_addUser_alert3() As String
            Get
                Return ResourceManager.GetString("manageUsers_addUser_alert3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_addUser_alert4() As String
            Get
                Return ResourceManager.GetString("manageUsers_addUser_alert4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_addUser_alert5() As String
            Get
                Return ResourceManager.GetString("manageUsers_addUser_alert5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert1() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert2() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert3() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert4() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert5() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_alert6() As String
            Get
                Return ResourceManager.GetString("manageUsers_alert6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_changePassword_alert1() As String
            Get
                Return ResourceManager.GetString("manageUsers_changePassword_alert1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_changePassword_alert2() As String
            Get
                Return ResourceManager.GetString("manageUsers_changePassword_alert2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_changePassword_alert3() As String
            Get
                Return ResourceManager.GetString("manageUsers_changePassword_alert3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_changePassword_alert4() As String
            Get
                Return ResourceManager.GetString("manageUsers_changePassword_alert4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_changePassword_alert5() As String
            Get
                Return ResourceManager.GetString("manageUsers_changePassword_alert5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_changePassword_alert7() As String
            Get
                Return ResourceManager.GetString("manageUsers_changePassword_alert7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_expirePassword_alert1() As String
            Get
                Return ResourceManager.GetString("manageUsers_expirePassword_alert1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_expirePassword_alert2() As String
            Get
                Return ResourceManager.GetString("manageUsers_expirePassword_alert2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_expirePassword_alert3() As String
            Get
                Return ResourceManager.GetString("manageUsers_expirePassword_alert3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_expirePassword_alert4() As String
            Get
                Return ResourceManager.GetString("manageUsers_expirePassword_alert4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_label1() As String
            Get
                Return ResourceManager.GetString("manageUsers_label1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_label2() As String
            Get
                Return ResourceManager.GetString("manageUsers_label2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_removeUser_alert1() As String
            Get
                Return ResourceManager.GetString("manageUsers_removeUser_alert1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_removeUser_alert2() As String
            Get
                Return ResourceManager.GetString("manageUsers_removeUser_alert2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_removeUser_alert3() As String
            Get
                Return ResourceManager.GetString("manageUsers_removeUser_alert3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manageUsers_removeUser_alert4() As String
            Get
                Return ResourceManager.GetString("manageUsers_removeUser_alert4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property password() As String
            Get
                Return ResourceManager.GetString("password", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property preferences_export() As String
            Get
                Return ResourceManager.GetString("preferences_export", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property preferences_export2() As String
            Get
                Return ResourceManager.GetString("preferences_export2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property preferences_export3() As String
            Get
                Return ResourceManager.GetString("preferences_export3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property preferences_export4() As String
            Get
                Return ResourceManager.GetString("preferences_export4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reports_schedule() As String
            Get
                Return ResourceManager.GetString("reports_schedule", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reports_schedule1() As String
            Get
                Return ResourceManager.GetString("reports_schedule1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reports_schedule2() As String
            Get
                Return ResourceManager.GetString("reports_schedule2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reports_schedule3() As String
            Get
                Return ResourceManager.GetString("reports_schedule3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reports_schedule4() As String
            Get
                Return ResourceManager.GetString("reports_schedule4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property users_checkbox1() As String
            Get
                Return ResourceManager.GetString("users_checkbox1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property users_title1() As String
            Get
                Return ResourceManager.GetString("users_title1", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
