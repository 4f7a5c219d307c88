' Drives the part of the contact form that deals with natural persons, companies, representatives,
' beneficial owners and the risk score. Switching the person/company radio button turns control
' groups on or off and resets the company type, and DecodificaTipoSocietà then relabels and shows
' or hides the ABI/registration and CAB fields to match. Representatives are chosen in a
' ListaRappresentanti dialog, looked up by key and added to the first table of the shared DT
' dataset, which InitTitolari extends with a second table for owners. The Cometa import clears the
' shared NominativoCometa record, lets the login dialog fill it, then copies it into the form.
' Most handlers catch any exception and show it in an Errore dialog.
Imports CometaClass
Imports CometaClass.Tabella
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changing either radio button reconfigures the whole form. The help keyword switches topic,
    ''' person-only groups and the personal tax code are enabled or disabled, and the address type
    ''' defaults to R for a person and D for a company. Representative and beneficial-owner controls
    ''' are only usable for companies.
    ''' </summary>
    Private Sub RBPersonaFisica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBPersonaFisica.CheckedChanged
        Try
            If RBPersonaFisica.Checked Then
                HelpProvider1.SetHelpKeyword(Me, CStr(2040))
                HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
                GBPersonaFisica.Enabled = True
                GBPersonaFisica2.Enabled = True
                RBSocietà.Checked = False
                GBSocietà.Enabled = False
                TipoIndirizzoR.Checked = True
                CodiceFiscale.Enabled = True
                BTNAggiungi.Enabled = False
                BTNRimuovi.Enabled = False
                BTNAggiungiTitolare.Enabled = False
                BTNRimuoviTitolare.Enabled = False
                ' A natural person has no beneficial-owner choice, so both radio buttons are
                ' locked.
                rbTitolareEffettivoSI.Enabled = False
                rbTitolareEffettivoNO.Enabled = False

                Me.PartitaIva.Appearance.BackColor = Color.White
                Me.lblCodiceFiscaleSocietà.Visible = False
                Me.CodiceFiscaleSocietà.Visible = False
                Me.TipoSocietà.Value = "NS"
                DecodificaTipoSocietà()
                Me.Nome.Focus()
            Else
                HelpProvider1.SetHelpKeyword(Me, CStr(2050))
                HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
                GBPersonaFisica.Enabled = False
                GBPersonaFisica2.Enabled = False
                GBSocietà.Enabled = True
                TipoIndirizzoD.Checked = True
                CodiceFiscale.Enabled = False
                BTNAggiungi.Enabled = True
                BTNRimuovi.Enabled = True
                ' The owner buttons start disabled and are enabled only when beneficial owner is
                ' already set to yes.
                BTNAggiungiTitolare.Enabled = False
                BTNRimuoviTitolare.Enabled = False
                If rbTitolareEffettivoSI.Checked Then
                    BTNAggiungiTitolare.Enabled = True
                    BTNRimuoviTitolare.Enabled = True
                End If
                rbTitolareEffettivoSI.Enabled = True
                rbTitolareEffettivoNO.Enabled = True

                Me.PartitaIva.Appearance.BackColor = Color.LightGoldenrodYellow
                Me.lblCodiceFiscaleSocietà.Visible = True
                Me.CodiceFiscaleSocietà.Visible = True
                ' Both branches force the company type back to "NS" and decode it, so any ABI,
                ' registration number or CAB entered earlier is hidden and cleared on every
                ' switch.
                Me.TipoSocietà.Value = "NS"
                DecodificaTipoSocietà()
                Me.RagioneSociale1.Focus()
            End If
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Only when the form is in an edit mode does this restrict editing. Every column except those
    ''' at index 2 and 4 cancels entry into edit mode. If the grid columns follow the row built in
    ''' ScriviRigaRappresentante, these are the conferred power and the reporting flag.
    ''' </summary>
    Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
        Try
            If EditMode <> DataEditMode.None Then
                If Me.UltraGrid1.ActiveCell.Column.Index <> 2 And Me.UltraGrid1.ActiveCell.Column.Index <> 4 Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The picker excludes the current contact's own ID, and an ID of 0 or less means nothing was
    ''' chosen. A representative already in the grid, matched on IDRappresentante, ends the method
    ''' silently without adding a second row.
    ''' </summary>
    Private Sub BTNAggiungi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNAggiungi.Click
        Try
            Dim i As Long
            Dim rappresentante As New ListaRappresentanti
            rappresentante.IDEsclusione = IDNominativo
            rappresentante.ShowDialog()

            If rappresentante.IDNominativo > 0 Then
                If UltraGrid1.Rows.Count > 0 Then
                    For i = 0 To UltraGrid1.Rows.Count - 1
                        If CLng(UltraGrid1.Rows(i).Cells("IDRappresentante").Value) = rappresentante.IDNominativo Then
                            Exit Sub
                        End If
                    Next
                End If

                ' The picker can return either a provisional or a permanent contact, so the
                ' matching table is opened and searched by its primary key of ID plus Progressivo.
                Dim TabRappresentanti As Tabella
                If rappresentante.NominativoProvvisorio = True Then
                    TabRappresentanti = DBMain.OpenTable("NominativiProvvisori")
                Else
                    TabRappresentanti = DBMain.OpenTable("Nominativi")
                End If

                TabRappresentanti.Index = "Primarykey"
                TabRappresentanti.Seek("=", rappresentante.IDNominativo, rappresentante.Progressivo)

                If Not TabRappresentanti.NoMatch Then
                    ' The first representative added to an empty grid becomes the reporting legal
                    ' representative (True). Later ones get False. For example, adding A then B
                    ' gives A True and B False.
                    ScriviRigaRappresentante(TabRappresentanti, , IIf(UltraGrid1.Rows.Count = 0, True, False))
                End If
                TabRappresentanti.Close()
                TabRappresentanti = Nothing
            End If
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one representative row as Cognome, Nome, conferred power, Codice and the reporting
    ''' flag, and adds it to DT.Tables(0). The array is added by position, so its order must match
    ''' that table's column order. A null surname or name becomes an empty string and a null Codice
    ''' becomes 0.
    ''' </summary>
    Private Sub ScriviRigaRappresentante(ByVal Nominativi As CometaClass.Tabella, Optional ByVal PotereConferito As String = "", Optional ByVal LegaleRappresentanteSegnalazione As Boolean = False)
        Try
            Dim RowRapp(4) As Object
            RowRapp(0) = Convertnulls(Nominativi.Campi("Cognome"), "")
            RowRapp(1) = Convertnulls(Nominativi.Campi("Nome"), "")
            RowRapp(2) = PotereConferito
            RowRapp(3) = Convertnulls(Nominativi.Campi("Codice"), 0)
            RowRapp(4) = LegaleRappresentanteSegnalazione
            Me.DT.Tables(0).Rows.Add(RowRapp)
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the active representative only when there is an active row and no more than one row
    ''' is selected. Delete(False) removes it without showing the grid's confirmation prompt.
    ''' </summary>
    Private Sub BTNRimuovi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNRimuovi.Click
        Try
            If UltraGrid1.ActiveRow Is Nothing Then
                Exit Sub
            End If
            If UltraGrid1.Rows.Count = 0 Then
                Exit Sub
            End If
            If Me.UltraGrid1.ActiveRow.Index = -1 Then
                Exit Sub
            End If
            If Me.UltraGrid1.ActiveRow Is Nothing Then
                Exit Sub
            End If
            If Me.UltraGrid1.Selected.Rows.Count > 1 Then
                Exit Sub
            End If
            Me.UltraGrid1.ActiveRow.Delete(False)
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reacts only to a selection the user commits in the combo. Code that sets TipoSocietà.Value
    ''' itself, as the person/company switch does, must call DecodificaTipoSocietà directly.
    ''' </summary>
    Private Sub TipoSocietà_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoSocietà.SelectionChangeCommitted
        Try
            DecodificaTipoSocietà()
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Adapts the company fields to the company type. "NS" hides the shared number field and CAB.
    ''' "IB" (bank) shows it as a 5-character ABI at left 615, width 45, and shows CAB. "SL", "SP"
    ''' and "SG" show it as a 10-character registration number at left 682, width 73, and hide CAB.
    ''' Each listed case clears both texts, and any other value leaves the controls unchanged.
    ''' </summary>
    Private Sub DecodificaTipoSocietà()
        Try
            Select Case Me.TipoSocietà.Value
                Case "NS"
                    Me.lblRagioneSociale.Text = "Ragione Sociale"
                    GBRappresentantiSocietà.Text = "Rappresentanti Società"
                    Me.lblABINumeroIscrizione.Visible = False
                    Me.ABINumeroIscrizione.Visible = False
                    Me.ABINumeroIscrizione.Text = ""
                    Me.lblCAB.Visible = False
                    Me.CAB.Visible = False
                    Me.CAB.Text = ""

                Case "IB"
                    Me.lblRagioneSociale.Text = "Banca/Agenzia"
                    GBRappresentantiSocietà.Text = "Persona autorizzata alla firma"
                    Me.lblABINumeroIscrizione.Text = "ABI"
                    Me.lblABINumeroIscrizione.Visible = True
                    Me.ABINumeroIscrizione.Visible = True
                    ABINumeroIscrizione.MaxLength = 5
                    Me.ABINumeroIscrizione.Text = ""
                    Me.ABINumeroIscrizione.Left = 615
                    Me.ABINumeroIscrizione.Width = 45

                    Me.lblCAB.Visible = True
                    Me.CAB.Visible = True
                    Me.CAB.Text = ""
                Case "SL", "SP", "SG"
                    Me.lblRagioneSociale.Text = "Società/Agenzia"
                    GBRappresentantiSocietà.Text = "Rappresentanti Società"
                    Me.lblABINumeroIscrizione.Text = "N° iscrizione UIF"
                    Me.lblABINumeroIscrizione.Visible = True
                    Me.ABINumeroIscrizione.Visible = True
                    ABINumeroIscrizione.MaxLength = 10
                    Me.ABINumeroIscrizione.Text = ""
                    Me.ABINumeroIscrizione.Left = 682
                    Me.ABINumeroIscrizione.Width = 73
                    Me.lblCAB.Visible = False
                    Me.CAB.Visible = False
                    Me.CAB.Text = ""
            End Select
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the 11th character of an Italian VAT number against a check digit computed from the
    ''' first ten. Digits at odd positions 1 to 9 are added as they are. Digits at even positions 2
    ''' to 10 are doubled and their two digits summed, e.g. 8 becomes 16 and then 1+6=7. Val turns
    ''' missing or non-digit characters into 0, and length is not checked. If an exception is
    ''' caught, the function returns the default False.
    ''' </summary>
    Public Function Controlla_Partita_Iva_Italia(ByVal Partita_iva As String) As Boolean
        Try
            Dim Risultato As Object
            Dim s As Integer, cr, dispari As Integer
            For s = 1 To 9 Step 2
                dispari = Val(Mid(Partita_iva, s, 1))
                cr = cr + dispari
                dispari = Val(Mid(Partita_iva, s + 1, 1))
                cr = cr + Int((dispari * 2) / 10) + ((dispari * 2) Mod 10)
            Next
            Dim cifra_controllo As Integer
            ' Worked example with "12345678903": odd digits 1+3+5+7+9=25, even digits give
            ' 4+8+3+7+0=22, cr=47, and 10-7=3. That matches the last digit, so the result is True.
            ' A remainder of 0 would give 10, which is mapped to 0.
            cifra_controllo = ((10 - (cr Mod 10)))
            If (cifra_controllo = 10) Then
                cifra_controllo = 0
            End If
            dispari = Val(Mid(Partita_iva, 11, 1))
            If cifra_controllo = dispari Then
                Risultato = 0
                Return True
            Else
                Risultato = (cifra_controllo + Asc("0"))
                Return False
            End If


        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Imports a contact from CometaImmobiliare through the shared NominativoCometa record. It is
    ''' cleared first so that an ID still at 0 after login means no contact was supplied. The import
    ''' is refused, with a notice, when the DirLav registry setting is blank.
    ''' </summary>
    Private Sub TSBImportaDaCometa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBImportaDaCometa.Click
        Try
            NominativoCometa.ID = 0
            NominativoCometa.RagioneSociale = ""
            NominativoCometa.Cognome = ""
            NominativoCometa.Nome = ""
            NominativoCometa.DataNascita = Nothing
            NominativoCometa.TipoNominativo = ""
            NominativoCometa.Indirizzo = ""
            NominativoCometa.Cap = ""
            NominativoCometa.Provincia = ""
            NominativoCometa.Citta = ""
            NominativoCometa.PartitaIva = ""
            NominativoCometa.CodiceFiscale = ""
            NominativoCometa.Telefono1 = ""
            NominativoCometa.Telefono2 = ""
            NominativoCometa.Cellulare = ""
            NominativoCometa.Fax = ""
            NominativoCometa.Email = ""
            NominativoCometa.Note = ""
            Dim DirLav As String = GetSetting("CometaImmobiliare", "Settings", "DirLav", "")
            'Verifico la directory di lavoro
            If (DirLav.TrimEnd.Length = 0) Then
                Dim AC As New AvvisoCyvemexImmobiliare
                AC.ShowDialog()
                Exit Sub
            End If
            'Visualizzo il form di login
            Dim CometaLogin As New LoginCometaImmobiliare
            CometaLogin.ShowDialog()
            If (CometaLogin.Annulla_Click = True) Then
                Exit Sub
            End If
            If (NominativoCometa.ID = 0) Then
                Exit Sub
            End If
            'Metto i dati pervenuti da CometaImmobiliare nei campi del form
            If (NominativoCometa.TipoNominativo = "Persona") Then
                RBPersonaFisica.Checked = True
                RBSocietà.Checked = False
                RagioneSociale1.Text = ""
                Nome.Text = NominativoCometa.Nome
                Cognome.Text = NominativoCometa.Cognome
                DataCostituzioneSocietà.Value = Nothing
                ' The same date value goes to the birth date for a person or the incorporation
                ' date for a company. An unset date leaves the control empty.
                If (NominativoCometa.DataNascita <> Nothing) Then
                    Natoil.Value = NominativoCometa.DataNascita
                Else
                    Natoil.Value = Nothing
                End If
                CodiceFiscaleSocietà.Text = ""
                CodiceFiscale.Text = NominativoCometa.CodiceFiscale
            Else
                RBPersonaFisica.Checked = False
                RBSocietà.Checked = True

                RagioneSociale1.Text = NominativoCometa.RagioneSociale
                Nome.Text = ""
                Cognome.Text = ""
                If (NominativoCometa.DataNascita <> Nothing) Then
                    DataCostituzioneSocietà.Value = NominativoCometa.DataNascita
                Else
                    DataCostituzioneSocietà.Value = Nothing
                End If
                Natoil.Value = Nothing
                CodiceFiscaleSocietà.Text = NominativoCometa.CodiceFiscale
                CodiceFiscale.Text = ""
            End If
            Indirizzo.Text = NominativoCometa.Indirizzo
            CAP.Text = NominativoCometa.Cap
            Stato.Text = Stato.Text
            ' The province list is filled before its text is set so the text can select an entry.
            ' The municipality list is then filled for the province just chosen, so this order
            ' matters.
            FillProvincia(Me.Provincia)
            Provincia.Text = NominativoCometa.Provincia
            FillComune(Me.Comune, Me.Provincia.Value)
            Comune.Text = NominativoCometa.Citta
            PartitaIva.Text = NominativoCometa.PartitaIva
            Telefono1.Text = NominativoCometa.Telefono1
            Telefono2.Text = NominativoCometa.Telefono2
            Cellulare.Text = NominativoCometa.Cellulare
            Fax.Text = NominativoCometa.Fax
            Email.Text = NominativoCometa.Email
            Annotazioni.Text = NominativoCometa.Note
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

    Private Sub ValutazioneNaturaGiuridica_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneNaturaGiuridica.ValueChanged
        ' Each of the four risk scores recalculates the totals as soon as it changes.
        CalcolaTotaliValutazioneRischio()
    End Sub
    Private Sub ValutazioneAttivita_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneAttivita.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub
    Private Sub ValutazioneComportamento_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneComportamento.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub
    Private Sub ValutazioneArea_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneArea.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    ''' <summary>
    ''' Adds the four client-risk scores, counting an empty score as 1, and shows the sum in two
    ''' boxes. Adding the service-risk total gives the final total, which is banded as 18 or less
    ''' Basso, 19 to 25 Medio, and 26 or more Alto. Example: scores 3, 2, 4 and 1 make 10, and with
    ''' a service total of 12 the final 22 gives Medio. Because the scores are Decimal, a total such
    ''' as 18.5 matches no band and leaves the previous label.
    ''' </summary>
    Private Sub CalcolaTotaliValutazioneRischio()
        Dim Tot As Decimal
        Tot = 0
        Tot += Convertnulls(ValutazioneNaturaGiuridica.Value, 1)
        Tot += Convertnulls(ValutazioneAttivita.Value, 1)
        Tot += Convertnulls(ValutazioneComportamento.Value, 1)
        Tot += Convertnulls(ValutazioneArea.Value, 1)
        ValutazioneTotaleRischioClienti.Text = Tot
        TotaleTipo.Text = Tot
        TotaleFinale.Text = Val(ValutazioneTotaleRischioPrestazione.Text) + Val(ValutazioneTotaleRischioClienti.Text)

        If Val(TotaleFinale.Text) <= 18 Then
            valutazione.Text = "Basso"
        ElseIf Val(TotaleFinale.Text) >= 19 And Val(TotaleFinale.Text) <= 25 Then
            valutazione.Text = "Medio"
        ElseIf Val(TotaleFinale.Text) >= 26 Then
            valutazione.Text = "Alto"
        End If
    End Sub


    ''' <summary>
    ''' Sets up the beneficial-owner grid from the Default.xml layout in DirLayout, with a filter
    ''' row and no group-by box. Updates are allowed only when EditMode is not None.
    ''' </summary>
    Private Sub InitTitolari()
        Try
            UltraGrid2.DisplayLayout.LoadFromXml(Path.Combine(DirLayout, "Default.xml"))
            UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            If Me.EditMode <> DataEditMode.None Then
                UltraGrid2.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
            End If

            'Titolari
            GestioneColonneTitolari(UltraGrid2)
            'Creo la dataview che conterrà i dati 
            DT.Tables.Add("ComodoTitolari")
            DT.Tables("ComodoTitolari").Columns.Add("Cognome", Type.GetType("System.String"))
            DT.Tables("ComodoTitolari").Columns.Add("Nome", Type.GetType("System.String"))
            DT.Tables("ComodoTitolari").Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT.Tables("ComodoTitolari").Columns.Add("QuotaPartecipazione", Type.GetType("System.Double"))
            DT.Tables("ComodoTitolari").Columns.Add("Note", Type.GetType("System.String"))

            Dim MyDataViewManager As New DataViewManager(DT)
            DVTitolari = MyDataViewManager.CreateDataView(DT.Tables(1))
            UltraGrid2.DataSource = DVTitolari
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

End Class
