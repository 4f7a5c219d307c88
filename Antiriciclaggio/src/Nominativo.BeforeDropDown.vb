' Keeps the lists and layout of the Nominativo form in step with the database and with the user's
' choices. Each BeforeDropDown handler refills its combo box just before it opens. Choosing a
' province reloads the matching municipality list. Changing a country, or the identification type,
' switches labels, field styles and highlighted fields. Load sets defaults for a new record and
' binds the representatives grid to a fresh DataView. Most handlers catch any exception and show
' it in the Errore dialog instead of letting it propagate.
Imports CometaClass
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports System.IO
Imports Infragistics.Win
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cmb is typed Object and used late-bound, so any control with Tag, Value and Items can be
    ''' passed. The current Value is parked in Tag before Items.Clear wipes the selection, and it is
    ''' put back after the reload. Example: with Value 3 before opening, the list is rebuilt and 3
    ''' is selected again. A saved value that is not above zero selects the blank entry with key 0
    ''' instead.
    ''' </summary>
    Private Sub FillTipologiaOperatore(ByVal Cmb As Object)
        Try
            Cmb.Tag = Cmb.Value

            Dim oldCursor As Cursor

            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Cmb.Items.Clear()
            ' The key-0 blank entry is the "no choice" item, and it is what Value = 0 selects
            ' after the reload.
            Cmb.Items.Add(0, Space(1))

            Dim StrSQL As String
            StrSQL = "SELECT * FROM TipiOperatori ORDER BY Descrizione"
            Dim rec As Recordset

            ' Rows come from TipiOperatori sorted by Descrizione. A null description is added as
            ' empty text through ConvertNulls, and each row's Codice is used as the item key.
            rec = DBMain.OpenRecordset(StrSQL, "")
            Do While Not rec.Eof
                Cmb.Items.Add(rec("Codice"), ConvertNulls(rec("Descrizione"), ""))
                rec.MoveNext()
            Loop
            rec.Close()
            rec = Nothing
            Cursor.Current = oldCursor
            ' The restore runs after the loop, so a saved code that is no longer in TipiOperatori
            ' is assigned to a list that no longer contains it.
            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            Else
                Cmb.Value = 0
            End If

        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The lists are reloaded on every opening, so rows added to the lookup tables while the form
    ''' is open appear without reopening the form.
    ''' </summary>
    Private Sub FormaSocietaria_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FormaSocietaria.BeforeDropDown
        Try
            FillFormaSocietaria()
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub Stato_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Stato.BeforeDropDown
        Try
            FillStato(Stato)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    Private Sub StatoNascita_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StatoNascita.BeforeDropDown
        Try

            FillStato(StatoNascita)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub TipoDocumento_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TipoDocumento.BeforeDropDown
        Try
            FillTipoDocumento()
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    Private Sub TipoIdentificazione_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TipoIdentificazione.BeforeDropDown
        Try
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Each municipality combo is filtered by its own province combo. The pairs are
    ''' Provincia/Comune, Provincia2/ComuneNascita and Provincia3/DocumentoRilasciatodalComune.
    ''' </summary>
    Private Sub Comune_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Comune.BeforeDropDown
        Try

            FillComune(Comune, Provincia.Value)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub ComuneNascita_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneNascita.BeforeDropDown
        Try
            FillComune(ComuneNascita, Provincia2.Value)

        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub DocumentoRilasciatodalComune_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DocumentoRilasciatodalComune.BeforeDropDown
        Try
            FillComune(DocumentoRilasciatodalComune, Provincia3.Value)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The three province combos share FillProvincia and differ only in the control that is
    ''' refilled.
    ''' </summary>
    Private Sub Provincia_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Provincia.BeforeDropDown
        Try
            FillProvincia(Provincia)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    Private Sub Provincia2_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Provincia2.BeforeDropDown
        Try
            FillProvincia(Provincia2)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub Provincia3_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Provincia3.BeforeDropDown
        Try
            FillProvincia(Provincia3)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' IdentificatoDa lists the records loaded by FillCollaboratori.
    ''' </summary>
    Private Sub IdentificatoDa_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles IdentificatoDa.BeforeDropDown
        Try
            FillCollaboratori()
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Both operator-type combos go through FillTipologiaOperatore, so each keeps its own selection
    ''' across the reload.
    ''' </summary>
    Private Sub TipologiaOperatore1_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TipologiaOperatore1.BeforeDropDown
        Try
            FillTipologiaOperatore(TipologiaOperatore1)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub TipologiaOperatore2_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TipologiaOperatore2.BeforeDropDown
        Try
            FillTipologiaOperatore(TipologiaOperatore2)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' This makes the same FillComune call as Comune_BeforeDropDown, refreshing the municipality
    ''' list as soon as a province is committed.
    ''' </summary>
    Private Sub Provincia_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            FillComune(Comune, Provincia.Value)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub Provincia2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia2.SelectionChangeCommitted
        Try
            FillComune(ComuneNascita, Provincia2.Value)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub Provincia3_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia3.SelectionChangeCommitted
        Try
            FillComune(DocumentoRilasciatodalComune, Provincia3.Value)
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The test uses the displayed text, uppercased, not the item key. For Italy, the province is
    ''' shown, the municipality becomes a pick-only list and PartitaIva accepts 11 characters. For
    ''' any other country, the label reads "Città", the province is hidden, the municipality becomes
    ''' free text without a button and PartitaIva accepts 18 characters.
    ''' </summary>
    Private Sub Stato_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.ValueChanged
        Try
            If UCase(Stato.Text) = "ITALIA" Then
                lblLabelComune.Text = "Comune"
                lblLabelProvincia.Visible = True
                Provincia.Visible = True
                Comune.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                Comune.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
                PartitaIva.MaxLength = 11
            Else
                lblLabelComune.Text = "Città"
                lblLabelProvincia.Visible = False
                ' Both lists are emptied so that Italian provinces and municipalities are not left
                ' behind in fields that now hold free text.
                Provincia.Items.Clear()
                Provincia.Visible = False
                Comune.Items.Clear()
                Comune.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
                Comune.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
                PartitaIva.MaxLength = 18
            End If
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' This mirrors Stato_ValueChanged for the birth fields. It also shows the first right-hand
    ''' button of CodiceFiscale only for Italy, because that button looks up the birth
    ''' municipality's cadastral code in Comuni.
    ''' </summary>
    Private Sub StatoNascita_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoNascita.ValueChanged
        Try
            If UCase(StatoNascita.Text) = "ITALIA" Then
                lblLabelComuneNascita.Text = "Comune di nascita"
                lblLabelProvinciaNascita.Visible = True
                Provincia2.Visible = True
                ComuneNascita.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
                CodiceFiscale.ButtonsRight(0).Visible = True

            Else
                lblLabelComuneNascita.Text = "Città di nascita"
                lblLabelProvinciaNascita.Visible = False
                Provincia2.Items.Clear()
                Provincia2.Visible = False
                ComuneNascita.Items.Clear()
                ComuneNascita.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
                ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
                CodiceFiscale.ButtonsRight(0).Visible = False
            End If
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Try block, so an exception here is not routed to Errore. Value "A"
    ''' highlights the four document fields, and any other value turns them white. IdentificatoIl is
    ''' highlighted unless the value is "0". Example: "A" highlights all five fields, "0" highlights
    ''' none, and any other value highlights only IdentificatoIl.
    ''' </summary>
    Private Sub TipoIdentificazione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoIdentificazione.ValueChanged
        If TipoIdentificazione.Value = "A" Then
            TipoDocumento.Appearance.BackColor = Color.LightGoldenrodYellow
            NumeroDocumento.Appearance.BackColor = Color.LightGoldenrodYellow
            DataRilascioDocumento.Appearance.BackColor = Color.LightGoldenrodYellow
            DocumentoRilasciatoda.Appearance.BackColor = Color.LightGoldenrodYellow
        Else
            TipoDocumento.Appearance.BackColor = Color.White
            NumeroDocumento.Appearance.BackColor = Color.White
            DataRilascioDocumento.Appearance.BackColor = Color.White
            DocumentoRilasciatoda.Appearance.BackColor = Color.White
        End If
        If TipoIdentificazione.Value = "0" Then
            IdentificatoIl.Appearance.BackColor = Color.White
        Else
            IdentificatoIl.Appearance.BackColor = Color.LightGoldenrodYellow
        End If
    End Sub

    ''' <summary>
    ''' An unset value and the blank key-0 entry both exit before any query runs. The postal code is
    ''' written only when CAP is empty after trimming, so a code the user has typed is never
    ''' overwritten.
    ''' </summary>
    Private Sub Comune_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.SelectionChangeCommitted
        Try
            If Comune.Value Is Nothing Then Exit Sub
            If Comune.Value = 0 Then Exit Sub
            Dim rec As Recordset
            Dim StrSQL As String
            ' The municipality key is concatenated straight into the SQL text.
            StrSQL = "SELECT Cap FROM Comuni WHERE Codice = " & Comune.Value
            rec = DBMain.OpenRecordset(StrSQL, "")
            If Not rec.Eof Then
                rec.MoveFirst()
                If CAP.Text.Trim.Length = 0 Then CAP.Text = ConvertNulls(rec("Cap"), "")
            End If
            rec.Close()
            rec = Nothing
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Scaling and centering run first so that the later field setup works on the final layout. The
    ''' help file is resolved from DirHelp.
    ''' </summary>
    Private Sub Nominativo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ScaleMe(Me)
            CenterObject(tabModelloValutazioneRischio, Me.Bounds.Size)
            HelpProvider1.HelpNamespace = Path.Combine(DirHelp, "Antiriciclaggio.chm")

            ' This branch covers a new record whose state is not "E". Both country combos are
            ' seeded with the single item key 86 "ITALIA" and selected. That selection drives the
            ' ValueChanged handlers above into the Italian layout. The dates are cleared, the
            ' privacy flags are reset and the record is marked provisional.
            If EditMode = Nominativo.DataEditMode.AddNew And Not UCase(StatoDelNominativo) = "E" Then
                InitRappresentanti()
                InitTitolari()
                RBPersonaFisica.Checked = True
                DataCostituzioneSocietà.Value = Nothing
                Natoil.Value = Nothing
                DataRilascioDocumento.Value = Nothing
                ValidoFinoA.Value = Nothing
                IdentificatoIl.Value = Nothing
                DataRettifica.Value = Nothing
                Stato.Items.Add(86, "ITALIA")
                Stato.SelectedIndex = 0
                StatoNascita.Items.Add(86, "ITALIA")
                StatoNascita.SelectedIndex = 0
                TipoSocietà.Value = "NS"
                StampatoPrivacy = False
                DataStampatoPrivacy = Nothing
                NominativoProvvisorio = True
                Nome.Select()
            End If
            ' A new record in state "E" keeps its field values. Only the focus is set, to the
            ' first name field for a natural person or to the company name field otherwise.
            If EditMode = Nominativo.DataEditMode.AddNew And UCase(StatoDelNominativo) = "E" Then
                If RBPersonaFisica.Checked Then
                    Nome.Select()
                Else
                    RagioneSociale1.Select()
                End If
            End If


            ' This runs in every edit mode, so TipoIdentificazione has its list even though its
            ' BeforeDropDown handler refills nothing.
            FillTipoIdentificazione()
            Allegati1.ScaleMe()

        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' The grid layout comes from Default.xml in DirLayout, with the group-by box hidden and filter
    ''' icons in the headers. Editing is allowed when EditMode is nonzero. DT is then rebuilt as a
    ''' single empty table named "Comodo" with five columns, which discards any earlier rows.
    ''' </summary>
    Private Sub InitRappresentanti()
        Try
            Me.UltraGrid1.DisplayLayout.LoadFromXml(Path.Combine(DirLayout, "Default.xml"))
            Me.UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.FilterUIType = FilterUIType.HeaderIcons
            If EditMode <> 0 Then Me.UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True

            GestioneColonne(UltraGrid1)

            DT.Tables.Clear()
            DT.Tables.Add("Comodo")
            DT.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PotereConferito", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("IDRappresentante", Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("LegaleRappresentanteSegnalazione", Type.GetType("System.Boolean"))
            ' The grid is bound to a DataView created through a DataViewManager over DT. DV stays
            ' available to other code as the grid's data source.
            Dim DVM As New DataViewManager(DT)
            DV = DVM.CreateDataView(DT.Tables(0))
            Me.UltraGrid1.DataSource = DV

        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The birth municipality is looked up in Comuni by primary key, using 0 when no municipality
    ''' is chosen, to read its CodCatastale. The lookup sits in its own Try/Finally so the table is
    ''' closed even if the seek fails. If no row matches, an empty cadastral code is passed on.
    ''' </summary>
    Private Sub CodiceFiscale_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles CodiceFiscale.EditorButtonClick
        Try
            Dim codCatastale As String = ""
            Dim tb As Tabella
            tb = DBMain.OpenTable("Comuni", "")
            Try
                tb.Index = "Primarykey"
                tb.Seek("=", IIf(ComuneNascita.Value Is Nothing, 0, ComuneNascita.Value), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not tb.Eof Then
                    codCatastale = tb("CodCatastale")
                End If
            Finally
                tb.Close()
            End Try
            tb = Nothing


            ' Sex is "F" when SessoDocumentoF is checked and "M" otherwise. The birth
            ' municipality's text is passed alongside its cadastral code.
            Dim frm As New CodiceFiscale(Cognome.Text, Nome.Text, Natoil.Value, codCatastale, ComuneNascita.Text, If(SessoDocumentoF.Checked, "F", "M"))
            frm.VisualizzaCF()
            ' The tax code is copied into the field only when the calculator returns a value, so
            ' cancelling it leaves the existing code untouched.
            If frm.RiportaCF IsNot Nothing Then CodiceFiscale.Text = frm.RiportaCF
        Catch ex As Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

End Class
