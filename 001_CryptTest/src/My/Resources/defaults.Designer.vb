Namespace My.Resources
    ''' <summary>Strongly typed access to defaults.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module defaults
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("CryptTest.defaults", GetType(defaults).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property main_1() As String
            Get
                Return ResourceManager.GetString("main_1")
            End Get
        End Property

        Friend ReadOnly Property main_2() As String
            Get
                Return ResourceManager.GetString("main_2")
            End Get
        End Property

        Friend ReadOnly Property main_5() As String
            Get
                Return ResourceManager.GetString("main_5")
            End Get
        End Property

        Friend ReadOnly Property main_6() As String
            Get
                Return ResourceManager.GetString("main_6")
            End Get
        End Property

        Friend ReadOnly Property main_7() As String
            Get
                Return ResourceManager.GetString("main_7")
            End Get
        End Property

        Friend ReadOnly Property main_8() As String
            Get
                Return ResourceManager.GetString("main_8")
            End Get
        End Property

        Friend ReadOnly Property decrypt() As String
            Get
                Return ResourceManager.GetString("decrypt")
            End Get
        End Property

        Friend ReadOnly Property decrypt_folder() As String
            Get
                Return ResourceManager.GetString("decrypt_folder")
            End Get
        End Property

        Friend ReadOnly Property encrypt() As String
            Get
                Return ResourceManager.GetString("encrypt")
            End Get
        End Property

        Friend ReadOnly Property encrypt_folder() As String
            Get
                Return ResourceManager.GetString("encrypt_folder")
            End Get
        End Property

        Friend ReadOnly Property encrypt_and_send() As String
            Get
                Return ResourceManager.GetString("encrypt_and_send")
            End Get
        End Property

        Friend ReadOnly Property install_USB() As String
            Get
                Return ResourceManager.GetString("install_USB")
            End Get
        End Property

        Friend ReadOnly Property progress_encrypted() As String
            Get
                Return ResourceManager.GetString("progress_encrypted")
            End Get
        End Property

        Friend ReadOnly Property progress_encrypting() As String
            Get
                Return ResourceManager.GetString("progress_encrypting")
            End Get
        End Property

        Friend ReadOnly Property progress_decrypted() As String
            Get
                Return ResourceManager.GetString("progress_decrypted")
            End Get
        End Property

        Friend ReadOnly Property progress_decrypting() As String
            Get
                Return ResourceManager.GetString("progress_decrypting")
            End Get
        End Property

        Friend ReadOnly Property progress_of() As String
            Get
                Return ResourceManager.GetString("progress_of")
            End Get
        End Property

        Friend ReadOnly Property progress_end() As String
            Get
                Return ResourceManager.GetString("progress_end")
            End Get
        End Property

        Friend ReadOnly Property progress_close() As String
            Get
                Return ResourceManager.GetString("progress_close")
            End Get
        End Property

        Friend ReadOnly Property progress_incorrect_pass() As String
            Get
                Return ResourceManager.GetString("progress_incorrect_pass")
            End Get
        End Property

        Friend ReadOnly Property progress_1() As String
            Get
                Return ResourceManager.GetString("progress_1")
            End Get
        End Property

        Friend ReadOnly Property progress_2() As String
            Get
                Return ResourceManager.GetString("progress_2")
            End Get
        End Property

        Friend ReadOnly Property Mail_1() As String
            Get
                Return ResourceManager.GetString("Mail_1")
            End Get
        End Property

        Friend ReadOnly Property Mail_2() As String
            Get
                Return ResourceManager.GetString("Mail_2")
            End Get
        End Property

        Friend ReadOnly Property Mail_3() As String
            Get
                Return ResourceManager.GetString("Mail_3")
            End Get
        End Property

        Friend ReadOnly Property Mail_4() As String
            Get
                Return ResourceManager.GetString("Mail_4")
            End Get
        End Property

        Friend ReadOnly Property Mail_5() As String
            Get
                Return ResourceManager.GetString("Mail_5")
            End Get
        End Property

        Friend ReadOnly Property Mail_6() As String
            Get
                Return ResourceManager.GetString("Mail_6")
            End Get
        End Property

        Friend ReadOnly Property contacts_nooutlook() As String
            Get
                Return ResourceManager.GetString("contacts_nooutlook")
            End Get
        End Property

        Friend ReadOnly Property contacts_assign() As String
            Get
                Return ResourceManager.GetString("contacts_assign")
            End Get
        End Property

        Friend ReadOnly Property SMS_User() As String
            Get
                Return ResourceManager.GetString("SMS_User")
            End Get
        End Property

        Friend ReadOnly Property SMS_messagesleft() As String
            Get
                Return ResourceManager.GetString("SMS_messagesleft")
            End Get
        End Property

        Friend ReadOnly Property SMS_creditsleft() As String
            Get
                Return ResourceManager.GetString("SMS_creditsleft")
            End Get
        End Property

        Friend ReadOnly Property SMS_passwordIncorrect() As String
            Get
                Return ResourceManager.GetString("SMS_passwordIncorrect")
            End Get
        End Property

        Friend ReadOnly Property SMS_internetConnection() As String
            Get
                Return ResourceManager.GetString("SMS_internetConnection")
            End Get
        End Property

        Friend ReadOnly Property SMS_internetConnectionTitle() As String
            Get
                Return ResourceManager.GetString("SMS_internetConnectionTitle")
            End Get
        End Property

        Friend ReadOnly Property SMS_filePasswordIs() As String
            Get
                Return ResourceManager.GetString("SMS_filePasswordIs")
            End Get
        End Property

        Friend ReadOnly Property SMS_sent() As String
            Get
                Return ResourceManager.GetString("SMS_sent")
            End Get
        End Property

        Friend ReadOnly Property SMS_error() As String
            Get
                Return ResourceManager.GetString("SMS_error")
            End Get
        End Property

        Friend ReadOnly Property SMS_mailnotvalid() As String
            Get
                Return ResourceManager.GetString("SMS_mailnotvalid")
            End Get
        End Property

        Friend ReadOnly Property SMS_recipientnotvalid() As String
            Get
                Return ResourceManager.GetString("SMS_recipientnotvalid")
            End Get
        End Property

        Friend ReadOnly Property SMS_recipientnotvalidTitle() As String
            Get
                Return ResourceManager.GetString("SMS_recipientnotvalidTitle")
            End Get
        End Property

        Friend ReadOnly Property SMS_messagenotvalid() As String
            Get
                Return ResourceManager.GetString("SMS_messagenotvalid")
            End Get
        End Property

        Friend ReadOnly Property SMS_messagenotvalidTitle() As String
            Get
                Return ResourceManager.GetString("SMS_messagenotvalidTitle")
            End Get
        End Property

        Friend ReadOnly Property SMS_cost() As String
            Get
                Return ResourceManager.GetString("SMS_cost")
            End Get
        End Property

        Friend ReadOnly Property SMS_credits() As String
            Get
                Return ResourceManager.GetString("SMS_credits")
            End Get
        End Property

        Friend ReadOnly Property SMS_langparam() As String
            Get
                Return ResourceManager.GetString("SMS_langparam")
            End Get
        End Property
    End Module
End Namespace
