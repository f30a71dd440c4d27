Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace cryptoLib
    ''' <summary>
    ''' Wraps symmetric encryption, hashing and random overwriting for strings, byte arrays and
    ''' files. Every encrypted output starts with a plain-text header that the matching decrypt
    ''' method parses by fixed character positions. The long-running methods report through
    ''' CryptoProgress and CryptoCompleted, using one CryptoEventArgs instance per call.
    ''' </summary>
    Public Class Crypto
        Implements IDisposable

        ''' <summary>
        ''' Calls the overridable Dispose(True) and suppresses finalization. The class holds no
        ''' resources of its own, so this only matters when a subclass overrides Dispose(Boolean).
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' Empty hook for subclasses; the only call shown passes True, from Dispose().
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        End Sub

        ''' <summary>
        ''' Raised after each buffer by the file, byte-array, file-hash and overwrite methods, with
        ''' the same CryptoEventArgs instance throughout one call. A handler that sets Cancel stops
        ''' the loop after the current buffer.
        ''' </summary>
        Public Event CryptoProgress(ByVal sender As Object, ByVal e As CryptoEventArgs)
        ''' <summary>
        ''' Raised once at the end of those methods, whether cancelled or not. The arguments are
        ''' disposed right after the handlers return, so a handler must copy any values it needs
        ''' during the event.
        ''' </summary>
        Public Event CryptoCompleted(ByVal sender As Object, ByVal e As CryptoEventArgs)

#Region "String Functions"

        ''' <summary>
        ''' Passes Nothing as the provider, which selects SHA-512.
        ''' </summary>
        Public Function HashStringToBase64String(ByVal value As String) As String
            Return HashStringToBase64String(value, Nothing)
        End Function

        ''' <summary>
        ''' Returns the Base64 text of the hash of value's ASCII bytes; with SHA-512 the 64-byte
        ''' hash becomes 88 characters. The encrypt and decrypt methods use it to build and check
        ''' the password tag in their headers. A supplied provider is cleared after this one use, so
        ''' the caller must not hash with it again.
        ''' </summary>
        Public Function HashStringToBase64String(ByVal value As String, ByVal provider As System.Security.Cryptography.HashAlgorithm) As String

            ' Empty text is rejected with ArgumentNullException, the same as Nothing.
            If value Is Nothing OrElse value = String.Empty Then
                Throw New ArgumentNullException("value", "'value' should not be Nothing (null in C#) or String.Empty.")
            End If

            If provider Is Nothing Then
                provider = New System.Security.Cryptography.SHA512Managed
            End If

            ' Encoding.ASCII maps each character outside ASCII to the byte for '?' before hashing.
            Dim byteSource As Byte() = Text.Encoding.ASCII.GetBytes(value)
            Dim byteHash As Byte() = provider.ComputeHash(byteSource)

            provider.Clear()

            Return Convert.ToBase64String(byteHash)
        End Function


        ''' <summary>
        ''' Passes Nothing as the provider, which selects SHA-512.
        ''' </summary>
        Public Function HashStringToByteArray(ByVal value As String) As Byte()
            Return HashStringToByteArray(value, Nothing)
        End Function


        ''' <summary>
        ''' Same steps as HashStringToBase64String, but returns the raw bytes. With the default
        ''' provider the result is 64 bytes, which covers every key cut from it below; the largest
        ''' is the 32-byte Rijndael key.
        ''' </summary>
        Public Function HashStringToByteArray(ByVal value As String, ByVal provider As System.Security.Cryptography.HashAlgorithm) As Byte()
            If value Is Nothing OrElse value = String.Empty Then
                Throw New ArgumentNullException("value", "'value' should not be Nothing (null in C#) or String.Empty.")
            End If

            If provider Is Nothing Then
                provider = New System.Security.Cryptography.SHA512Managed()
            End If

            Dim byteSource As Byte() = Text.Encoding.ASCII.GetBytes(value)
            Dim byteHash As Byte() = provider.ComputeHash(byteSource)

            provider.Clear()

            Return byteHash

        End Function

        ''' <summary>
        ''' Passes Nothing as the provider, which selects RijndaelManaged.
        ''' </summary>
        Public Function EncryptStringToBase64String( _
        ByVal value As String, _
        ByVal password As String _
        ) As String
            Return EncryptStringToBase64String(value, password, Nothing)
        End Function

        ''' <summary>
        ''' Returns one string: a 256-character header followed by the Base64 ciphertext. The header
        ''' holds the password tag padded to 127 characters, the Base64 IV padded to 127 and a
        ''' two-digit algorithm code. DecryptStringFromBase64String reads these back by position, so
        ''' the widths and order must not change.
        ''' </summary>
        Public Function EncryptStringToBase64String( _
        ByVal value As String, _
        ByVal password As String, _
        ByVal provider As System.Security.Cryptography.SymmetricAlgorithm _
        ) As String

            If value Is Nothing OrElse value = String.Empty Then
                Throw New ArgumentNullException("value", "'value' should not be Nothing (null in C#) or String.Empty.")
            End If

            If password Is Nothing OrElse password = String.Empty Then
                Throw New ArgumentNullException("password", "'password' should not be Nothing (null in C#) or String.Empty.")
            End If

            If provider Is Nothing Then
                provider = New System.Security.Cryptography.RijndaelManaged()
            End If

            ' The key length is the provider's largest legal key size in bytes, for example 256
            ' bits gives 32 for RijndaelManaged and 192 bits gives 24 for
            ' TripleDESCryptoServiceProvider. The array is filled from the first bytes of the
            ' password hash.
            Dim byteKey(provider.LegalKeySizes(0).MaxSize \ 8 - 1) As Byte
            Dim byteHashPass() As Byte

            ' Uses the largest legal block size, which is 256 bits for RijndaelManaged, so the IV
            ' is 32 bytes (44 Base64 characters). The decrypt method picks the same size. This is
            ' set before GenerateIV because the IV length follows the block size.
            provider.BlockSize = provider.LegalBlockSizes(0).MaxSize

            ' The same 64-byte hash serves as key material and as input to the password tag.
            byteHashPass = HashStringToByteArray(password)
            Array.Copy(byteHashPass, byteKey, byteKey.Length)
            provider.Key = byteKey

            ' A fresh random IV on each call means the same value and password give a different
            ' result every time. The IV is stored in the header so that decryption can recover it.
            provider.GenerateIV()

            ' The password tag is the Base64 SHA-512 of the Base64 password hash joined to the
            ' Base64 IV, 88 characters in all. Decryption recomputes it from the entered password
            ' and the stored IV, and rejects a wrong password before touching the payload.
            Dim sHeader As String = HashStringToBase64String( _
                       Convert.ToBase64String(byteHashPass) & _
                       Convert.ToBase64String(provider.IV))

            ' Fixed widths give fixed offsets: the tag is in characters 0-126, the IV in 127-253,
            ' the algorithm code in 254-255 and the payload from 256. Decryption trims the padding
            ' back off.
            sHeader = sHeader.PadRight(127)
            sHeader &= Convert.ToBase64String(provider.IV).PadRight(127)


            ' The two-digit code tells the decrypt side which algorithm class to create. Only
            ' these four provider types get a code, and here RijndaelManaged is '04', meaning a
            ' 256-bit block.
            If TypeOf provider Is System.Security.Cryptography.DESCryptoServiceProvider Then
                sHeader &= "01"
            ElseIf TypeOf provider Is System.Security.Cryptography.RC2CryptoServiceProvider Then
                sHeader &= "02"
            ElseIf TypeOf provider Is System.Security.Cryptography.TripleDESCryptoServiceProvider Then
                sHeader &= "03"
            ElseIf TypeOf provider Is System.Security.Cryptography.RijndaelManaged Then
                sHeader &= "04"
            End If

            ' The ciphertext is collected in memory because it is Base64-encoded into the returned
            ' string afterwards.
            Dim msPayload As New MemoryStream
            msPayload.SetLength(0)


            Dim cs As CryptoStream = New CryptoStream( _
                msPayload, _
                provider.CreateEncryptor(), _
                CryptoStreamMode.Write _
                )


            ' The payload is encoded as UTF-8, unlike the ASCII used for the password hash, so any
            ' text round-trips.
            cs.Write(System.Text.Encoding.UTF8.GetBytes(value), 0, System.Text.Encoding.UTF8.GetBytes(value).Length)
            ' FlushFinalBlock pads and writes the last block; reading msPayload before this would
            ' lose the tail of the ciphertext.
            cs.FlushFinalBlock()

            ' Header and payload are joined with no separator; the decrypt side splits them at
            ' character 256.
            Dim enc As String = sHeader & Convert.ToBase64String(msPayload.ToArray)

            msPayload.Close()
            cs.Clear()
            provider.Clear()

            Return enc
        End Function

        ''' <summary>
        ''' Reverses EncryptStringToBase64String. It reads the algorithm code at 254, takes the IV
        ''' from 127-253, checks the password tag in 0-126, then decrypts the Base64 payload from
        ''' 256 and reads it as UTF-8. A wrong password raises ArgumentException before any
        ''' decryption.
        ''' </summary>
        Public Function DecryptStringFromBase64String( _
        ByVal value As String, _
        ByVal password As String _
        ) As String

            If value Is Nothing OrElse value = String.Empty Then
                Throw New ArgumentNullException("value", "'value' should not be Nothing (null in C#) or String.Empty.")
            End If

            If password Is Nothing OrElse password = String.Empty Then
                Throw New ArgumentNullException("password", "'password' should not be Nothing (null in C#) or String.Empty.")
            End If

            Dim provider As System.Security.Cryptography.SymmetricAlgorithm
            ' Value must hold at least 256 characters; shorter text makes Substring throw
            ' ArgumentOutOfRangeException.
            Dim sm As String = value.Substring(254, 2)

            ' Codes '01' to '04' map back to the same classes that the encrypt side tagged.
            If sm = "01" Then
                provider = New System.Security.Cryptography.DESCryptoServiceProvider
            ElseIf sm = "02" Then
                provider = New System.Security.Cryptography.RC2CryptoServiceProvider
            ElseIf sm = "03" Then
                provider = New System.Security.Cryptography.TripleDESCryptoServiceProvider
            ElseIf sm = "04" Then
                provider = New System.Security.Cryptography.RijndaelManaged
            End If


            ' Key length and block size repeat the encrypt side's choice of the largest legal
            ' sizes, so the derived key and the IV length match.
            Dim byteKey(provider.LegalKeySizes(0).MaxSize \ 8 - 1) As Byte
            Dim msPayload As MemoryStream
            Dim ssPassword As String
            Dim byteHashPass() As Byte

            provider.BlockSize = provider.LegalBlockSizes(0).MaxSize
            byteHashPass = HashStringToByteArray(password)
            Array.Copy(byteHashPass, byteKey, byteKey.Length)
            provider.Key = byteKey
            ' The stored IV is needed both for decryption and for recomputing the tag, so it is
            ' set before the check. It must come after the BlockSize assignment, because changing
            ' the block size discards any IV already set.
            provider.IV = Convert.FromBase64String(value.Substring(127, 127).Trim)

            ' With the right password, the recomputed tag equals the stored 88 characters once the
            ' padding is trimmed. Any other password gives a different hash, and the provider is
            ' cleared before the exception is thrown.
            If Not value.Substring(0, 127).Trim = HashStringToBase64String( _
                  Convert.ToBase64String(byteHashPass) & _
                  Convert.ToBase64String(provider.IV)) Then
                provider.Clear()

                Throw New ArgumentException("The password specified is invalid.")
            End If

            msPayload = New MemoryStream
            msPayload.SetLength(0)


            Dim cs As CryptoStream = New CryptoStream( _
                  msPayload, _
                  provider.CreateDecryptor(), _
                  CryptoStreamMode.Write _
                  )


            ' Characters from 256 on are the Base64 ciphertext; it is decoded and pushed through
            ' the decryptor in a single write.
            cs.Write(System.Convert.FromBase64String(value.Substring(256)), 0, System.Convert.FromBase64String(value.Substring(256)).Length)
            cs.FlushFinalBlock()
            ' The plaintext bytes are read only after FlushFinalBlock has decrypted the last block
            ' and stripped its padding.
            ssPassword = Text.Encoding.UTF8.GetString(msPayload.ToArray)
            msPayload.Close()
            cs.Clear()
            provider.Clear()

            Return ssPassword

        End Function

#End Region

#Region "File Functions"

        ''' <summary>
        ''' Uses RijndaelManaged and the default buffer size.
        ''' </summary>
        Public Sub EncryptFile(ByVal inFile As String, _
        ByVal outFile As String, _
        ByVal password As String, _
        ByVal prepareOnline As Boolean _
        )
            EncryptFile(inFile, outFile, password, Nothing, 0, prepareOnline)
        End Sub

        ''' <summary>
        ''' Uses the given provider and the default buffer size.
        ''' </summary>
        Public Sub EncryptFile(ByVal inFile As String, _
        ByVal outFile As String, _
        ByVal password As String, _
        ByVal provider As System.Security.Cryptography.SymmetricAlgorithm, _
        ByVal prepareOnline As Boolean _
        )
            EncryptFile(inFile, outFile, password, provider, 0, prepareOnline)
        End Sub

        ''' <summary>
        ''' Streams inFile through the encryptor into outFile, behind a 256-byte ASCII header, and
        ''' raises CryptoProgress for each buffer. The header layout depends on cifradoAntiguo:
        ''' either the tag and IV padded to 127 each, or padded to 122 each plus the original
        ''' extension in 10 characters. RijndaelManaged is tagged '05' or '06' accordingly, and
        ''' DecryptFile dispatches on that code. Afterwards the method can wrap the output in an
        ''' HTML page and record the operation.
        ''' </summary>
        Public Sub EncryptFile(ByVal inFile As String,
        ByVal outFile As String,
        ByVal password As String,
        ByVal provider As System.Security.Cryptography.SymmetricAlgorithm,
        ByVal bufferSize As Integer,
        ByVal prepareOnline As Boolean
        )

            Dim msPass As String
            Dim byteHash() As Byte

            ' An Integer compared with Nothing is compared with 0, so 0 selects 256. That gives a
            ' read buffer of 256 x 1024 = 262,144 bytes, and FileStream buffers of 262,143.
            If bufferSize = Nothing Then
                bufferSize = 256
            End If

            If inFile Is Nothing OrElse inFile = String.Empty Then
                Throw New ArgumentNullException("inFile", "'inFile' should not be Nothing (null in C#) or String.Empty.")
            ElseIf outFile Is Nothing OrElse outFile = String.Empty Then
                Throw New ArgumentNullException("outFile", "'outFile' should not be Nothing (null in C#) or String.Empty.")
            ElseIf password Is Nothing OrElse password = String.Empty Then
                Throw New ArgumentNullException("password", "'password' should not be Nothing (null in C#) or String.Empty.")
            End If

            Dim cs As CryptoStream
            Dim byteKey() As Byte
            ' The source is opened exclusively before outFile is created, and the Try below closes
            ' it again if creating outFile fails.
            Dim streamIn As New FileStream(inFile, FileMode.Open, FileAccess.Read, FileShare.None, _
            bufferSize * 1024 - 1)
            Dim byteBuffer() As Byte
            Dim intBytesRead As Integer
            Dim lngLenInfile As Long
            Dim lngBytesProcessed As Long
            Dim eventArgs As CryptoEventArgs

            Dim extensionFile As String
            Dim extensionOriginalFile As String
#If USB_EDITION Then
            Dim cifradoAntiguo As Boolean = False
#Else
            ' Outside the USB_EDITION build the header format comes from the stored setting
            ' cifradoAntiguo; the USB build always writes the format that keeps the extension
            ' inside the header.
            Dim cifradoAntiguo As Boolean = etencryptSettings.localSettings.cifradoAntiguo
#End If

            ' The extension of the file's name only: a dot in a folder name is not one.
            If Path.GetExtension(inFile) <> "" Then
                ' Substring(1) drops the dot, so 'report.pdf' gives 'pdf'.
                extensionFile = Path.GetExtension(inFile).Substring(1)

            Else
                extensionFile = ""
            End If

            ' Padded to 10 characters so that the extension field keeps its fixed width in the
            ' header.
            extensionFile = extensionFile.PadRight(10)

            Dim streamOut As FileStream

            Try
                ' In this format the extension goes into the output name instead of the header.
                ' For example, outFile 'C:\docs\report.cryx' with inFile 'report.pdf' becomes
                ' 'C:\docs\report.pdf.cryx'.
                If cifradoAntiguo Then
                    extensionOriginalFile = outFile.Replace(".cryx", "")
                    outFile = extensionOriginalFile & "." & extensionFile.Trim & ".cryx"
                End If

                ' FileMode.Create truncates any existing file at outFile.
                streamOut = New FileStream(outFile, FileMode.Create, FileAccess.Write, FileShare.None, _
                                           bufferSize * 1024 - 1)
            Catch ex As Exception
                streamIn.Close()
                Throw ex
            End Try


            If provider Is Nothing Then
                provider = New System.Security.Cryptography.RijndaelManaged
            End If


            ' Rijndael's largest key is 256 bits, so 32 of the 64 hash bytes become the key.
            ReDim byteKey(provider.LegalKeySizes(0).MaxSize \ 8 - 1)
            ReDim byteBuffer(bufferSize * 1024 - 1)

            eventArgs = New CryptoEventArgs
            ' StartTime is stamped before any work, so the event's timing covers the whole call.
            eventArgs.StartTimeInternal = Now

            ' Unlike the string and byte-array methods, file encryption uses the smallest legal
            ' block size. For RijndaelManaged that is 128 bits, giving a 16-byte IV (24 Base64
            ' characters). DecryptFile picks the same size for codes '05' and '06'.
            provider.BlockSize = provider.LegalBlockSizes(0).MinSize

            byteHash = HashStringToByteArray(password)
            Array.Copy(byteHash, byteKey, byteKey.Length)
            ' KeySize is set before Key because assigning KeySize discards any key already held.
            ' In the reverse order, reading the key would produce a generated random one instead
            ' of the password-derived key.
            provider.KeySize = provider.LegalKeySizes(0).MaxSize
            ' PKCS7 lets FlushFinalBlock pad the last partial block, and lets the decryptor strip
            ' that padding.
            provider.Padding = PaddingMode.PKCS7
            provider.Key = byteKey
            provider.GenerateIV()

            ' Both branches add up to 254 characters before the code: 127 + 127, or 122 + 122 +
            ' 10.
            If cifradoAntiguo Then
                msPass = HashStringToBase64String( _
                        Convert.ToBase64String(byteHash) & _
                        Convert.ToBase64String(provider.IV)).PadRight(127)

                msPass &= Convert.ToBase64String(provider.IV).PadRight(127)

            Else
                msPass = HashStringToBase64String( _
                        Convert.ToBase64String(byteHash) & _
                        Convert.ToBase64String(provider.IV)).PadRight(122)

                msPass &= Convert.ToBase64String(provider.IV).PadRight(122)
                msPass &= extensionFile

            End If



            ' '05' and '06' mark RijndaelManaged with a 128-bit block in the old and new layouts;
            ' this method never writes '04'.
            If TypeOf provider Is System.Security.Cryptography.DESCryptoServiceProvider Then
                msPass &= "01"
            ElseIf TypeOf provider Is System.Security.Cryptography.RC2CryptoServiceProvider Then
                msPass &= "02"
            ElseIf TypeOf provider Is System.Security.Cryptography.TripleDESCryptoServiceProvider Then
                msPass &= "03"
            ElseIf TypeOf provider Is System.Security.Cryptography.RijndaelManaged Then
                If cifradoAntiguo Then
                    msPass &= "05"
                Else
                    msPass &= "06"
                End If
            End If

            ' The total length drives both the loop's end and the progress figures.
            lngLenInfile = streamIn.Length
            eventArgs.BytesTotalInternal = lngLenInfile
            ' The header is written before the CryptoStream exists, so it stays plain text at the
            ' start of the file. Encoding.ASCII yields one byte per character, so msPass.Length is
            ' also the byte count.
            streamOut.Write(System.Text.Encoding.ASCII.GetBytes(msPass), 0, msPass.Length)

            cs = New CryptoStream( _
                  streamOut, _
                  provider.CreateEncryptor(), _
                  CryptoStreamMode.Write _
                  )

            ' Each pass reads up to one buffer and raises a progress event. For example, a
            ' 600,000-byte file with the 262,144-byte buffer takes three reads: 262,144, 262,144
            ' and 75,712 bytes.
            Do Until lngBytesProcessed >= lngLenInfile
                intBytesRead = streamIn.Read(byteBuffer, 0, byteBuffer.Length)
                lngBytesProcessed += intBytesRead
                eventArgs.BytesDoneInternal = lngBytesProcessed
                cs.Write(byteBuffer, 0, intBytesRead)
                eventArgs.EndTimeInternal = Now

                RaiseEvent CryptoProgress(Me, eventArgs)

                ' On cancel the loop ends early, but the final block is still flushed below.
                ' outFile then holds a complete ciphertext of only the bytes read so far.
                If eventArgs.Cancel Then
                    Exit Do
                End If
            Loop

            cs.FlushFinalBlock()

            ' Closing the CryptoStream also closes streamOut, so the later streamOut.Close has
            ' nothing left to do.
            cs.Close()
            cs.Clear()

            streamOut.Close()
            streamIn.Close()
            provider.Clear()

            eventArgs.EndTimeInternal = Now
            ' filePath reports the output name, including any old-format renaming done above.
            eventArgs.filePath = outFile

            ' prepararHtml replaces the encrypted output with an .html page; it is given the
            ' source extension with its dot, for example '.pdf'.
            If prepareOnline Then

                Dim inFileInfo As New System.IO.FileInfo(inFile)

                prepararHtml(outFile, inFileInfo.Extension)
            End If

            RaiseEvent CryptoCompleted(Me, eventArgs)

            ' Disposed right after CryptoCompleted returns.
            eventArgs.Dispose()

#If Not USB_EDITION Then
            ' The operation is recorded only when programMode is None and the shared option
            ' registrarCifrados is on. Any failure while recording is swallowed, so it cannot fail
            ' an encryption that has already finished.
            If etencryptSettings.localSettings.programMode = etencryptSettings.localSettings.etencryptSoftwareMode.None Then
                'actualizamos el conteo en la base de datos
                Dim dalEncrypt As DAL.DAL = DAL.DAL.defaultConnection

                Try
                    If fenviRia.remoteSettings.programOptionsShared.registrarCifrados Then

                        ' InitializeWithWindowsUser makes My.User.Name return the current Windows
                        ' account, which is stored together with the machine name.
                        My.User.InitializeWithWindowsUser()
                        dalEncrypt.addNewEncryption("Cifrado: " & inFile, My.User.Name, My.Computer.Name)
                    End If

                Catch ex As Exception

                End Try
            End If
#End If
        End Sub

        ''' <summary>
        ''' Uses the default buffer size. Returns the original extension read from a '06' header, or
        ''' an empty string for every other code.
        ''' </summary>
        Public Function DecryptFile( _
        ByVal inFile As String, _
        ByVal outFile As String, _
        ByVal password As String _
        ) As String
            Return DecryptFile(inFile, outFile, password, 0)
        End Function


        ''' <summary>
        ''' Decrypts a file written by EncryptFile, or a page written by prepararHtml. It reads the
        ''' 256-byte header, creates the provider from the code in the header's last two characters,
        ''' checks the password tag, then streams the rest through the decryptor. For '06' files it
        ''' renames the output to carry the stored extension and returns that extension.
        ''' </summary>
        Public Function DecryptFile( _
        ByVal inFile As String, _
        ByVal outFile As String, _
        ByVal password As String, _
        ByVal bufferSize As Integer _
        ) As String

            ' An .html or .htm input is treated as a page from prepararHtml, where the Base64 of
            ' the whole encrypted file sits in the value of the hidden field msg1.
            If inFile.EndsWith(".html") Or inFile.EndsWith(".htm") Then
                Dim htmlContent As String
                Dim base64Msg As String
                Dim bytes As Byte()

                htmlContent = System.IO.File.ReadAllText(inFile)

                ' 19 is the length of the search text name='msg1' value=' so the substring starts
                ' at the first Base64 character, and the value ends at the next apostrophe. This
                ' depends on prepararHtml writing the attribute with exactly that spacing and
                ' quoting.
                base64Msg = htmlContent.Substring(htmlContent.IndexOf("name='msg1' value='") + 19)
                base64Msg = base64Msg.Substring(0, base64Msg.IndexOf("'"))

                bytes = Convert.FromBase64String(base64Msg)

                Dim tempCryxFile As String

                ' A fixed name in the temp folder is overwritten on each call. The decryption
                ' below then reads it like any .cryx file.
                tempCryxFile = System.IO.Path.GetTempPath() & "temp.cryx"

                If System.IO.File.Exists(tempCryxFile) Then
                    System.IO.File.Delete(tempCryxFile)
                End If

                System.IO.File.WriteAllBytes(tempCryxFile, bytes)


                inFile = tempCryxFile
            End If

            Dim intBytesRead As Integer
            ' The header is always 256 bytes: the 254 characters plus the two-digit code that each
            ' encrypt method writes.
            Dim byteBufferHead(255) As Byte
            If bufferSize = Nothing Then
                bufferSize = 256
            End If

            If inFile Is Nothing OrElse inFile = String.Empty Then
                Throw New ArgumentNullException("inFile", "No se ha introducido fichero de entrada.")
            ElseIf outFile Is Nothing OrElse outFile = String.Empty Then
                Throw New ArgumentNullException("outFile", "No se ha introducido fichero de salida.")
            ElseIf password Is Nothing OrElse password = String.Empty Then
                Throw New ArgumentNullException("password", "No se ha introducido contraseña.")
            End If

            Dim msPass As String
            Dim streamIn As FileStream

            Dim cs As CryptoStream
            Dim byteBuffer() As Byte

            Dim lngLenInfile As Long
            Dim streamOut As FileStream
            Dim byteKey() As Byte
            Dim lngBytesProcessed As Long
            Dim provider As System.Security.Cryptography.SymmetricAlgorithm
            Dim eventArgs As CryptoEventArgs
            Dim byteHash() As Byte

            ' Both FileStream buffers are derived from bufferSize in KB, as in EncryptFile.
            streamIn = New FileStream(inFile, FileMode.Open, FileAccess.Read, FileShare.None, _
            bufferSize * 1024 - 1)

            Try
                ' Opened without truncating: an existing file is emptied only once the password is right.
                streamOut = New FileStream(outFile, FileMode.OpenOrCreate, FileAccess.Write, FileShare.None, _
                                           bufferSize * 1024 - 1)
            Catch ex As Exception
                streamIn.Close()
                Throw ex
            End Try

            ReDim byteBuffer(bufferSize * 1024 - 1)

            eventArgs = New CryptoEventArgs
            eventArgs.StartTimeInternal = Now

            ' BytesTotal includes the 256 header bytes, so the progress figures count the header
            ' too.
            lngLenInfile = streamIn.Length
            eventArgs.BytesTotalInternal = lngLenInfile

            ' The header is read as plain text, and the count returned moves lngBytesProcessed
            ' past it, so the loop below counts from the payload on.
            lngBytesProcessed += streamIn.Read(byteBufferHead, 0, byteBufferHead.Length)

            msPass = System.Text.Encoding.ASCII.GetString(byteBufferHead)

            ' For example, a header ending in '06' selects RijndaelManaged with a 128-bit block
            ' and the layout that has the extension field.
            Dim sm As String = msPass.Substring(msPass.Length - 2)

            If sm = "01" Then
                provider = New System.Security.Cryptography.DESCryptoServiceProvider
            ElseIf sm = "02" Then
                provider = New System.Security.Cryptography.RC2CryptoServiceProvider
            ElseIf sm = "03" Then
                provider = New System.Security.Cryptography.TripleDESCryptoServiceProvider
            ElseIf sm = "04" Then
                ' '04' headers use the 256-bit block, as EncryptBytes and the string method write
                ' them; '05' and '06' from EncryptFile use 128 bits. The block size is set here,
                ' before the IV is assigned, because changing it discards the IV.
                provider = New System.Security.Cryptography.RijndaelManaged
                provider.BlockSize = provider.LegalBlockSizes(0).MaxSize
            ElseIf sm = "05" Then
                provider = New System.Security.Cryptography.RijndaelManaged
                provider.BlockSize = provider.LegalBlockSizes(0).MinSize
            ElseIf sm = "06" Then 'new file format with extension
                provider = New System.Security.Cryptography.RijndaelManaged
                provider.BlockSize = provider.LegalBlockSizes(0).MinSize
            End If


            ReDim byteKey(provider.LegalKeySizes(0).MaxSize \ 8 - 1)

            ' KeySize comes before Key, in the same order as EncryptFile, so the password-derived
            ' key is kept.
            provider.KeySize = provider.LegalKeySizes(0).MaxSize
            byteHash = HashStringToByteArray(password)
            Array.Copy(byteHash, byteKey, byteKey.Length)
            provider.Padding = PaddingMode.PKCS7
            provider.Key = byteKey
            Dim origExt As String = ""

            ' In the '06' layout the tag is in 0-121, the IV in 122-243 and the extension in
            ' 244-253. Every other code uses the tag in 0-126 and the IV in 127-253.
            If msPass.Substring(msPass.Length - 2) = "06" Then

                provider.IV = Convert.FromBase64String(msPass.Substring(122, 122).Trim)

                ' For example, 'pdf' padded with seven spaces comes back as 'pdf'. A source that
                ' had no extension gives an empty string, and then no rename happens later.
                origExt = msPass.Substring(122 * 2, 10).Trim

                ' A wrong password closes both streams before throwing. Because outFile was opened
                ' without truncation, an existing file there keeps its contents; a file that the
                ' open itself created stays behind, empty.
                If Not msPass.Substring(0, 122).Trim = HashStringToBase64String( _
               Convert.ToBase64String(byteHash) & _
               Convert.ToBase64String(provider.IV)) Then
                    streamIn.Close()
                    streamOut.Close()
                    eventArgs.Dispose()
                    provider.Clear()

                    Throw New ArgumentException("Contraseña incorrecta.")
                End If

            Else
                provider.IV = Convert.FromBase64String(msPass.Substring(127, 127).Trim)


                If Not msPass.Substring(0, 127).Trim = HashStringToBase64String( _
                       Convert.ToBase64String(byteHash) & _
                       Convert.ToBase64String(provider.IV)) Then
                    streamIn.Close()
                    streamOut.Close()
                    eventArgs.Dispose()
                    provider.Clear()

                    Throw New ArgumentException("Contraseña incorrecta.")
                End If
            End If

            ' Only now, with the password confirmed, is any old content at outFile cut off.
            streamOut.SetLength(0)
            cs = New CryptoStream( _
                  streamOut, _
                  provider.CreateDecryptor(), _
                  CryptoStreamMode.Write _
                  )

            ' Same chunked loop as EncryptFile; the header is already consumed, so only ciphertext
            ' goes to the decryptor.
            Do Until lngBytesProcessed >= lngLenInfile
                intBytesRead = streamIn.Read(byteBuffer, 0, byteBuffer.Length)
                lngBytesProcessed += intBytesRead
                eventArgs.BytesDoneInternal = lngBytesProcessed
                cs.Write(byteBuffer, 0, intBytesRead)
                eventArgs.EndTimeInternal = Now

                RaiseEvent CryptoProgress(Me, eventArgs)

                ' A cancel stops the reading; FlushFinalBlock below still runs on whatever was
                ' read.
                If eventArgs.Cancel Then
                    Exit Do
                End If
            Loop

            cs.FlushFinalBlock()

            cs.Close()
            cs.Clear()

            streamOut.Close()
            streamIn.Close()

            provider.Clear()

            eventArgs.EndTimeInternal = Now
            eventArgs.filePath = outFile

            ' For example, 'C:\out\report' with origExt 'pdf' becomes 'C:\out\report.pdf',
            ' replacing any file already at that name, and filePath is updated to match.
            If Not origExt = "" Then

                If IO.File.Exists(outFile) Then
                    'rename the output file to contain extension
                    Dim outWithExt As String

                    outWithExt = outFile & "." & origExt

                    If System.IO.File.Exists(outWithExt) Then
                        System.IO.File.Delete(outWithExt)
                    End If

                    System.IO.File.Move(outFile, outWithExt)

                    eventArgs.filePath = outWithExt
                End If
            End If

            RaiseEvent CryptoCompleted(Me, eventArgs)

            eventArgs.Dispose()

#If Not USB_EDITION Then
            ' Same recording rule as EncryptFile, with the entry prefixed 'Descifrado: '.
            If etencryptSettings.localSettings.programMode = etencryptSettings.localSettings.etencryptSoftwareMode.None Then
                'actualizamos el conteo en la base de datos
                Dim dalEncrypt As DAL.DAL = DAL.DAL.defaultConnection
                Try
                    If fenviRia.remoteSettings.programOptionsShared.registrarCifrados Then

                        My.User.InitializeWithWindowsUser()
                        dalEncrypt.addNewEncryption("Descifrado: " & inFile, My.User.Name, My.Computer.Name)
                    End If
                Catch ex As Exception

                End Try
            End If
#End If

            Return origExt
        End Function


#End Region

#Region "Byte Array Functions"

        ''' <summary>
        ''' Uses the given provider and the default buffer size.
        ''' </summary>
        Public Function EncryptBytes( _
        ByVal inFile() As Byte, _
        ByVal password As String, _
        ByVal provider As System.Security.Cryptography.SymmetricAlgorithm _
        ) As Byte()
            Return EncryptBytes(inFile, password, provider, 0)
        End Function
        ''' <summary>
        ''' Uses RijndaelManaged and the default buffer size.
        ''' </summary>
        Public Function EncryptBytes( _
        ByVal inFile() As Byte, _
        ByVal password As String _
        ) As Byte()
            Return EncryptBytes(inFile, password, Nothing, 0)
        End Function

        ''' <summary>
        ''' Same pipeline as EncryptFile, but on memory streams: a 256-byte header, then the
        ''' ciphertext, returned as one array. The header always uses the 127/127 layout, and
        ''' RijndaelManaged is tagged '04' with its largest block of 256 bits, which is what
        ''' DecryptBytes expects.
        ''' </summary>
        Public Function EncryptBytes(ByVal inFile() As Byte, _
        ByVal password As String, _
        ByVal provider As System.Security.Cryptography.SymmetricAlgorithm, _
        ByVal bufferSize As Integer) As Byte()

            Dim msPass As String
            Dim byteHash() As Byte

            If bufferSize = Nothing Then
                bufferSize = 256
            End If

            ' An empty array is accepted. The loop is then skipped, and with Rijndael's default
            ' PKCS7 padding the result is the 256-byte header plus one 32-byte padding block, 288
            ' bytes in all.
            If inFile Is Nothing Then
                Throw New ArgumentNullException("inFile", "'inFile' should not be Nothing (null in C#) or String.Empty.")
            ElseIf password Is Nothing OrElse password = String.Empty Then
                Throw New ArgumentNullException("password", "'password' should not be Nothing (null in C#) or String.Empty.")
            End If

            Dim cs As CryptoStream
            Dim byteKey() As Byte
            Dim streamIn As New MemoryStream(inFile)
            Dim byteBuffer() As Byte
            Dim intBytesRead As Integer
            Dim lngLenInfile As Long
            Dim lngBytesProcessed As Long
            Dim eventArgs As CryptoEventArgs
            Dim streamOut As MemoryStream

            Try
                cs = Nothing
                streamOut = New MemoryStream
            Catch ex As Exception
                streamIn.Close()
                Throw ex
            End Try


            If provider Is Nothing Then
                provider = New System.Security.Cryptography.RijndaelManaged
            End If

            ReDim byteKey(provider.LegalKeySizes(0).MaxSize \ 8 - 1)
            ReDim byteBuffer(bufferSize * 1024 - 1)

            eventArgs = New CryptoEventArgs
            eventArgs.StartTimeInternal = Now

            ' A 256-bit block for RijndaelManaged, set before GenerateIV so that the IV is 32
            ' bytes.
            provider.BlockSize = provider.LegalBlockSizes(0).MaxSize

            byteHash = HashStringToByteArray(password)
            Array.Copy(byteHash, byteKey, byteKey.Length)
            provider.Key = byteKey
            provider.GenerateIV()

            msPass = HashStringToBase64String( _
                   Convert.ToBase64String(byteHash) & _
                   Convert.ToBase64String(provider.IV)).PadRight(127)

            msPass &= Convert.ToBase64String(provider.IV).PadRight(127)

            If TypeOf provider Is System.Security.Cryptography.DESCryptoServiceProvider Then
                msPass &= "01"
            ElseIf TypeOf provider Is System.Security.Cryptography.RC2CryptoServiceProvider Then
                msPass &= "02"
            ElseIf TypeOf provider Is System.Security.Cryptography.TripleDESCryptoServiceProvider Then
                msPass &= "03"
            ElseIf TypeOf provider Is System.Security.Cryptography.RijndaelManaged Then
                msPass &= "04"
            End If

            lngLenInfile = streamIn.Length
            eventArgs.BytesTotalInternal = lngLenInfile
            ' The header bytes go into streamOut first, unencrypted.
            streamOut.Write(System.Text.Encoding.ASCII.GetBytes(msPass), 0, msPass.Length)

            cs = New CryptoStream( _
                  streamOut, _
                  provider.CreateEncryptor(), _
                  CryptoStreamMode.Write _
                  )

            Do Until lngBytesProcessed >= lngLenInfile
                intBytesRead = streamIn.Read(byteBuffer, 0, byteBuffer.Length)
                lngBytesProcessed += intBytesRead
                eventArgs.BytesDoneInternal = lngBytesProcessed
                cs.Write(byteBuffer, 0, intBytesRead)
                eventArgs.EndTimeInternal = Now

                RaiseEvent CryptoProgress(Me, eventArgs)

                If eventArgs.Cancel Then
                    Exit Do
                End If
            Loop

            cs.FlushFinalBlock()

            cs.Close()
            cs.Clear()

            streamOut.Close()
            streamIn.Close()
            provider.Clear()

            eventArgs.EndTimeInternal = Now

            RaiseEvent CryptoCompleted(Me, eventArgs)

            eventArgs.Dispose()

            ' MemoryStream.ToArray still returns the contents after the stream is closed, so the
            ' closes above lose nothing.
            Return streamOut.ToArray

        End Function

        Public Function DecryptBytes( _
             ByVal inFile() As Byte, _
             ByVal password As String _
             ) As Byte()
            ' Uses the default buffer size.
            Return DecryptBytes(inFile, password, 0)

        End Function
        ''' <summary>
        ''' Reverses EncryptBytes. It parses the 256-byte header, recognises only codes '01' to
        ''' '04', uses the largest legal block size, checks the password tag and decrypts the
        ''' remaining bytes.
        ''' </summary>
        Public Function DecryptBytes( _
        ByVal inFile() As Byte, _
        ByVal password As String, _
        ByVal bufferSize As Integer _
        ) As Byte()

            Dim intBytesRead As Integer
            Dim byteBufferHead(255) As Byte

            If bufferSize = Nothing Then
                bufferSize = 256
            End If


            If inFile Is Nothing Then
                Throw New ArgumentNullException("inFile", "No se ha introducido fichero de entrada.")
            ElseIf password Is Nothing OrElse password = String.Empty Then
                Throw New ArgumentNullException("password", "No se ha introducido contraseña.")
            End If

            Dim msPass As String
            Dim streamIn As MemoryStream

            Dim cs As CryptoStream
            Dim byteBuffer() As Byte

            Dim lngLenInfile As Long
            Dim streamOut As MemoryStream
            Dim byteKey() As Byte
            Dim lngBytesProcessed As Long
            Dim provider As System.Security.Cryptography.SymmetricAlgorithm
            Dim eventArgs As CryptoEventArgs
            Dim byteHash() As Byte

            streamIn = New MemoryStream(inFile)

            Try
                streamOut = New MemoryStream
            Catch ex As Exception
                streamIn.Close()
                Throw ex
            End Try

            ReDim byteBuffer(bufferSize * 1024 - 1)

            eventArgs = New CryptoEventArgs
            eventArgs.StartTimeInternal = Now

            lngLenInfile = streamIn.Length
            eventArgs.BytesTotalInternal = lngLenInfile

            ' The header bytes count as processed, so the loop starts at offset 256 of inFile.
            lngBytesProcessed += streamIn.Read(byteBufferHead, 0, byteBufferHead.Length)

            msPass = System.Text.Encoding.ASCII.GetString(byteBufferHead)

            Dim sm As String = msPass.Substring(msPass.Length - 2)

            If sm = "01" Then
                provider = New System.Security.Cryptography.DESCryptoServiceProvider
            ElseIf sm = "02" Then
                provider = New System.Security.Cryptography.RC2CryptoServiceProvider
            ElseIf sm = "03" Then
                provider = New System.Security.Cryptography.TripleDESCryptoServiceProvider
            ElseIf sm = "04" Then
                provider = New System.Security.Cryptography.RijndaelManaged
            End If

            ReDim byteKey(provider.LegalKeySizes(0).MaxSize \ 8 - 1)

            ' The block size is set before the IV assignment below, because changing it discards
            ' the IV.
            provider.BlockSize = provider.LegalBlockSizes(0).MaxSize

            byteHash = HashStringToByteArray(password)
            Array.Copy(byteHash, byteKey, byteKey.Length)
            provider.Key = byteKey
            ' The IV comes from characters 127-253 and the tag from 0-126, as in
            ' DecryptStringFromBase64String.
            provider.IV = Convert.FromBase64String(msPass.Substring(127, 127).Trim)

            If Not msPass.Substring(0, 127).Trim = HashStringToBase64String( _
                   Convert.ToBase64String(byteHash) & _
                   Convert.ToBase64String(provider.IV)) Then
                streamIn.Close()
                streamOut.Close()
                eventArgs.Dispose()
                provider.Clear()

                Throw New ArgumentException("Contraseña incorrecta.")
            End If

            cs = New CryptoStream( _
                  streamOut, _
                  provider.CreateDecryptor(), _
                  CryptoStreamMode.Write _
                  )

            Do Until lngBytesProcessed >= lngLenInfile
                intBytesRead = streamIn.Read(byteBuffer, 0, byteBuffer.Length)
                lngBytesProcessed += intBytesRead
                eventArgs.BytesDoneInternal = lngBytesProcessed
                cs.Write(byteBuffer, 0, intBytesRead)
                eventArgs.EndTimeInternal = Now

                RaiseEvent CryptoProgress(Me, eventArgs)

                If eventArgs.Cancel Then
                    Exit Do
                End If
            Loop

            cs.FlushFinalBlock()
            cs.Close()
            cs.Clear()
            ' The result is taken from the decrypted bytes that FlushFinalBlock completed, before
            ' the streams close.
            DecryptBytes = streamOut.ToArray

            streamOut.Close()
            streamIn.Close()
            provider.Clear()
            eventArgs.EndTimeInternal = Now

            RaiseEvent CryptoCompleted(Me, eventArgs)

            eventArgs.Dispose()

        End Function

