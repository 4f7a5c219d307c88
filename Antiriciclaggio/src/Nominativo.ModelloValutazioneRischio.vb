' Loads a saved risk-assessment record for one client into the form's controls. The record is read
' from one of two tables, chosen by the Provvisorio flag, and found by Codice and Progressivo.
' Each stored text code selects one radio button in its group, and each stored score is placed in
' its value control. Four client scores are summed into the client total shown on the form, while
' the operation scores are only loaded and then totalled by
' CalcolaTotaliValutazioneRischioOperazione. If no record exists, the controls keep whatever they
' already held.
Imports System.Math

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the client and operation sections of the risk model from the database. Only the first
    ''' row returned is read, so at most one record per Codice and Progressivo pair is used.
    ''' </summary>
    Private Sub FillModelloValutazioneRischioCliente(ByVal Codice As Integer, ByVal Progressivo As Integer, ByVal Provvisorio As Boolean)
        Dim DbRecordset As CometaClass.Recordset
        Dim strSQL As String
        Dim PuntegioTotaleCliente As Decimal
        ' Running sum of the four client-side scores only: legal nature, activity, behaviour and
        ' geographic area.
        PuntegioTotaleCliente = 0
        ' Provvisorio picks the provisional table over the definitive one. Null keys become 0,
        ' which would match only rows stored with code 0.
        strSQL = "SELECT * FROM " & IIf(Provvisorio, "NominativiProvvisoriValutazioneRischio", "NominativiValutazioneRischio") & " " & _
                 "WHERE Codice = " & Convertnulls(Codice, 0) & " AND Progressivo = " & Convertnulls(Progressivo, 0)
        DbRecordset = DBMain.OpenRecordset(strSQL, "")
        'Se ho un modello già inserito lo carico
        If Not DbRecordset.Eof Then
            Me.txtAttEconomica.Text = Convertnulls(DbRecordset.Campi("AttivitàEconomica"), "")
            ' A null or empty code leaves the whole radio group as it was. Any non-empty value
            ' other than "PC" selects the occasional option, so unknown codes fall to the second
            ' button.
            If Convertnulls(DbRecordset.Campi("PrestazioneAgenziaVersoCliente"), "") <> "" Then
                If (DbRecordset.Campi("PrestazioneAgenziaVersoCliente") = "PC") Then
                    Me.rdbPrestazioneContinuativa.Checked = True
                Else
                    Me.rdbPrestazioneOccasionale.Checked = True
                End If
            End If
            If Convertnulls(DbRecordset.Campi("ModalitàSvolgimento"), "") <> "" Then
                If (DbRecordset.Campi("ModalitàSvolgimento") = "IN") Then
                    Me.rdbIncarico.Checked = True
                Else
                    Me.rdbMandato.Checked = True
                End If
            End If
            If Convertnulls(DbRecordset.Campi("TipoScopoOperazione"), "") <> "" Then
                ' Unrecognised codes fall into Case Else and select rdbAltro, so the group is
                ' never left blank once a non-empty code is present.
                Select Case DbRecordset.Campi("TipoScopoOperazione")
                    Case "CO"
                        Me.rdbCompravendita.Checked = True
                    Case "LO"
                        Me.rdbLocazione.Checked = True
                    Case "CR"
                        Me.rdbCessRilAzienda.Checked = True
                    Case "AF"
                        Me.rdbAffAzienda.Checked = True
                    Case Else
                        Me.rdbAltro.Checked = True
                End Select
            End If
            Me.txtComportamento.Text = Convertnulls(DbRecordset.Campi("ComportamentoCliente"), "")
            If Convertnulls(DbRecordset.Campi("NaturaGiuridica"), "") <> "" Then
                Select Case DbRecordset.Campi("NaturaGiuridica")
                    Case "DP"
                        Me.rdbDittaPersona.Checked = True
                    Case "SP"
                        Me.rdbSocPersone.Checked = True
                    Case Else
                        Me.rdbSocCapitali.Checked = True
                End Select
            End If
            ' A missing score defaults to 1. Each client score is added to the total right after
            ' it is set, so the total reflects the value actually placed in the control.
            Me.ValutazioneNaturaGiuridica.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneNaturaGiuridica"), 1))
            PuntegioTotaleCliente += Me.ValutazioneNaturaGiuridica.Value
            If Convertnulls(DbRecordset.Campi("AttivitàSvolta"), "") <> "" Then
                If (DbRecordset.Campi("AttivitàSvolta") = "NN") Then
                    Me.rdbAttNorma.Checked = True
                Else
                    Me.rdbAttAnomala.Checked = True
                End If
            End If
            Me.ValutazioneAttivita.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneAttivitàSvolta"), 1))
            PuntegioTotaleCliente += Me.ValutazioneAttivita.Value
            If Convertnulls(DbRecordset.Campi("ComportamentoAllOperazione"), "") <> "" Then
                If (DbRecordset.Campi("ComportamentoAllOperazione") = "NN") Then
                    Me.rdbCompNorma.Checked = True
                Else
                    Me.rdbCompAnomalo.Checked = True
                End If
            End If
            Me.ValutazioneComportamento.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneComportamentoAllOperazione"), 1))
            PuntegioTotaleCliente += Me.ValutazioneComportamento.Value
            If Convertnulls(DbRecordset.Campi("AreaGeografica"), "") <> "" Then
                Select Case DbRecordset.Campi("AreaGeografica")
                    Case "UE"
                        Me.rdbUE.Checked = True
                    Case "PE"
                        Me.rdbExtraUE.Checked = True
                    Case Else
                        Me.rdbPaeseRischio.Checked = True
                End Select
            End If
            Me.ValutazioneArea.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneAreaGeografica"), 1))
            PuntegioTotaleCliente += Me.ValutazioneArea.Value
            ' Shows the sum of the four client scores. For example, scores of 2, 1, 3 and 1
            ' display 7. The Decimal is converted implicitly to text.
            Me.ValutazioneTotaleRischioClienti.Text = PuntegioTotaleCliente
            If Convertnulls(DbRecordset.Campi("Tipologia"), "") <> "" Then
                If (DbRecordset.Campi("Tipologia") = "NO") Then
                    Me.rdbNormale.Checked = True
                Else
                    Me.rdbFuoriNorma.Checked = True
                End If
            End If
            ' From here on the scores describe the operation, not the client. They are not added
            ' to PuntegioTotaleCliente and still default to 1 when null.
            Me.ValutazioneTipologia.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneTipologia"), 1))
            If Convertnulls(DbRecordset.Campi("Svolgimento"), "") <> "" Then
                If (DbRecordset.Campi("Svolgimento") = "PP") Then
                    Me.rdbPrestPersFisiche.Checked = True
                Else
                    Me.rdbPrestSocieta.Checked = True
                End If
            End If
            Me.ValutazioneSvolgimento.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneSvolgimento"), 1))
            If Convertnulls(DbRecordset.Campi("Ammontare"), "") <> "" Then
                Select Case DbRecordset.Campi("Ammontare")
                    Case "BA"
                        Me.rdbBasso.Checked = True
                    Case "ME"
                        Me.rdbMedio.Checked = True
                    Case Else
                        Me.rdbAlto.Checked = True
                End Select
            End If
            Me.ValutazioneAmmontare.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneAmmontare"), 1))
            If Convertnulls(DbRecordset.Campi("FrequenzaDurata"), "") <> "" Then
                Select Case DbRecordset.Campi("FrequenzaDurata")
                    Case "OC"
                        Me.rdbOccasionale.Checked = True
                    Case "FR"
                        Me.rdbFrequente.Checked = True
                    Case Else
                        Me.rdbContinuativo.Checked = True
                End Select
            End If
            Me.ValutazioneFreqDurata.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneFrequenzaDurata"), 1))
            If Convertnulls(DbRecordset.Campi("Ragionevolezza"), "") <> "" Then
                ' Only "CC" counts as coherent with the client profile. Any other non-empty code
                ' marks the operation as not coherent.
                If DbRecordset.Campi("Ragionevolezza") = "CC" Then
                    Me.rdbProfiloCliente.Checked = True
                Else
                    Me.rdbNonCoerente.Checked = True
                End If
            End If
            Me.ValutazioneRagionevolezza.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneRagionevolezza"), 1))
            If Convertnulls(DbRecordset.Campi("AreaGeograficaOperazione"), "") <> "" Then
                Select Case DbRecordset.Campi("AreaGeograficaOperazione")
                    Case "UE"
                        Me.rdbUEOperazione.Checked = True
                    Case "PE"
                        Me.rdbExtraUEOperazione.Checked = True
                    Case Else
                        Me.rdbPaeseRischioOperazione.Checked = True
                End Select
            End If
            Me.ValutazioneAreaOperazione.Value = CDec(Convertnulls(DbRecordset.Campi("ValutazioneAreaGeograficaOperazione"), 1))
            ' Must run after every operation score has been loaded, because it computes the
            ' operation totals from the values now in the controls.
            CalcolaTotaliValutazioneRischioOperazione()
        End If
        ' Runs whether or not a row was found, so the recordset is closed on both paths.
        DbRecordset.Close()
    End Sub
End Class
