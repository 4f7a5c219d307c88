' Shared state and helpers for the whole application: global settings, the logged-in user's flags,
' one reference per form, and utility routines that forms call directly. The database helpers all
' work on the shared DBMain connection, which must be open before any of them runs. A contact
' lives as a provisional row with Progressivo 1 until it is promoted. TrovaCliente and
' ControlloValiditàNominativo read that provisional row first and otherwise fall back to the
' definitive row with the highest Progressivo, while RendiNominativoDefinitivo copies the
' provisional data into a new definitive version and then deletes the provisional rows. Most
' routines show exceptions in the Errore dialog instead of rethrowing, so after a failure the
' caller gets a default or partly assigned result.
Imports System.Threading.Thread
Imports System.IO
Imports CometaClass
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Module Module1

    Public LivelloDBRichiesto As Integer = 17

    Public Demo As Boolean = True
    Public NumeroSerie As String
    Public DataScadenza As Date
    Public DBMain As Database
    Public IDLoggato As Integer

    ''' <summary>
    ''' Both defaults are computed once, when the module is first touched, from the executable's
    ''' start folder. DirLayout, DirMasterRTF, DirMasterAllegati and PGMFirmaDigitale have no
    ''' default and must be assigned before use; EliminaDocumentiAllegati, for one, lists files in
    ''' DirMasterAllegati.
    ''' </summary>
    Public DirHelp As String = Application.StartupPath
    Public DirArchivi As String = Path.Combine(Application.StartupPath, "Archivi")
    Public DirLayout As String
    Public DirMasterRTF As String
    Public DirMasterAllegati As String
    Public PGMFirmaDigitale As String

    Public DescProgramma As String = "Software Antiriciclaggio"

    ''' <summary>
    ''' Contact fields held as a Structure, a value type. Assigning it to another variable copies
    ''' every field, so later changes to the copy do not reach the original.
    ''' </summary>
    Structure StrutturaNominativo
        Dim ID As Integer
        Dim RagioneSociale As String
        Dim Cognome As String
        Dim Nome As String
        Dim DataNascita As Date
        Dim TipoNominativo As String
        Dim Indirizzo As String
        Dim Cap As String
        Dim Provincia As String
        Dim Citta As String
        Dim PartitaIva As String
        Dim CodiceFiscale As String
        Dim Telefono1 As String
        Dim Telefono2 As String
        Dim Cellulare As String
        Dim Fax As String
        Dim Email As String
        Dim Note As String
    End Structure

    ''' <summary>
    ''' Single module-wide instance. Code that reads it into a local works on a copy, so updates
    ''' must be written to NominativoCometa itself.
    ''' </summary>
    Public NominativoCometa As New StrutturaNominativo
    Public UtenteAmministratore As Boolean
    Public UtenteGuidaRapida As Boolean
    ''' <summary>
    ''' Stored in Utenti.GuidaRapida: No turns the quick guide off at start.
    ''' </summary>
    Public Enum EnumMostraGuida
        No = 0
    End Enum
    Public UtenteDomandeFrequenti As Boolean
    Public UtenteUltimiAggiornamenti As Boolean

    Public FlagRete As Boolean
    Public FlagBlackList As Boolean

    ''' <summary>
    ''' One shared reference per form lets any form reach another. Each stays Nothing until some
    ''' code assigns it, so callers must check or create the form before use.
    ''' </summary>
    Public frmMain As Main
    Public frmLogin As Login

    Public frmUtenti As Utenti
    Public frmUtente As Utente

    'FORM DI SERVIZIO
    Public frmAvvisi As Avvisi
    'FINE

    Public frmAnagrafica As Anadit

    Public frmNominativi As Nominativi
    Public frmNominativo As Nominativo
    Public frmNominativiR As NominativiR

    Public frmPrestazioni As Prestazioni
    Public frmPrestazione As Prestazione
    Public frmPrestazioniR As PrestazioniR

    Public frmCollaboratori As Collaboratori
    Public frmCollaboratore As Collaboratore

    Public frmSegnalazioni As Segnalazioni
    Public frmSegnalazione As Segnalazione

    Public frmRipristino As Ripristino

    Public frmBlackList As BlackList

    ''' <summary>
    ''' Makes a control look and act read-only. It is late-bound on Object, so properties such as
    ''' ReadOnly and Appearance are resolved at run time and only exist for the editor types tested
    ''' below. An unknown control type passes through every test unchanged.
    ''' </summary>
    Public Sub InitControl(ByVal c As Object)
        Try
            Dim BackColor As Color = Color.LightCyan
            Dim BackColor2 As Color = Color.White
            ' RadioButton, CheckBox and NumericUpDown are simply disabled. They do not exit early,
            ' but none of the later type tests can match them, so nothing else changes.
            If TypeOf c Is RadioButton Then
                c.Enabled = False
            End If

            If TypeOf c Is CheckBox Then
                c.Enabled = False
            End If

            If TypeOf c Is NumericUpDown Then
                c.Enabled = False
            End If

            ' Labels are already read-only and keep their own appearance, so they are left
            ' untouched.
            If TypeOf c Is Infragistics.Win.Misc.UltraLabel Then
                Exit Sub
            End If

            ' Hides every right-side editor button, such as lookup buttons, so the user cannot
            ' start an edit through them. The field is then tinted with a vertical gradient from
            ' light cyan to white, which marks it as read-only.
            If TypeOf c Is UltraTextEditor Then
                For i As Short = 0 To c.ButtonsRight.Count - 1
                    c.ButtonsRight(i).Visible = False
                Next
                c.ReadOnly = True
                c.Appearance.BackColor = BackColor
                c.Appearance.BackColor2 = BackColor2
                c.Appearance.BackGradientStyle = GradientStyle.Vertical
                Exit Sub
            End If

            ' Date and combo editors become read-only, but their dropdown button stays displayed,
            ' so the control looks the same as in edit mode.
            If TypeOf c Is UltraDateTimeEditor Then
                c.ReadOnly = True
                c.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                c.Appearance.BackColor = BackColor
                c.Appearance.BackColor2 = BackColor2
                c.Appearance.BackGradientStyle = GradientStyle.Vertical
                Exit Sub
            End If

            If TypeOf c Is UltraComboEditor Then
                c.ReadOnly = True
                c.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                c.Appearance.BackColor = BackColor
                c.Appearance.BackColor2 = BackColor2
                c.Appearance.BackGradientStyle = GradientStyle.Vertical
                Exit Sub
            End If

            If TypeOf c Is UltraCurrencyEditor Then
                c.ReadOnly = True
                c.Appearance.BackColor = BackColor
                c.Appearance.BackColor2 = BackColor2
                c.Appearance.BackGradientStyle = GradientStyle.Vertical
                Exit Sub
            End If

            If TypeOf c Is UltraCheckEditor Then
                c.Enabled = False
            End If

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Removes every attached-document record for one record of one management type, then deletes
    ''' the matching files on disk. The database rows go first, so if deleting the files fails the
    ''' rows are already gone.
    ''' </summary>
    Public Sub EliminaDocumentiAllegati(ByVal TipoGestione As String, ByVal ID As Long)
        Try
            Dim SQL As String
            ' Single quotes in TipoGestione are doubled for the SQL literal, so D'x becomes D''x.
            ' ID is numeric and is appended as is. DELETE * is the Access/Jet form of DELETE.
            SQL = "DELETE * FROM DocumentiAllegati WHERE TipoGestione = '" & Replace(TipoGestione, "'", "''") & "' AND ID = " & ID
            DBMain.Execute(SQL)
            Dim Files() As String
            Dim i As Short
            ' Files are named type_id_anything. With TipoGestione "N" and ID 12 the pattern is
            ' N_12_*.*, which matches N_12_contract.pdf but not N_120_x.pdf, because the
            ' underscore after the ID ends the match.
            Files = Directory.GetFiles(DirMasterAllegati, TipoGestione & "_" & ID & "_*.*")
            For i = 0 To Files.Length - 1
                ' Checked again because the file may vanish between the listing and the delete.
                ' Kill raises an error for a missing file.
                If File.Exists(Files(i)) Then
                    Kill(Files(i))
                End If
            Next
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' String overload: an empty string gives subs, and any other string loses its trailing spaces,
    ''' so "Rossi   " becomes "Rossi". Leading spaces are kept.
    ''' </summary>
    Public Function Convertnulls(ByVal v As String, ByVal subs As String) As String
        If v Is DBNull.Value Then
            Convertnulls = subs
        Else
            If v = "" Then
                Convertnulls = subs
            Else
                Convertnulls = RTrim(v)
            End If
        End If
    End Function

    ''' <summary>
    ''' Same test as the String version, but the substitute is DBNull. An empty or blank-free value
    ''' can therefore be written straight back to a database field as null.
    ''' </summary>
    Public Function Convertnulls(ByVal v As String, ByVal subs As DBNull) As Object
        If v Is DBNull.Value Then
            Convertnulls = subs
        Else
            If v = "" Then
                Convertnulls = subs
            Else
                Convertnulls = RTrim(v)
            End If
        End If
    End Function

    ''' <summary>
    ''' A Date cannot be null, so the value is returned unchanged and subs is not consulted.
    ''' </summary>
    Public Function Convertnulls(ByVal v As Date, ByVal subs As String) As Date
        Convertnulls = v
    End Function

    ''' <summary>
    ''' Zero counts as empty: Convertnulls(0, "") gives "", and Convertnulls(42, "") gives "42"
    ''' through the text conversion in RTrim.
    ''' </summary>
    Public Function Convertnulls(ByVal v As Integer, ByVal subs As String) As String
        If v = 0 Then
            Convertnulls = subs
        Else
            Convertnulls = RTrim(v)
        End If
    End Function

    ''' <summary>
    ''' Zero gives subs, so Convertnulls(0, -1) returns -1. Any other value goes through RTrim as
    ''' text and is converted back, so 42 stays 42.
    ''' </summary>
    Public Function Convertnulls(ByVal v As Integer, ByVal subs As Integer) As Integer
        If v = 0 Then
            Convertnulls = subs
        Else
            Convertnulls = RTrim(v)
        End If
    End Function

    ''' <summary>
    ''' Same rule for Double: 0 gives subs, and 3.5 comes back as 3.5 after the round trip through
    ''' text.
    ''' </summary>
    Public Function Convertnulls(ByVal v As Double, ByVal subs As Double) As Double
        If v = 0 Then
            Convertnulls = subs
        Else
            Convertnulls = RTrim(v)
        End If
    End Function

    ''' <summary>
    ''' Chosen when the argument's run-time type is DBNull, as with a null database field passed as
    ''' Object. It returns subs untouched, so Convertnulls(Rec!Ultimo, 0) yields 0 when MAX finds no
    ''' rows.
    ''' </summary>
    Public Function Convertnulls(ByVal v As DBNull, ByVal subs As Object) As Object
        Return subs
    End Function

    ''' <summary>
    ''' One-argument form: a DBNull or empty value gives "", as the two-argument forms do with "".
    ''' </summary>
    Public Function Convertnulls(ByVal v As Object) As String
        Return Convertnulls(v, "")
    End Function

    ''' <summary>
    ''' Opzioni are pairs of option button and code: the code of the checked one, or Null.
    ''' </summary>
    Public Function Scelta(ByVal ParamArray Opzioni() As Object) As Object
        ' Walks the pairs two at a time, and the first checked button wins. For Scelta(optA, "A",
        ' optB, "B") with only optB checked, i=0 fails, i=2 matches, and "B" is returned.
        For i As Integer = 0 To Opzioni.Length - 1 Step 2
            If Opzioni(i).Checked Then Return Opzioni(i + 1)
        Next
        ' No button checked gives DBNull rather than Nothing, so the result can be assigned to a
        ' nullable field directly.
        Return DBNull.Value
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside an SQL string literal. Tracing
    ''' "l'auto": the quote is found at 2, ris becomes "l'" &amp; "'" = "l''" and prec=2; the next
    ''' search from 3 finds nothing, and the tail "auto" is appended, giving "l''auto".
    ''' </summary>
    Public Function Apici(ByVal v) As Object
        Dim i As Integer
        Dim prec As Integer
        Dim ris As Object
        Do
            ' i starts at 0, so the first search begins at character 1. Each later search starts
            ' just past the previous quote, so an added quote is never found again.
            i = InStr(i + 1, v, "'", CompareMethod.Text)
            If i = 0 Then Exit Do
            ris = ris & Mid(v, prec + 1, i - prec) & "'"c
            prec = i
        Loop
        ' ris starts as Nothing, and concatenating Nothing gives an empty string. A value with no
        ' quotes is therefore returned as it was, as text. A length past the end is allowed by
        ' Mid.
        ris = ris & Mid(v, prec + 1, Len(v))
        Apici = ris
    End Function

    ''' <summary>
    ''' Replaces every occurrence of StringaRicerca in Testo with Valore. Mind the argument order:
    ''' replacement, search, text. Each pass searches again from the start of the updated text, so
    ''' StringaRicerca must be non-empty and must not occur inside Valore. Example: Valore "X",
    ''' search "ab", Testo "cabab" gives "cXab" and then "cXX".
    ''' </summary>
    Public Function SostituisciStringa(ByVal Valore As String, ByVal StringaRicerca As String, ByVal Testo As String) As String
        Try
            Dim p As Integer
            Do
                p = InStr(Testo, StringaRicerca)
                If p = 0 Then
                    Exit Do
                End If
                Testo = Mid(Testo, 1, p - 1) & Valore & Mid(Testo, p + Len(StringaRicerca))
            Loop
            ' After an exception the dialog is shown and the function returns Nothing.
            Return Testo
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Fades a form in by raising its Opacity by 0.05 per step. Each step sleeps Secondi*1000/20
    ''' ms, so from opacity 0 the 20 steps take about Secondi seconds; for Secondi = 1 each sleep is
    ''' 50 ms. The calling thread, usually the UI thread, is blocked for the whole fade.
    ''' </summary>
    Public Sub Comparire(ByRef f As Object, ByVal Secondi As Single)
        Do
            Sleep(CInt((Secondi * 1000) / 20))
            f.opacity = f.opacity + 0.05
            If f.opacity >= 1 Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Mirror of Comparire. Opacity drops by 0.05 per step until it reaches 0 or below, with the
    ''' same per-step sleep and the same blocking.
    ''' </summary>
    Public Sub Scomparire(ByRef f As Object, ByVal Secondi As Single)
        Do
            Sleep(CInt((Secondi * 1000) / 20))
            f.opacity = f.opacity - 0.05
            If f.opacity <= 0 Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Builds one text line from the first row of the anadit table. It reads 11 fields, each
    ''' followed by a space, so the result always ends with a space. Null or empty fields add just
    ''' the separating space. It queries the database passed in, not DBMain.
    ''' </summary>
    Public Function CalcolaStringaAnadit(ByVal DBAnagrafica As Database) As String
        Try
            Dim Rec As Recordset
            Dim SQL As String
            Dim Stringa As String = ""
            SQL = "SELECT * FROM anadit "
            Rec = DBAnagrafica.OpenRecordset(SQL, "")
            ' An empty table leaves Stringa as "". After an exception the function returns
            ' Nothing.
            If Not Rec.Eof Then
                Stringa = Convertnulls(Rec!tipo, "") & " "
                Stringa = Stringa & Convertnulls(Rec!cognomeditta, "") & " "
                Stringa = Stringa & Convertnulls(Rec!Nome, "") & " "
                Stringa = Stringa & Convertnulls(Rec!Sesso, "") & " "
                Stringa = Stringa & Convertnulls(Rec!CodiceFiscalePartitaIva, "") & " "
                Stringa = Stringa & Convertnulls(Rec!CodiceIdentificativo, "") & " "
                Stringa = Stringa & Convertnulls(Rec!IndirizzoSedeLegale, "") & " "
                Stringa = Stringa & Convertnulls(Rec!NomeLegaleRappresentante, "") & " "
                Stringa = Stringa & Convertnulls(Rec!CognomeLegaleRappresentante, "") & " "
                Stringa = Stringa & Convertnulls(Rec!CodiceFiscaleLegaleRappresentante, "") & " "
                Stringa = Stringa & Convertnulls(Rec!IndirizzoResidenzaLegaleRappresentante, "") & " "
            End If
            Rec.Close()
            Rec = Nothing
            CalcolaStringaAnadit = Stringa
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Returns an open Tabella positioned on the contact: the provisional row if one exists,
    ''' otherwise the definitive row with the highest Progressivo. It returns Nothing when neither
    ''' exists. The caller owns the returned table and must close it.
    ''' </summary>
    Public Function TrovaCliente(ByVal ID As Long) As Tabella
        Try
            Dim Rec As Recordset
            Dim SQL As String
            TrovaCliente = Nothing
            Dim TabProvv As Tabella = DBMain.OpenTable("NominativiProvvisori", "")
            TabProvv.Index = "Primarykey"
            ' Provisional rows use key (ID, 1). The remaining key parts are passed as -1.
            TabProvv.Seek("=", ID, 1, -1, -1, -1, -1, -1, -1, -1, -1)
            If Not TabProvv.NoMatch Then
                TrovaCliente = TabProvv
            Else
                TabProvv.Close()
                Dim Ultimo As Long = 0
                ' MAX is null when the contact has no definitive rows. Convertnulls then gives 0,
                ' and the seek on (ID, 0) finds nothing.
                SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
                Rec = DBMain.OpenRecordset(SQL, "")
                If Not Rec.Eof Then
                    Ultimo = Convertnulls(Rec!Ultimo, 0)
                End If
                Rec.Close()
                Rec = Nothing
                Dim Tab As Tabella = DBMain.OpenTable("Nominativi", "")
                Tab.Index = "Primarykey"
                Tab.Seek("=", ID, Ultimo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not Tab.NoMatch Then
                    TrovaCliente = Tab
                Else
                    Tab.Close()
                End If
            End If
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Promotes the contact's representatives first and the contact itself last. The representative
    ''' list is read from NominativiDettaglioProvvisori, which RendiNominativoDefinitivo(ID) deletes
    ''' for this ID, so reversing the order would find no representatives.
    ''' </summary>
    Public Function RendiNominativoERappresentantiDefinitivi(ByVal ID As Long)
        Try
            'RENDO DEFINITIVI I NOMINATIVI DEI RAPPRESENTANTI
            Dim Rec As Recordset
            Rec = DBMain.OpenRecordset("Select idrappresentante from NominativiDettaglioProvvisori where codice = " & ID, "")
            While Not Rec.Eof
                ' Each representative is a contact in its own right. One with no provisional row
                ' is skipped by RendiNominativoDefinitivo's early exit.
                RendiNominativoDefinitivo(Rec!idrappresentante)
                Rec.MoveNext()
            End While
            Rec.Close()
            Rec = Nothing
            RendiNominativoDefinitivo(ID)
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Function

    ''' <summary>
    ''' Turns the provisional contact into a new definitive version. It copies the main row, the
    ''' representative details, the first risk-evaluation row and the beneficial owners, all under
    ''' the next Progressivo, and then deletes the provisional rows.
    ''' </summary>
    Public Function RendiNominativoDefinitivo(ByVal ID As Long)
        Try
            Dim Tab As Tabella = DBMain.OpenTable("Nominativi", "")
            Dim TabDettaglio As Tabella = DBMain.OpenTable("NominativiDettaglio", "")
            Dim TabValutazioneRischio As Tabella
            Dim TabDettaglioTitolari As Tabella = DBMain.OpenTable("NominativiDettaglioTitolari", "")
            Tab.Index = "Primarykey"
            TabDettaglio.Index = "Primarykey"
            TabDettaglioTitolari.Index = "Primarykey"
            Dim TabProv As Tabella = DBMain.OpenTable("NominativiProvvisori", "")
            TabProv.Index = "Primarykey"
            TabProv.Seek("=", ID, 1, -1, -1, -1, -1, -1, -1, -1, -1)
            Dim Rec As Recordset
            Dim SQL As String
            ' With no provisional row there is nothing to promote. The tables already opened are
            ' closed before leaving.
            If TabProv.NoMatch Then
                Tab.Close()
                TabDettaglio.Close()
                TabDettaglioTitolari.Close()
                TabProv.Close()
                Exit Function
            End If
            Dim Prog As Long = 0
            ' The new version number is one past the current maximum. With versions 1 and 2
            ' stored, Prog becomes 3; with none, the null MAX becomes 0 and Prog becomes 1.
            SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
            Rec = DBMain.OpenRecordset(SQL, "")
            If Not Rec.Eof Then
                Prog = CType(Convertnulls(Rec!Ultimo, 0), Integer)
            End If
            Rec.Close()
            Rec = Nothing

            Prog = Prog + 1
            Tab.AddNew()
            Tab.Campi("Codice") = ID
            Tab.Campi("Progressivo") = Prog
            Tab.Campi("Tipo") = TabProv.Campi("Tipo")
            Tab.Campi("Nome") = TabProv.Campi("Nome")
            Tab.Campi("Cognome") = TabProv.Campi("Cognome")
            Tab.Campi("Telefono1") = TabProv.Campi("Telefono1")
            Tab.Campi("Telefono2") = TabProv.Campi("Telefono2")
            Tab.Campi("Cellulare") = TabProv.Campi("Cellulare")
            Tab.Campi("Fax") = TabProv.Campi("Fax")
            Tab.Campi("Email") = TabProv.Campi("Email")
            Tab.Campi("Natoil") = TabProv.Campi("Natoil")
            Tab.Campi("ComuneNascita") = TabProv.Campi("ComuneNascita")
            Tab.Campi("ComuneNascita_Descrizione") = TabProv.Campi("ComuneNascita_Descrizione")
            Tab.Campi("ComuneNascitaEstero") = TabProv.Campi("ComuneNascitaEstero")
            Tab.Campi("StatoNascita") = TabProv.Campi("StatoNascita")
            Tab.Campi("TipoDocumento") = TabProv.Campi("TipoDocumento")
            Tab.Campi("NumeroDocumento") = TabProv.Campi("NumeroDocumento")
            Tab.Campi("Sesso") = TabProv.Campi("Sesso")
            Tab.Campi("DataRilascioDocumento") = TabProv.Campi("DataRilascioDocumento")
            Tab.Campi("DocumentoRilasciatoda") = TabProv.Campi("DocumentoRilasciatoda")
            Tab.Campi("DocumentoRilasciatodalComune") = TabProv.Campi("DocumentoRilasciatodalComune")
            Tab.Campi("ValidoFinoA") = TabProv.Campi("ValidoFinoA")
            Tab.Campi("RagioneSociale1") = TabProv.Campi("RagioneSociale1")
            Tab.Campi("RagioneSociale2") = TabProv.Campi("RagioneSociale2")
            Tab.Campi("FormaSocietaria") = TabProv.Campi("FormaSocietaria")
            Tab.Campi("DataCostituzioneSocietà") = TabProv.Campi("DataCostituzioneSocietà")
            Tab.Campi("Indirizzo") = TabProv.Campi("Indirizzo")
            Tab.Campi("TipoIndirizzo") = TabProv.Campi("TipoIndirizzo")
            Tab.Campi("Comune") = TabProv.Campi("Comune")
            Tab.Campi("Comune_Descrizione") = TabProv.Campi("Comune_Descrizione")
            Tab.Campi("ComuneEstero") = TabProv.Campi("ComuneEstero")
            Tab.Campi("Cap") = TabProv.Campi("Cap")
            Tab.Campi("Provincia") = TabProv.Campi("Provincia")
            Tab.Campi("Provincia_Sigla") = TabProv.Campi("Provincia_Sigla")
            Tab.Campi("Stato") = TabProv.Campi("Stato")
            Tab.Campi("CodiceFiscale") = TabProv.Campi("CodiceFiscale")
            Tab.Campi("PartitaIva") = TabProv.Campi("PartitaIva")
            Tab.Campi("TipoAttività") = TabProv.Campi("TipoAttività")
            Tab.Campi("IdentificatoIl") = TabProv.Campi("IdentificatoIl")
            Tab.Campi("IdentificatoDa") = TabProv.Campi("IdentificatoDa")
            Tab.Campi("TipoIdentificazione") = TabProv.Campi("TipoIdentificazione")
            Tab.Campi("Annotazioni") = TabProv.Campi("Annotazioni")
            Tab.Campi("IDUtente") = TabProv.Campi("IDUtente")
            Tab.Campi("StampatoPrivacy") = TabProv.Campi("StampatoPrivacy")
            Tab.Campi("DataStampatoPrivacy") = TabProv.Campi("DataStampatoPrivacy")
            Tab.Campi("TipologiaOperatore1") = TabProv.Campi("TipologiaOperatore1")
            Tab.Campi("TipologiaOperatore2") = TabProv.Campi("TipologiaOperatore2")
            Tab.Campi("TipoSocietà") = TabProv.Campi("TipoSocietà")
            Tab.Campi("ABINumeroIscrizione") = TabProv.Campi("ABINumeroIscrizione")
            Tab.Campi("CAB") = TabProv.Campi("CAB")
            ' A promoted version is always active and has no correction date.
            Tab.Campi("Attivo") = True
            Tab.Campi("DataRettifica") = DBNull.Value

            ' The first definitive version gets StatoRegistrazione "0", and every later version
            ' gets "1". For example, Prog 3 stores "1".
            If Prog = 1 Then
                Tab.Campi("StatoRegistrazione") = "0"
            Else
                Tab.Campi("StatoRegistrazione") = "1"
            End If
            Tab.Campi("TitolariEffettivi") = TabProv.Campi("TitolariEffettivi")
            Tab.Update()

            'GESTIONE NOMINATIVIDETTAGLIO
            SQL = "SELECT * FROM NominativiDettaglioProvvisori WHERE Codice = " & ID
            ' Copies every provisional representative row, re-numbering each under the new Prog.
            ' Rec!Codice equals ID because of the WHERE clause.
            Rec = DBMain.OpenRecordset(SQL, "")
            If Not Rec.Eof Then
                Rec.MoveFirst()
                While Not Rec.Eof
                    TabDettaglio.AddNew()
                    TabDettaglio.Campi("Codice") = Rec!Codice
                    TabDettaglio.Campi("Progressivo") = Prog
                    TabDettaglio.Campi("IDRappresentante") = Rec!IDRappresentante
                    TabDettaglio.Campi("PotereConferito") = Rec!PotereConferito
                    TabDettaglio.Campi("LegaleRappresentanteSegnalazione") = Rec!LegaleRappresentanteSegnalazione
                    TabDettaglio.Update()
                    Rec.MoveNext()
                End While
            End If
            Rec.Close()
            Rec = Nothing

            'GESTIONE VALUTAZIONE RISCHIO
            TabValutazioneRischio = DBMain.OpenTable("NominativiValutazioneRischio", "")
            TabValutazioneRischio.Index = "Primarykey"
            SQL = "SELECT * FROM NominativiProvvisoriValutazioneRischio WHERE Codice = " & ID
            ' Only the first provisional risk-evaluation row is copied, even if more exist.
            Rec = DBMain.OpenRecordset(SQL, "")
            If Not Rec.Eof Then
                Rec.MoveFirst()
                TabValutazioneRischio.AddNew()
                TabValutazioneRischio.Campi("Codice") = ID
                TabValutazioneRischio.Campi("Progressivo") = Prog
                TabValutazioneRischio.Campi("AttivitàEconomica") = Rec!AttivitàEconomica
                TabValutazioneRischio.Campi("PrestazioneAgenziaVersoCliente") = Rec!PrestazioneAgenziaVersoCliente
                TabValutazioneRischio.Campi("ModalitàSvolgimento") = Rec!ModalitàSvolgimento
                TabValutazioneRischio.Campi("TipoScopoOperazione") = Rec!TipoScopoOperazione
                TabValutazioneRischio.Campi("ComportamentoCliente") = Rec!ComportamentoCliente
                TabValutazioneRischio.Campi("NaturaGiuridica") = Rec!NaturaGiuridica
                TabValutazioneRischio.Campi("ValutazioneNaturaGiuridica") = Rec!ValutazioneNaturaGiuridica
                TabValutazioneRischio.Campi("AttivitàSvolta") = Rec!AttivitàSvolta
                TabValutazioneRischio.Campi("ValutazioneAttivitàSvolta") = Rec!ValutazioneAttivitàSvolta
                TabValutazioneRischio.Campi("ComportamentoAllOperazione") = Rec!ComportamentoAllOperazione
                TabValutazioneRischio.Campi("ValutazioneComportamentoAllOperazione") = Rec!ValutazioneComportamentoAllOperazione
                TabValutazioneRischio.Campi("AreaGeografica") = Rec!AreaGeografica
                TabValutazioneRischio.Campi("ValutazioneAreaGeografica") = Rec!ValutazioneAreaGeografica
                TabValutazioneRischio.Campi("Tipologia") = Rec!Tipologia
                TabValutazioneRischio.Campi("ValutazioneTipologia") = Rec!ValutazioneTipologia
                TabValutazioneRischio.Campi("Svolgimento") = Rec!Svolgimento
                TabValutazioneRischio.Campi("ValutazioneSvolgimento") = Rec!ValutazioneSvolgimento
                TabValutazioneRischio.Campi("Ammontare") = Rec!Ammontare
                TabValutazioneRischio.Campi("ValutazioneAmmontare") = Rec!ValutazioneAmmontare
                TabValutazioneRischio.Campi("FrequenzaDurata") = Rec!FrequenzaDurata
                TabValutazioneRischio.Campi("ValutazioneFrequenzaDurata") = Rec!ValutazioneFrequenzaDurata
                TabValutazioneRischio.Campi("Ragionevolezza") = Rec!Ragionevolezza
                TabValutazioneRischio.Campi("ValutazioneRagionevolezza") = Rec!ValutazioneRagionevolezza
                TabValutazioneRischio.Campi("AreaGeograficaOperazione") = Rec!AreaGeograficaOperazione
                TabValutazioneRischio.Campi("ValutazioneAreaGeograficaOperazione") = Rec!ValutazioneAreaGeograficaOperazione
                TabValutazioneRischio.Update()
            End If
            Rec.Close()
            Rec = Nothing
            TabValutazioneRischio.Close()
            TabValutazioneRischio = Nothing
            'GESTIONE NOMINATIVIDETTAGLIOTITOLARI
            SQL = "SELECT * FROM NominativiDettaglioTitolariProvvisori WHERE Codice = " & ID
            ' Beneficial owners keep their PrgTitolare, so their order within the contact is
            ' unchanged in the new version.
            Rec = DBMain.OpenRecordset(SQL, "")
            If Not Rec.Eof Then
                Rec.MoveFirst()
                While Not Rec.Eof
                    TabDettaglioTitolari.AddNew()
                    TabDettaglioTitolari.Campi("Codice") = Rec!Codice
                    TabDettaglioTitolari.Campi("Progressivo") = Prog
                    TabDettaglioTitolari.Campi("PrgTitolare") = Rec!PrgTitolare
                    TabDettaglioTitolari.Campi("Cognome") = Rec!Cognome
                    TabDettaglioTitolari.Campi("Nome") = Rec!Nome
                    TabDettaglioTitolari.Campi("CodiceFiscale") = Rec!CodiceFiscale
                    TabDettaglioTitolari.Campi("QuotaPartecipazione") = Rec!QuotaPartecipazione
                    TabDettaglioTitolari.Campi("Note") = Rec!Note
                    TabDettaglioTitolari.Update()
                    Rec.MoveNext()
                End While
            End If
            Rec.Close()
            Rec = Nothing

            ' The provisional rows are removed only after all copies are written, and only those
            ' stored as Progressivo 1.
            SQL = "DELETE * FROM NominativiDettaglioTitolariProvvisori WHERE Codice = " & ID & " AND Progressivo = 1"
            DBMain.Execute(SQL)
            SQL = "DELETE * FROM NominativiProvvisoriValutazioneRischio WHERE Codice = " & ID & " AND Progressivo = 1"
            DBMain.Execute(SQL)
            SQL = "DELETE * FROM NominativiProvvisori WHERE Codice = " & ID & " AND Progressivo = 1"
            DBMain.Execute(SQL)
            SQL = "DELETE * FROM NominativiDettaglioProvvisori WHERE Codice = " & ID & " AND Progressivo = 1"
            DBMain.Execute(SQL)

            Tab.Close()
            Tab = Nothing
            TabDettaglio.Close()
            TabDettaglio = Nothing
            TabProv.Close()
            TabProv = Nothing
            TabDettaglioTitolari.Close()
            TabDettaglioTitolari = Nothing
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Function

    ''' <summary>
    ''' Checks the contact and then each of its representatives. It returns the first code other
    ''' than "OK" that ControlloValiditàNominativo reports. If all pass, at least one representative
    ''' must be flagged LegaleRappresentanteSegnalazione, otherwise the result is "DM".
    ''' </summary>
    Public Function ControlloValiditàNominativoERappresentanti(ByVal ID As Long) As String
        Try
            ControlloValiditàNominativoERappresentanti = ControlloValiditàNominativo(ID)
            If ControlloValiditàNominativoERappresentanti <> "OK" Then Exit Function
            Dim Rec As Recordset
            Rec = DBMain.OpenRecordset("Select IDRappresentante, LegaleRappresentanteSegnalazione from NominativiDettaglioProvvisori Where Codice = " & ID, "")
            ' With no representatives, only a provisional contact of Tipo "S" with TipoSocietà
            ' "NS" fails, returning "DM". Any other contact keeps "OK".
            If Rec.Eof Then
                Dim TabProvv As Tabella = DBMain.OpenTable("NominativiProvvisori", "")
                TabProvv.Index = "Primarykey"
                TabProvv.Seek("=", ID, 1, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not TabProvv.NoMatch Then
                    If TabProvv.Campi("Tipo") = "S" Then
                        If TabProvv.Campi("TipoSocietà") = "NS" Then
                            ControlloValiditàNominativoERappresentanti = "DM"
                        End If
                    End If
                End If
                TabProvv.Close()
                TabProvv = Nothing
                Rec.Close()
                Rec = Nothing
                Exit Function
            End If
            Dim Trovato As Boolean
            Trovato = False
            While Not Rec.Eof
                ' The result is reassigned on every pass, so after the loop it holds the last
                ' representative's "OK".
                ControlloValiditàNominativoERappresentanti = ControlloValiditàNominativo(Rec!idrappresentante)
                If ControlloValiditàNominativoERappresentanti <> "OK" Then
                    Rec.Close()
                    Rec = Nothing
                    Exit Function
                Else
                    If Rec!LegaleRappresentanteSegnalazione Then
                        Trovato = True
                    End If
                End If
                Rec.MoveNext()
            End While
            Rec.Close()
            Rec = Nothing
            'CONTROLLO SE ESISTE UN LEGALE RAPPRESENTANTE SEGNALAZIONE SE RAGIONE
            'SOCIALE NON UNIPERSONALE
            If Not Trovato Then
                ControlloValiditàNominativoERappresentanti = "DM"
                Exit Function
            End If
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Validates one contact's required fields. It returns "OK" when all are present, "RM" when no
    ''' provisional or definitive row exists, and "DM" on the first missing field or on an
    ''' exception. Each check exits at once, so only the first gap decides the result.
    ''' </summary>
    Public Function ControlloValiditàNominativo(ByVal ID As Long) As String
        Dim Tab As Tabella = Nothing
        Dim RecUIC As Recordset = Nothing
        Try
            ControlloValiditàNominativo = "OK"
            Dim TabProvv As Tabella = DBMain.OpenTable("NominativiProvvisori", "")
            TabProvv.Index = "Primarykey"
            TabProvv.Seek("=", ID, 1, -1, -1, -1, -1, -1, -1, -1, -1)
            Dim Rec As Recordset
            Dim SQL As String
            Dim Ultimo As Long
            Dim RigaUIC As DataRow
            ' No provisional row, so the definitive row with the highest Progressivo is checked
            ' instead.
            If TabProvv.NoMatch Then
                'CASO IN CUI IL NOMINATIVO E' IN VALIDAZIONE
                TabProvv.Close()
                TabProvv = Nothing
                'BISOGNA PRENDERE IL NOMINATIVO CON MAX PROGRESSIVO
                Ultimo = 0
                SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
                Rec = DBMain.OpenRecordset(SQL, "")
                If Not Rec.Eof Then
                    Ultimo = Convertnulls(Rec!Ultimo, 0)
                End If
                Rec.Close()
                Rec = Nothing
                Tab = DBMain.OpenTable("Nominativi", "")
                Tab.Index = "Primarykey"
                Tab.Seek("=", ID, Ultimo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Tab.NoMatch Then
                    ControlloValiditàNominativo = "RM"
                    Exit Function
                End If
            Else
                ' The provisional table becomes Tab, so the Finally block also closes it.
                Tab = TabProvv
            End If

            'SELECT INFO SUL PAESE ESTERO
            RecUIC = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            Select Case True
                'DATI PERSONALI
                Case UCase(Tab.Campi("Tipo")) = "P"
                    If Convertnulls(Tab.Campi("Nome"), "") = "" Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    If Convertnulls(Tab.Campi("Cognome"), "") = "" Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    If Convertnulls(Tab.Campi("CodiceFiscale"), "") = "" Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    If Not IsDate(Tab.Campi("Natoil")) Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    ' The numeric overloads treat both null and 0 as missing, so a country code of
                    ' 0 fails here.
                    If Convertnulls(Tab.Campi("StatoNascita"), 0) = 0 Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    'CONTROLLO SE PAESE ESTERO
                    RigaUIC = RecUIC.FindRow("CodiceUIC = " & Tab.Campi("StatoNascita"))
                    If RigaUIC Is Nothing Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    ' A birth country described as ITALIA, compared without case, needs a
                    ' municipality code. Any other country needs the free-text foreign
                    ' municipality instead.
                    If UCase(RigaUIC!Descrizione) = "ITALIA" Then
                        If Convertnulls(Tab.Campi("ComuneNascita"), 0) = 0 Then
                            ControlloValiditàNominativo = "DM"
                            Exit Function
                        End If
                    Else
                        If Convertnulls(Tab.Campi("ComuneNascitaEstero"), "") = "" Then
                            ControlloValiditàNominativo = "DM"
                            Exit Function
                        End If
                    End If
                    ' Identification type "A" also needs the full identity-document data: type,
                    ' number, issue date and issuer.
                    If Convertnulls(Tab.Campi("TipoIdentificazione"), "") = "A" Then
                        If Convertnulls(Tab.Campi("TipoDocumento"), "") = "" Then
                            ControlloValiditàNominativo = "DM"
                            Exit Function
                        End If
                        If Convertnulls(Tab.Campi("NumeroDocumento"), "") = "" Then
                            ControlloValiditàNominativo = "DM"
                            Exit Function
                        End If
                        If Not IsDate(Tab.Campi("DataRilascioDocumento")) Then
                            ControlloValiditàNominativo = "DM"
                            Exit Function
                        End If
                        If Convertnulls(Tab.Campi("DocumentoRilasciatoda"), "") = "" Then
                            ControlloValiditàNominativo = "DM"
                            Exit Function
                        End If
                    End If
                    'DATI SOCIETARI
                Case Else
                    ' Companies need a business name, a VAT number and the beneficial-owners
                    ' field.
                    If Convertnulls(Tab.Campi("RagioneSociale1"), "") = "" Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    If Convertnulls(Tab.Campi("PartitaIva"), "") = "" Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
                    If Convertnulls(Tab.Campi("TitolariEffettivi"), "") = "" Then
                        ControlloValiditàNominativo = "DM"
                        Exit Function
                    End If
            End Select
            ' The checks from here on apply to every type of contact.
            If Convertnulls(Tab.Campi("TipologiaOperatore1"), 0) = 0 Then
                ControlloValiditàNominativo = "DM"
                Exit Function
            End If

            If Convertnulls(Tab.Campi("Indirizzo"), "") = "" Then
                ControlloValiditàNominativo = "DM"
                Exit Function
            End If
            If Convertnulls(Tab.Campi("Stato"), 0) = 0 Then
                ControlloValiditàNominativo = "DM"
                Exit Function
            End If
            RigaUIC = RecUIC.FindRow("CodiceUIC = " & Tab.Campi("Stato"))
            If RigaUIC Is Nothing Then
                ControlloValiditàNominativo = "DM"
                Exit Function
            End If
            ' Same Italy-versus-abroad rule as for birth, but an Italian address also needs a
            ' province.
            If UCase(RigaUIC!Descrizione) = "ITALIA" Then
                If Convertnulls(Tab.Campi("Comune"), 0) = 0 Then
                    ControlloValiditàNominativo = "DM"
                    Exit Function
                End If
                If Convertnulls(Tab.Campi("Provincia"), 0) = 0 Then
                    ControlloValiditàNominativo = "DM"
                    Exit Function
                End If
            Else
                If Convertnulls(Tab.Campi("ComuneEstero"), "") = "" Then
                    ControlloValiditàNominativo = "DM"
                    Exit Function
                End If
            End If
            ' Any type other than "0", including an empty one, needs a valid identification date.
            ' An empty type is also rejected by the next check, so either way it gives "DM".
            If Convertnulls(Tab.Campi("TipoIdentificazione"), "") <> "0" Then
                If Not IsDate(Tab.Campi("IdentificatoIl")) Then
                    ControlloValiditàNominativo = "DM"
                    Exit Function
                End If
            End If
            If Convertnulls(Tab.Campi("TipoIdentificazione"), "") = "" Then
                ControlloValiditàNominativo = "DM"
                Exit Function
            Else

            End If
            ' Both objects are set to Nothing after closing, so the Finally block does not close
            ' them a second time. On any early exit Finally still closes whatever is open.
            RecUIC.Close()
            RecUIC = Nothing
            Tab.Close()
            Tab = Nothing

        Catch ex As Exception
            ControlloValiditàNominativo = "DM"
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        Finally
            If RecUIC IsNot Nothing Then RecUIC.Close()
            If Tab IsNot Nothing Then Tab.Close()
        End Try
    End Function

    ''' <summary>
    ''' Scales a form or control by the ratio of the primary screen's working area to 800x600. On a
    ''' 1600x1200 working area both factors are 2, and on 1024x768 they are 1.28.
    ''' </summary>
    Public Sub ScaleMe(ByVal hwnd As Object)

        Dim Scale_X As Single = CType(Screen.AllScreens(0).WorkingArea.Width / 800, Single)
        Dim Scale_Y As Single = WorkingAreaHeight()
        hwnd.Scale(Scale_X, Scale_Y)

    End Sub

    ''' <summary>
    ''' Centres the object in the given area and lifts it 34 pixels. A 1024x768 area with an 800x600
    ''' form gives left 112 and top 84-34 = 50.
    ''' </summary>
    Public Sub CenterObject(ByVal hwnd As Object, ByVal WorkingArea As Size)
        hwnd.left = (WorkingArea.Width - hwnd.Width) / 2
        hwnd.top = (WorkingArea.Height - hwnd.Height) / 2 - 34
    End Sub

    ''' <summary>
    ''' Returns the vertical scale factor, not a height: working-area height divided by 600. A
    ''' height of 768 gives 1.28.
    ''' </summary>
    Function WorkingAreaHeight() As Single
        WorkingAreaHeight = CType(Screen.AllScreens(0).WorkingArea.Height / 600, Single)
    End Function

    ''' <summary>
    ''' True when an R, of either case, appears anywhere from the 33rd character of the code onward.
    ''' A code shorter than 33 characters gives an empty Mid and so False.
    ''' </summary>
    Public Function GetFlagRete(ByVal CodiceAttivazione As String) As Boolean
        GetFlagRete = InStr(Mid(CodiceAttivazione, 33), "R", CompareMethod.Text)
    End Function

    ''' <summary>
    ''' Same rule as GetFlagRete, but it looks for B.
    ''' </summary>
    Public Function GetFlagBlackList(ByVal CodiceAttivazione As String) As Boolean
        GetFlagBlackList = InStr(Mid(CodiceAttivazione, 33), "B", CompareMethod.Text)
    End Function

End Module
