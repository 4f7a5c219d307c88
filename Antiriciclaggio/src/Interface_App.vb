'Struttura Identificativa di una prestazione
Public Structure StrutturaIdentificativaPrestazione
    ''' <summary>
    ''' Dim in a Structure declares a public field, so callers set each part directly. A new
    ''' value starts as False, 0, 0.
    ''' </summary>
    Dim Provvisoria As Boolean
    Dim NumRegistrazione As Long
    Dim Progressivo As Long
End Structure

'Struttura Identificativa di un cliente/fornitore presente in un documento
'utilizzata nell'elaborazione dello scarico
Public Structure StrutturaIdentificativaNominativo
    ''' <summary>
    ''' Every field starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Dim Cognome_RagioneSociale1 As String
    Dim Nome_RagioneSociale2 As String
    Dim Indirizzo As String
    Dim Città As String
    Dim Stato As String
    Dim CodiceFiscale As String
    Dim PartitaIva As String
End Structure

''' <summary>
''' Implementers only expose a PrintDocument. Callers cannot assign one through this interface.
''' </summary>
Public Interface ISupportPrint
    ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument
End Interface

''' <summary>
''' Flag fields hold a one-letter code. An unset Char is Chr(0), which matches none of the
''' codes. Positions and sizes are whole millimetres.
''' </summary>
Public Structure campo_stampa
    Dim tipo As String      'Tipo
    Dim fontn As String     'Nome font
    Dim fonts As Single     'Dimensione font
    Dim fontb As Char       '"G" se grassetto
    Dim fonti As Char       '"C" se corsivo
    Dim fontu As Char       '"S" se sottolineato
    Dim cont As Char        '"S" se contorno
    Dim spessc As Integer   'Spessore del contorno
    Dim alli As Char        'Allineamento della stringa
    Dim posx As Integer     'Posizione iniziale in orizzontale espressa in mm
    Dim posy As Integer     'Posizione iniziale in verticale espressa in mm
    Dim alt As Integer      'Altezza del rettangolo che contiene la stringa espressa in mm
    Dim lar As Integer      'Larghezza del rettangolo che contiene la stringa espressa in mm
    Dim rosso As Integer    'Componente rosso del colore del font 0-255
    Dim verde As Integer    'Componente verde del colore del font 0-255
    Dim blue As Integer     'Componente blu del colore del font 0-255
    Dim editc As Char       '"S" se testo editabile
    Dim retino As Char      '"S" se retino
    Dim rosso_retino As Integer 'Componente rosso del colore del retino 0-255
    Dim verde_retino As Integer 'Componente verde del colore del retino 0-255
    Dim blue_retino As Integer  'Componente blu del colore del retino 0-255
    Dim valore As Object    'Valore della stringa
    Dim formato As String   'Formato numerico
End Structure
