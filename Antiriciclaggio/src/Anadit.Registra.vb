Imports CometaClass

Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes back what Anadit_Load reads: the operating unit and personalisations into the first
    ''' Anadit row, and the branch grid into AnaditDipendenze. Once a serial has passed
    ''' TSBAttivazione_Click (the button is then disabled), the firm's identity data are written too
    ''' and the program is activated with that serial, as TSBRinnovo_Click renews it. Without an
    ''' activation the identity changes are rolled back.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRegistra.Click
        Try
            Dim Tb As CometaClass.Tabella
            Dim Attivato As Boolean = False

            DBMain.BeginTrans()

            Tb = DBMain.OpenTable("Anadit", "")
            Tb.Index = "Primarykey"
            Tb.MoveFirst()
            Tb.Edit()
            ScriviComune(Tb, StatoUnitàOperativa, ProvinciaUnitàOperativa, ComuneUnitàOperativa, "StatoUnitàOperativa", "ProvinciaUnitàOperativa", "ComuneUnitàOperativa")
            Tb("EmailPrivacy") = EmailPrivacy.Text
            Tb("ProgrammaFirmaDigitale") = ProgrammaFirmaDigitale.Text
            Tb("AvvisiAvvioPgm") = AvvisiAvvioPgm.Checked
            Tb("AvvisoScadenze") = AvvisoScadenze.Value
            Tb("PeriodoSalvataggi") = PeriodoSalvataggi.Value
            Tb.Update()
            Tb.Close()

            ' The branches are written again from the grid, each with the Progressivo that the
            ' services refer to as CodiceDipendenza. A comune code of 0 keeps the typed place.
            DBMain.Execute("DELETE * FROM AnaditDipendenze")
            Tb = DBMain.OpenTable("AnaditDipendenze", "")
            Tb.Index = "Primarykey"
            For Each Riga As DataRow In DT.Tables(0).Select()
                Tb.AddNew()
                Tb("Progressivo") = Riga("Progressivo")
                Tb("IndirizzoUnitàOperativa") = Riga("Indirizzo")
                Tb("StatoUnitàOperativa") = Riga("StatoUnitàOperativa")
                Tb("ProvinciaUnitàOperativa") = Riga("ProvinciaUnitàOperativa")
                Tb("ComuneUnitàOperativa") = Riga("ComuneUnitàOperativa")
                Tb("ComuneUnitàOperativaEstero") = IIf(Convertnulls(Riga("ComuneUnitàOperativa"), 0) = 0, Riga("Comune"), "")
                Tb("Predefinita") = Riga("Predefinita")
                Tb.Update()
            Next
            Tb.Close()
            Tb = Nothing

            DBMain.CommitTrans()

            ' Main_Load reads the signature program once; it follows the value just written.
            PGMFirmaDigitale = ProgrammaFirmaDigitale.Text

            If Not TSBAttivazione.Enabled Then
                Dim Cursore As System.Windows.Forms.Cursor = Cursor.Current
                Dim Stringa, Impronta As String

                Cursor.Current = Cursors.WaitCursor

                ' The identity data stay in the database only if the activation succeeds.
                DBMain.BeginTrans()
                ScriviDatiSegnalante()

                ' As for the renewal, the fingerprint comes from the firm data just written.
                Stringa = CalcolaStringaAnadit(DBMain)
                Impronta = Attivazione.CalcolaImpronta(Stringa)

                If Not Attiva(TLTKey1.Text & TLTKey2.Text & TLTKey3.Text & TLTKey4.Text, Impronta, Stringa) Then
                    DBMain.RollBackTrans()
                    If r IsNot Nothing AndAlso r.Messaggio IsNot Nothing Then
                        If r.Messaggio.Trim.Length > 0 Then
                            MsgBox(r.Messaggio, MsgBoxStyle.Critical, Me.Text)
                        End If
                    End If
                    Cursor.Current = Cursore
                    Exit Sub
                End If

                ' Beside the serial that was sent, only what the service (or the telephone activation)
                ' answered is stored, as Login's renewal stores it.
                Tb = DBMain.OpenTable("Anadit", "")
                Tb.Index = "Primarykey"
                Tb.MoveFirst()
                Tb.Edit()
                Tb("NSerie") = TLTKey1.Text & TLTKey2.Text & TLTKey3.Text & TLTKey4.Text
                Tb("DataScadenza") = r.DataScadenza
                Tb("CodiceAttivazione") = Mid(r.Attivazione, 1, 32)
                Tb("FlagRete") = GetFlagRete(r.Attivazione)
                Tb("FlagBlackList") = GetFlagBlackList(r.Attivazione)
                Tb.Update()
                Tb.Close()
                Tb = Nothing

                DBMain.CommitTrans()

                DataScadenza = r.DataScadenza
                Attivato = True
                Cursor.Current = Cursore
            End If

            If Attivato Then
                MsgBox("Il programma è stato attivato. Il tuo abbonamento scadrà il " & Format(r.DataScadenza, "dd/MM/yyyy") & ".", MsgBoxStyle.Information, Me.Text)
            Else
                MsgBox("I dati sono stati registrati.", MsgBoxStyle.Information, Me.Text)
            End If
            Me.Close()
        Catch ex As Exception
            ' A transaction left open would hold every later write of the session.
            If DBMain IsNot Nothing AndAlso DBMain.Trans IsNot Nothing Then DBMain.RollBackTrans()
            Dim frmErr As New Errore
            frmErr.ex = ex
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The "Dati segnalante" tab, the inverse of Anadit_Load for each type (SO, PF, DI). The columns
    ''' of the group the type hides are emptied, as the load empties their fields.
    ''' </summary>
    Private Sub ScriviDatiSegnalante()
        Dim Tb As CometaClass.Tabella
        Dim Col As String

        Tb = DBMain.OpenTable("Anadit", "")
        Tb.Index = "Primarykey"
        Tb.MoveFirst()
        Tb.Edit()

        If Società.Checked Then Tb("Tipo") = "SO"
        If Personafisica.Checked Then Tb("Tipo") = "PF"
        If DittaIndividuale.Checked Then Tb("Tipo") = "DI"

        Tb("CodiceTipoOperatore") = ValoreCombo(TipoOperatore)
        Tb("CodiceIdentificativo") = CodiceIdentificativo.Text
        Tb("IndirizzoSedeLegale") = IndirizzoSedeLegale.Text
        ScriviComune(Tb, StatoSedeLegale, ProvinciaSedeLegale, ComuneSedeLegale, "StatoSedeLegale", "ProvinciaSedeLegale", "ComuneSedeLegale")

        If Società.Checked Then
            Tb("CognomeDitta") = Ditta.Text
            Tb("CodiceFiscalePartitaIva") = PartitaIva.Text
            Tb("CodiceFiscaleSocietà") = CodiceFiscaleSocietà.Text
            Tb("NomeLegaleRappresentante") = NomeLegaleRappresentante.Text
            Tb("CognomeLegaleRappresentante") = CognomeLegaleRappresentante.Text
            Tb("DataNascitaLegaleRappresentante") = IIf(DataNascitaLegaleRappresentante.Value Is Nothing, DBNull.Value, DataNascitaLegaleRappresentante.Value)
            ScriviComune(Tb, StatoNascitaLegaleRappresentante, ProvinciaNascitaLegaleRappresentante, ComuneNascitaLegaleRappresentante, "StatoNascitaLegaleRappresentante", "ProvinciaNascitaLegaleRappresentante", "ComuneNascitaLegaleRappresentante")
            Tb("SessoLegaleRappresentante") = IIf(SessoMLegaleRapp.Checked, "M", "F")
            Tb("CodiceFiscaleLegaleRappresentante") = CodiceFiscaleLegaleRappresentante.Text
            Tb("IndirizzoResidenzaLegaleRappresentante") = IndirizzoResidenzaLegaleRappresentante.Text
            ScriviComune(Tb, StatoResidenzaLegaleRappresentante, ProvinciaResidenzaLegaleRappresentante, ComuneResidenzaLegaleRappresentante, "StatoResidenzaLegaleRappresentante", "ProvinciaResidenzaLegaleRappresentante", "ComuneResidenzaLegaleRappresentante")
            For Each Col In New String() {"Nome", "Sesso", "DataNascita", "Stato", "ProvinciaNascita", "ComuneNascita", "ComuneNascitaEstero"}
                Tb(Col) = DBNull.Value
            Next
        Else
            ' For DI the firm name is Ditta and the person is its legal representative; for PF the
            ' surname is the firm name and the fiscal code stands in CodiceFiscalePartitaIva.
            If DittaIndividuale.Checked Then
                Tb("CognomeDitta") = Ditta.Text
                Tb("CodiceFiscalePartitaIva") = PartitaIva.Text
                Tb("CognomeLegaleRappresentante") = Cognome.Text
                Tb("CodiceFiscaleLegaleRappresentante") = CodiceFiscale.Text
            Else
                Tb("CognomeDitta") = Cognome.Text
                Tb("CodiceFiscalePartitaIva") = CodiceFiscale.Text
                Tb("CognomeLegaleRappresentante") = DBNull.Value
                Tb("CodiceFiscaleLegaleRappresentante") = DBNull.Value
            End If
            Tb("Nome") = Nome.Text
            Tb("Sesso") = IIf(SessoM.Checked, "M", "F")
            Tb("DataNascita") = IIf(DataNascita.Value Is Nothing, DBNull.Value, DataNascita.Value)
            ScriviComune(Tb, Stato, ProvinciaNascita, ComuneNascita, "Stato", "ProvinciaNascita", "ComuneNascita")
            For Each Col In New String() {"CodiceFiscaleSocietà", "NomeLegaleRappresentante", "SessoLegaleRappresentante", "DataNascitaLegaleRappresentante", _
                                          "StatoNascitaLegaleRappresentante", "ProvinciaNascitaLegaleRappresentante", "ComuneNascitaLegaleRappresentante", "ComuneNascitaLegaleRappresentanteEstero", _
                                          "IndirizzoResidenzaLegaleRappresentante", "StatoResidenzaLegaleRappresentante", "ProvinciaResidenzaLegaleRappresentante", "ComuneResidenzaLegaleRappresentante", "ComuneResidenzaLegaleRappresentanteEstero"}
                Tb(Col) = DBNull.Value
            Next
        End If

        Tb.Update()
        Tb.Close()
        Tb = Nothing
    End Sub

    ''' <summary>
    ''' A country, province and comune triple: for ITALIA the codes, elsewhere province and comune
    ''' 0 and the typed place in the comune column + "Estero", as the load reads them back.
    ''' </summary>
    Private Sub ScriviComune(ByVal Tb As CometaClass.Tabella, ByVal Stato As Object, ByVal Provincia As Object, ByVal Comune As Object, _
                             ByVal ColStato As String, ByVal ColProvincia As String, ByVal ColComune As String)
        Tb(ColStato) = ValoreCombo(Stato)
        If UCase(Stato.Text) = "ITALIA" Then
            Tb(ColProvincia) = ValoreCombo(Provincia)
            Tb(ColComune) = ValoreCombo(Comune)
            Tb(ColComune & "Estero") = ""
        Else
            Tb(ColProvincia) = 0
            Tb(ColComune) = 0
            Tb(ColComune & "Estero") = Comune.Text
        End If
    End Sub

    Private Function ValoreCombo(ByVal Cmb As Object) As Object
        Return IIf(Cmb.Value Is Nothing, 0, Cmb.Value)
    End Function

    ''' <summary>
    ''' The activation request, as Rinnovo makes the renewal one: on a WebException the telephone
    ''' activation takes its place, and "Riprova" sends the request again.
    ''' </summary>
    Private Function Attiva(ByVal NSerie As String, ByVal Impronta As String, ByVal Stringa As String) As Boolean
        Dim at As ServizioAttivazione.Attivazione
        Do
            Try
                at = New ServizioAttivazione.Attivazione
                r = New ServizioAttivazione.Risposta
                r = at.AttivaPgm(NSerie, Impronta, Stringa)
                Return UCase(r.Messaggio) = "OK"
            Catch ex As System.Net.WebException
                Dim Tel As New AttivazioneTelefonica
                Tel._numserie = NSerie
                Tel._impronta = Impronta
                Tel.ShowDialog()
                Tel.Dispose()
                If Tel.Ritorno = "OK" Then
                    r = Tel.r
                    Return True
                End If
                If Tel.Ritorno <> "RI" Then Return False
            Catch ex As Exception
                Dim m As New Errore
                m.ex = ex
                m.ShowDialog()
                m.Dispose()
                Return False
            End Try
        Loop
    End Function

End Class