#End Region

#Region "Hash Value Functions"

        Public Function HashFileToBase64String(ByVal file As String) As String
            ' Uses SHA-512 and the default buffer size.
            Return HashFileToBase64String(file, Nothing, 0)
        End Function
        Public Function HashFileToBase64String(ByVal file As String, ByVal provider As System.Security.Cryptography.HashAlgorithm) As String
            Return HashFileToBase64String(file, provider, 0)
        End Function

        ''' <summary>
        ''' Hashes a file in chunks, with SHA-512 by default, raising CryptoProgress for each chunk.
        ''' It returns the Base64 hash, or Nothing if a handler cancelled. The provider is cleared
        ''' at the end, so a supplied one cannot be reused.
        ''' </summary>
        Public Function HashFileToBase64String(ByVal file As String, ByVal provider As System.Security.Cryptography.HashAlgorithm, ByVal bufferSize As Integer) As String

            If bufferSize = Nothing Then
                bufferSize = 256
            End If

            If file Is Nothing OrElse file = String.Empty Then
                Throw New ArgumentNullException("file", "'file' should not be Nothing (null in C#) or String.Empty.")
            End If

            Dim intBytesRead As Integer
            ' FileShare.None keeps other handles off the file while it is read.
            Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.None, _
            bufferSize * 1024 - 1)

            If provider Is Nothing Then
                provider = New System.Security.Cryptography.SHA512Managed
            End If

            Dim lngLenInfile As Long
            Dim lngBytesProcessed As Long
            ' byteBufferOut only receives TransformBlock's copy of the input; the hash itself
            ' accumulates inside the provider.
            Dim byteBufferIn(bufferSize * 1024 - 1) As Byte
            Dim byteBufferOut(bufferSize * 1024 - 1) As Byte
            Dim eventArgs As New CryptoEventArgs
            HashFileToBase64String = Nothing

            eventArgs.StartTimeInternal = Now

            lngLenInfile = fs.Length
            eventArgs.BytesTotalInternal = lngLenInfile
            ' An empty file never enters the loop, so its final block is transformed here.
            If lngLenInfile = 0 Then provider.TransformFinalBlock(byteBufferIn, 0, 0)

            Do Until lngBytesProcessed >= lngLenInfile
                intBytesRead = fs.Read(byteBufferIn, 0, byteBufferIn.Length)
                lngBytesProcessed += intBytesRead
                eventArgs.BytesDoneInternal = lngBytesProcessed

                ' Every chunk except the one that reaches the file length goes through
                ' TransformBlock; that last chunk goes through TransformFinalBlock, after which
                ' provider.Hash is available. For example, 300,000 bytes gives TransformBlock on
                ' 262,144, then TransformFinalBlock on 37,856.
                If Not lngBytesProcessed = lngLenInfile Then
                    provider.TransformBlock(byteBufferIn, 0, intBytesRead, byteBufferOut, 0)
                Else
                    provider.TransformFinalBlock(byteBufferIn, 0, intBytesRead)
                End If

                eventArgs.EndTimeInternal = Now

                RaiseEvent CryptoProgress(Me, eventArgs)

                If eventArgs.Cancel Then
                    Exit Do
                End If

            Loop

            fs.Close()

            ' After a cancel no final block has been transformed, so Hash is not read and the
            ' result stays Nothing.
            If Not eventArgs.Cancel Then
                HashFileToBase64String = Convert.ToBase64String(provider.Hash)
            End If

            provider.Clear()

            eventArgs.EndTimeInternal = Now

            RaiseEvent CryptoCompleted(Me, eventArgs)

            eventArgs.Dispose()

        End Function

#End Region

#Region " OverwriteFile Functions"

        Public Sub OverwriteFile( _
        ByVal file As String _
        )
            ' Overwrites with the default buffer size, then deletes the file.
            OverwriteFile(file, 0, True)
        End Sub

        Public Sub OverwriteFile( _
        ByVal file As String, _
        ByVal bufferSize As Integer _
        )
            OverwriteFile(file, bufferSize, True)
        End Sub

        Public Sub OverwriteFile( _
        ByVal file As String, _
        ByVal deleteFile As Boolean _
        )
            OverwriteFile(file, 0, deleteFile)
        End Sub


        ''' <summary>
        ''' Fills the whole file with random bytes from the platform's cryptographic generator, one
        ''' chunk at a time. The file keeps its length; only its contents are replaced. It is
        ''' deleted afterwards when deleteFile is True and no handler cancelled.
        ''' </summary>
        Public Sub OverwriteFile( _
        ByVal file As String, _
        ByVal bufferSize As Integer, _
        ByVal deleteFile As Boolean _
        )

            If bufferSize = Nothing Then
                bufferSize = 256
            End If

            If file Is Nothing OrElse file = String.Empty Then
                Throw New ArgumentNullException("file", "'file' should not be Nothing (null in C#) or String.Empty.")
            End If

            Dim fs As FileStream
            Dim secFile As Files = Nothing

            If deleteFile Then
                secFile = New Files

                fs = secFile.OpenFileForSecureOverwrite(file)
            Else
                ' FileMode.Open without truncation, so a missing file throws FileNotFoundException
                ' and an existing one keeps its length.
                fs = New FileStream(file, FileMode.Open, FileAccess.Write, FileShare.None, _
                                    bufferSize)
            End If

            ' Guards against a null stream from the opener; the Files opener shown either returns
            ' a stream or throws.
            If fs Is Nothing Then
                Throw New IO.IOException("The file could not be opened for overwriting.")
            End If

            Dim eventArgs As New CryptoEventArgs
            Dim crypto As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create
            Dim byteBuffer(bufferSize * 1024 - 1) As Byte
            Dim lngLenInfile As Long
            Dim lngBytesProcessed As Long

            eventArgs.StartTimeInternal = Now

            lngLenInfile = fs.Length
            eventArgs.BytesTotalInternal = lngLenInfile

            Do Until lngBytesProcessed >= lngLenInfile

                ' The last chunk shrinks the buffer to exactly the remaining length, so nothing is
                ' written past the original end. For example, 600,000 bytes gives two 262,144-byte
                ' writes, then a ReDim to 75,712 bytes for the third.
                If lngLenInfile - lngBytesProcessed < byteBuffer.Length Then
                    ReDim byteBuffer(CType(lngLenInfile - lngBytesProcessed - 1, Integer))
                End If

                ' Each chunk gets fresh random bytes, not a repeat of the previous buffer.
                crypto.GetBytes(byteBuffer)

                fs.Write(byteBuffer, 0, byteBuffer.Length)
                lngBytesProcessed += byteBuffer.Length

                eventArgs.BytesDoneInternal = lngBytesProcessed
                eventArgs.EndTimeInternal = Now

                RaiseEvent CryptoProgress(Me, eventArgs)

                If eventArgs.Cancel Then
                    Exit Do
                End If

            Loop

            ' The stream is closed before the delete, because its exclusive handle would make
            ' File.Delete fail.
            fs.Close()

            If Not secFile Is Nothing Then
                secFile.Dispose()
            End If

            ' A cancelled overwrite leaves the file in place, with random data from the start up
            ' to the point reached.
            If deleteFile Then
                If Not eventArgs.Cancel Then
                    IO.File.Delete(file)
                End If
            End If

            eventArgs.EndTimeInternal = Now

            RaiseEvent CryptoCompleted(Me, eventArgs)

            eventArgs.Dispose()

        End Sub

