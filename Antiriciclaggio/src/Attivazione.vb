Imports System.Security.Cryptography
Imports System.Text
Module Attivazione
    Private tmpSource() As Byte
    Private tmpHash() As Byte

    Public Function CalcolaImprontadaFile(ByVal File As String) As String
        Dim Dati As New IO.FileStream(File, IO.FileMode.Open)
        ' calcolo dell'hash
        tmpHash = New MD5CryptoServiceProvider().ComputeHash(Dati)
        ' conversione del byte array in stringa esadecimale
        Dim hashFileMD5 As String = ByteArrayToString(tmpHash)
        Dati.Close()
        Return hashFileMD5
    End Function
    Public Function CalcolaImpronta(ByVal sSourceData As String) As String
        tmpSource = ASCIIEncoding.ASCII.GetBytes(sSourceData)
        tmpHash = New MD5CryptoServiceProvider().ComputeHash(tmpSource)
        Return ByteArrayToString(tmpHash)
    End Function

    Private Function ByteArrayToString(ByVal arrInput() As Byte) As String
        Dim sb As New StringBuilder(arrInput.Length)
        Dim i As Integer
        For i = 0 To arrInput.Length - 1
            sb.Append(arrInput(i).ToString("X2"))
        Next
        Return sb.ToString()
    End Function

    'Algoritmo di verifica dei numeri di serie.
    'Riceve come parametro un codice di 12 cifre, lo scorre a blocchi di 3 cifre (4 blocchi).
    'Valorizziamo la variabile "aggiu" (aggiustamento) che pu essere un numero da 1 a 33.
    'Gli altri parametri sono Codice Stringa ascii nel quale sono contenute le possibili cifre che 
    'possono essere utilizzate in un numero di serie per la generazione della chiave.
    'Esempio:
    'code1 = "123" or "QWE" o "YU1" etc...
    'Ipotizziamo code1 = "YU1", InStr(sascii, "Y") 
    '                            +
    '                     InStr(sascii, "U") 
    '                            +
    '                     InStr(sascii, "1")

    'convalida se il sserie ha un formato valido
    Public Function VerificaNserie(ByVal nserie As String) As Boolean

        Dim codver As String
        Dim somma As Integer
        Dim sascii As String
        Dim ii As Integer
        Dim aggiu As Integer

        sascii = "QWERTYUPASDFGHJKLZXCVBNM123456789"

        'verifica lunghezza
        If Len(nserie) <> 12 Then
            VerificaNserie = False
            Exit Function
        End If

        For somma = 0 To 2
            For ii = 1 To 3
                aggiu = aggiu + InStr(sascii, Mid(nserie, ii + (somma * 3), 1))
            Next ii
            aggiu = aggiu - (Int(aggiu / 33) * 33) + 1
            codver = codver & Mid(sascii, aggiu, 1)
            aggiu = 0
        Next somma

        If Mid(nserie, 10) = codver Then
            VerificaNserie = True
        Else
            VerificaNserie = False
        End If
    End Function
End Module
