Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Security.Cryptography
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Checksum

''' <remarks>Cipher Code is PC1+DES/CBC (1+7) PKCS5Padding</remarks>
Public NotInheritable Class XMLFileHandling

    ' variables for the TripleDES encryption
    ' Placeholder values: set the key (24 bytes) and the IV (8 bytes) used for the saved files here.
    ' Note: If you change them it will affect the deserialisation of all version 1 saved files!
    ' You will have to implement a version judgement and use tis after the deserialisation.
    Private Shared XFHByteKey() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}
    Private Shared XFHByteIV() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}

#Region "properties"
    Private Shared ReadOnly Property ByteKey() As Byte()
        Get
            Return XFHByteKey
        End Get
    End Property

    Private Shared ReadOnly Property ByteIV() As Byte()
        Get
            Return XFHByteIV
        End Get
    End Property


#End Region

#Region "methods"

    ''' <summary>
    ''' Serializses an object to its xml form and returns a memory stream contaning it.
    ''' </summary>
    Private Shared Function serialiseObject(ByVal objectToSerialize As Object) As MemoryStream
        Dim outStream As New MemoryStream

        'serialise to string
        Dim tempMS As New MemoryStream
        Dim x As New XmlSerializer(objectToSerialize.GetType)
        Dim xtw As New StreamWriter(tempMS, System.Text.Encoding.UTF8)
        x.Serialize(xtw, objectToSerialize)

        'write contents of stream into new one
        tempMS.WriteTo(outStream)
        tempMS.Close()
        xtw.Close()

        Return outStream
    End Function

    ''' <summary>
    ''' Deserialices an object from xml coming from a file.
    ''' </summary>
    Private Shared Function deserialiseObject(ByVal deserializedObject As Object, ByVal readingPath As String) As Object

        Try

            Using sr As New StreamReader(readingPath)
                Dim x As New XmlSerializer(deserializedObject.GetType)
                deserializedObject = x.Deserialize(sr)
            End Using

        Catch ex1 As FileNotFoundException
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try

        Return deserializedObject
    End Function

    ''' <summary>
    ''' Deserialices an object from its xml form contained in a stringreader.
    ''' </summary>
    Private Shared Function deserialiseObject(ByVal deserializedObject As Object, ByVal stringReader As StringReader) As Object

        Try
            Dim x As New XmlSerializer(deserializedObject.GetType)
            deserializedObject = x.Deserialize(stringReader)
        Catch ex1 As FileNotFoundException
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try

        Return deserializedObject

    End Function

    Private Shared Function doZipStream(ByVal inStream As MemoryStream, ByVal filename As String) As MemoryStream

        Dim crc As New Crc32()
        Dim zipstream As ZipOutputStream = Nothing
        Dim outStream As New MemoryStream

        Try
            Dim buffer As Byte()
            Dim outputMemStream As New MemoryStream()

            zipstream = New ZipOutputStream(outputMemStream)
            zipstream.SetLevel(5) 'default compression level


            buffer = inStream.ToArray

            Dim entry As ZipEntry = New ZipEntry(filename)
            entry.DateTime = DateTime.Now

            ' set Size and the crc, because the information
            ' about the size and crc should be stored in the header
            ' if it is not set it is automatically written in the footer.
            ' (in this case size == crc == -1 in the header)
            ' Some ZipInputStream-Implementations are not able
            ' to read the size and crc information from the footer
            entry.Size = inStream.Length
            inStream.Close()

            crc.Reset()
            crc.Update(buffer)
            entry.Crc = crc.Value
            zipstream.PutNextEntry(entry)

            zipstream.Write(buffer, 0, buffer.Length)

            Try
                zipstream.Finish()
            Catch ex As Exception

            End Try

            outputMemStream.WriteTo(outStream)
            outputMemStream.Close()

            zipstream.Close()
        Catch ex As Exception
            Throw ex
        Finally
            Try
                zipstream.Close()
            Catch ex As Exception

            End Try
        End Try
        Return outStream
    End Function


    ''' <summary>
    ''' Decompresses a zip FileStream and returns the uncompressed MemoryStream.
    ''' </summary>
    ''' <param name="inStream">input FileStream (zip file)</param>
    ''' <returns>Output MemoryStream (uncompresses file)</returns>
    Private Shared Function doUnzipStream(ByVal inStream As FileStream) As MemoryStream

        Dim crc As New Crc32()
        Dim zipstream As ZipInputStream = Nothing
        Dim outStream As New MemoryStream

        Try
            zipstream = New ZipInputStream(inStream)

            Do

                Dim entry As ZipEntry = zipstream.GetNextEntry()

                If IsNothing(entry) Then
                    Exit Do
                End If

                ' a directory entry ends the extraction
                If entry.IsDirectory Then
                    Exit Do
                End If

                ' only the first file is extracted
                If entry.IsFile Then
                    ' decompress file

                    Dim memoryStream As New MemoryStream()

                    Dim size As Integer = 2048
                    Dim d_data(2048) As Byte
                    Do
                        size = zipstream.Read(d_data, 0, d_data.Length)
                        If size > 0 Then
                            memoryStream.Write(d_data, 0, size)
                        Else
                            Exit Do
                        End If
                    Loop

                    memoryStream.WriteTo(outStream)
                    memoryStream.Close()
                    Exit Do
                End If

            Loop

        Catch ex As Exception
            Return outStream
        Finally
            Try
                zipstream.Close()
            Catch ex2 As Exception

            End Try
        End Try

        Return outStream

    End Function

    Private Shared Function encryptFile(ByVal outputStream As MemoryStream) As MemoryStream

        Try
            Dim cs As CryptoStream
            Dim des As New TripleDESCryptoServiceProvider()

            des.Key = XMLFileHandling.ByteKey
            des.IV = XMLFileHandling.ByteIV

            Dim desEncrypt As ICryptoTransform = des.CreateEncryptor()
            Dim encrypted As New System.IO.MemoryStream()

            cs = New CryptoStream(encrypted, desEncrypt, CryptoStreamMode.Write)
            cs.Write(outputStream.ToArray, 0, CInt(outputStream.Length))
            cs.Flush()
            cs.FlushFinalBlock() 'VERY IMPORTANT!

            Dim buffer() As Byte = encrypted.ToArray()

            cs.Close()
            desEncrypt.Dispose()

            des.Clear()

            Return New MemoryStream(buffer)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Shared Function unencryptFile(ByVal readingPath As String) As MemoryStream
        Dim outStream As New MemoryStream
        Try
            Using fsSource As New FileStream(readingPath, FileMode.Open, FileAccess.Read)

                Dim desDecrypt As New TripleDESCryptoServiceProvider()
                desDecrypt.Key = XMLFileHandling.ByteKey
                desDecrypt.IV = XMLFileHandling.ByteIV

                Dim decrypt As ICryptoTransform = desDecrypt.CreateDecryptor

                Dim cryptostream As New CryptoStream(fsSource, decrypt, CryptoStreamMode.Read)
                Dim size As Integer = 2048
                Dim d_data(2048) As Byte
                Do
                    size = cryptostream.Read(d_data, 0, d_data.Length)
                    If size > 0 Then
                        outStream.Write(d_data, 0, size)
                    Else
                        Exit Do
                    End If
                Loop

                ' close the stream.
                cryptostream.Close()
                fsSource.Close()

                decrypt.Dispose()
                desDecrypt.Clear()
            End Using

        Catch ex As Exception
            outStream.Close()
            Return New MemoryStream
        End Try

        Return outStream

    End Function

    ''' <summary>
    ''' Use this to save a Assessmentobject to the hard disk.
    ''' </summary>
    ''' <param name="objectToSerialize">The assesmentobject to serialize.</param>
    ''' <param name="writingPath">The path of the file.</param>
    ''' <remarks>The saved file will be ziped and encrypted unless zippedAndEncrypted is False.</remarks>
    Public Shared Sub serializeObject(ByVal objectToSerialize As Object, ByVal writingPath As String, ByVal zippedAndEncrypted As Boolean)
        Try
            Dim outputStream As MemoryStream = serialiseObject(objectToSerialize)
            Dim zippedStream As MemoryStream = outputStream
            Dim encryptedStream As MemoryStream = outputStream
            If zippedAndEncrypted Then
                zippedStream = doZipStream(outputStream, "Assessment.xml")
                encryptedStream = encryptFile(zippedStream)
            End If

            Using fsOut As New FileStream(writingPath, FileMode.Create)
                encryptedStream.WriteTo(fsOut)
                fsOut.Flush()
                zippedStream.Close()
                outputStream.Close()
                fsOut.Close()
            End Using
        Catch ex As Exception
            Dim Message As String = "Could not save the file. Please try again."
            Message &= Environment.NewLine & Environment.NewLine
            Message &= "Error detail: " & Environment.NewLine
            Message &= ex.Message
            Throw New AssessmentSerializationException(Message)
        End Try
    End Sub


    ''' <summary>
    ''' Serialize a Assessmentobject to stream. Adding that stream into a database will be bad if programmed as blob.
    ''' </summary>
    ''' <param name="objectToSerialize">The Assessmentobject to ve sralized.</param>
    ''' <returns>A memorystream containing the serialized assessment.</returns>
    ''' <remarks>Adding that stream into a database will be bad if programmed as blob.</remarks>
    Public Shared Function serializeObject(ByVal objectToSerialize As Object) As MemoryStream

        Try
            Dim outputStream As MemoryStream = serialiseObject(objectToSerialize)
            Dim zippedStream As MemoryStream = doZipStream(outputStream, "Assessment.xml")
            Dim encryptedStream As MemoryStream = encryptFile(zippedStream)

            zippedStream.Close()

            Return encryptedStream
        Catch ex As Exception
            Dim Message As String = "Could not save the file. Please try again."
            Message &= Environment.NewLine & Environment.NewLine
            Message &= "Error detail: " & Environment.NewLine
            Message &= ex.Message
            Throw New AssessmentSerializationException(Message)
        End Try
    End Function

    ''' <summary>
    ''' Use this to read an Assessmentobject from the hard disk.
    ''' </summary>
    ''' <param name="deserializedObject">The type of object ou want to deserialize, i.e. an Assessment or an AssessmentHeader.</param>
    ''' <param name="readingPath">The path the file is at on the harddisk.</param>
    ''' <param name="isZippedAndEncrypted">Marks if the file is zipped and encrypted or not.</param>
    ''' <returns>The deserialized Assessmentobject.</returns>
    ''' <remarks>A file that is not zipped and encrypted is read as plain XML.</remarks>
    Public Shared Function deserializeObject(ByVal deserializedObject As Object, ByVal readingPath As String, ByVal isZippedAndEncrypted As Boolean) As Object

        If Not isZippedAndEncrypted Then Return deserialiseObject(deserializedObject, readingPath)
        Dim tempPath As String = System.IO.Path.GetTempFileName

        Try

            Dim unencryptedStream As MemoryStream = unencryptFile(readingPath)
            Dim bw As New BinaryWriter(New FileStream(tempPath, FileMode.Create))
            bw.Write(unencryptedStream.ToArray)

            bw.Close()
            unencryptedStream.Close()


            Dim fsInput As New FileStream(tempPath, FileMode.Open)
            Dim unzippedStream As MemoryStream = doUnzipStream(fsInput)
            fsInput.Close()
            bw = New BinaryWriter(New FileStream(tempPath, FileMode.Create))
            bw.Write(unzippedStream.ToArray)
            bw.Close()
            unzippedStream.Close()

            deserializedObject = deserialiseObject(deserializedObject, tempPath)

            unencryptedStream.Close()


        Catch ex As Exception
            Return Nothing
        Finally
            Try
                File.Delete(tempPath)
            Catch ex2 As Exception
            End Try
        End Try

        Return deserializedObject

    End Function

    ''' <summary>
    ''' Use this to deserialise an object from its stream
    ''' </summary>
    ''' <param name="deserializedObject">The type of object ou want to deserialize, i.e. an Assessment or an AssessmentHeader.</param>
    ''' <param name="stringReader">A stringreader containing the xml to be read.</param>
    ''' <returns>The deserialized Assessmentobject.</returns>
    ''' <remarks>Use this to deserialise an object from its stream.</remarks>
    Public Shared Function deserializeObject(ByVal deserializedObject As Object, ByVal stringReader As StringReader) As Object

        Return deserialiseObject(deserializedObject, stringReader)

    End Function

#End Region

End Class
