''' <summary>
''' The Italian tax code (codice fiscale) of a person, built by the official rules from surname,
''' first name, date of birth, cadastral code of the birth municipality and sex. VisualizzaCF
''' shows it in the VisualizzaCF form; RiportaCF hands it back to the field that asked for it.
''' </summary>
Public Class CodiceFiscale
    ''' <summary>
    ''' The month letters, January to December.
    ''' </summary>
    Private Const LettereMese As String = "ABCDEHLMPRST"

    ''' <summary>
    ''' What a character in an odd position (1st, 3rd, ... 15th) adds to the check sum, in the order
    ''' A to Z; the digits 0 to 9 count as A to J. In an even position a letter adds its place in
    ''' the alphabet (A = 0) and a digit its value.
    ''' </summary>
    Private Shared ReadOnly ValoriDispari() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

    Private _Cognome As String
    Private _Nome As String
    Private _DataNascita As Date
    Private _ComuneNascita As String
    Private _Sesso As String
    Private _CF As String

    ''' <summary>
    ''' Computes the code at once. An empty cadastral code (municipality not found) is left out of
    ''' the code, as the callers expect; a missing date of birth is told to the user and nothing is
    ''' computed (RiportaCF is Nothing).
    ''' </summary>
    Public Sub New(ByVal Cognome As String, ByVal Nome As String, ByVal DataNascita As Object, ByVal CodCatastale As String, ByVal ComuneNascita As String, ByVal Sesso As String)
        If DataNascita Is Nothing OrElse IsDBNull(DataNascita) OrElse Trim(CStr(DataNascita)) = "" Then
            MsgBox("Inserire la data di nascita per calcolare il codice fiscale.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        _Cognome = Trim(Cognome)
        _Nome = Trim(Nome)
        _DataNascita = CDate(DataNascita)
        _ComuneNascita = Trim(ComuneNascita)
        _Sesso = UCase(Trim(Sesso))

        ' Women add 40 to the day of birth.
        Dim Giorno As Integer = _DataNascita.Day + If(_Sesso = "F", 40, 0)
        _CF = ParteCognome(_Cognome) & ParteNome(_Nome) & (_DataNascita.Year Mod 100).ToString("00") & _
            LettereMese.Chars(_DataNascita.Month - 1) & Giorno.ToString("00") & UCase(Trim(CodCatastale))
        _CF = _CF & CarattereControllo(_CF)
    End Sub

    ''' <summary>
    ''' Shows the code with the data it was built from. The window closes with Riporta or its close
    ''' box.
    ''' </summary>
    Public Sub VisualizzaCF()
        If _CF Is Nothing Then Exit Sub
        Dim frm As New VisualizzaCF
        frm.LblCF.Text = _CF
        frm.LblCognome.Text = _Cognome
        frm.LblNome.Text = _Nome
        frm.LblComune.Text = _ComuneNascita
        frm.LblSesso.Text = _Sesso
        frm.lbldata.Text = Format(_DataNascita, "dd/MM/yyyy")
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The computed code, or Nothing when nothing was computed. The callers put a code straight
    ''' into their field whether or not Riporta was pressed.
    ''' </summary>
    Public ReadOnly Property RiportaCF() As String
        Get
            Return _CF
        End Get
    End Property

    ''' <summary>
    ''' Upper-case letters only: accents are dropped (È becomes E), spaces and apostrophes go.
    ''' </summary>
    Private Shared Function SoloLettere(ByVal Testo As String) As String
        Dim Risultato As New System.Text.StringBuilder
        For Each c As Char In UCase(Testo).Normalize(System.Text.NormalizationForm.FormD)
            If c >= "A"c AndAlso c <= "Z"c Then Risultato.Append(c)
        Next
        Return Risultato.ToString()
    End Function

    Private Shared Function Consonanti(ByVal Testo As String) As String
        Dim Risultato As String = ""
        For Each c As Char In SoloLettere(Testo)
            If "AEIOU".IndexOf(c) < 0 Then Risultato = Risultato & c
        Next
        Return Risultato
    End Function

    Private Shared Function Vocali(ByVal Testo As String) As String
        Dim Risultato As String = ""
        For Each c As Char In SoloLettere(Testo)
            If "AEIOU".IndexOf(c) >= 0 Then Risultato = Risultato & c
        Next
        Return Risultato
    End Function

    ''' <summary>
    ''' The first three consonants, then the vowels, then X up to three letters (Rossi gives RSS,
    ''' Fo gives FOX).
    ''' </summary>
    Private Shared Function ParteCognome(ByVal Cognome As String) As String
        Return Left(Consonanti(Cognome) & Vocali(Cognome) & "XXX", 3)
    End Function

    ''' <summary>
    ''' With four or more consonants the 1st, 3rd and 4th (Gianfranco gives GFR); otherwise as for
    ''' the surname (Mario gives MRA).
    ''' </summary>
    Private Shared Function ParteNome(ByVal Nome As String) As String
        Dim c As String = Consonanti(Nome)
        If c.Length >= 4 Then Return c.Substring(0, 1) & c.Substring(2, 2)
        Return Left(c & Vocali(Nome) & "XXX", 3)
    End Function

    ''' <summary>
    ''' The check letter: the sum of the values of the characters, taken modulo 26, as a letter.
    ''' </summary>
    Private Shared Function CarattereControllo(ByVal Codice As String) As Char
        Dim Somma As Integer = 0
        For i As Integer = 0 To Codice.Length - 1
            Dim c As Char = Codice.Chars(i)
            Dim Posizione As Integer
            If Char.IsDigit(c) Then
                Posizione = AscW(c) - AscW("0"c)
            Else
                Posizione = AscW(c) - AscW("A"c)
            End If
            ' i counts from 0, so an even i is an odd position.
            If i Mod 2 = 0 Then
                Somma += ValoriDispari(Posizione)
            Else
                Somma += Posizione
            End If
        Next
        Return ChrW(AscW("A"c) + Somma Mod 26)
    End Function
End Class
