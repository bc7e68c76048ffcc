Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization
Imports System.Security.Cryptography

''' <summary>
''' Encrypts provided data with DES provider and save it to the disk.
''' Can load previous encrypted file and decrypt it.
''' </summary>
Public Class Encryptor
    ''' <summary>
    ''' Generates new key and returns it by string.
    ''' </summary>
    ''' <returns>New generated key by string.</returns>
    Public Shared Function GenerateKey() As String
        Dim desProvider As DES = DES.Create()
        Return System.Text.Encoding.GetEncoding(28591).GetString(desProvider.Key)
    End Function

    ''' <summary>
    ''' Encrypts data to file using provided key.
    ''' </summary>
    ''' <param name="sOutputFilename">Encrypted data file</param>
    ''' <param name="data">Data to encrypt and save</param>
    ''' <param name="key">DES provider key which will be used to encrypt the file</param>
    ''' <returns>True when the file was encrypted and saved</returns>
    Public Shared Function EncryptFile(sOutputFilename As String, data As Object, key As Byte()) As Boolean
        Dim result As Boolean = False

        Try
            Using writer = New FileStream(sOutputFilename, FileMode.Create, FileAccess.Write)
                Dim tdes = New DESCryptoServiceProvider()
                tdes.Key = key
                tdes.IV = key

                Dim cryptoStream As CryptoStream = New CryptoStream(writer, tdes.CreateEncryptor, _
                            CryptoStreamMode.Write)
                Dim sc As StreamingContext = New StreamingContext(StreamingContextStates.File)
                Dim formatter As BinaryFormatter = New BinaryFormatter(Nothing, sc)

                Using sw As StreamWriter = New StreamWriter(cryptoStream)
                    formatter.Serialize(sw.BaseStream, data)
                    sw.Flush()
                End Using
                result = True
            End Using
        Finally

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Decrypts data from file using provided key.
    ''' </summary>
    ''' <param name="sInputFilename">Encrypted file to load</param>
    ''' <param name="key">DES provider key which will be used to decrypt the file</param>
    ''' <returns>Object from the file, or Nothing if the file does not exist</returns>
    Public Shared Function DecryptFile(sInputFilename As String, key As Byte()) As Object
        If Not File.Exists(sInputFilename) Then
            Return Nothing
        End If

        Dim result As Object = Nothing

        Try
            Using m_stream As FileStream = New FileStream(sInputFilename, FileMode.Open, FileAccess.Read)
                Dim tdes = New DESCryptoServiceProvider()
                tdes.Key = key
                tdes.IV = key
                Dim cryptoStream As CryptoStream = New CryptoStream(m_stream, tdes.CreateDecryptor, _
                            CryptoStreamMode.Read)
                Dim sc As StreamingContext = New StreamingContext(StreamingContextStates.File)
                Dim formatter As BinaryFormatter = New BinaryFormatter(Nothing, sc)
                formatter.Binder = New CloFileBinder()
                Dim sr As StreamReader = New StreamReader(cryptoStream)

                result = formatter.Deserialize(sr.BaseStream)
            End Using
        Catch ex As ArgumentException
            Throw ex
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Admits only the types that the encrypted CLO files hold (the list MainForm saves and the
    ''' optimizer writes: request, solutions, profile, place, additional info); any other type
    ''' is refused.
    ''' </summary>
    Private Class CloFileBinder
        Inherits SerializationBinder

        Private Shared ReadOnly FileTypes As Type() = {GetType(ArrayList), GetType(Version),
            GetType(OptmizerSaveConfigRequest), GetType(OptmizerRequest), GetType(OptmizerSolution), GetType(OptmizerSolution()),
            GetType(ralroTix.CloOutData), GetType(ralroTix.CloOutData()), GetType(ralroTix.CloYearData), GetType(ralroTix.CloYearData()),
            GetType(ralroTix.ProfileFile), GetType(ralroTix.MappointFile), GetType(AdditionalInfo)}

        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            For Each t As Type In FileTypes
                If t.FullName = typeName Then Return t
            Next
            Throw New SerializationException("Unexpected type in the file: " & typeName)
        End Function
    End Class
End Class
