Imports CometaClass

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the customer as its provisional record (Codice, Progressivo 1): the inverse of Edit into
    ''' NominativiProvvisori, with the representatives, beneficial owners and risk assessment in the
    ''' provisional detail tables, the columns being those RendiNominativoDefinitivo copies. A new
    ''' customer takes the code after the highest one in use. A definitive version that was edited
    ''' stops being active and takes the correction date, as deleting the provisional record undoes.
    ''' The attachments are registered under "NOM", the open list is refilled and the form closes.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRegistra.Click
        Dim d As Tabella
        Try
            ' A cell still being edited goes into its row first.
            UltraGrid1.UpdateData()
            UltraGrid2.UpdateData()

            Dim Mancante As String = CampoGialloVuoto()
            If Mancante <> "" Then
                MsgBox("Il campo """ & Mancante & """ è obbligatorio per UIF.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            If PartitaIva.Text.Trim <> "" AndAlso UCase(Stato.Text) = "ITALIA" Then
                If Not Controlla_Partita_Iva_Italia(PartitaIva.Text.Trim) Then
                    MsgBox("La Partita IVA non è valida.", MsgBoxStyle.Critical, Me.Text)
                    PartitaIva.Focus()
                    Exit Sub
                End If
            End If
            ' VerificaFile has already said which attachment is missing.
            If Not Allegati1.VerificaFile(IDNominativo, "NOM") Then Exit Sub

            DBMain.BeginTrans()

            ' Provisional and definitive records share one series of codes.
            If EditMode = DataEditMode.AddNew Then
                Dim Ultimo As Recordset = DBMain.OpenRecordset("SELECT MAX(Codice) FROM NominativiProvvisori", "")
                IDNominativo = Convertnulls(Ultimo(0), 0)
                Ultimo.Close()
                Ultimo = DBMain.OpenRecordset("SELECT MAX(Codice) FROM Nominativi", "")
                If Convertnulls(Ultimo(0), 0) > IDNominativo Then IDNominativo = Ultimo(0)
                Ultimo.Close()
                IDNominativo = IDNominativo + 1
            End If

            Dim Persona As Boolean = RBPersonaFisica.Checked
            Dim NascitaItalia As Boolean = Persona AndAlso UCase(StatoNascita.Text) = "ITALIA"
            Dim Italia As Boolean = UCase(Stato.Text) = "ITALIA"

            d = DBMain.OpenTable("NominativiProvvisori", "")
            d.Index = "Primarykey"
            d.Seek("=", IDNominativo, 1)
            If d.NoMatch Then
                d.AddNew()
                d("Codice") = IDNominativo
                d("Progressivo") = 1
                d("DataInserimento") = Now
            Else
                d.Edit()
            End If
            ' As Edit does, the fields of the other kind of customer are left empty.
            d("Tipo") = IIf(Persona, "P", "S")
            d("Cognome") = ValoreSe(Persona, Cognome.Text)
            d("Nome") = ValoreSe(Persona, Nome.Text)
            d("Natoil") = ValoreSe(Persona, Natoil.Value)
            d("StatoNascita") = ValoreSe(Persona, StatoNascita.Value)
            d("ComuneNascita") = ValoreSe(NascitaItalia, ComuneNascita.Value)
            d("ComuneNascita_Descrizione") = ValoreSe(NascitaItalia, ComuneNascita.Text)
            d("ComuneNascitaEstero") = ValoreSe(Persona And Not NascitaItalia, ComuneNascita.Text)
            d("Sesso") = ValoreSe(Persona, Scelta(SessoDocumentoM, "1", SessoDocumentoF, "2"))
            d("TipoDocumento") = ValoreSe(Persona, TipoDocumento.Value)
            d("NumeroDocumento") = ValoreSe(Persona, NumeroDocumento.Text)
            d("DataRilascioDocumento") = ValoreSe(Persona, DataRilascioDocumento.Value)
            d("DocumentoRilasciatoda") = ValoreSe(Persona, DocumentoRilasciatoda.Text)
            d("DocumentoRilasciatodalComune") = ValoreSe(Persona, DocumentoRilasciatodalComune.Value)
            d("ValidoFinoA") = ValoreSe(Persona, ValidoFinoA.Value)
            d("CodiceFiscale") = IIf(Persona, CodiceFiscale.Text, CodiceFiscaleSocietà.Text)
            d("RagioneSociale1") = ValoreSe(Not Persona, RagioneSociale1.Text)
            d("RagioneSociale2") = ValoreSe(Not Persona, RagioneSociale2.Text)
            d("FormaSocietaria") = ValoreSe(Not Persona, FormaSocietaria.Value)
            d("DataCostituzioneSocietà") = ValoreSe(Not Persona, DataCostituzioneSocietà.Value)
            d("TipoSocietà") = ValoreSe(Not Persona, TipoSocietà.Value)
            d("ABINumeroIscrizione") = ValoreSe(Not Persona, ABINumeroIscrizione.Text)
            d("CAB") = ValoreSe(Not Persona, CAB.Text)
            d("TitolariEffettivi") = Convertnulls(ValoreSe(Not Persona, Scelta(rbTitolareEffettivoSI, "S", rbTitolareEffettivoNO, "N")), "")
            d("TipologiaOperatore1") = ValoreSe(True, TipologiaOperatore1.Value)
            d("TipologiaOperatore2") = ValoreSe(True, TipologiaOperatore2.Value)
            d("Indirizzo") = Indirizzo.Text
            d("TipoIndirizzo") = Scelta(TipoIndirizzoR, "RE", TipoIndirizzoD, "DO")
            d("Stato") = ValoreSe(True, Stato.Value)
            d("Provincia") = ValoreSe(Italia, Provincia.Value)
            d("Provincia_Sigla") = ValoreSe(Italia, Provincia.Text)
            d("Comune") = ValoreSe(Italia, Comune.Value)
            d("Comune_Descrizione") = ValoreSe(Italia, Comune.Text)
            d("ComuneEstero") = ValoreSe(Not Italia, Comune.Text)
            d("Cap") = CAP.Text
            d("PartitaIva") = PartitaIva.Text
            d("Telefono1") = Telefono1.Text
            d("Telefono2") = Telefono2.Text
            d("Cellulare") = Cellulare.Text
            d("Fax") = Fax.Text
            d("Email") = Email.Text
            d("TipoAttività") = TipoAttività.Text
            d("IdentificatoIl") = ValoreSe(True, IdentificatoIl.Value)
            d("IdentificatoDa") = ValoreSe(True, IdentificatoDa.Value)
            d("TipoIdentificazione") = ValoreSe(True, TipoIdentificazione.Value)
            d("Annotazioni") = Annotazioni.Text
            d("IDUtente") = IDLoggato
            d("StampatoPrivacy") = StampatoPrivacy
            d("DataStampatoPrivacy") = ValoreSe(DataStampatoPrivacy <> Nothing, DataStampatoPrivacy)
            d.Update()
            d.Close()

            ' The definitive version that was edited goes to the history of corrections.
            If EditMode = DataEditMode.Edit AndAlso Not NominativoProvvisorio Then
                d = DBMain.OpenTable("Nominativi", "")
                d.Index = "Primarykey"
                d.Seek("=", IDNominativo, Progressivo)
                If Not d.NoMatch Then
                    d.Edit()
                    d("Attivo") = False
                    d("DataRettifica") = ValoreSe(True, DataRettifica.Value)
                    d.Update()
                End If
                d.Close()
            End If

            ' The detail rows are written again from the grids and the risk tab.
            EliminaRigheProvvisorie("NominativiDettaglioProvvisori")
            EliminaRigheProvvisorie("NominativiDettaglioTitolariProvvisori")
            EliminaRigheProvvisorie("NominativiProvvisoriValutazioneRischio")

            d = DBMain.OpenTable("NominativiDettaglioProvvisori", "")
            d.Index = "Primarykey"
            For Each Riga As DataRowView In DV
                d.AddNew()
                d("Codice") = IDNominativo
                d("Progressivo") = 1
                d("IDRappresentante") = Riga("IDRappresentante")
                d("PotereConferito") = Riga("PotereConferito")
                d("LegaleRappresentanteSegnalazione") = Riga("LegaleRappresentanteSegnalazione")
                d.Update()
            Next
            d.Close()

            d = DBMain.OpenTable("NominativiDettaglioTitolariProvvisori", "")
            d.Index = "Primarykey"
            Dim PrgTitolare As Long = 0
            For Each Riga As DataRowView In DVTitolari
                PrgTitolare = PrgTitolare + 1
                d.AddNew()
                d("Codice") = IDNominativo
                d("Progressivo") = 1
                d("PrgTitolare") = PrgTitolare
                d("Cognome") = Riga("Cognome")
                d("Nome") = Riga("Nome")
                d("CodiceFiscale") = Riga("CodiceFiscale")
                d("QuotaPartecipazione") = Riga("QuotaPartecipazione")
                d("Note") = Riga("Note")
                d.Update()
            Next
            d.Close()

            ' The codes are those FillModelloValutazioneRischioCliente reads back.
            d = DBMain.OpenTable("NominativiProvvisoriValutazioneRischio", "")
            d.Index = "Primarykey"
            d.AddNew()
            d("Codice") = IDNominativo
            d("Progressivo") = 1
            d("AttivitàEconomica") = txtAttEconomica.Text
            d("PrestazioneAgenziaVersoCliente") = Scelta(rdbPrestazioneContinuativa, "PC", rdbPrestazioneOccasionale, "PO")
            d("ModalitàSvolgimento") = Scelta(rdbIncarico, "IN", rdbMandato, "MA")
            d("TipoScopoOperazione") = Scelta(rdbCompravendita, "CO", rdbLocazione, "LO", rdbCessRilAzienda, "CR", rdbAffAzienda, "AF", rdbAltro, "AL")
            d("ComportamentoCliente") = txtComportamento.Text
            d("NaturaGiuridica") = Scelta(rdbDittaPersona, "DP", rdbSocPersone, "SP", rdbSocCapitali, "SC")
            d("ValutazioneNaturaGiuridica") = CLng(ValutazioneNaturaGiuridica.Value)
            d("AttivitàSvolta") = Scelta(rdbAttNorma, "NN", rdbAttAnomala, "AN")
            d("ValutazioneAttivitàSvolta") = CLng(ValutazioneAttivita.Value)
            d("ComportamentoAllOperazione") = Scelta(rdbCompNorma, "NN", rdbCompAnomalo, "AN")
            d("ValutazioneComportamentoAllOperazione") = CLng(ValutazioneComportamento.Value)
            d("AreaGeografica") = Scelta(rdbUE, "UE", rdbExtraUE, "PE", rdbPaeseRischio, "PR")
            d("ValutazioneAreaGeografica") = CLng(ValutazioneArea.Value)
            d("Tipologia") = Scelta(rdbNormale, "NO", rdbFuoriNorma, "FN")
            d("ValutazioneTipologia") = CLng(ValutazioneTipologia.Value)
            d("Svolgimento") = Scelta(rdbPrestPersFisiche, "PP", rdbPrestSocieta, "PS")
            d("ValutazioneSvolgimento") = CLng(ValutazioneSvolgimento.Value)
            d("Ammontare") = Scelta(rdbBasso, "BA", rdbMedio, "ME", rdbAlto, "AL")
            d("ValutazioneAmmontare") = CLng(ValutazioneAmmontare.Value)
            d("FrequenzaDurata") = Scelta(rdbOccasionale, "OC", rdbFrequente, "FR", rdbContinuativo, "CO")
            d("ValutazioneFrequenzaDurata") = CLng(ValutazioneFreqDurata.Value)
            d("Ragionevolezza") = Scelta(rdbProfiloCliente, "CC", rdbNonCoerente, "NC")
            d("ValutazioneRagionevolezza") = CLng(ValutazioneRagionevolezza.Value)
            d("AreaGeograficaOperazione") = Scelta(rdbUEOperazione, "UE", rdbExtraUEOperazione, "PE", rdbPaeseRischioOperazione, "PR")
            d("ValutazioneAreaGeograficaOperazione") = CLng(ValutazioneAreaOperazione.Value)
            d.Update()
            d.Close()
            d = Nothing

            DBMain.CommitTrans()

            Allegati1.Registra(IDNominativo, "NOM")
            If Not frmNominativi Is Nothing AndAlso Not frmNominativi.Chiusa Then frmNominativi.RiempiGrid()
            Me.Close()
        Catch ex As Exception
            If Not DBMain.Trans Is Nothing Then DBMain.RollBackTrans()
            Dim frmErr As New Errore
            frmErr.ex = ex
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The first yellow field (TSLLabel1: "Campi gialli obbligatori per UIF") left empty, under the
    ''' same conditions that show or colour it: the person's or the company's fields, the document
    ''' when TipoIdentificazione is "A", the identification date unless it is "0", the provinces for
    ''' Italy, the correction date when a definitive version is edited. "" when none is empty.
    ''' </summary>
    Private Function CampoGialloVuoto() As String
        If RBPersonaFisica.Checked Then
            If Vuoto(Cognome) Then Return "Cognome"
            If Vuoto(Nome) Then Return "Nome"
            If Vuoto(CodiceFiscale) Then Return "Codice Fiscale"
            If Vuoto(Natoil) Then Return "Nato il"
            If Vuoto(StatoNascita) Then Return "Stato di nascita"
            If UCase(StatoNascita.Text) = "ITALIA" AndAlso Vuoto(Provincia2) Then Return "Provincia di nascita"
            If Vuoto(ComuneNascita) Then Return lblLabelComuneNascita.Text
            If TipoIdentificazione.Value = "A" Then
                If Vuoto(TipoDocumento) Then Return "Tipo documento"
                If Vuoto(NumeroDocumento) Then Return "Numero documento"
                If Vuoto(DataRilascioDocumento) Then Return "Data rilascio documento"
                If Vuoto(DocumentoRilasciatoda) Then Return "Documento rilasciato da"
            End If
        Else
            If Vuoto(RagioneSociale1) Then Return lblRagioneSociale.Text
            If Vuoto(PartitaIva) Then Return "Partita IVA"
        End If
        If Vuoto(TipologiaOperatore1) Then Return "Tipologia 1"
        If Vuoto(Indirizzo) Then Return "Indirizzo"
        If Vuoto(CAP) Then Return "CAP"
        If Vuoto(Stato) Then Return "Stato"
        If UCase(Stato.Text) = "ITALIA" AndAlso Vuoto(Provincia) Then Return "Provincia"
        If Vuoto(Comune) Then Return lblLabelComune.Text
        If Vuoto(TipoIdentificazione) Then Return "Tipo Identificazione"
        If TipoIdentificazione.Value <> "0" AndAlso Vuoto(IdentificatoIl) Then Return "Data identificazione"
        If EditMode = DataEditMode.Edit AndAlso Not NominativoProvvisorio AndAlso Vuoto(DataRettifica) Then Return "Data rettifica"
        Return ""
    End Function

    ''' <summary>
    ''' An editor's value is empty when it is Nothing, blank text, or the key 0 of the blank entry
    ''' that the Fill routines put first in the code lists.
    ''' </summary>
    Private Function Vuoto(ByVal Campo As Object) As Boolean
        Dim Valore As Object = Campo.Value
        If Valore Is Nothing OrElse IsDBNull(Valore) Then Return True
        If TypeOf Valore Is String Then Return CStr(Valore).Trim.Length = 0
        Return IsNumeric(Valore) AndAlso Valore = 0
    End Function

    ''' <summary>
    ''' The value when the condition holds, else Null; Nothing (an empty date or list) is Null too.
    ''' </summary>
    Private Function ValoreSe(ByVal Condizione As Boolean, ByVal Valore As Object) As Object
        If Not Condizione OrElse Valore Is Nothing Then Return DBNull.Value
        Return Valore
    End Function

    ''' <summary>
    ''' Deletes this customer's provisional rows (Codice, Progressivo 1) from a detail table. Each
    ''' Delete leaves the Tabella on the deleted row, so every row is sought afresh.
    ''' </summary>
    Private Sub EliminaRigheProvvisorie(ByVal NomeTabella As String)
        Dim d As Tabella = DBMain.OpenTable(NomeTabella, "")
        d.Index = "Primarykey"
        Do
            d.Seek(">=", IDNominativo, 1, 0)
            If d.Eof Then Exit Do
            If d("Codice") <> IDNominativo Or d("Progressivo") <> 1 Then Exit Do
            d.Delete()
        Loop
        d.Close()
    End Sub

End Class
