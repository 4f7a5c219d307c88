' Loads one saved record into this form, reading either the provisional or the definitive table,
' and reports whether it was found. Edit positions on the table's primary key at the requested
' registration/progressive pair, copies the header fields from the row whose
' ProgressivoRegistrazione is 1, then reads the following rows of the same pair to add further
' parties. After the record table is closed it builds the fractioning subform, ticks the stored
' anomalies in the tree and loads the risk evaluation model. A record in state "E" opened for
' editing is turned into a new provisional record. Lookup lists are filled before their values are
' set.
Imports System.Data.SqlClient
Imports CometaClass
Imports Infragistics.Win.UltraWinEditors
Imports System.Runtime.InteropServices

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when the header row of the ID/Progressivo pair exists. It returns False
    ''' when there is no such row, and also after an exception has been shown, since that path
    ''' reaches the end of the function without a Return.
    ''' </summary>
    Public Function Edit(ByVal ID As Long, ByVal Progressivo As Long, ByVal PrestazioneProvvisoria As Boolean, ByVal StatoDellaPrestazione As String) As Boolean
        Try
            ' The caller's cursor is kept so that each normal return can restore it after the wait
            ' cursor.
            Dim e As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Me.NumRegistrazione = ID
            Me.Progressivo = Progressivo
            Me.PrestazioneProvvisoria = PrestazioneProvvisoria

            Me.StatoDellaPrestazione = StatoDellaPrestazione

            ' Attachments are tied to the registration number with management type "PRE",
            ' whichever table is read.
            Allegati1.IdNominativo = ID
            Allegati1.TipoGestione = "PRE"

            ' Runs before any ScriviRigaClienti call below adds party rows.
            InitClienti()

            Dim Prestazioni As Tabella
            Dim rec As Recordset
            Dim sSQL As String
            ' Provisional records come from their own table and have no rectification date, so
            ' those controls are hidden for them.
            If PrestazioneProvvisoria Then
                lblLabelDataRettifica.Visible = False
                DataRettifica.Visible = False
                Prestazioni = DBMain.OpenTable("PrestazioniProvvisorie", "")
            Else
                lblLabelDataRettifica.Visible = True
                DataRettifica.Visible = True
                Prestazioni = DBMain.OpenTable("Prestazioni", "")
            End If
            Prestazioni.Index = "Primarykey"

            ' The seek finds the first key at or after (NumRegistrazione, Progressivo, 1), with
            ' the remaining key parts passed as -1. It can therefore land on a different
            ' registration, which is why the check further down is needed.
            Prestazioni.Seek(">=", Me.NumRegistrazione, Me.Progressivo, 1, -1, -1, -1, -1, -1, -1, -1)

            ' No row lies at or after the key, so nothing can be loaded.
            If Prestazioni.Eof Then
                Prestazioni.Close()
                Prestazioni = Nothing
                Cursor.Current = e
                Return False
            End If

            ' Only the exact header row is accepted. For example, seeking 120/2 and landing on
            ' 121/1 fails this test, and the code falls through to close the table and return
            ' False.
            If Convertnulls(Prestazioni.Campi("NumRegistrazione"), 0) = Me.NumRegistrazione And Convertnulls(Prestazioni.Campi("Progressivo"), 0) = Me.Progressivo And Convertnulls(Prestazioni.Campi("ProgressivoRegistrazione"), 0) = 1 Then

                ' The lists are filled before any Value is assigned, so that the stored codes can
                ' match existing items.
                Me.FillTipo()
                Me.FillValuta()
                FillCollaboratore()

                FillDipendenze()

                Me.IDSegnalazione = Convertnulls(Prestazioni.Campi("IDSegnalazione"), 0)

                Me.TipoOperatore.Value = Convertnulls(Prestazioni.Campi("CodiceTipoOperatore"), 0)

                ' FillCausale is called after TipoOperatore.Value has been set, so the list is
                ' built with the operator type already in place.
                FillCausale()
                Me.Dipendenza.Value = Convertnulls(Prestazioni.Campi("CodiceDipendenza"), 0)

                ' The registration date is shown as a dd/MM/yyyy string, or cleared when the
                ' stored value is not a date.
                Me.DataRegistrazione.Value = IIf(IsDate(Prestazioni.Campi("DataRegistrazione")), Format(Prestazioni.Campi("DataRegistrazione"), "dd/MM/yyyy"), Nothing)
                ' Registrations dated after this fixed cutoff have the fifth tab page disabled;
                ' earlier or missing dates leave it enabled.
                If IsDate(Prestazioni.Campi("DataRegistrazione")) AndAlso Prestazioni.Campi("DataRegistrazione") > CDate("03/07/2017") Then
                    Me.UltraTabPageControl5.Enabled = False
                Else
                    Me.UltraTabPageControl5.Enabled = True
                End If

                ' Provisional records default the rectification date to now. Definitive records
                ' show the stored date, and in view-only mode (EditMode None) the rectification
                ' controls appear only when Attivo is false.
                If PrestazioneProvvisoria Then
                    Me.DataRettifica.Value = Now
                Else
                    If IsDate(Prestazioni.Campi("DataRettifica")) Then
                        Me.DataRettifica.Text = Prestazioni.Campi("DataRettifica")
                    End If
                    If EditMode = Prestazione.DataEditMode.None Then
                        Me.lblLabelDataRettifica.Visible = Not (Prestazioni.Campi("Attivo"))
                        Me.DataRettifica.Visible = Not (Prestazioni.Campi("Attivo"))
                    End If
                End If

                Me.ValoreImmobile.Value = Convertnulls(Prestazioni.Campi("ValoreImmobile"), 0)
                Me.ImportoVersato.Value = Convertnulls(Prestazioni.Campi("ImportoVersato"), 0)

                Me.DiCuiInContanti.Value = Convertnulls(Prestazioni.Campi("DiCuiInContanti"), 0)
                Me.DiCuiAltriTitoli.Value = Convertnulls(Prestazioni.Campi("DiCuiAltriTitoli"), 0)

                Me.Causale.Value = Convertnulls(Prestazioni.Campi("Causale"), 0)
                Me.Collaboratore.Value = Convertnulls(Prestazioni.Campi("Collaboratore"), 0)
                Me.Divisa.Value = Convertnulls(Prestazioni.Campi("Divisa"), "")
                Me.TipoPagamento.Text = Convertnulls(Prestazioni.Campi("TipoPagamento"), "")

                Me.IndirizzoImmobile.Text = Convertnulls(Prestazioni.Campi("IndirizzoImmobile"), "")

                Me.Note.Text = Convertnulls(Prestazioni.Campi("Note"), "")

                ' Operator type 33 selects the contract layout; any other value selects the
                ' financing layout. DataPrestazione goes into the date control of the chosen
                ' layout, and the other layout's date is cleared. Labels and the help topic change
                ' with the layout.
                If Me.TipoOperatore.Value = 33 Then
                    Me.GBContratto.Visible = True
                    Me.GBFinanziamento.Visible = False
                    If IsDate(Prestazioni.Campi("DataPrestazione")) Then
                        Me.DataConclusionecontratto.Value = Prestazioni.Campi("DataPrestazione")
                    Else
                        Me.DataConclusionecontratto.Value = Nothing
                    End If
                    Me.DataFinanziamento.Value = Nothing
                    Me.TipoFinanziamento.Text = ""
                    Me.lblImporto.Text = "Importo versato"
                    Me.GroupBoxCliente.Text = "Venditore / Locatore"
                    Me.GroupBoxControparte.Text = "Acquirente / Conduttore"
                    Me.HelpProvider1.SetHelpKeyword(Me, 1010)
                    Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
                Else
                    Me.GBFinanziamento.Visible = True
                    Me.GBContratto.Visible = False
                    Me.DataConclusionecontratto.Value = Nothing
                    If IsDate(Prestazioni.Campi("DataPrestazione")) Then
                        Me.DataFinanziamento.Value = Prestazioni.Campi("DataPrestazione")
                    Else
                        Me.DataFinanziamento.Value = Nothing
                    End If
                    Me.TipoFinanziamento.Text = Convertnulls(Prestazioni.Campi("TipoFinanziamento"), "")

                    Me.lblImporto.Text = "Importo erogato"
                    Me.GroupBoxCliente.Text = "Persone che richiedono il finanziamento"
                    Me.GroupBoxControparte.Text = "Istituto di credito"
                    Me.HelpProvider1.SetHelpKeyword(Me, 2070)
                    Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
                End If

                ' Frazionata is assigned without null conversion, unlike the neighbouring fields.
                Me.Frazionata.Checked = Prestazioni.Campi("Frazionata")

                ' The header row's parties are written first. Each party code greater than zero is
                ' resolved through TrovaCliente and passed to the writer for its grid.
                If Convertnulls(Prestazioni.Campi("Cliente"), 0) > 0 Then
                    ScriviRigaClienti(Me.TrovaCliente(Prestazioni.Campi("Cliente")))
                End If
                If Convertnulls(Prestazioni.Campi("PerContoDi"), 0) > 0 Then
                    ScriviRigaClienti2(Me.TrovaCliente(Prestazioni.Campi("PerContoDi")))
                End If

                If Convertnulls(Prestazioni.Campi("Controparte"), 0) > 0 Then
                    ScriviRigaClienti3(Me.TrovaCliente(Prestazioni.Campi("Controparte")), Prestazioni.Campi("Acquirentecheoperapercontodi"))
                End If

                ' Further rows of the same pair carry additional parties. Because the table is
                ' read in Primarykey order, the first row of another pair ends the loop.
                Prestazioni.MoveNext()
                Do While Not Prestazioni.Eof
                    If Convertnulls(Prestazioni.Campi("NumRegistrazione"), 0) = Me.NumRegistrazione And Convertnulls(Prestazioni.Campi("Progressivo"), 0) = Me.Progressivo Then

                        If Convertnulls(Prestazioni.Campi("Cliente"), 0) > 0 Then
                            ScriviRigaClienti(Me.TrovaCliente(Prestazioni.Campi("Cliente")))
                        End If
                        If Convertnulls(Prestazioni.Campi("PerContoDi"), 0) > 0 Then
                            ScriviRigaClienti2(Me.TrovaCliente(Prestazioni.Campi("PerContoDi")))
                        End If

                        If Convertnulls(Prestazioni.Campi("Controparte"), 0) > 0 Then
                            ScriviRigaClienti3(Me.TrovaCliente(Prestazioni.Campi("Controparte")), Prestazioni.Campi("Acquirentecheoperapercontodi"))
                        End If
                    Else
                        Exit Do
                    End If
                    Prestazioni.MoveNext()
                Loop
                Prestazioni.Close()
                Prestazioni = Nothing

                ' A new Frazionamenti form is created on every Edit and given a reference back to
                ' this form before InitLoad.
                Me.frmFrazionamenti = New Frazionamenti
                Me.frmFrazionamenti.VideataPrestazione = Me
                Me.frmFrazionamenti.InitLoad()

                ' The anomaly tree must be built before its nodes can be looked up and checked
                ' below.
                Me.FillAnomalie()

                ' Stored anomalies are selected by NumRegistrazione only; Progressivo is not part
                ' of the filter.
                sSQL = "SELECT * FROM PrestazioniAnomalie" & _
                        " WHERE NumRegistrazione = " & Me.NumRegistrazione
                rec = DBMain.OpenRecordset(sSQL, "")
                Dim NodeKey As String
                Do While Not rec.Eof
                    ' The node key is built as categoria-descrizione-dettaglio, with null parts as
                    ' 0. For example, category 2, description 5 and a null detail give "2-5-0".
                    ' Keys with no matching node are skipped.
                    NodeKey = Convertnulls(rec.Campi("AnomaliaCategoria"), 0) & "-" & Convertnulls(rec.Campi("AnomaliaDescrizione"), 0) & "-" & Convertnulls(rec.Campi("AnomaliaDettaglio"), 0)

                    Dim nodo As Infragistics.Win.UltraWinTree.UltraTreeNode = UltraTree1.GetNodeByKey(NodeKey)
                    If Not nodo Is Nothing Then
                        nodo.CheckedState = CheckState.Checked
                    End If
                    rec.MoveNext()
                Loop
                rec.Close()
                rec = Nothing

                Cursor.Current = e


                ' When a record in state "E" (any case) is opened for editing, its data becomes
                ' the basis of a new provisional record. The mode switches to AddNew, the
                ' rectification date is hidden and cleared, and the attachments are flagged
                ' Annullato.
                If EditMode = Prestazione.DataEditMode.Edit Then
                    If UCase(Me.StatoDellaPrestazione) = "E" Then
                        Me.Text = "Prestazione"
                        EditMode = Prestazione.DataEditMode.AddNew
                        Me.lblLabelDataRettifica.Visible = False
                        Me.DataRettifica.Visible = False
                        Me.DataRettifica.Value = Nothing

                        Allegati1.Annullato = True
                        Me.PrestazioneProvvisoria = True

                    End If
                End If
                ' The risk model is loaded with the original parameters. The
                ' PrestazioneProvvisoria argument here is the one passed in, not the field that
                ' may have just been set to True.
                Me.UltraTabControl1.Tabs(4).Visible = True
                Me.FillModelloValutazioneRischioPrestazione(ID, Progressivo, PrestazioneProvvisoria)

                Return True
            End If

            ' Reached when a row was found but it is not the header row of the requested pair.
            Prestazioni.Close()
            Prestazioni = Nothing
            Cursor.Current = e
            Return False
        Catch ex As System.Exception
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try

    End Function

End Class
