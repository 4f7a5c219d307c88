Imports System.IO     'FileStream, CryptoStream
Imports System.Text
Imports System.Security.Cryptography
Imports System.Drawing

Public Class Crypt

    Public Function Encrypt(ByVal Text As String, ByVal Key As String)
        Dim A As Integer
        Dim Contatore As Long
        Dim l As Short
        Dim Stp As Long
        Dim Risultato, CF, C As String
        Dim F As Long

        l = 1000
        For F = 1 To Len(Text) Step l
            C = Mid$(Text, F, l)
            Contatore = 0
            CF = ""
            'Esegue la codidifica
            For Stp = 1 To Len(C)
                '-----------
                'Legge valore Ascii della chiave
                Contatore = Contatore + 1
                If Contatore > Len(Key) Then Contatore = 1
                A = Asc(Mid$(Key, Contatore, 1))
                '-----------
                'Codifica printable ascii (Ascii da 32 a 126)
                'Printable Ascii converted to Ascii from 32 to 126 -
                ' Unicode Ascii from 32 to 65504 is not to be converted
                CF = CF & Chr(Asc(Mid$(C, Stp, 1)) Xor A Xor A + 4)
                '-----------
            Next Stp
            Risultato = Risultato & CF
        Next F
        Encrypt = Risultato

    End Function
    '#end encrypt
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Function Name : DecryptBitmap
    '  Purpose : Create a bitmap from a Ascii encrypted image.  It returns a bitmap
    '  Inputs : String The image path, String is chosen key
    '  Output: a bitmap
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function DecryptBitmap(ByVal NomeFileImmagine As String, ByVal Key As String) As System.Drawing.Bitmap
        Dim CryptPath As Bitmap
        Dim imgOut As Bitmap
        Dim LoadPictureBuffer As String
        Dim ReturnBitmap As Bitmap = Nothing
        Dim InString As String
        Dim TempPath As String = System.IO.Path.GetTempPath()
        'open file
        FileOpen(1, NomeFileImmagine, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        LoadPictureBuffer = Space(1024)
        InString = ""
        'read in data
        Do While Not EOF(1)
            FileGet(1, LoadPictureBuffer)
            InString = InString & LoadPictureBuffer
        Loop
        'close file
        FileClose(1)
        InString = Encrypt(InString, Key)
        'Now write the data to a temp file, attempt to remove existing one first
        Try
            Kill(TempPath + "ffcom")
        Catch ex As Exception

        End Try
        FileOpen(1, TempPath + "ffcom", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
        FilePut(1, InString)
        FileClose(1)
        'To be sure, load a bitmap while file is locked
        Try
            CryptPath = New Bitmap(TempPath + "ffcom")
        Catch ex As Exception
        End Try
        If CryptPath IsNot Nothing Then
            'Image loaded before file was locked, close temp file and move data
            imgOut = New Bitmap(CryptPath)
            'Clean up the resources.  Otherwise the file stays locked
            CryptPath.Dispose()
            CryptPath = Nothing
        End If
        Kill(TempPath + "ffcom")
        ReturnBitmap = imgOut
        Return ReturnBitmap
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Function Name : NDecryptBitmap
    '  Purpose : Create a bitmap from a Ansi encrypted image.  It returns a bitmap
    '  Inputs : String The image path, String is chosen key
    '  Output: a bitmap
    '  Notes :  Base alghoritma From DotNet TripleDESCryptoServiceProvider classes
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function NDecryptBitmap(ByVal NomeFileImmagine As String, ByVal KeyT As String) As System.Drawing.Bitmap
        ' Create an ByteArrayOuput from a Ansi encrypted image
        ' can use with .NET tool NCrypt to crypt/decrypt image file from stream
        Dim keyenc As String
        Dim Key, sIV As Byte()
        Dim Bw As New System.Text.ASCIIEncoding
        Dim CryptPath As Bitmap
        Dim imgOut As bitmap
        Dim ReturnBitmap As Bitmap = Nothing
        Dim stPlain As String

        Dim TempPath As String = System.IO.Path.GetTempPath()

        ' modify the next line for your own unique key
        keyenc = "1weq3abbcdfe22tta23s7zza"
        ' the chosen key replaces the first characters of the key string
        keyenc = UCase(KeyT) & Mid(keyenc, Len(KeyT) + 1)
        ' convert the strings to Byte arrays
        Key = Bw.GetBytes(keyenc)
        sIV = Bw.GetBytes("COMETAINFORMATIC")

        ' now try it out...
        Try
            ' cleanup odd Byte
            Kill(TempPath + "ffcom")
        Catch ex As Exception

        End Try

        'Decrypt the image file for dot net tool to tempFile from Ansi encryption
        If EncryptDecryptData(NomeFileImmagine, TempPath + "ffcom", Key, sIV, "D") Then
            FileOpen(1, TempPath + "ffcom", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
            FilePut(1, stPlain)
            FileClose(1)

            'To be sure, load a bitmap while file is locked
            Try
                CryptPath = New Bitmap(TempPath + "ffcom")
            Catch ex As Exception
            End Try
            If CryptPath IsNot Nothing Then
                'Image loaded before file was locked, close temp file and move data
                imgOut = New Bitmap(CryptPath)
                'Clean up the resources.  Otherwise the file stays locked
                CryptPath.Dispose()
                CryptPath = Nothing
            End If
            Kill(TempPath + "ffcom")
            ReturnBitmap = imgOut
        End If
        Return ReturnBitmap
        ' end of the encrypt decrupt process
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Function Name : CryptFile
    '  Purpose : Create a Ascii encrypted image from a image file used for streaming
    '  Inputs : String The image path, String is chosen key, String cripted image file and path
    '  Output: a bitmap from stream
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function CryptFile(ByVal NomeFileImmagine As String, ByVal Key As String, ByVal NomeFileCriptato As String) As Boolean
        ' encrypt source file to dest file
        Dim InString, LoadPictureBuffer As String
        Dim ReturnBoolean As Boolean = False

        Dim TempPath As String = System.IO.Path.GetTempPath()
        'open file
        FileOpen(1, NomeFileImmagine, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        LoadPictureBuffer = Space(1024)
        InString = ""
        'read in data
        Do While Not EOF(1)
            FileGet(1, LoadPictureBuffer)
            InString = InString & LoadPictureBuffer
        Loop
        InString = Strings.Left(InString, CInt(LOF(1)))
        'close file
        FileClose(1)
        InString = Encrypt(InString, Key)
        'Now write the data to a temp file, attempt to remove existing one first
        Try
            Kill(NomeFileCriptato)
        Catch ex As Exception

        End Try
        FileOpen(1, NomeFileCriptato, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
        FilePut(1, InString)
        FileClose(1)
        ReturnBoolean = True
        Return ReturnBoolean
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '
    '  Function Name : CryptToString
    '  Purpose : Create a string from a Ascii encrypted image
    '  Inputs : String The image path, String is chosen key
    '  Output: a string
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function CryptToString(ByVal NomeFileImmagine As String, ByVal Key As String) As String
        ' create a string from file to encrypted
        Dim InString, LoadPictureBuffer As String

        Dim TempPath As String = System.IO.Path.GetTempPath()

        'open file
        FileOpen(1, NomeFileImmagine, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        LoadPictureBuffer = Space(1024)
        InString = ""
        'read in data
        Do While Not EOF(1)
            FileGet(1, LoadPictureBuffer)
            InString = InString & LoadPictureBuffer
        Loop
        'close file
        FileClose(1)
        InString = Encrypt(InString, Key)

        Return InString
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Function Name : NCryptFile
    '  Purpose : Create a Ansi encrypted image from a image file  used for streaming
    '  Inputs : String The image path, String is chosen key, String cripted image file and path
    '  Output: a NCrypted image file from stream
    '  Notes :  Base alghoritma From DotNet TripleDESCryptoServiceProvider classes
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function NCryptFile(ByVal NomeFileImmagine As String, ByVal KeyT As String, ByVal NomeFileCriptato As String) As Boolean
        ' encrypt source file to dest file
        Dim keyenc As String
        Dim Key, sIV As Byte()
        Dim ReturnBoolean As Boolean = False
        Dim bw As New System.Text.ASCIIEncoding

        ' modify the next line for your own unique key
        keyenc = "1weq3abbcdfe22tta23s7zza"
        ' the chosen key replaces the first characters of the key string
        keyenc = UCase(KeyT) & Mid(keyenc, Len(KeyT) + 1)
        ' convert the strings to Byte arrays
        Key = bw.GetBytes(keyenc)
        sIV = bw.GetBytes("COMETAINFORMATIC")

        ' now try it out...
        Try
            Kill(NomeFileCriptato)
        Catch ex As Exception
        End Try
        'encrypt the image file
        If EncryptDecryptData(NomeFileImmagine, NomeFileCriptato, Key, sIV, "C") Then
            ReturnBoolean = True
        End If
        Return ReturnBoolean
        ' end of the encrypt decrupt process
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Function Name : EncryptDecryptData
    '  Purpose :Encrypt and Decrypt File Alghoritma used for Ansi encryption
    '  Inputs : String The image source path , String  image dest  path
    '           Byte() crypt key, Byte() crypt IV, String crypt or decrypt
    '  Output: a encrypted or decrypted file
    '  Notes :  Base alghoritma From DotNet TripleDESCryptoServiceProvider classes
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Shared Function EncryptDecryptData( _
         ByVal inName As String, _
         ByVal outName As String, _
         ByVal tdesKey() As Byte, _
         ByVal tdesIV() As Byte, _
         ByVal CrypDecryp As String) As Boolean

        Dim cStream As CryptoStream
        Dim Uscita As FileStream
        Dim ingresso As FileStream

        Try
            Const bufferLen As Integer = 100

            ingresso = New FileStream(inName, FileMode.Open, FileAccess.Read)
            Uscita = New FileStream(outName, FileMode.OpenOrCreate, FileAccess.Write)
            Uscita.SetLength(0)

            Dim buffer(bufferLen) As Byte

            Dim bytelu As Integer

            Dim bytetot As Long = 0

            ' use 3DES
            Dim tdesProv As TripleDESCryptoServiceProvider
            Dim totallen As Long = ingresso.Length
            tdesProv = New TripleDESCryptoServiceProvider()

            'The cs variable is of type CryptoStream, and its
            'declaration is completed in the instructions deciding if
            'to encrypt or to decrypt. Its constructor takes the
            'FileStream going to the destination and
            'instructs the engine about which transformation to use.
            If CrypDecryp = "D" Then
                cStream = New CryptoStream( _
                                  Uscita, _
                                  tdesProv.CreateDecryptor(tdesKey, tdesIV), _
                                  CryptoStreamMode.Write)
            Else
                cStream = New CryptoStream( _
                                  Uscita, _
                                  tdesProv.CreateEncryptor(tdesKey, tdesIV), _
                                  CryptoStreamMode.Write)
            End If

            'Read the source file in little chuncks and write the
            'encrypted output to the destination file. This loop can
            'accomodate new and larger files.
            Do While bytetot < totallen
                ' read a chunk from the input file
                bytelu = ingresso.Read(buffer, 0, bufferLen)

                ' encrypt it
                cStream.Write(buffer, 0, bytelu)

                bytetot = bytetot + bytelu
            Loop

            cStream.Close()
            ingresso.Close()
            EncryptDecryptData = True
        Catch exc As Exception
            Try
                If ingresso IsNot Nothing Then ingresso.Close()
                cStream.Clear()
                Uscita.Close()
            Catch excc As Exception

            End Try
        End Try
        ' end of the encrypt decrupt process
    End Function
End Class
