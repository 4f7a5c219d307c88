' Loads one client record, keyed by ID and Progressivo, into the form and reports whether it was
' found. Edit reads either the provisional or the definitive master table, fills the lookup lists,
' and then fills either the natural-person fields or the company fields, clearing the other set.
' It then reads the detail tables to add representative rows through ScriviRigaRappresentante and
' beneficial-owner rows through ScriviRigaTitolare, and finally loads the risk-assessment model.
' The form fields set at the start are read by the later steps. On an exception it shows the
' Errore dialog and returns the default False.
Imports CometaClass

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ID and Progressivo together form the primary key of the record. NominativoProvvisorio
    ''' selects the provisional tables instead of the definitive ones. StatoDelNominativo "E", while
    ''' EditMode is Edit, turns the loaded record into the starting point of a new one. Returns
    ''' False when no record matches.
    ''' </summary>
    Public Function Edit(ByVal ID As Long, _
                         ByVal Progressivo As Long, _
                         ByVal NominativoProvvisorio As Boolean, ByVal StatoDelNominativo As String) As Boolean
        Dim CursorePrecedente As Cursor
        Dim Rec As Recordset
        Dim TabellaNominativiProvvisori As Tabella
        Dim TabellaNominativi As Tabella
        Dim Sql As String
        Dim RsTmp As Recordset
        Dim RecProvincia As Recordset

        Try
            ' The previous cursor is saved so it can be restored on each way out: record not
            ' found, success, or exception.
            CursorePrecedente = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' These are stored on the form first because the Seek and the detail queries below
            ' read Me.IDNominativo and related fields.
            Me.IDNominativo = ID
            Me.Progressivo = Progressivo
            Me.NominativoProvvisorio = NominativoProvvisorio
            Me.StatoDelNominativo = StatoDelNominativo

            ' The attachments control is bound to the same ID with management type "NOM".
            Allegati1.IdNominativo = ID
            Allegati1.TipoGestione = "NOM"

            ' Both lists are initialised before the detail loops further down add rows to them.
            Call InitRappresentanti()
            Call InitTitolari()

            ' Provisional records never show the rectification date. Definitive ones show it here,
            ' but it can be hidden again further down depending on Attivo.
            If NominativoProvvisorio Then
                lblLabelDataRettifica.Visible = False
                DataRettifica.Visible = False

                TabellaNominativi = DBMain.OpenTable("NominativiProvvisori", "")

            Else
                lblLabelDataRettifica.Visible = True
                DataRettifica.Visible = True

                TabellaNominativi = DBMain.OpenTable("Nominativi", "")

            End If


            ' The "Primarykey" index takes two values, ID then Progressivo, and Seek "=" looks for
            ' an exact match. Eof tells whether one was found.
            TabellaNominativi.Index = "Primarykey"
            TabellaNominativi.Seek("=", Me.IDNominativo, Me.Progressivo)


            ' Not found: the table is closed and the cursor restored, and False is returned before
            ' any control is touched.
            If TabellaNominativi.Eof Then
                TabellaNominativi.Close()
                TabellaNominativi = Nothing

                Cursor.Current = CursorePrecedente
                Return False

            Else
                StampatoPrivacy = TabellaNominativi.Campi("StampatoPrivacy")
                ' Non-date values, such as a null, leave DataStampatoPrivacy as Nothing.
                DataStampatoPrivacy = IIf(IsDate(TabellaNominativi.Campi("DataStampatoPrivacy")), TabellaNominativi.Campi("DataStampatoPrivacy"), Nothing)


                ' Every lookup list is filled before any Value is assigned below, so the stored
                ' codes are set on lists that are already loaded.
                Call FillStato(Me.Stato)
                Call FillStato(Me.StatoNascita)

                Call FillTipoDocumento()
                Call FillCollaboratori()

                Call FillFormaSocietaria()
                Call FillTipoIdentificazione()
                Call FillProvincia(Me.Provincia)
                Call FillProvincia(Me.Provincia2)
                Call FillProvincia(Me.Provincia3)

                ' The form defaults to a natural person. Only Tipo "S", in any case, switches to a
                ' company; null counts as empty.
                RBPersonaFisica.Checked = True

                If UCase(Convertnulls(TabellaNominativi.Campi("Tipo"), "")) = "S" Then
                    RBSocietà.Checked = True
                    RBPersonaFisica.Checked = False


                End If

                If RBPersonaFisica.Checked Then
                    Me.Nome.Text = Convertnulls(TabellaNominativi.Campi("Nome"), "")
                    Me.Cognome.Text = Convertnulls(TabellaNominativi.Campi("Cognome"), "")
                    Me.Natoil.Value = Convertnulls(TabellaNominativi.Campi("Natoil"), Nothing)
                    Me.StatoNascita.Value = Convertnulls(TabellaNominativi.Campi("StatoNascita"), 0)

                    ' The province of the birth municipality is looked up by its code in Comuni.
                    ' When a row is found, Provincia2 is set and ComuneNascita is refilled with
                    ' that province's municipalities before its value is assigned below.
                    Sql = "SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(TabellaNominativi.Campi("ComuneNascita"), 0)
                    RecProvincia = DBMain.OpenRecordset(Sql, "")

                    If Not RecProvincia.Eof Then
                        RecProvincia.MoveFirst()
                        Provincia2.Value = RecProvincia.Campi("Provincia")

                        Call FillComune(ComuneNascita, RecProvincia.Campi("Provincia"))
                    End If

                    RecProvincia.Close()
                    RecProvincia = Nothing

                    ' This test relies on StatoNascita.Text showing the state just assigned. For
                    ' Italy the municipality is chosen by code; otherwise the free-text foreign
                    ' municipality is shown.
                    If UCase(StatoNascita.Text) = "ITALIA" Then
                        ComuneNascita.Value = Convertnulls(TabellaNominativi.Campi("ComuneNascita"), 0)
                    Else
                        ComuneNascita.Text = Convertnulls(TabellaNominativi.Campi("ComuneNascitaEstero"), "")
                    End If

                    'Gestione documenti
                    TipoDocumento.Value = Convertnulls(TabellaNominativi.Campi("TipoDocumento"), "")
                    NumeroDocumento.Text = Convertnulls(TabellaNominativi.Campi("NumeroDocumento"), "")

                    ' Sesso "1" selects male. Any other value, including null (read as "0"),
                    ' selects female.
                    If UCase(Convertnulls(TabellaNominativi.Campi("Sesso"), "0")) = "1" Then
                        Me.SessoDocumentoM.Checked = True
                    Else
                        Me.SessoDocumentoF.Checked = True
                    End If

                    DataRilascioDocumento.Value = Convertnulls(TabellaNominativi.Campi("DataRilascioDocumento"), Nothing)
                    DocumentoRilasciatoda.Value = Convertnulls(TabellaNominativi.Campi("DocumentoRilasciatoda"), "")

                    ' Same pattern for the issuing municipality: find its province, fill the list,
                    ' then assign the municipality code afterwards.
                    Sql = "SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(TabellaNominativi.Campi("DocumentoRilasciatodalComune"), 0)
                    RecProvincia = DBMain.OpenRecordset(Sql, "")

                    If Not RecProvincia.Eof Then
                        RecProvincia.MoveFirst()
                        Provincia3.Value = RecProvincia.Campi("Provincia")

                        Call FillComune(DocumentoRilasciatodalComune, RecProvincia.Campi("Provincia"))
                    End If

                    RecProvincia.Close()
                    RecProvincia = Nothing
                    DocumentoRilasciatodalComune.Value = Convertnulls(TabellaNominativi.Campi("DocumentoRilasciatodalComune"), 0)
                    ValidoFinoA.Value = TabellaNominativi.Campi("ValidoFinoA")

                    ' Company fields are reset so that only person data remains on screen, and the
                    ' company tax-code control is hidden.
                    Me.CodiceFiscale.Text = Convertnulls(TabellaNominativi.Campi("CodiceFiscale"), "")
                    Me.RagioneSociale1.Text = ""
                    Me.RagioneSociale2.Text = ""
                    Me.FormaSocietaria.Text = 0
                    Me.DataCostituzioneSocietà.Value = Nothing
                    Me.TipoSocietà.Value = Nothing
                    ABINumeroIscrizione.Text = ""
                    CAB.Text = ""

                    ' Nascondo il controllo codice fiscale della società
                    lblCodiceFiscaleSocietà.Visible = False
                    CodiceFiscaleSocietà.Visible = False
                    CodiceFiscaleSocietà.Text = ""

                    RecProvincia = Nothing

                Else
                    ' Company branch: every person and document field is reset.
                    Me.Nome.Text = ""
                    Me.Cognome.Text = ""
                    Me.Natoil.Value = Nothing
                    Me.StatoNascita.Value = 0

                    If UCase(StatoNascita.Text) = "ITALIA" Then
                        Me.ComuneNascita.Value = 0
                    Else
                        Me.ComuneNascita.Text = ""
                    End If

                    'Gestione documenti
                    TipoDocumento.Value = ""
                    NumeroDocumento.Text = ""

                    DataRilascioDocumento.Value = Nothing
                    DocumentoRilasciatoda.Value = ""
                    DocumentoRilasciatodalComune.Value = 0
                    ValidoFinoA.Value = Nothing

                    Me.CodiceFiscale.Text = ""

                    Me.RagioneSociale1.Text = Convertnulls(TabellaNominativi.Campi("RagioneSociale1"), "")
                    Me.RagioneSociale2.Text = Convertnulls(TabellaNominativi.Campi("RagioneSociale2"), "")

                    Me.FormaSocietaria.Value = Convertnulls(TabellaNominativi.Campi("FormaSocietaria"), 0)
                    Me.DataCostituzioneSocietà.Value = Convertnulls(TabellaNominativi.Campi("DataCostituzioneSocietà"), Nothing)
                    ' A null TipoSocietà defaults to "NS". DecodificaTipoSocietà runs only after
                    ' the value has been set.
                    Me.TipoSocietà.Value = Convertnulls(TabellaNominativi.Campi("TipoSocietà"), "NS")
                    Call DecodificaTipoSocietà()

                    ABINumeroIscrizione.Text = Convertnulls(TabellaNominativi.Campi("ABINumeroIscrizione"), "")
                    CAB.Text = Convertnulls(TabellaNominativi.Campi("CAB"), "")

                    ' Visualizzo il controllo codice fiscale della società
                    lblCodiceFiscaleSocietà.Visible = True
                    CodiceFiscaleSocietà.Visible = True
                    ' The company tax code is read from the same CodiceFiscale column that holds a
                    ' person's code.
                    CodiceFiscaleSocietà.Text = Convertnulls(TabellaNominativi.Campi("CodiceFiscale"), "")

                    ' Titolari Effettivi
                    If Convertnulls(TabellaNominativi.Campi("TitolariEffettivi"), "") = "S" Then
                        rbTitolareEffettivoSI.Checked = True
                    ElseIf Convertnulls(TabellaNominativi.Campi("TitolariEffettivi"), "") = "N" Then
                        rbTitolareEffettivoNO.Checked = True
                    Else
                        rbTitolareEffettivoSI.Checked = False
                        rbTitolareEffettivoNO.Checked = False

                        BTNAggiungiTitolare.Enabled = False
                        BTNRimuoviTitolare.Enabled = False
                    End If
                End If


                ' Each operator-type list is filled just before its stored value is assigned.
                Call FillTipologiaOperatore(Me.TipologiaOperatore1)
                Me.TipologiaOperatore1.Value = Convertnulls(TabellaNominativi.Campi("TipologiaOperatore1"), 0)

                Call FillTipologiaOperatore(Me.TipologiaOperatore2)
                Me.TipologiaOperatore2.Value = Convertnulls(TabellaNominativi.Campi("TipologiaOperatore2"), 0)

                Me.CAP.Text = Convertnulls(TabellaNominativi.Campi("CAP"), "")

                Me.Indirizzo.Text = Convertnulls(TabellaNominativi.Campi("Indirizzo"), "")
                Me.CAP.Text = Convertnulls(TabellaNominativi.Campi("CAP"), "")


                ' TipoIndirizzo "RE", in any case, selects R; anything else selects D.
                If UCase(Convertnulls(TabellaNominativi.Campi("TipoIndirizzo"), "")) = "RE" Then
                    Me.TipoIndirizzoR.Checked = True
                Else
                    Me.TipoIndirizzoD.Checked = True
                End If

                ' Stato is set first so that Stato.Text below reflects the stored state. Comune is
                ' filled from the stored Provincia before its value is set.
                Me.Stato.Value = Convertnulls(TabellaNominativi.Campi("Stato"), 0)
                Call FillComune(Me.Comune, Convertnulls(TabellaNominativi.Campi("Provincia"), 0))

                Me.Provincia.Value = Convertnulls(TabellaNominativi.Campi("Provincia"), 0)

                If UCase(Stato.Text) = "ITALIA" Then
                    Me.Comune.Value = Convertnulls(TabellaNominativi.Campi("Comune"), 0)
                Else
                    Me.Comune.Text = Convertnulls(TabellaNominativi.Campi("ComuneEstero"), "")
                End If

                Me.PartitaIva.Text = Convertnulls(TabellaNominativi.Campi("PartitaIva"), "")
                Me.Telefono1.Text = Convertnulls(TabellaNominativi.Campi("Telefono1"), "")
                Me.Telefono2.Text = Convertnulls(TabellaNominativi.Campi("Telefono2"), "")
                Me.Cellulare.Text = Convertnulls(TabellaNominativi.Campi("Cellulare"), "")
                Me.Fax.Text = Convertnulls(TabellaNominativi.Campi("Fax"), "")
                Me.Email.Text = Convertnulls(TabellaNominativi.Campi("Email"), "")
                Me.TipoAttività.Text = Convertnulls(TabellaNominativi.Campi("TipoAttività"), "")

                Me.IdentificatoIl.Value = Convertnulls(TabellaNominativi.Campi("IdentificatoIl"), Nothing)


                Me.IdentificatoDa.Value = Convertnulls(TabellaNominativi.Campi("IdentificatoDa"), 0)
                Me.TipoIdentificazione.Value = Convertnulls(TabellaNominativi.Campi("TipoIdentificazione"), "")
                Me.Annotazioni.Text = Convertnulls(TabellaNominativi.Campi("Annotazioni"), "")

                ' Provisional records show the current date and time. Definitive ones show the
                ' stored date when it is a valid date. When EditMode is None, the date and its
                ' label are visible only if Attivo is false.
                If NominativoProvvisorio Then
                    Me.DataRettifica.Text = Now
                Else
                    If IsDate(TabellaNominativi.Campi("DataRettifica")) Then
                        Me.DataRettifica.Text = TabellaNominativi.Campi("DataRettifica")
                    End If

                    If Me.EditMode = DataEditMode.None Then
                        Me.lblLabelDataRettifica.Visible = Not TabellaNominativi.Campi("Attivo")
                        Me.DataRettifica.Visible = Not TabellaNominativi.Campi("Attivo")
                    End If
                End If


                TabellaNominativi.Close()
                TabellaNominativi = Nothing
            End If

            ' The detail table is chosen by the same provisional flag. Each row names an
            ' IDRappresentante that must be resolved in a master table.
            Sql = "SELECT * FROM " & IIf(NominativoProvvisorio, "NominativiDettaglioProvvisori", "NominativiDettaglio") & " WHERE Codice = " & IDNominativo & " AND Progressivo = " & Progressivo


            Rec = DBMain.OpenRecordset(Sql, "")

            If Not Rec.Eof Then

                ' Recupero la tabella dei nominativi provvisori
                TabellaNominativiProvvisori = DBMain.OpenTable("NominativiProvvisori", "")
                TabellaNominativiProvvisori.Index = "Primarykey"


                ' Recupero la tabella dei nominativi definitivi
                TabellaNominativi = DBMain.OpenTable("Nominativi", "")
                TabellaNominativi.Index = "Primarykey"

                Rec.MoveFirst()

                Do While Not Rec.Eof

                    ' The representative is looked up first in the provisional table, at
                    ' Progressivo 1.
                    TabellaNominativiProvvisori.Seek("=", Rec.Campi("IDRappresentante"), 1)

                    If Not TabellaNominativiProvvisori.NoMatch Then
                        Me.ScriviRigaRappresentante(TabellaNominativiProvvisori, Convertnulls(Rec.Campi("PotereConferito"), ""), Rec.Campi("LegaleRappresentanteSegnalazione"))

                    Else
                        ' If not found there, the highest Progressivo for that code in Nominativi
                        ' is used. For example, with Progressivo 1, 2 and 3 stored, Ultimo is 3
                        ' and the seek is on (IDRappresentante, 3). A null or 0 result writes no
                        ' row.
                        Sql = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Rec.Campi("IDRappresentante")
                        RsTmp = DBMain.OpenRecordset(Sql, "")

                        If Not RsTmp.Eof Then

                            If Convertnulls(RsTmp.Campi("Ultimo"), 0) > 0 Then
                                TabellaNominativi.Seek("=", Rec.Campi("IDRappresentante"), RsTmp.Campi("Ultimo"))

                                If Not TabellaNominativi.NoMatch Then
                                    Me.ScriviRigaRappresentante(TabellaNominativi, Convertnulls(Rec.Campi("PotereConferito"), ""), Rec.Campi("LegaleRappresentanteSegnalazione"))

                                End If

                            End If

                        End If

                        ' RsTmp is opened anew for each unmatched row, so it is closed inside the
                        ' loop.
                        RsTmp.Close()
                        RsTmp = Nothing
                    End If

                    Rec.MoveNext()

                Loop

                TabellaNominativi.Close()
                TabellaNominativi = Nothing

                TabellaNominativiProvvisori.Close()
                TabellaNominativiProvvisori = Nothing
            End If


            Rec.Close()
            Rec = Nothing


            ' ------------------------------------
            ' Gestione dei titolari effettivi
            ' ------------------------------------
            Sql = "SELECT * FROM " & IIf(NominativoProvvisorio, "NominativiDettaglioTitolariProvvisori", "NominativiDettaglioTitolari") & " WHERE Codice = " & IDNominativo & " AND Progressivo = " & Progressivo


            ' Each beneficial-owner row is passed whole to ScriviRigaTitolare, which reads its own
            ' fields.
            Rec = DBMain.OpenRecordset(Sql, "")

            If Not Rec.Eof Then


                Rec.MoveFirst()

                Do While Not Rec.Eof

                    ScriviRigaTitolare(Rec)
                    Rec.MoveNext()

                Loop

            End If

            Rec.Close()
            Rec = Nothing


            Cursor.Current = CursorePrecedente

            ' In Edit mode with state "E", the loaded data becomes the basis of a new record. The
            ' mode switches to AddNew, the rectification date is hidden and cleared, the privacy
            ' flags are reset, and the attachments are marked Annullato.
            If EditMode = DataEditMode.Edit Then
                If UCase(Me.StatoDelNominativo) = "E" Then
                    Me.Text = "Nominativo"

                    EditMode = DataEditMode.AddNew
                    lblLabelDataRettifica.Visible = False
                    DataRettifica.Visible = False
                    DataRettifica.Value = Nothing


                    Me.StampatoPrivacy = False
                    Me.DataStampatoPrivacy = Nothing

                    Me.Allegati1.Annullato = True

                    ' This sets the form field only. The parameter of the same name keeps its
                    ' value and is the one passed to FillModelloValutazioneRischioCliente below.
                    Me.NominativoProvvisorio = True


                End If

            End If


            ' The tab at index 3 is made visible before the risk model is filled for the same ID
            ' and Progressivo.
            tabModelloValutazioneRischio.Tabs(3).Visible = True
            FillModelloValutazioneRischioCliente(ID, Progressivo, NominativoProvvisorio)

            Return True

        Catch ex As Exception
            ' After the error dialog, every recordset or table still referenced is closed; objects
            ' already set to Nothing are skipped. The function then ends and returns the default
            ' False.
            Cursor.Current = CursorePrecedente
            Dim MsgErr As New Errore
            MsgErr.ex = ex
            MsgErr.ShowDialog()

            If Not RsTmp Is Nothing Then RsTmp.Close()
            If Not RecProvincia Is Nothing Then RecProvincia.Close()
            If Not Rec Is Nothing Then Rec.Close()
            If Not TabellaNominativiProvvisori Is Nothing Then TabellaNominativiProvvisori.Close()
            If Not TabellaNominativi Is Nothing Then TabellaNominativi.Close()

        End Try
    End Function

End Class
