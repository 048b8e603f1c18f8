' Stand-in for the maker's framework (ERP.Public.Public_Main): text encryption keyed by a
' password, zipped and encrypted transfer packets, and XML (de)serialization of objects such as a
' DataTable.

Namespace ERP.Public

    Public Module Public_Main

        Private Const Salt_Size As Integer = 16
        Private Const Mac_Size As Integer = 32

        ''' <summary>Encrypts Text with Key (AES-256-CBC, key from PBKDF2 of Key with a random salt, HMAC-SHA256); returns Base64.</summary>
        Public Function PM_EncryptStr(ByVal Text As String, ByVal Key As String) As String
            Return Convert.ToBase64String(Encrypt_Bytes(UTF8_Bytes(Text), Key))
        End Function

        ''' <summary>Decrypts what PM_EncryptStr made; "" for empty input, a wrong key or damaged text.</summary>
        Public Function PM_DecryptStr(ByVal Text As String, ByVal Key As String) As String
            If String.IsNullOrEmpty(Text) Then Return ""
            Dim xData As Byte()
            Try
                xData = Convert.FromBase64String(Text)
            Catch ex As FormatException
                Return ""
            End Try
            Dim xPlain = Decrypt_Bytes(xData, Key)
            Return If(xPlain Is Nothing, "", Text_UTF8(xPlain))
        End Function

        ''' <summary>Packs Text as the entry Entry_Name of a zip archive, encrypted with Key.</summary>
        Public Function Zip(ByVal Text As String, ByVal Entry_Name As String, ByVal Key As String) As Byte()
            Using ms As New IO.MemoryStream()
                Using za As New IO.Compression.ZipArchive(ms, IO.Compression.ZipArchiveMode.Create, True)
                    Using sw As New IO.StreamWriter(za.CreateEntry(If(String.IsNullOrEmpty(Entry_Name), "Data", Entry_Name)).Open(), New System.Text.UTF8Encoding(False))
                        sw.Write(If(Text, ""))
                    End Using
                End Using
                Return Encrypt_Bytes(ms.ToArray(), Key)
            End Using
        End Function

        ''' <summary>The text that Zip packed; Nothing for a wrong key or damaged data.</summary>
        Public Function UnZip(ByVal Data As Byte(), ByVal Key As String) As String
            If Data Is Nothing Then Return Nothing
            Dim xZip = Decrypt_Bytes(Data, Key)
            If xZip Is Nothing Then Return Nothing
            Try
                Using za As New IO.Compression.ZipArchive(New IO.MemoryStream(xZip), IO.Compression.ZipArchiveMode.Read)
                    If za.Entries.Count = 0 Then Return Nothing
                    Using sr As New IO.StreamReader(za.Entries(0).Open(), System.Text.Encoding.UTF8)
                        Return sr.ReadToEnd()
                    End Using
                End Using
            Catch ex As IO.InvalidDataException
                Return Nothing
            End Try
        End Function

        ''' <summary>XML of Obj (a DataTable is written with its schema, so it reads back with its column types).</summary>
        Public Function SerializeObject(Of T)(ByVal Obj As T) As String
            Dim xObj As Object = Obj
            Dim xTable = TryCast(xObj, DataTable)
            If xTable IsNot Nothing AndAlso String.IsNullOrEmpty(xTable.TableName) Then
                xTable = xTable.Copy()
                xTable.TableName = "Table"
                xObj = xTable
            End If
            Using sw As New IO.StringWriter()
                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(T))
                xs.Serialize(sw, xObj)
                Return sw.ToString()
            End Using
        End Function

        ''' <summary>The object that SerializeObject wrote as Xml.</summary>
        Public Function DeserializeObject(Of T)(ByVal Xml As String) As T
            Using sr As New IO.StringReader(Xml)
                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(T))
                Return CType(xs.Deserialize(sr), T)
            End Using
        End Function

        ' salt | IV | AES-CBC cipher text | HMAC-SHA256(salt | IV | cipher text)
        Private Function Encrypt_Bytes(ByVal Plain As Byte(), ByVal Key As String) As Byte()
            Dim xSalt(Salt_Size - 1) As Byte
            Using rng = Security.Cryptography.RandomNumberGenerator.Create()
                rng.GetBytes(xSalt)
            End Using
            Dim xEnc As Byte() = Nothing, xMac As Byte() = Nothing
            Derive_Keys(Key, xSalt, xEnc, xMac)
            Using xAes = Security.Cryptography.Aes.Create()
                xAes.Key = xEnc
                xAes.GenerateIV()
                Dim xCipher As Byte()
                Using et = xAes.CreateEncryptor()
                    xCipher = et.TransformFinalBlock(Plain, 0, Plain.Length)
                End Using
                Dim xBody = xSalt.Concat(xAes.IV).Concat(xCipher).ToArray()
                Using h As New Security.Cryptography.HMACSHA256(xMac)
                    Return xBody.Concat(h.ComputeHash(xBody)).ToArray()
                End Using
            End Using
        End Function

        ' Nothing when the data is too short or its HMAC does not match the key.
        Private Function Decrypt_Bytes(ByVal Data As Byte(), ByVal Key As String) As Byte()
            If Data.Length < Salt_Size + 16 + 16 + Mac_Size Then Return Nothing
            Dim xBody = Data.Take(Data.Length - Mac_Size).ToArray()
            Dim xEnc As Byte() = Nothing, xMac As Byte() = Nothing
            Derive_Keys(Key, Data.Take(Salt_Size).ToArray(), xEnc, xMac)
            Using h As New Security.Cryptography.HMACSHA256(xMac)
                Dim xExpected = h.ComputeHash(xBody)
                Dim xDiff = 0
                For i = 0 To Mac_Size - 1
                    xDiff = xDiff Or (xExpected(i) Xor Data(xBody.Length + i))
                Next
                If xDiff <> 0 Then Return Nothing
            End Using
            Using xAes = Security.Cryptography.Aes.Create()
                xAes.Key = xEnc
                xAes.IV = xBody.Skip(Salt_Size).Take(16).ToArray()
                Using dt = xAes.CreateDecryptor()
                    Return dt.TransformFinalBlock(xBody, Salt_Size + 16, xBody.Length - Salt_Size - 16)
                End Using
            End Using
        End Function

        Private Sub Derive_Keys(ByVal Key As String, ByVal Salt As Byte(), ByRef Enc_Key As Byte(), ByRef Mac_Key As Byte())
            Using kdf As New Security.Cryptography.Rfc2898DeriveBytes(UTF8_Bytes(Key), Salt, 10000)
                Enc_Key = kdf.GetBytes(32)
                Mac_Key = kdf.GetBytes(32)
            End Using
        End Sub

        Private Function UTF8_Bytes(ByVal Text As String) As Byte()
            Return System.Text.Encoding.UTF8.GetBytes(If(Text, ""))
        End Function

        Private Function Text_UTF8(ByVal Data As Byte()) As String
            Return System.Text.Encoding.UTF8.GetString(Data)
        End Function

    End Module

End Namespace
