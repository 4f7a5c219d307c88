Imports CometaClass

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the service as the inverse of Edit, always as a provisional service: a new one gets the
    ''' next NumRegistrazione, a provisional one is rewritten under its own key, and a definitive one
    ''' gets a provisional version numbered after it, the definitive version becoming inactive with
    ''' the rectification date. One PrestazioniProvvisorie row per party row (the header repeated on
    ''' each), the split payments, the risk evaluation, the checked anomalies and the attachments.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRegistra.Click
        Try
            ' Edit and the lists read the registration date of every service.
            If Not IsDate(Me.DataRegistrazione.Value) Then
                MsgBox("Il campo <Data registrazione> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            ' Edit fills it for a provisional service; a definitive one needs it for its old version.
            If EditMode = DataEditMode.Edit And Not IsDate(Me.DataRettifica.Value) Then
                MsgBox("Il campo <Data rettifica> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            Dim CursoreOld As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Commits the "che opera per conto di" cell being edited.
            UltraGrid3.UpdateData()

            Dim Rec As Recordset
            Dim Tab As Tabella
            Dim NuovoNumero As Long = Me.NumRegistrazione
            Dim NuovoProgressivo As Long = Me.Progressivo

            DBMain.BeginTrans()
            Try
                If EditMode = DataEditMode.AddNew Then
                    ' Provisional and definitive services share the registration numbers.
                    NuovoNumero = 0
                    For Each NomeTabella As String In New String() {"PrestazioniProvvisorie", "Prestazioni"}
                        Rec = DBMain.OpenRecordset("SELECT MAX(NumRegistrazione) AS Ultimo FROM " & NomeTabella, "")
                        If Not Rec.Eof Then
                            If Convertnulls(Rec("Ultimo"), 0) > NuovoNumero Then NuovoNumero = Convertnulls(Rec("Ultimo"), 0)
                        End If
                        Rec.Close()
                    Next
                    NuovoNumero = NuovoNumero + 1
                    NuovoProgressivo = 1
                ElseIf Not Me.PrestazioneProvvisoria Then
                    ' The definitive version leaves the list for its history, as the list's delete
                    ' of the provisional version undoes.
                    NuovoProgressivo = Me.Progressivo + 1
                    Tab = DBMain.OpenTable("Prestazioni", "")
                    Tab.Index = "Primarykey"
                    Tab.Seek(">=", Me.NumRegistrazione, Me.Progressivo, 1, -1, -1, -1, -1, -1, -1, -1)
                    Do While Not Tab.Eof
                        If Convertnulls(Tab("NumRegistrazione"), 0) <> Me.NumRegistrazione Or Convertnulls(Tab("Progressivo"), 0) <> Me.Progressivo Then Exit Do
                        Tab.Edit()
                        Tab("Attivo") = False
                        Tab("DataRettifica") = Me.DataRettifica.Value
                        Tab.Update()
                        Tab.MoveNext()
                    Loop
                    Tab.Close()
                End If

                CancellaRighe("PrestazioniProvvisorie", NuovoNumero, NuovoProgressivo)
                CancellaRighe("PrestazioniProvvisorieFrazionate", NuovoNumero, NuovoProgressivo)
                CancellaRighe("PrestazioniProvvisorieValutazioneRischio", NuovoNumero, NuovoProgressivo)
                CancellaRighe("PrestazioniAnomalie", NuovoNumero, -1)

                ' Row i holds the i-th party of each grid, as Edit reads them back.
                Dim Clienti() As DataRow = DT.Tables(0).Select()
                Dim PerContoDi() As DataRow = DT2.Tables(0).Select()
                Dim Controparti() As DataRow = DT3.Tables(0).Select()
                Dim Righe As Integer = Math.Max(1, Math.Max(Clienti.Length, Math.Max(PerContoDi.Length, Controparti.Length)))

                Tab = DBMain.OpenTable("PrestazioniProvvisorie", "")
                Tab.Index = "Primarykey"
                For i As Integer = 0 To Righe - 1
                    Tab.AddNew()
                    Tab("NumRegistrazione") = NuovoNumero
                    Tab("Progressivo") = NuovoProgressivo
                    Tab("ProgressivoRegistrazione") = i + 1
                    Tab("DataRegistrazione") = Me.DataRegistrazione.Value
                    Tab("CodiceTipoOperatore") = Me.TipoOperatore.Value
                    Tab("Causale") = Me.Causale.Value
                    Tab("CodiceDipendenza") = Me.Dipendenza.Value
                    Tab("Collaboratore") = Me.Collaboratore.Value
                    If Me.TipoOperatore.Value = 33 Then
                        Tab("DataPrestazione") = Me.DataConclusionecontratto.Value
                    Else
                        Tab("DataPrestazione") = Me.DataFinanziamento.Value
                        Tab("TipoFinanziamento") = Me.TipoFinanziamento.Text
                    End If
                    Tab("ValoreImmobile") = Me.ValoreImmobile.Value
                    Tab("ImportoVersato") = Me.ImportoVersato.Value
                    Tab("DiCuiInContanti") = Me.DiCuiInContanti.Value
                    Tab("DiCuiAltriTitoli") = Me.DiCuiAltriTitoli.Value
                    ' Edit puts "" in the currency of a service stored without one.
                    If IsNumeric(Me.Divisa.Value) Then Tab("Divisa") = Me.Divisa.Value
                    Tab("TipoPagamento") = Me.TipoPagamento.Text
                    Tab("IndirizzoImmobile") = Me.IndirizzoImmobile.Text
                    Tab("Note") = Me.Note.Text
                    Tab("Frazionata") = Me.Frazionata.Checked
                    Tab("IDSegnalazione") = Me.IDSegnalazione
                    Tab("IDUtente") = IDLoggato
                    If i < Clienti.Length Then Tab("Cliente") = Clienti(i)("IdNominativo")
                    If i < PerContoDi.Length Then Tab("PerContoDi") = PerContoDi(i)("IdNominativo")
                    If i < Controparti.Length Then
                        Tab("Controparte") = Controparti(i)("IdNominativo")
                        Tab("Acquirentecheoperapercontodi") = Not IsDBNull(Controparti(i)("Acquirentecheoperapercontodi")) AndAlso Controparti(i)("Acquirentecheoperapercontodi")
                    Else
                        Tab("Acquirentecheoperapercontodi") = False
                    End If
                    Tab.Update()
                Next
                Tab.Close()

                ' The split payments, as the Frazionamenti window hands them to the form.
                If Me.Frazionata.Checked And Not frmFrazionamenti Is Nothing Then
                    Tab = DBMain.OpenTable("PrestazioniProvvisorieFrazionate", "")
                    For Each Riga As Infragistics.Win.UltraWinGrid.UltraGridRow In frmFrazionamenti.UltraGrid1.Rows
                        If Riga.IsAddRow = False Then
                            Tab.AddNew()
                            Tab("NumRegistrazione") = NuovoNumero
                            Tab("Progressivo") = NuovoProgressivo
                            Tab("DataRegistrazione") = Riga.Cells("DataRegistrazione").Value
                            Tab("ImportoVersato") = Riga.Cells("ImportoVersato").Value
                            Tab("DiCuiInContanti") = Riga.Cells("DiCuiInContanti").Value
                            Tab("DiCuiAltriTitoli") = Riga.Cells("DiCuiAltriTitoli").Value
                            Tab("Note") = Riga.Cells("Note").Value
                            Tab.Update()
                        End If
                    Next
                    Tab.Close()
                End If

                ' The risk evaluation, in the codes FillModelloValutazioneRischioPrestazione reads.
                Tab = DBMain.OpenTable("PrestazioniProvvisorieValutazioneRischio", "")
                Tab.Index = "Primarykey"
                Tab.AddNew()
                Tab("NumRegistrazione") = NuovoNumero
                Tab("Progressivo") = NuovoProgressivo
                Tab("Tipologia") = Scelta(rdbNormale, "NO", rdbFuoriNorma, "FN")
                Tab("ValutazioneTipologia") = ValutazioneTipologia.Value
                Tab("Svolgimento") = Scelta(rdbPrestPersFisiche, "PP", rdbPrestSocieta, "PS")
                Tab("ValutazioneSvolgimento") = ValutazioneSvolgimento.Value
                Tab("Ammontare") = Scelta(rdbBasso, "BA", rdbMedio, "ME", rdbAlto, "AL")
                Tab("ValutazioneAmmontare") = ValutazioneAmmontare.Value
                Tab("FrequenzaDurata") = Scelta(rdbOccasionale, "OC", rdbFrequente, "FR", rdbContinuativo, "CO")
                Tab("ValutazioneFrequenzaDurata") = ValutazioneFreqDurata.Value
                Tab("Ragionevolezza") = Scelta(rdbProfiloCliente, "CC", rdbNonCoerente, "NC")
                Tab("ValutazioneRagionevolezza") = ValutazioneRagionevolezza.Value
                Tab("AreaGeografica") = Scelta(rdbUE, "UE", rdbExtraUE, "PE", rdbPaeseRischio, "PR")
                Tab("ValutazioneAreaGeografica") = ValutazioneArea.Value
                Tab.Update()
                Tab.Close()

                ' Anomalies belong to the registration number: one row per checked node, its key
                ' "category-description-detail" split back into the three codes.
                If Not vocicheck Is Nothing Then
                    Tab = DBMain.OpenTable("PrestazioniAnomalie", "")
                    Tab.Index = "Primarykey"
                    For Each Chiave As String In vocicheck
                        Dim Nodo As Infragistics.Win.UltraWinTree.UltraTreeNode = UltraTree1.GetNodeByKey(Chiave)
                        If Not Nodo Is Nothing AndAlso Nodo.CheckedState = CheckState.Checked Then
                            Dim Codici() As String = Chiave.Split("-"c)
                            Tab.AddNew()
                            Tab("NumRegistrazione") = NuovoNumero
                            Tab("AnomaliaCategoria") = CLng(Codici(0))
                            Tab("AnomaliaDescrizione") = CLng(Codici(1))
                            Tab("AnomaliaDettaglio") = CLng(Codici(2))
                            Tab.Update()
                        End If
                    Next
                    Tab.Close()
                End If

                DBMain.CommitTrans()
            Catch
                DBMain.RollBackTrans()
                Throw
            End Try

            Me.NumRegistrazione = NuovoNumero
            Me.Progressivo = NuovoProgressivo
            Me.PrestazioneProvvisoria = True

            Allegati1.Registra(Me.NumRegistrazione, "PRE")

            Cursor.Current = CursoreOld

            If Not frmPrestazioni Is Nothing AndAlso Not frmPrestazioni.Chiusa Then frmPrestazioni.RiempiGrid()
            Me.Close()
        Catch ex As Exception
            Dim frmErr As New Errore : frmErr.ex = ex : frmErr.ShowDialog() : frmErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes through Tabella the rows of one registration number, and of one Progressivo unless it
    ''' is -1, one at a time: the table is opened again after each delete, as Allegati.Registra does.
    ''' </summary>
    Private Sub CancellaRighe(ByVal NomeTabella As String, ByVal NumRegistrazione As Long, ByVal Progressivo As Long)
        Dim Tab As Tabella
        Dim Trovata As Boolean
        Do
            Trovata = False
            Tab = DBMain.OpenTable(NomeTabella, "")
            Tab.Index = "Primarykey"
            ' The split payments are keyed by their own ID, so that table is read from the start;
            ' the other keys begin with NumRegistrazione and Progressivo.
            If NomeTabella = "PrestazioniProvvisorieFrazionate" Then
                Tab.MoveFirst()
            Else
                Tab.Seek(">=", NumRegistrazione, Progressivo)
            End If
            Do While Not Tab.Eof And Not Trovata
                If Convertnulls(Tab("NumRegistrazione"), 0) = NumRegistrazione AndAlso (Progressivo = -1 OrElse Convertnulls(Tab("Progressivo"), 0) = Progressivo) Then
                    Trovata = True
                ElseIf NomeTabella = "PrestazioniProvvisorieFrazionate" Then
                    Tab.MoveNext()
                Else
                    Exit Do
                End If
            Loop
            If Trovata Then Tab.Delete()
            Tab.Close()
        Loop While Trovata
    End Sub

End Class
