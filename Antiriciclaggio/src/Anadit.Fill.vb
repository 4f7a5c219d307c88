' Controls the registry form's behaviour. Three CheckedChanged handlers switch the visible fields
' between company, natural person and sole-proprietorship layouts, and toolbar handlers close the
' form, validate a four-part serial number and renew the licence. The Fill helpers reload
' Infragistics combo boxes from DBMain lookup tables just before they drop down, saving the
' current Value in Tag first so the selection can be put back. The registered-office combos form a
' chain: the state decides whether the province and comune lists are used, and the chosen province
' filters the comune query. Every handler routes exceptions to the Errore dialog instead of
' letting them escape.
Imports Infragistics.Win.UltraWinGrid
Imports CometaClass
Imports ChilkatDotNet2

Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

#Region " METODI "

#Region " Metodi grafici "

    ''' <summary>
    ''' Company layout: hides the person group and shows Ditta with its label. It titles the address
    ''' group as the registered office and shows the company tax code next to the VAT number, in
    ''' place of the personal tax code.
    ''' </summary>
    Private Sub Società_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Società.CheckedChanged
        Try
            GBPersonaFisica.Visible = False
            GBsocietà.Visible = True
            Ditta.Visible = True
            UltraLabel15.Visible = True
            GroupBox10.Text = "Sede legale"
            Lab_PartitaIva.Visible = True
            PartitaIva.Visible = True
            Lab_CodiceFiscale.Visible = False
            CodiceFiscale.Visible = False
            Lab_CodiceFiscaleSocietà.Visible = True
            CodiceFiscaleSocietà.Visible = True
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Natural person layout: the person group is shown under its own title and the address group
    ''' becomes the professional domicile. Only the personal tax code is shown, with no business
    ''' name and no VAT number.
    ''' </summary>
    Private Sub Personafisica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Personafisica.CheckedChanged
        Try
            GBPersonaFisica.Visible = True
            GBsocietà.Visible = False
            Ditta.Visible = False
            UltraLabel15.Visible = False
            GroupBox10.Text = "Domicilio professionale"
            GBPersonaFisica.Text = "Persona fisica"
            Lab_PartitaIva.Visible = False
            PartitaIva.Visible = False
            Lab_CodiceFiscale.Visible = True
            CodiceFiscale.Visible = True
            Lab_CodiceFiscaleSocietà.Visible = False
            CodiceFiscaleSocietà.Visible = False
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Sole proprietorship mixes both layouts: the person group is reused under the legal
    ''' representative title, and the business name, VAT number and personal tax code are all
    ''' visible. The company tax code stays hidden.
    ''' </summary>
    Private Sub DittaIndividuale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DittaIndividuale.CheckedChanged
        Try
            GBPersonaFisica.Visible = True
            GBsocietà.Visible = False
            Ditta.Visible = True
            UltraLabel15.Visible = True
            GroupBox10.Text = "Sede legale"
            GBPersonaFisica.Text = "Legale Rappresentante"
            Lab_PartitaIva.Visible = True
            PartitaIva.Visible = True
            Lab_CodiceFiscale.Visible = True
            CodiceFiscale.Visible = True
            Lab_CodiceFiscaleSocietà.Visible = False
            CodiceFiscaleSocietà.Visible = False
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex
            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Close()
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex
            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub TSBAttivazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBAttivazione.Click
        Try
            ' The four key boxes are joined in order with no separator, and the resulting single
            ' string is what Attivazione.VerificaNserie accepts or rejects.
            Dim S As Boolean = Attivazione.VerificaNserie(TLTKey1.Text & TLTKey2.Text & TLTKey3.Text & TLTKey4.Text)

            If S Then
                ' A valid serial unlocks the first two tabs and disables the key boxes and this
                ' button, so the serial cannot be entered again from this form.
                UltraTabControl1.Tabs.Item(0).Enabled = True
                UltraTabControl1.Tabs.Item(1).Enabled = True
                TSBAttivazione.Enabled = False
                TLTKey1.Enabled = False
                TLTKey2.Enabled = False
                TLTKey3.Enabled = False
                TLTKey4.Enabled = False

                ' The demo placeholder in Ditta is cleared so the real business name can be typed;
                ' any other text is kept.
                If Ditta.Text = "VERSIONE DIMOSTRATIVA" Then
                    Ditta.Text = ""
                End If

                MsgBox("Inserire con attenzione i dati identificativi e verificarne la correttezza prima di premere il tasto registra. " & _
                      "Una volta effettuata la registrazione, per modificare i dati, sarà necessario richiedere un nuovo Numero di Serie alla Esempio Software.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox("Numero di Serie non valido.", MsgBoxStyle.Critical, Me.Text)
            End If
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex
            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub TSBRinnovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRinnovo.Click
        Try
            ' The current cursor is saved so the failure exit below can restore it after the wait
            ' cursor.
            Dim Cursore As System.Windows.Forms.Cursor = Cursor.Current
            Dim Stringa, Impronta As String

            Cursor.Current = Cursors.WaitCursor

            ' The registry string is built from DBMain, and its fingerprint comes from
            ' Attivazione.CalcolaImpronta. Both are passed with NumeroSerie to Rinnovo, whose
            ' False result stops the renewal before anything is written.
            Stringa = CalcolaStringaAnadit(DBMain)

            Impronta = Attivazione.CalcolaImpronta(Stringa)

            Dim Result As Boolean = Rinnovo(NumeroSerie, Impronta, Stringa)
            If Not Result Then
                ' On failure, a message appears only when r.Messaggio is non-null and not blank;
                ' otherwise the method returns without telling the user.
                If r.Messaggio IsNot Nothing Then
                    If r.Messaggio.Trim.Length > 0 Then
                        MsgBox(r.Messaggio, MsgBoxStyle.Critical, Me.Text)
                    End If
                End If
                Cursor.Current = Cursore
                Exit Sub
            End If

            Dim TbAnadit As CometaClass.Tabella

            ' Only the first row of Anadit in Primarykey order is edited, so the table is treated
            ' as holding a single registry record.
            TbAnadit = DBMain.OpenTable("Anadit", "")
            TbAnadit.Index = "Primarykey"
            TbAnadit.MoveFirst()
            TbAnadit.Edit()

            TbAnadit.Campi("DataScadenza") = r.DataScadenza

            ' Mid keeps at most the first 32 characters of the activation code; a shorter value is
            ' stored whole.
            TbAnadit.Campi("CodiceAttivazione") = Mid(r.Attivazione, 1, 32)
            TbAnadit.Update()
            TbAnadit.Close()
            TbAnadit = Nothing

            ' The in-memory DataScadenza is updated as well, so later reads see the new expiry
            ' without going back to the table.
            DataScadenza = r.DataScadenza

            MsgBox("Il contratto di licenza annuale è stato rinnovato. Il tuo abbonamento scadrà il " & Format(r.DataScadenza, "dd/MM/yyyy") & ".", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Provincia defaults to 0. In that case the list keeps only the blank entry, because the
    ''' comune query runs only for a positive province code. Cmb is late-bound, so any control
    ''' exposing Items, Value and Tag can be passed.
    ''' </summary>
    Private Sub FillComune(ByVal Cmb As Object, Optional ByVal Provincia As Short = 0)
        Try
            ' Value is parked in Tag because Items.Clear drops the selection. It is reassigned at
            ' the end only when the saved key is greater than 0.
            Cmb.Tag = Cmb.value

            Dim Cursore As System.Windows.Forms.Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            Cmb.Items.Clear()
            ' Key 0 with a single space is the blank choice, which is why the restore test below
            ' requires a key above 0.
            Cmb.Items.Add(0, Space(1))

            If Provincia > 0 Then
                Dim StringaSQL As String
                Dim Rs As CometaClass.Recordset

                StringaSQL = "SELECT * FROM Comuni"

                If Provincia > 0 Then
                    ' For Provincia 12 the query becomes SELECT * FROM Comuni WHERE Provincia = 12
                    ' ORDER BY Descrizione.
                    StringaSQL = StringaSQL & " WHERE Provincia = " & Provincia
                End If

                StringaSQL = StringaSQL & " ORDER BY Descrizione"
                Rs = DBMain.OpenRecordset(StringaSQL, "")
                While Not Rs.Eof
                    ' Codice becomes the item value, and ConvertNulls shows a null Descrizione as
                    ' an empty string.
                    Cmb.Items.Add(Rs.Campi("Codice"), ConvertNulls(Rs.Campi("Descrizione"), ""))
                    Rs.MoveNext()
                End While
                Rs.Close()
                Rs = Nothing
            End If

            Cursor.Current = Cursore

            If Cmb.Tag > 0 Then
                Cmb.value = Cmb.tag
            End If
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Provinces are keyed by Codice but both sorted and displayed by Sigla. As in FillComune, a
    ''' blank entry with key 0 comes first.
    ''' </summary>
    Private Sub FillProvincia(ByVal Cmb As Object)
        Try
            Cmb.Tag = Cmb.Value

            Dim Cursore As System.Windows.Forms.Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            Cmb.Items.Clear()
            Cmb.Items.Add(0, Space(1))

            Dim StringaSQL As String
            Dim Rs As CometaClass.Recordset

            StringaSQL = "SELECT * FROM Provincie ORDER BY Sigla"

            Rs = DBMain.OpenRecordset(StringaSQL, "")
            While Not Rs.Eof
                Cmb.Items.Add(Rs.Campi("Codice"), ConvertNulls(Rs.Campi("Sigla"), ""))
                Rs.MoveNext()
            End While
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cursore

            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            End If
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the province and comune lists, no blank entry is added here. Items are keyed by
    ''' CodiceUIC and shown by Descrizione.
    ''' </summary>
    Private Sub FillStato(ByVal Cmb As Object)
        Try
            Cmb.Tag = Cmb.Value

            Dim Cursore As System.Windows.Forms.Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            Cmb.Items.Clear()

            Dim StringaSQL As String
            Dim Rs As CometaClass.Recordset

            StringaSQL = "SELECT * FROM PaesiEsteri ORDER BY Descrizione"
            Rs = DBMain.OpenRecordset(StringaSQL, "")
            While Not Rs.Eof
                Cmb.Items.Add(Rs.Campi("CodiceUIC"), ConvertNulls(Rs.Campi("Descrizione"), ""))
                Rs.MoveNext()
            End While
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cursore

            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            End If
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same reload-and-restore pattern as FillStato, but bound directly to TipoOperatore and
    ''' reading Codice and Descrizione from TipiOperatori, with no blank entry.
    ''' </summary>
    Private Sub FillTipo()
        Try
            TipoOperatore.Tag = TipoOperatore.Value

            Dim Cursore As System.Windows.Forms.Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            TipoOperatore.Items.Clear()

            Dim StringaSQL As String
            Dim Rs As CometaClass.Recordset

            StringaSQL = "SELECT * FROM TipiOperatori ORDER BY Descrizione"
            Rs = DBMain.OpenRecordset(StringaSQL, "")
            While Not Rs.Eof
                TipoOperatore.Items.Add(Rs.Campi("Codice"), ConvertNulls(Rs.Campi("Descrizione"), ""))
                Rs.MoveNext()
            End While
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cursore

            If TipoOperatore.Tag > 0 Then
                TipoOperatore.Value = TipoOperatore.Tag
            End If
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reloading on every drop-down keeps the list in step with PaesiEsteri, at the cost of one
    ''' query each time it opens.
    ''' </summary>
    Private Sub StatoSedeLegale_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StatoSedeLegale.BeforeDropDown
        Try
            FillStato(StatoSedeLegale)
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub StatoSedeLegale_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoSedeLegale.ValueChanged
        Try
            ' The test uses the displayed text in upper case, so Italy is recognised only by the
            ' description ITALIA and not by its code.
            If UCase(StatoSedeLegale.Text) = "ITALIA" Then
                lblLabelProvinciaSedeLegale.Text = "Provincia/Comune"
                ProvinciaSedeLegale.Visible = True
                ComuneSedeLegale.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneSedeLegale.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            Else
                lblLabelProvinciaSedeLegale.Text = "Città"
                ' For a foreign state, the province list is emptied and hidden, and the comune
                ' combo loses its items and drop-down button, leaving it as a free-text city box.
                ProvinciaSedeLegale.Items.Clear()
                ProvinciaSedeLegale.Visible = False
                ComuneSedeLegale.Items.Clear()
                ComuneSedeLegale.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
                ComuneSedeLegale.DropDownStyle = Infragistics.Win.DropDownStyle.Default
            End If
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub ProvinciaSedeLegale_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ProvinciaSedeLegale.BeforeDropDown
        Try
            FillProvincia(ProvinciaSedeLegale)
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Committing a province immediately reloads the comune list filtered by it, then reassigns the
    ''' previously held comune key.
    ''' </summary>
    Private Sub ProvinciaSedeLegale_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaSedeLegale.SelectionChangeCommitted
        Try
            FillComune(ComuneSedeLegale, ProvinciaSedeLegale.Value)
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub ComuneSedeLegale_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneSedeLegale.BeforeDropDown
        Try
            ' When the province value is 0 (the blank item), FillComune leaves the comune list
            ' with only its blank entry.
            FillComune(ComuneSedeLegale, ProvinciaSedeLegale.Value)
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

    Private Sub StatoNascitaLegaleRappresentante_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StatoNascitaLegaleRappresentante.BeforeDropDown
        Try
            ' The legal representative's birth-state combo shares FillStato, so it gets the same
            ' list and the same reselection rule as the registered office.
            FillStato(StatoNascitaLegaleRappresentante)
        Catch ex As Exception
            Dim Dialog As New Errore
            Dialog.ex = ex

            Dialog.ShowDialog()
        End Try
    End Sub

#End Region

End Class
