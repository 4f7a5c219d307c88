#Region " Imports "

Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Drawing.Imaging

#End Region

Public Class Crypt


  Public Function Encrypt(ByVal Text As String, ByVal Key As String)
    Dim i As String
    Dim Encr, Posit, Ind, j As Long
    Dim Largh, Creom, Caratt As Integer
    Dim Testo As String
    Dim TxtCriptato As String
    Dim CharK As Integer

    Largh = 1000
    Creom = 1
    For Ind = Creom To Len(Text) Step Largh
      Testo = Mid(Text, Ind, Largh)
      Encr = 0
      TxtCriptato = ""
      For Posit = 1 To Len(Testo)
        Encr = Encr + 1
        If Encr > Len(Key) Then
          Encr = 1
        End If
        CharK = Asc(Mid(Key, Encr, 1))
        TxtCriptato = TxtCriptato & Chr(Asc(Mid(Testo, Posit, 1)) Xor CharK Xor CharK + 4)
      Next
      i = i & TxtCriptato
    Next

    Return i

  End Function

  Public Function DecryptBitmap(ByVal NomeFileImmagine As String, ByVal Key As String) As Bitmap
    Dim BmpS, Bmp As Bitmap
    Dim FileData As Byte()
    Dim Testo As String
    Dim Bmp1 As Bitmap = Nothing
    Dim TestoImmagine As String
    Dim CartellaTemp As String

    CartellaTemp = System.IO.Path.GetTempPath

    ' Apertura del file 
    FileOpen(1, NomeFileImmagine, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

    Testo = Space(1024)
    TestoImmagine = ""
    Do While Not (EOF(1)) ' Exit when end of file.

      FileGet(1, Testo)
      TestoImmagine &= Testo
    Loop
    FileClose(1) ' Close file.

    TestoImmagine = Encrypt(TestoImmagine, Key)

    Try ' con la funzione Kill possiamo eliminare qualsiasi file (pure con estensione ".tmp")
      Kill(CartellaTemp + "ffcom") 'Distruzione file temporaneo
    Catch
    End Try
    ' Apertura in scrittura del file binario della foto.
    FileOpen(1, CartellaTemp + "ffcom", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)

    ' Scrittura nel file binario della foto
    FilePut(1, TestoImmagine)

    FileClose(1) ' Close file.
    Try
      Bmp = New Bitmap(CartellaTemp + "ffcom")
    Catch
    End Try

    If Not Bmp Is Nothing Then
      Bmp1 = New Bitmap(Bmp)
      Bmp.Dispose()
      Bmp = Nothing
    End If
    Kill(CartellaTemp + "ffcom")


    Return Bmp1

  End Function

  Public Function NDecryptBitmap(ByVal NomeFileImmagine As String, ByVal KeyT As String) As Bitmap


    Dim TestoImmagine As String
    Dim Bmp1 As Bitmap = Nothing
    Dim Stringa As String
    Dim CartellaTemp As String

    Dim Ascii As New ASCIIEncoding
    Dim TmpKey As String = "KEY_PLACEHOLDER_24CHARS!"
    TmpKey = UCase(KeyT) & Mid(TmpKey, Len(KeyT) + 1)
    Dim KeyBytes() As Byte = Ascii.GetBytes(TmpKey)
    Dim IVBytes() As Byte = Ascii.GetBytes("IV_PLACEHOLDER16")


    CartellaTemp = System.IO.Path.GetTempPath
    Try ' con la funzione Kill possiamo eliminare qualsiasi file (pure con estensione ".tmp")
      Kill(CartellaTemp + "ffcom") 'Distruzione file temporaneo
    Catch
    End Try

    Dim Bmp, BmpT As Bitmap
    If EncryptDecryptData(NomeFileImmagine, CartellaTemp + "ffcom", KeyBytes, IVBytes, "D") Then

      ' Apertura in scrittura del file binario della foto.
      FileOpen(1, CartellaTemp + "ffcom", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)

      ' Scrittura nel file binario della foto
      FilePut(1, TestoImmagine)

      FileClose(1) ' Close file.
      Try
        Bmp = New Bitmap(CartellaTemp + "ffcom")
      Catch
      End Try
      If Not Bmp Is Nothing Then
        BmpT = New Bitmap(Bmp)
        Bmp.Dispose()
        Bmp = Nothing
      End If
      Kill(CartellaTemp + "ffcom")
      Bmp1 = BmpT
    End If

    Return Bmp1

  End Function

  Public Function CryptFile(ByVal NomeFileImmagine As String, ByVal Key As String, ByVal NomeFileCriptato As String) As Boolean
    Dim Esito As Boolean = False
    Dim BmpS, Bmp As Bitmap
    Dim FileData As Byte()
    Dim Testo As String
    Dim TestoImmagine As String
    Dim CartellaTemp As String
    CartellaTemp = System.IO.Path.GetTempPath
    ' Apertura del file 
    FileOpen(1, NomeFileImmagine, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

    Testo = Space(1024)
    TestoImmagine = ""
    Do While Not (EOF(1)) ' Exit when end of file.

      FileGet(1, Testo)
      TestoImmagine &= Testo
    Loop
    FileClose(1) ' Close file.

    TestoImmagine = Encrypt(TestoImmagine, Key)

    Try ' con la funzione Kill possiamo eliminare qualsiasi file (pure con estensione ".tmp")
      Kill(NomeFileCriptato)
    Catch
    End Try

    ' Apertura in scrittura del file binario della foto.
    FileOpen(1, NomeFileCriptato, OpenMode.Binary, OpenAccess.Write, OpenShare.Default)

    ' Scrittura nel file binario della foto
    FilePut(1, TestoImmagine)

    FileClose(1) ' Close file.
    Esito = True

    Return Esito

  End Function

  Public Function CryptToString(ByVal NomeFileImmagine As String, ByVal Key As String) As String
    Dim BmpS, Bmp As Bitmap
    Dim FileData As Byte()
    Dim Testo As String
    Dim TestoImmagine As String
    Dim CartellaTemp As String

    CartellaTemp = System.IO.Path.GetTempPath

    ' Apertura del file 
    FileOpen(1, NomeFileImmagine, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

    Testo = Space(1024)
    TestoImmagine = ""
    Do While Not (EOF(1)) ' Exit when end of file.

      FileGet(1, Testo)
      TestoImmagine &= Testo
    Loop
    FileClose(1) ' Close file.

    TestoImmagine = Encrypt(TestoImmagine, Key)


    Return TestoImmagine
  End Function
  Public Function NCryptFile(ByVal NomeFileImmagine As String, ByVal KeyT As String, ByVal NomeFileCriptato As String) As Boolean


    Dim TestoImmagine As String
    Dim Stringa As String
    Dim CryptFile As Boolean = False

    Dim Ascii As New ASCIIEncoding
    Dim TmpKey As String = "KEY_PLACEHOLDER_24CHARS!"
    TmpKey = UCase(KeyT) & Mid(TmpKey, Len(KeyT) + 1)
    Dim KeyBytes() As Byte = Ascii.GetBytes(TmpKey)
    Dim IVBytes() As Byte = Ascii.GetBytes("IV_PLACEHOLDER16")


    Try ' con la funzione Kill possiamo eliminare qualsiasi file (pure con estensione ".tmp")
      Kill(NomeFileCriptato)
    Catch
    End Try


    If EncryptDecryptData(NomeFileImmagine, NomeFileCriptato, KeyBytes, IVBytes, "C") Then
      CryptFile = True
    End If


    Return CryptFile

  End Function

  Private Shared Function EncryptDecryptData( _
                                  ByVal inName As String, _
                                  ByVal outName As String, _
                                  ByVal tdesKey As Byte(), _
                                  ByVal tdesIV As Byte(), _
                                  ByVal CrypDecryp As String _
                                  ) As Boolean
    Dim Esito As Boolean = False
    Dim cs As CryptoStream
    Dim fsOut As FileStream
    Dim fsIn As FileStream = Nothing
    Try

      fsIn = New FileStream(inName, FileMode.Open, FileAccess.Read)

      fsOut = New FileStream(outName, FileMode.OpenOrCreate, FileAccess.Write)
      fsOut.SetLength(0)

      ' const for for READ/WRITE StreamBlock size
      Dim block(100) As Byte
      Dim read As Integer, dataWritten As Long = 0, fileSize As Long = fsIn.Length
      ' our instance of the TripleDeS crypto services provider
      Dim cryptoProvider As New TripleDESCryptoServiceProvider
      ' instantiate an outgoing crypto streamm based on the output filestream and decryption
      If CrypDecryp = "D" Then
        cs = New CryptoStream(fsOut, cryptoProvider.CreateDecryptor(tdesKey, tdesIV), CryptoStreamMode.Write)
      Else
        cs = New CryptoStream(fsOut, cryptoProvider.CreateEncryptor(tdesKey, tdesIV), CryptoStreamMode.Write)
      End If
      Do While (dataWritten < fileSize)
        read = fsIn.Read(block, 0, 100)
        cs.Write(block, 0, read)
        dataWritten += read
      Loop
      ' cleanup
      cs.Close()
      fsIn.Close()

      Esito = True

    Catch ex As System.Exception
      ' Error handled here
      Try
        If cs IsNot Nothing Then cs.Clear()
        If fsOut IsNot Nothing Then fsOut.Close()
        If fsIn IsNot Nothing Then fsIn.Close()
      Catch exx As Exception
      End Try
    End Try
    Return Esito

  End Function

End Class