#End Region

#Region "Preparar Html"

        ''' <summary>
        ''' Turns an encrypted file into a self-contained HTML page. The file's Base64 goes into the
        ''' hidden form field msg1, which posts to a web page; the encrypted file is then deleted,
        ''' and the page is written in its place with an .html extension. DecryptFile can read such
        ''' a page back by locating that field. Any error is shown in a message box rather than
        ''' thrown.
        ''' </summary>
        Public Sub prepararHtml(ByVal origen As String, ByVal extensionWithDot As String)

            Try

                Dim fileInfo1 As New System.IO.FileInfo(origen)

                ' The whole file is read and Base64-encoded in memory, which takes about four
                ' thirds of its size as text.
                Dim byteFileRecibido As Byte() = FileIO.FileSystem.ReadAllBytes(origen)
                Dim base64String As String = Convert.ToBase64String(byteFileRecibido)


                ' Placeholder sent in the field nhanang when no licence value is found below, or
                ' when reading it fails.
                Dim cifNota As String = "xxx"

#If Not USB_EDITION Then
                Try
                    Dim li As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo

                    ' cif is preferred, and correoElectronico is used only when cif is empty; each
                    ' goes through Encriptar.EncryptText first.
                    If Not li.cif = "" Then
                        cifNota = Encriptar.EncryptText(li.cif)
                    Else
                        If Not li.correoElectronico = "" Then
                            cifNota = Encriptar.EncryptText(li.correoElectronico)
                        End If

                    End If
                Catch ex As Exception

                End Try
#End If

                'CONTENIDO HTML
                Dim dirIconos As String = "http://portal.example/cssimg/"
                Dim nombreFic As String = Path.GetFileName(origen)
                Dim cadenaHTML As String
                Dim cadenaImg As String
                ' Display name: '.cryx' is swapped for the original extension, so 'report.cryx'
                ' with '.pdf' shows 'report.pdf'.
                Dim fileNameClean = nombreFic.Replace(".cryx", extensionWithDot)

                ' The icon is chosen from the original extension whenever the name has any dot; a
                ' name with none gets the generic icon.
                If nombreFic.Contains(".") Then
                    cadenaImg = CSSfileImage(extensionWithDot)
                Else
                    cadenaImg = "/tipoFile2.gif"
                End If

                ' Names longer than 20 characters are cut to their first 17, plus '[...]', plus
                ' the part from the encrypted name's last dot. For example,
                ' 'quarterly-results-final.cryx' shows 'quarterly-results[...].cryx'.
                If nombreFic.Length > 20 Then
                    If nombreFic.Contains(".") Then
                        fileNameClean = nombreFic.Substring(0, 17) & "[...]" & nombreFic.Substring(nombreFic.LastIndexOf("."))
                    Else
                        fileNameClean = nombreFic.Substring(0, 17) & "[...]"
                    End If
                End If

                cadenaHTML = "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Strict//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-strict.dtd"">" & ControlChars.NewLine
                cadenaHTML &= "<html xmlns=""http://www.w3.org/1999/xhtml"" lang=""ES"">" & ControlChars.NewLine
                cadenaHTML &= "<head>" & ControlChars.NewLine
                cadenaHTML &= "<title>Descifrar documento</title>" & ControlChars.NewLine
                cadenaHTML &= "<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8""/>" & ControlChars.NewLine

                cadenaHTML &= "<script type=""text/javascript"">" & ControlChars.NewLine & ControlChars.NewLine

                ' hideBtn hides the submit button and shows the loading notice once it is clicked.
                cadenaHTML &= "function hideBtn(){" & ControlChars.NewLine
                cadenaHTML &= "document.getElementById('btnEnviar').style.display = ""none"";"
                cadenaHTML &= "document.getElementById('loading').style.display = ""inline"";"
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "</script>" & ControlChars.NewLine & ControlChars.NewLine

                cadenaHTML &= "<style type=""text/css"">" & ControlChars.NewLine
                cadenaHTML &= "<!--" & ControlChars.NewLine
                cadenaHTML &= "body { font-family: arial, helvetica, sans-serif; color:#333333; margin:" & ControlChars.NewLine
                cadenaHTML &= "0px; font-size:12px; background-color:#f2f2f2;}" & ControlChars.NewLine
                cadenaHTML &= " h2 { font-size: 22px; font-weight: bold; color: #ff0000; text-decoration:" & ControlChars.NewLine
                cadenaHTML &= "underline; " & ControlChars.NewLine
                cadenaHTML &= "text-align: center; }" & ControlChars.NewLine
                cadenaHTML &= "h3 { font-size: 17px; font-weight: bold; color: #ff3300; text-decoration:" & ControlChars.NewLine
                cadenaHTML &= "underline; " & ControlChars.NewLine

                cadenaHTML &= "text-align: center; }" & ControlChars.NewLine
                cadenaHTML &= "#info{" & ControlChars.NewLine
                cadenaHTML &= "float:right;" & ControlChars.NewLine
                cadenaHTML &= "background-image:url('" & dirIconos & "cajainfo2-ie.png');" & ControlChars.NewLine
                cadenaHTML &= "background-repeat:no-repeat;" & ControlChars.NewLine
                cadenaHTML &= "width:190px;" & ControlChars.NewLine
                cadenaHTML &= "height:155px;" & ControlChars.NewLine
                cadenaHTML &= "padding:10px;" & ControlChars.NewLine
                cadenaHTML &= "margin-top:16px;" & ControlChars.NewLine
                cadenaHTML &= "border-left:#f2f2f2 2px solid;" & ControlChars.NewLine

                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#content{" & ControlChars.NewLine
                cadenaHTML &= "margin-left:auto;" & ControlChars.NewLine
                cadenaHTML &= "margin-right:auto;" & ControlChars.NewLine
                cadenaHTML &= "width:620px;" & ControlChars.NewLine
                cadenaHTML &= "background-color:#f2f2f2;" & ControlChars.NewLine
                cadenaHTML &= "height:100%;" & ControlChars.NewLine
                cadenaHTML &= "padding:50px;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#wrapper{" & ControlChars.NewLine
                cadenaHTML &= "	width:598px;" & ControlChars.NewLine
                cadenaHTML &= "	background-color:#f2f2f2;" & ControlChars.NewLine
                cadenaHTML &= "	height:309px;" & ControlChars.NewLine
                cadenaHTML &= "	padding:0;" & ControlChars.NewLine
                cadenaHTML &= "padding-top:0;" & ControlChars.NewLine


                cadenaHTML &= "	background-image:url('" & dirIconos & "/global.gif');" & ControlChars.NewLine
                cadenaHTML &= "	background-repeat:no-repeat;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#nombreFichero{" & ControlChars.NewLine
                cadenaHTML &= "background-image:url('" & dirIconos & cadenaImg & "');" & ControlChars.NewLine

                cadenaHTML &= "background-repeat:no-repeat;" & ControlChars.NewLine
                cadenaHTML &= "width:359px;" & ControlChars.NewLine
                cadenaHTML &= "height:155px;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#nombreFichero ul" & ControlChars.NewLine
                cadenaHTML &= "{" & ControlChars.NewLine
                cadenaHTML &= "list-style:none;" & ControlChars.NewLine
                cadenaHTML &= "margin-left:120px;" & ControlChars.NewLine
                cadenaHTML &= "padding-top:50px;" & ControlChars.NewLine
                cadenaHTML &= "font-size:16px;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#title{" & ControlChars.NewLine
                cadenaHTML &= "margin-left:55px;" & ControlChars.NewLine
                cadenaHTML &= "font-weight:bold;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#cajapass{" & ControlChars.NewLine
                cadenaHTML &= "width:597px;" & ControlChars.NewLine
                cadenaHTML &= "height:163px;" & ControlChars.NewLine
                cadenaHTML &= "margin-top:60px;" & ControlChars.NewLine
                cadenaHTML &= "padding:10px;" & ControlChars.NewLine
                cadenaHTML &= "text-align:center;" & ControlChars.NewLine
                cadenaHTML &= "/*background-image:url('" & dirIconos & "/pass.gif');*/" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#btnDecrypt{" & ControlChars.NewLine
                cadenaHTML &= "text-decoration:none;" & ControlChars.NewLine
                cadenaHTML &= "padding:5px;" & ControlChars.NewLine
                cadenaHTML &= "padding-bottom:5px;" & ControlChars.NewLine
                cadenaHTML &= "padding-top:5px;" & ControlChars.NewLine
                cadenaHTML &= "padding-left:45px;" & ControlChars.NewLine
                cadenaHTML &= "font-size:16px;" & ControlChars.NewLine
                cadenaHTML &= "color:#333333;" & ControlChars.NewLine
                cadenaHTML &= "background-color:#ffffff;" & ControlChars.NewLine
                cadenaHTML &= "margin-top:45px;" & ControlChars.NewLine
                cadenaHTML &= "border:#cccccc 2px solid;" & ControlChars.NewLine
                cadenaHTML &= "background-image:url('" & dirIconos & "/candado-mini2-ie.png');" & ControlChars.NewLine
                cadenaHTML &= "	background-repeat:no-repeat;" & ControlChars.NewLine

                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#btnDecrypt:hover{" & ControlChars.NewLine
                cadenaHTML &= "background-image:url('" & dirIconos & "/candado-mini-ie.png');" & ControlChars.NewLine
                cadenaHTML &= "background-repeat:no-repeat;" & ControlChars.NewLine

                cadenaHTML &= "	border:#555555 2px solid;" & ControlChars.NewLine

                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#explicacion{" & ControlChars.NewLine
                cadenaHTML &= "text-decoration:none;" & ControlChars.NewLine
                cadenaHTML &= "float:right;" & ControlChars.NewLine
                cadenaHTML &= "width:300px;" & ControlChars.NewLine
                cadenaHTML &= "display:inline;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine

                cadenaHTML &= "#actualizar{" & ControlChars.NewLine
                cadenaHTML &= "text-decoration:none;" & ControlChars.NewLine
                cadenaHTML &= "width:100%;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine

                cadenaHTML &= "#confiar{" & ControlChars.NewLine
                cadenaHTML &= "width:320px;" & ControlChars.NewLine
                cadenaHTML &= "float:right;" & ControlChars.NewLine
                cadenaHTML &= "display:inline;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#confiar img{" & ControlChars.NewLine
                cadenaHTML &= "float:right;" & ControlChars.NewLine
                cadenaHTML &= "margin-right:25px;" & ControlChars.NewLine
                cadenaHTML &= "text-decoration:none;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#confiartxt{" & ControlChars.NewLine
                cadenaHTML &= "float:right;" & ControlChars.NewLine
                cadenaHTML &= "width:160px;" & ControlChars.NewLine
                cadenaHTML &= "text-align:right;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "#clear{" & ControlChars.NewLine
                cadenaHTML &= "clear:both;" & ControlChars.NewLine
                cadenaHTML &= "margin:25px;" & ControlChars.NewLine
                cadenaHTML &= "}" & ControlChars.NewLine
                cadenaHTML &= "-->" & ControlChars.NewLine
                cadenaHTML &= "</style>" & ControlChars.NewLine
                cadenaHTML &= "</head>" & ControlChars.NewLine


                cadenaHTML &= "<body>" & ControlChars.NewLine

                cadenaHTML &= "<div id=""content"">" & ControlChars.NewLine
                cadenaHTML &= "<div id=""wrapper"">" & ControlChars.NewLine
                cadenaHTML &= "<div id=""info"">" & ControlChars.NewLine
                cadenaHTML &= "<p id=""title"">Información de privacidad y seguridad</p><p>La comunicación con el servidor se realiza de forma <strong>segura</strong> mediante el protocolo https.</p>"
                cadenaHTML &= "<p><a href='https://portal.example/iEncrypt/eula.aspx' target='_blank' onclick='window.open(this.href, this.target);return false;'>Ver política de privacidad</a></p>"
                cadenaHTML &= "</div>" & ControlChars.NewLine
                cadenaHTML &= "<div id=""nombreFichero"">" & ControlChars.NewLine
                cadenaHTML &= "<ul>" & ControlChars.NewLine
                cadenaHTML &= "<li><strong id='ficNom'>" & fileNameClean & "</strong></li>" & ControlChars.NewLine

                Try
                    ' The size line is optional: any error while formatting the length just leaves
                    ' it out.
                    cadenaHTML &= "<li><strong>tamaño:</strong> " & Me.getFileLengthString(fileInfo1.Length) & "</li>" & ControlChars.NewLine
                Catch ex As Exception
                End Try


                cadenaHTML &= "</ul>" & ControlChars.NewLine
                cadenaHTML &= "</div>" & ControlChars.NewLine
                cadenaHTML &= "<div id=""cajapass"">" & ControlChars.NewLine
                cadenaHTML &= "<div id=""password"">" & ControlChars.NewLine

                ' The form posts the hidden fields to a server page; nothing in this page decrypts
                ' locally.
                cadenaHTML &= "<form action='https://portal.example/iEncrypt/pwd.aspx' method='post' name='form' id='form'>"

                cadenaHTML &= "<div>"

                Dim contadorFormularios = 1

                ' Written as name='msg1' value='...', the exact text DecryptFile searches for, so
                ' changing the quotes, order or spacing here breaks reading pages back. Base64
                ' contains no apostrophe, so the value cannot end early.
                cadenaHTML &= "<input type='hidden' name='msg" & contadorFormularios.ToString & "' value='" & base64String & "'/>"

                ' totalcampos gives the number of msg fields in the form, and only one is written.
                cadenaHTML &= "<input type='hidden' name='totalcampos' value='" & contadorFormularios.ToString & "'/>"

                cadenaHTML &= "<input type='hidden' name='nhanang' value='" & cifNota & "'/>"

                ' distnom carries the company name from the application's assembly info, with
                ' spaces removed.
                cadenaHTML &= "<input type='hidden' name='distnom' value='" & My.Application.Info.CompanyName.Replace(" ", "") & "'/>"


                ' EscapeDataString percent-encodes the name, and any apostrophe it leaves is
                ' turned into &#39; so it cannot close the single-quoted attribute.
                cadenaHTML &= "<input type='hidden' name='filename' value='" & System.Uri.EscapeDataString(nombreFic).Replace("'", "&#39;") & "'/>"


                cadenaHTML &= "<input type='hidden' name='iscryx' value='true'/>"


                cadenaHTML &= "<div id='btnEnviar'><input id='inputBtn' type='submit' value='Descifrar documento' onclick='javascript:hideBtn();'/></div>"

                cadenaHTML &= "</div></form> "


                cadenaHTML &= "</div>" & ControlChars.NewLine

                cadenaHTML &= "<div id='loading' style='display:none;'><img src='http://portal.example/cssimg/loading.gif' /> Por favor, espere...</div>"

                cadenaHTML &= "<p>Pulsando sobre 'Descifrar documento' acepta la <a href='https://portal.example/iEncrypt/eula.aspx' target='_blank' onclick='window.open(this.href, this.target);return false;'>política de privacidad</a></p>" & ControlChars.NewLine

                cadenaHTML &= "</div>" & ControlChars.NewLine
                cadenaHTML &= "</div> <!--content-->" & ControlChars.NewLine
                cadenaHTML &= "</div> <!-- wrapper -->" & ControlChars.NewLine
                cadenaHTML &= "</body></html>" & ControlChars.NewLine

                ' The encrypted file is deleted, so its bytes now live only inside the page. The
                ' output name then drops '.cryx' and the extension: 'C:\docs\report.pdf.cryx' with
                ' '.pdf' and 'C:\docs\report.cryx' both become 'C:\docs\report.html'.
                If System.IO.File.Exists(origen) Then
                    System.IO.File.Delete(origen)
                End If

                origen = origen.Replace(".cryx", "")
                If extensionWithDot <> "" Then origen = origen.Replace(extensionWithDot, "")

                origen = origen & ".html"

                'AQUI GUARDAMOS EL FICHERO

                If System.IO.File.Exists(origen) Then
                    ' Any existing page with that name is replaced.
                    System.IO.File.Delete(origen)
                End If


                FileIO.FileSystem.WriteAllText(origen, cadenaHTML, False)

            Catch ex As Exception

                ' An OutOfMemoryException gets an extra message about the file's size before the
                ' exception's own message.
                If ex.GetType.Name = "OutOfMemoryException" Then
                    System.Windows.Forms.MessageBox.Show("No se ha podido preparar para descifrar online porque el archivo es demasiado grande.")
                End If


                System.Windows.Forms.MessageBox.Show(ex.Message)

#If Not USB_EDITION Then
                etencryptSettings.log.Anotacion(ex)
#End If
            End Try

        End Sub

        ''' <summary>
        ''' Maps an extension, with its leading dot and in any letter case, to an icon image name
        ''' under the icon folder. Extensions that are not listed get the generic file icon.
        ''' </summary>
        Private Function CSSfileImage(ByVal extension As String) As String

            Select Case extension.ToLower
                Case ".doc"
                    Return "tipoWord2.gif"
                Case ".docx"
                    Return "tipoWord2.gif"
                Case ".xls"
                    Return "tipoExcel2.gif"
                Case ".xlsx"
                    Return "tipoExcel2.gif"
                Case ".ppt"
                    Return "tipoppt2.gif"

                Case ".pptx"
                    Return "tipoExcel2.gif"

                Case ".mdb"
                    Return "tipoAccess2.gif"

                Case ".mdbx"
                    Return "tipoAccess2.gif"

                Case ".zip"
                    Return "tipoZip2.gif"

                Case ".rar"
                    Return "tipoZip2.gif"

                Case ".ace"
                    Return "tipoZip2.gif"

                Case ".7z"
                    Return "tipoZip2.gif"

                Case ".mov"
                    Return "tipoMov2.gif"

                Case ".avi"
                    Return "tipoMov2.gif"

                Case ".mp4"
                    Return "tipoMov2.gif"

                Case ".wmv"
                    Return "tipoMov2.gif"

                Case ".rtf"
                    Return "tipoRtf2.gif"

                Case ".txt"
                    Return "tipoRtf2.gif"

                Case ".pdf"
                    Return "tipoPdf2.gif"

                Case ".gif"
                    Return "tipoImg2.gif"

                Case ".jpg"
                    Return "tipoImg2.gif"

                Case ".png"
                    Return "tipoImg2.gif"

                Case ".jpeg"
                    Return "tipoImg2.gif"

                Case ".tiff"
                    Return "tipoImg2.gif"

                Case ".bmp"
                    Return "tipoImg2.gif"

                Case ".gif"
                    Return "tipoImg2.gif"

                Case ".psd"
                    Return "tipoImg2.gif"

            End Select

            Return "tipoFile2.gif"

        End Function


        ''' <summary>
        ''' Formats a byte count by dividing by 1024 up to four times while the value exceeds 1024,
        ''' and picks Bytes to TB by the number of divisions. For example, 1,572,864 divides twice
        ''' to 1.5 and gives MB; exactly 1024 stays '1024 Bytes' because the test is strictly
        ''' greater.
        ''' </summary>
        Private Function getFileLengthString(ByVal lengthInBytes As Double) As String

            Dim formattedLength As Double = lengthInBytes
            Dim conta As Integer = 0
            While (formattedLength > 1024 And conta < 4)
                formattedLength /= 1024
                conta += 1
            End While

            Dim dataUnit As String = "Bytes"

            Select Case conta
                Case 1
                    dataUnit = "KB"
                Case 2
                    dataUnit = "MB"
                Case 3
                    dataUnit = "GB"
                Case 4
                    dataUnit = "TB"
            End Select

            ' ToString follows the current culture. Where the decimal separator is a comma, longer
            ' decimals are cut to two, so '1,430511474609375' becomes '1,43'. Text with two or
            ' fewer decimals is kept as it is (Remove throws for a single decimal, and the Catch
            ' ignores it), and a period separator is never trimmed.
            Dim resultado As String = formattedLength.ToString
            Try
                Dim commaIndex As Integer = resultado.IndexOf(",")
                If commaIndex >= 0 Then
                    resultado = resultado.Remove(commaIndex + 3)
                End If
            Catch ex As Exception

            End Try

            Return resultado & " " & dataUnit

        End Function


#End Region

    End Class

    ''' <summary>Opens a file for OverwriteFile, which fills it with random bytes before deleting it.</summary>
    Public Class Files
        Implements IDisposable

        ''' <summary>
        ''' Opens the existing file for writing only, with FileShare.None and without truncation, so
        ''' OverwriteFile writes over the original length; a missing file throws
        ''' FileNotFoundException.
        ''' </summary>
        Public Function OpenFileForSecureOverwrite(ByVal file As String) As FileStream
            Return New FileStream(file, FileMode.Open, FileAccess.Write, FileShare.None)
        End Function

        ''' <summary>
        ''' Nothing to release; the class holds no state.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
