' Keeps settings in two AES-encrypted JSON files and offers read, add, update and log operations
' on single top-level values. Each operation decrypts the whole file to a string, parses it into a
' JObject, changes it in memory and, only when something changed, writes the JSON back as plain
' text and re-encrypts the file in place. Paths, keys and IVs are module state set once by the
' module constructor. InitializePrimaryConfig and SaveSecondaryValue recreate their file whenever
' it is missing or its stored secure-key value differs from the expected one, and the getters
' return empty strings until that has happened. Exceptions are discarded throughout and show up
' only as empty strings or zero counts.
Imports System
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text
Imports Newtonsoft.Json.Linq

Namespace Configuration
''' <summary>
''' Holds two encrypted JSON files. A keyPair byte of 0 selects key pair 1, and any other value selects
''' key pair 2.
''' </summary>
Module ConfigStore
    ''' <summary>
    ''' Relative paths, so both files resolve against the process's current working directory.
    ''' </summary>
    Public PrimaryFilePath As String
    Public SecondaryFilePath As String
    ''' <summary>
    ''' Keys and IVs become bytes through UTF-8; AES needs the key to come to 16, 24 or 32 bytes and
    ''' the IV to exactly 16, otherwise assigning them throws and the encrypt or decrypt call does
    ''' nothing.
    ''' </summary>
    Dim SecretKey1 As String
    Dim SecretIV1 As String
    Dim SecretKey2 As String
    Dim SecretIV2 As String
    ''' <summary>
    ''' Module constructor: runs once before any member of the module is first used, so paths and
    ''' secrets are set before any call.
    ''' </summary>
    Sub New()
        PrimaryFilePath = "Config.json"
        SecondaryFilePath = "Datalog.json"
        SecretKey1 = "REPLACE_WITH_32_CHAR_SECRET_KEY1" '32 bytes
        SecretIV1 = "IV1_PLACEHOLDER_" '16 bytes
        SecretKey2 = "REPLACE_WITH_32_CHAR_SECRET_KEY2" '32 bytes
        SecretIV2 = "IV2_PLACEHOLDER_" '16 bytes
    End Sub
    ''' <summary>
    ''' Reads the file whole, encrypts it through a StreamWriter into memory and overwrites the same
    ''' path with the ciphertext; an exception before that final write leaves the file as it was.
    ''' </summary>
    Public Sub EncryptFile(aFilePath As String, aSecretKey As String, aSecretIV As String)
        Try
            Dim aClearText As String = File.ReadAllText(aFilePath)
            Using aSecretAlgorithm As Aes = Aes.Create
                aSecretAlgorithm.Key = Encoding.UTF8.GetBytes(aSecretKey)
                aSecretAlgorithm.IV = Encoding.UTF8.GetBytes(aSecretIV)
                ' CBC with the default PKCS7 padding, so the ciphertext is the UTF-8 length
                ' rounded up to the next multiple of 16, with a full extra block on exact
                ' multiples: 20 bytes of text give 32, and 16 bytes also give 32.
                aSecretAlgorithm.Mode = CipherMode.CBC
                Dim aEncryptor As ICryptoTransform = aSecretAlgorithm.CreateEncryptor(aSecretAlgorithm.Key, aSecretAlgorithm.IV)
                Using aMemStream As New MemoryStream
                    Using aCryptStream As New CryptoStream(aMemStream, aEncryptor, CryptoStreamMode.Write)
                        Using aStrWriter As New StreamWriter(aCryptStream)
                            aStrWriter.Write(aClearText)
                        End Using
                    End Using
                    ' Runs only after the writer and CryptoStream are closed, because closing them
                    ' flushes the last padded block into the memory stream; ToArray still works on
                    ' the closed MemoryStream.
                    File.WriteAllBytes(aFilePath, aMemStream.ToArray)
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Inverse of EncryptFile with the same key and IV; the ciphertext is read fully into memory
    ''' first, so the same path can be overwritten with the clear text while the streams are still
    ''' open.
    ''' </summary>
    Public Sub DecryptFile(aFilePath As String, aSecretKey As String, aSecretIV As String)
        Try
            Dim aCryptoText As Byte() = File.ReadAllBytes(aFilePath)
            Using aSecretAlgorithm As Aes = Aes.Create
                aSecretAlgorithm.Key = Encoding.UTF8.GetBytes(aSecretKey)
                aSecretAlgorithm.IV = Encoding.UTF8.GetBytes(aSecretIV)
                aSecretAlgorithm.Mode = CipherMode.CBC
                Dim aDecryptor As ICryptoTransform = aSecretAlgorithm.CreateDecryptor(aSecretAlgorithm.Key, aSecretAlgorithm.IV)
                Using aMemStream As New MemoryStream(aCryptoText)
                    Using aCryptStream As New CryptoStream(aMemStream, aDecryptor, CryptoStreamMode.Read)
                        Using aStrReader As New StreamReader(aCryptStream)
                            Dim aClearText As String = aStrReader.ReadToEnd
                            File.WriteAllText(aFilePath, aClearText)
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Decrypts into a string and leaves the file encrypted on disk. Any failure, such as a missing
    ''' file, a wrong-length key or a padding error, returns an empty string, which makes
    ''' JObject.Parse throw in the callers.
    ''' </summary>
    Public Function DecryptText(aFilePath As String, aSecretKey As String, aSecretIV As String) As String
        Try
            Dim aCryptoText As Byte() = File.ReadAllBytes(aFilePath)
            Using aSecretAlgorithm As Aes = Aes.Create
                aSecretAlgorithm.Key = Encoding.UTF8.GetBytes(aSecretKey)
                aSecretAlgorithm.IV = Encoding.UTF8.GetBytes(aSecretIV)
                aSecretAlgorithm.Mode = CipherMode.CBC
                Dim aDecryptor As ICryptoTransform = aSecretAlgorithm.CreateDecryptor(aSecretAlgorithm.Key, aSecretAlgorithm.IV)
                Using aMemStream As New MemoryStream(aCryptoText)
                    Using aCryptStream As New CryptoStream(aMemStream, aDecryptor, CryptoStreamMode.Read)
                        Using aStrReader As New StreamReader(aCryptStream)
                            Return aStrReader.ReadToEnd
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' The JSON goes to disk as plain text first because EncryptFile encrypts an existing file's
    ''' contents in place.
    ''' </summary>
    Public Sub WriteEncryptedFile(ByVal filePath As String, Json As String, keyPair As Byte)

        Try
            'Write Json content
            File.WriteAllText(filePath, Json)
            If keyPair = 0 Then
                EncryptFile(filePath, SecretKey1, SecretIV1)
            Else
                EncryptFile(filePath, SecretKey2, SecretIV2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Function ReadEncryptedText(ByVal filePath As String, keyPair As Byte) As String
        Try
            If keyPair = 0 Then
                Return DecryptText(filePath, SecretKey1, SecretIV1)
            Else
                Return DecryptText(filePath, SecretKey2, SecretIV2)
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Adds header only when the file exists and lacks it; existing values are never overwritten
    ''' and the last-update stamp is left alone. If decryption fails, Parse throws and nothing is
    ''' written.
    ''' </summary>
    Public Sub AddJsonValueIfMissing(ByVal filePath As String, ByVal header As String, ByVal value As String, keyPair As Byte)
        Try
            If File.Exists(filePath) Then
                '***************************
                '1. decrypt file
                '2. Add value to file
                '3. encrypt file
                '****************************

                '-------------------------------------
                ' Decrypt file
                '-------------------------------------
                Dim jsonSecureFileRead As String = ReadEncryptedText(filePath, keyPair)

                Dim jsonObj As JObject = JObject.Parse(jsonSecureFileRead)

                '-------------------------------------
                '. Add value to file
                '-------------------------------------
                Dim count As Byte = 0
                ' header serves as a JSONPath for SelectToken and as a literal property name for
                ' Add, so it must be a plain name without dots or brackets for both to mean the
                ' same property.
                If (jsonObj.SelectToken(header) Is Nothing) Then
                    jsonObj.Add(header, value)
                    count = count + 1
                End If

                '-------------------------------------
                '3. encrypt file
                '-------------------------------------
                If count > 0 Then
                    ' Write modified JSON
                    WriteEncryptedFile(filePath, jsonObj.ToString(), keyPair)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns 1 when an existing header was overwritten and the file re-saved, and 0 when the file
    ''' is missing, the header is absent or anything fails; it never creates a header.
    ''' </summary>
    Public Function UpdateJsonValue(ByVal filePath As String, ByVal header As String, value As String, keyPair As Byte) As Short
        '***************************
        '1. decrypt file
        '2. Update value 
        '3. encrypt file
        '****************************
        Try
            If File.Exists(filePath) Then
                '-------------------------------------
                ' Decrypt file
                '-------------------------------------
                Dim jsonSecureFileRead As String = ReadEncryptedText(filePath, keyPair)

                Dim jsonObj As JObject = JObject.Parse(jsonSecureFileRead)

                Dim count As Byte = 0
                '-------------------------------------
                ' update value 
                '-------------------------------------
                If (jsonObj.SelectToken(header) IsNot Nothing) Then
                    jsonObj(header) = value
                    count = count + 1
                End If

                '-------------------------------------
                ' encrypt file
                '-------------------------------------
                If count > 0 Then
                    ' The stamp is refreshed only in files that already carry it, and only when a
                    ' value changed.
                    If Not jsonObj.SelectToken(BasicHeaders.BASIC_HEADER_ITEMLASTUPDATE) Is Nothing Then
                        jsonObj(BasicHeaders.BASIC_HEADER_ITEMLASTUPDATE) = DateTime.Now.ToString(BasicDefines.DATE_FORMAT)
                    End If

                    ' Write modified JSON
                    WriteEncryptedFile(filePath, jsonObj.ToString(), keyPair)
                End If
                Return count
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the value as text, or an empty string when the file is missing, the header is absent
    ''' or decryption or parsing fails, so a stored empty string looks the same as a missing one.
    ''' </summary>
    Public Function ReadJsonValue(ByVal filePath As String, header As String, keyPair As Byte) As String
        '***************************
        '1. decrypt file
        '2. read value 
        '****************************
        Try
            If File.Exists(filePath) Then
                '-------------------------------------
                '1. decrypt file
                '-------------------------------------
                Dim jsonSecureFileRead As String = ReadEncryptedText(filePath, keyPair)

                Dim jsonObj As JObject = JObject.Parse(jsonSecureFileRead)

                Dim count As Byte = 0
                '-------------------------------------
                '2. read value
                '-------------------------------------
                If (jsonObj.SelectToken(header) IsNot Nothing) Then
                    Return CStr(jsonObj(header))
                End If
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' SaveConfig and LoadConfig fix key pair 0, and every call inside this module passes 0, so
    ''' here the secondary file shares the primary file's keys.
    ''' </summary>
    Public Sub SaveConfig(filePath As String, content As String)
        Try
            WriteEncryptedFile(filePath, content, 0)
        Catch ex As Exception
        End Try
    End Sub
    Public Function LoadConfig(filePath As String) As String
        Try
            Return ReadEncryptedText(filePath, 0)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub AddPrimaryValueIfMissing(tag As String, value As String)
        Try
            AddJsonValueIfMissing(PrimaryFilePath, tag, value, 0)
        Catch ex As Exception
        End Try
    End Sub
    Public Function UpdatePrimaryValue(tag As String, value As String) As Short
        Try
            Return UpdateJsonValue(PrimaryFilePath, tag, value, 0)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function GetPrimaryValue(tag As String) As String
        Try
            Return ReadJsonValue(PrimaryFilePath, tag, 0)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Ensures the primary file exists with the expected secure key, then adds defaults. A file
    ''' that cannot be decrypted reads back as an empty value, fails the comparison and is deleted
    ''' with its settings. The language default is added after any recreation because
    ''' AddPrimaryValueIfMissing does nothing without a file; it runs on every call but writes only
    ''' when language is absent, so a changed language survives.
    ''' </summary>
    Public Sub InitializePrimaryConfig()

        Try
            Dim secureUpdate As Boolean = False
            Dim secureKey As String = "SECURE_KEY_PLACEHOLDER"
            If File.Exists(PrimaryFilePath) = True Then
                If GetPrimaryValue(BasicHeaders.BASIC_HEADER_SECUREKEY) <> secureKey Then
                    File.Delete(PrimaryFilePath)
                    secureUpdate = True
                End If
            Else
                secureUpdate = True
            End If

            '############################################
            '1. If file doesn't exist, create it
            '############################################
            If secureUpdate Then
                '-------------------------------------
                'build json info
                '-------------------------------------
                Dim json As JObject = New JObject()
                ' A rebuilt file starts with six properties; after the language default, a first
                ' run ends with seven.
                json.Add(BasicHeaders.BASIC_HEADER_ITEMCREATIONDATE, DateTime.Now.ToString(BasicDefines.DATE_FORMAT))
                json.Add(BasicHeaders.BASIC_HEADER_ITEMLASTUPDATE, DateTime.Now.ToString(BasicDefines.DATE_FORMAT))
                json.Add(BasicHeaders.BASIC_HEADER_SECUREKEY, secureKey)
                json.Add("SYSTEM_NAME", BasicDefines.APP_NAME)

                Dim osInfo As String = My.Computer.Info.OSFullName
                Dim osVersion As String = Environment.OSVersion.VersionString()
                Dim is64 As Boolean = Environment.Is64BitOperatingSystem()

                ' The Boolean is concatenated as True or False, so the text ends in " - 64OS=
                ' True" on a 64-bit system.
                json.Add("SYSTEM_OS", osInfo & " - 64OS= " & is64)
                json.Add("SYSTEM_OS_VERSION", osVersion)

                Dim dataString As String = json.ToString()
                '-------------------------------------
                'create file
                '-------------------------------------
                SaveConfig(PrimaryFilePath, dataString)
            End If

            '############################################
            '2. set inside values
            '############################################
            AddPrimaryValueIfMissing("language", "English")

        Catch ex As Exception
        End Try
    End Sub

    Public Function GetSecondaryValue(tag As String) As String
        Try
            Return ReadJsonValue(SecondaryFilePath, tag, 0)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Validates or recreates the secondary file like InitializePrimaryConfig, then stores one
    ''' value. A mode above 0 logs: each call adds a property named tag, an underscore and the
    ''' current time in DATE_FORMAT, so tag "ERR" becomes "ERR_" plus the time text. A mode of 0 or
    ''' less overwrites tag or adds it.
    ''' </summary>
    Public Sub SaveSecondaryValue(mode As Short, tag As String, value As String)
        Try
            Dim secureUpdate As Boolean = False
            Dim fileContent As String
            Dim json As JObject
            Dim dataString As String
            Dim secureKey As String = "SECURE_KEY_PLACEHOLDER"
            If File.Exists(SecondaryFilePath) = True Then
                If GetSecondaryValue(BasicHeaders.BASIC_HEADER_SECUREKEY) <> secureKey Then
                    File.Delete(SecondaryFilePath)
                    secureUpdate = True
                End If
            Else
                secureUpdate = True
            End If
            If secureUpdate Then
                '-------------------------------------
                'build json info
                '-------------------------------------
                json = New JObject()
                json.Add(BasicHeaders.BASIC_HEADER_ITEMCREATIONDATE, DateTime.Now.ToString(BasicDefines.DATE_FORMAT))
                json.Add(BasicHeaders.BASIC_HEADER_ITEMLASTUPDATE, DateTime.Now.ToString(BasicDefines.DATE_FORMAT))
                json.Add(BasicHeaders.BASIC_HEADER_SECUREKEY, secureKey)

                dataString = json.ToString()
                '-------------------------------------
                'create file
                '-------------------------------------
                SaveConfig(SecondaryFilePath, dataString)
            End If

            ' Reloads from disk instead of reusing the object built above, so a new file and an
            ' existing one go through the same path.
            fileContent = LoadConfig(SecondaryFilePath)
            json = JObject.Parse(fileContent)
            If mode > 0 Then
                ' JObject.Add throws on an existing name, so if two log calls produce identical
                ' time text the second value is discarded along with the exception.
                json.Add(tag & "_" & DateTime.Now.ToString(BasicDefines.DATE_FORMAT), value)
            ElseIf json.SelectToken(tag) IsNot Nothing Then
                json(tag) = value
            Else
                json.Add(tag, value)
            End If
            ' Unlike UpdateJsonValue, the stamp is refreshed on every save, whether or not the
            ' value differed.
            If json.SelectToken(BasicHeaders.BASIC_HEADER_ITEMLASTUPDATE) IsNot Nothing Then
                json(BasicHeaders.BASIC_HEADER_ITEMLASTUPDATE) = DateTime.Now.ToString(BasicDefines.DATE_FORMAT)
            End If
            dataString = json.ToString()
            SaveConfig(SecondaryFilePath, dataString)
        Catch ex As Exception
        End Try
    End Sub
End Module
End Namespace
