' Drives the linked country, province and comune pickers on the Anadit form for several address
' groups: legal representative birth and residence, operating unit, operating unit dependencies,
' and the person's own birthplace. It also builds a fiscal code from birth data on request and
' prepares the dependencies grid. Each country combo loads through FillStato when opened, and its
' ValueChanged switches the group between an Italian province/comune pair and a single city field.
' Province combos load through FillProvincia, and comune combos through FillComune from the
' province value, both when a province is committed and whenever the comune list opens.
' InitDipendenze adds the grid columns through GestioneColonne, then binds the grid to a view over
' a freshly built table whose column names match those column keys.
Imports CometaClass.Tabella
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The test uses the displayed text after UCase, so "Italia" and "italia" both pick the Italian
    ''' layout, while any other text, including an empty one, takes the Else branch. For this group
    ''' the country also decides whether the first right button of the fiscal code editor is shown,
    ''' so CodiceFiscaleLegaleRappresentante_EditorButtonClick can only be reached while the birth
    ''' country reads as Italy.
    ''' </summary>
    Private Sub StatoNascitaLegaleRappresentante_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoNascitaLegaleRappresentante.ValueChanged
        Try
            If UCase(StatoNascitaLegaleRappresentante.Text) = "ITALIA" Then
                lblLabelProvinciaNascitaLegaleRappresentante.Text = "Provincia/Comune di nascita"
                ProvinciaNascitaLegaleRappresentante.Visible = True
                ' For Italy, the comune combo shows its drop-down button only on mouse enter and
                ' uses the DropDown style; the Else branch restores Always and Default.
                ComuneNascitaLegaleRappresentante.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                ComuneNascitaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
                Me.CodiceFiscaleLegaleRappresentante.ButtonsRight.Item(0).Visible = True
            Else
                lblLabelProvinciaNascitaLegaleRappresentante.Text = "Città di nascita"
                ' Leaving Italy empties both lists, so a province or comune picked earlier is
                ' dropped, and after switching back nothing is listed until BeforeDropDown loads
                ' the lists again. The comune combo then serves as the city field under the "Città
                ' di nascita" label.
                ProvinciaNascitaLegaleRappresentante.Items.Clear()
                ProvinciaNascitaLegaleRappresentante.Visible = False
                ComuneNascitaLegaleRappresentante.Items.Clear()
                ComuneNascitaLegaleRappresentante.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneNascitaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.Default
                Me.CodiceFiscaleLegaleRappresentante.ButtonsRight.Item(0).Visible = False
            End If

        Catch ex As Exception
            ' Shared error path used by every handler here: the exception is passed to an Errore
            ' form shown modally, so the handler returns normally once the form closes and the
            ' event does not propagate the exception.
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Calls FillProvincia on the province combo just before each opening of its list.
    ''' </summary>
    Private Sub ProvinciaNascitaLegaleRappresentante_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ProvinciaNascitaLegaleRappresentante.BeforeDropDown
        Try
            FillProvincia(ProvinciaNascitaLegaleRappresentante)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Committing a province rebuilds the matching comune list at once. CShort turns the province
    ''' Value into the key for FillComune; a Value that cannot be converted raises, ends in the
    ''' Catch, and FillComune is not called.
    ''' </summary>
    Private Sub ProvinciaNascitaLegaleRappresentante_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaNascitaLegaleRappresentante.SelectionChangeCommitted
        Try
            FillComune(ComuneNascitaLegaleRappresentante, CShort(ProvinciaNascitaLegaleRappresentante.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The comune list is also refilled from the province value current at opening time, so it
    ''' follows the province even when that value changed without a committed selection. With no
    ''' province chosen, a Nothing Value converts through CShort to 0.
    ''' </summary>
    Private Sub ComuneNascitaLegaleRappresentante_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneNascitaLegaleRappresentante.BeforeDropDown
        Try
            FillComune(ComuneNascitaLegaleRappresentante, CShort(ProvinciaNascitaLegaleRappresentante.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    '*====='
    '*Stato'
    '*====='
    Private Sub StatoResidenzaLegaleRappresentante_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StatoResidenzaLegaleRappresentante.BeforeDropDown
        ' Calls FillStato on the residence country combo each time its list is about to open.
        Try
            FillStato(StatoResidenzaLegaleRappresentante)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same Italy/foreign switch as the birth group, labelled "Provincia/Comune" or "Città". Unlike
    ''' the birth handler, it leaves the fiscal code editor button untouched.
    ''' </summary>
    Private Sub StatoResidenzaLegaleRappresentante_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoResidenzaLegaleRappresentante.ValueChanged
        Try
            If UCase(StatoResidenzaLegaleRappresentante.Text) = "ITALIA" Then
                lblLabelProvinciaResidenzaLegaleRappresentante.Text = "Provincia/Comune"
                ProvinciaResidenzaLegaleRappresentante.Visible = True
                ComuneResidenzaLegaleRappresentante.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                ComuneResidenzaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            Else
                lblLabelProvinciaResidenzaLegaleRappresentante.Text = "Città"
                ProvinciaResidenzaLegaleRappresentante.Items.Clear()
                ProvinciaResidenzaLegaleRappresentante.Visible = False
                ComuneResidenzaLegaleRappresentante.Items.Clear()
                ComuneResidenzaLegaleRappresentante.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneResidenzaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.Default
            End If

        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    '*========='
    '*Provincia'
    '*========='
    Private Sub ProvinciaResidenzaLegaleRappresentante_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ProvinciaResidenzaLegaleRappresentante.BeforeDropDown
        ' Province list for the residence address, loaded before each opening.
        Try
            FillProvincia(ProvinciaResidenzaLegaleRappresentante)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ProvinciaResidenzaLegaleRappresentante_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaResidenzaLegaleRappresentante.SelectionChangeCommitted
        Try
            ' Each group passes its own comune combo together with its own province value; a
            ' copied handler must change both names or it will fill another group's list.
            FillComune(ComuneResidenzaLegaleRappresentante, CShort(ProvinciaResidenzaLegaleRappresentante.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ComuneResidenzaLegaleRappresentante_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneResidenzaLegaleRappresentante.BeforeDropDown
        Try
            ' Reopening the residence comune list reloads it from
            ' ProvinciaResidenzaLegaleRappresentante, or from key 0 if no province is set.
            FillComune(ComuneResidenzaLegaleRappresentante, CShort(ProvinciaResidenzaLegaleRappresentante.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    '*======================='
    '*StatoUnitàOperativa'
    '*======================='
    Private Sub StatoUnitàOperativa_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StatoUnitàOperativa.BeforeDropDown
        ' Operating unit country, loaded through FillStato on each opening.
        Try
            FillStato(StatoUnitàOperativa)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Example: a country whose text is "Francia" hides ProvinciaUnitàOperativa, clears both lists
    ''' and relabels the field "Città"; choosing "italia" afterwards shows the province combo again,
    ''' but it stays empty until opened.
    ''' </summary>
    Private Sub StatoUnitàOperativa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoUnitàOperativa.ValueChanged
        Try
            If UCase(StatoUnitàOperativa.Text) = "ITALIA" Then
                lblLabelProvinciaUnitàOperativa.Text = "Provincia/Comune"
                ProvinciaUnitàOperativa.Visible = True
                ComuneUnitàOperativa.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                ComuneUnitàOperativa.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            Else
                lblLabelProvinciaUnitàOperativa.Text = "Città"
                ProvinciaUnitàOperativa.Items.Clear()
                ProvinciaUnitàOperativa.Visible = False
                ComuneUnitàOperativa.Items.Clear()
                ComuneUnitàOperativa.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneUnitàOperativa.DropDownStyle = Infragistics.Win.DropDownStyle.Default
            End If

        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    '*========================='
    '*Provincia UnitàOperativa'
    '*========================='
    Private Sub ProvinciaUnitàOperativa_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ProvinciaUnitàOperativa.BeforeDropDown
        Try
            ' Province list of the operating unit, requested from FillProvincia just before it
            ' opens.
            FillProvincia(ProvinciaUnitàOperativa)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ProvinciaUnitàOperativa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaUnitàOperativa.SelectionChangeCommitted
        Try
            ' Comune list of the operating unit rebuilt for the committed province key.
            FillComune(ComuneUnitàOperativa, CShort(ProvinciaUnitàOperativa.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ComuneUnitàOperativa_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneUnitàOperativa.BeforeDropDown
        Try
            ' Opening the operating unit comune list reloads it from the province currently in
            ' ProvinciaUnitàOperativa.
            FillComune(ComuneUnitàOperativa, CShort(ProvinciaUnitàOperativa.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    '*==================================='
    '*Stato UnitàOperativa Dipendenze
    '*==================================='
    Private Sub StatoUnitàOperativaDipendenze_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StatoUnitàOperativaDipendenze.BeforeDropDown
        ' Country list for the dependencies address, loaded through FillStato on each opening.
        Try
            FillStato(StatoUnitàOperativaDipendenze)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub StatoUnitàOperativaDipendenze_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoUnitàOperativaDipendenze.ValueChanged
        Try
            ' Same switch as above for the dependencies group: Italy shows the province combo; any
            ' other text hides it and empties both lists.
            If UCase(StatoUnitàOperativaDipendenze.Text) = "ITALIA" Then
                lblLabelProvinciaUnitàOperativaDipendenze.Text = "Provincia/Comune"
                ProvinciaUnitàOperativaDipendenze.Visible = True
                ComuneUnitàOperativaDipendenze.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                ComuneUnitàOperativaDipendenze.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            Else
                lblLabelProvinciaUnitàOperativaDipendenze.Text = "Città"
                ProvinciaUnitàOperativaDipendenze.Items.Clear()
                ProvinciaUnitàOperativaDipendenze.Visible = False
                ComuneUnitàOperativaDipendenze.Items.Clear()
                ComuneUnitàOperativaDipendenze.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneUnitàOperativaDipendenze.DropDownStyle = Infragistics.Win.DropDownStyle.Default
            End If

        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    '*==================================='
    '*Provincia UnitàOperativa Dipendenze'
    '*==================================='
    Private Sub ProvinciaUnitàOperativaDipendenze_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ProvinciaUnitàOperativaDipendenze.BeforeDropDown
        Try
            ' Dependencies province list, loaded before each opening.
            FillProvincia(ProvinciaUnitàOperativaDipendenze)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ProvinciaUnitàOperativaDipendenze_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaUnitàOperativaDipendenze.SelectionChangeCommitted
        Try
            ' The dependencies comune list is refilled as soon as a province is committed.
            FillComune(ComuneUnitàOperativaDipendenze, CShort(ProvinciaUnitàOperativaDipendenze.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ComuneUnitàOperativaDipendenze_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneUnitàOperativaDipendenze.BeforeDropDown
        Try
            ' Refilled again on opening, from ProvinciaUnitàOperativaDipendenze, so it matches the
            ' province shown at that moment.
            FillComune(ComuneUnitàOperativaDipendenze, CShort(ProvinciaUnitàOperativaDipendenze.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub Stato_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Stato.BeforeDropDown
        Try
            ' Country of birth of the person, loaded on each opening.
            FillStato(Stato)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub Stato_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.ValueChanged
        Try
            ' Same birthplace switch as for the legal representative, but no fiscal code button is
            ' toggled here. The CodiceFiscale button therefore stays usable for a foreign birth,
            ' where the comune combo has been emptied.
            If UCase(Stato.Text) = "ITALIA" Then
                lblLabelProvinciaNascita.Text = "Provincia/Comune di nascita"
                ProvinciaNascita.Visible = True
                ComuneNascita.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            Else
                lblLabelProvinciaNascita.Text = "Città di nascita"
                ProvinciaNascita.Items.Clear()
                ProvinciaNascita.Visible = False
                ComuneNascita.Items.Clear()
                ComuneNascita.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.Default
            End If

        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ProvinciaNascita_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ProvinciaNascita.BeforeDropDown
        Try
            ' Birth province list for the person, loaded just before it opens.
            FillProvincia(ProvinciaNascita)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ProvinciaNascita_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaNascita.SelectionChangeCommitted
        Try
            ' A committed birth province immediately reloads ComuneNascita.
            FillComune(ComuneNascita, CShort(ProvinciaNascita.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub ComuneNascita_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComuneNascita.BeforeDropDown
        Try
            ' Reopening ComuneNascita reloads it from ProvinciaNascita; with no province, CShort
            ' of Nothing gives key 0.
            FillComune(ComuneNascita, CShort(ProvinciaNascita.Value))
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the birth comune's cadastral code from the Comuni table, then builds a CodiceFiscale
    ''' object from surname, name, birth date, that code, the comune text and sex. VisualizzaCF is
    ''' run on it, and RiportaCF is copied into the editor only when it is not Nothing; otherwise
    ''' the editor keeps its current text.
    ''' </summary>
    Private Sub CodiceFiscale_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles CodiceFiscale.EditorButtonClick
        Try
            Dim objCF As CodiceFiscale
            Dim CodCatastale As String = ""
            Dim objTab As CometaClass.Tabella
            objTab = DBMain.OpenTable("Comuni", "")
            objTab.Index = "Primarykey"
            ' The seek key is the comune combo's Value, or 0 when nothing is selected. A key with
            ' no matching row leaves Eof true and CodCatastale empty, and the empty string is
            ' still handed to the CodiceFiscale constructor.
            objTab.Seek("=", IIf(ComuneNascita.Value Is Nothing, 0, ComuneNascita.Value))
            If Not objTab.Eof Then CodCatastale = objTab.Campi("CodCatastale")
            ' The table is closed and released before the fiscal code object is created, so it is
            ' not left open while VisualizzaCF runs.
            objTab.Close()
            objTab = Nothing
            ' Sex depends on SessoF alone: checked gives "F", and anything else, including neither
            ' option being checked, gives "M".
            objCF = New CodiceFiscale(Cognome.Text, Nome.Text, DataNascita.Value, CodCatastale, ComuneNascita.Text, IIf(SessoF.Checked = True, "F", "M"))
            objCF.VisualizzaCF()
            ' The Me qualifier names the form's editor here, not the type used to declare objCF.
            If objCF.RiportaCF IsNot Nothing Then Me.CodiceFiscale.Text = objCF.RiportaCF
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for the legal representative, drawing on its own name, birth date, comune and
    ''' SessoFLegaleRapp fields. Its button is hidden by
    ''' StatoNascitaLegaleRappresentante_ValueChanged whenever the birth country is not Italy.
    ''' </summary>
    Private Sub CodiceFiscaleLegaleRappresentante_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles CodiceFiscaleLegaleRappresentante.EditorButtonClick
        Try
            Dim objCF As CodiceFiscale
            Dim CodCatastale As String = ""
            Dim objTab As CometaClass.Tabella
            objTab = DBMain.OpenTable("Comuni", "")
            objTab.Index = "Primarykey"
            objTab.Seek("=", IIf(ComuneNascitaLegaleRappresentante.Value Is Nothing, 0, ComuneNascitaLegaleRappresentante.Value))
            If Not objTab.Eof Then CodCatastale = objTab.Campi("CodCatastale")
            objTab.Close()
            objTab = Nothing
            objCF = New CodiceFiscale(CognomeLegaleRappresentante.Text, NomeLegaleRappresentante.Text, DataNascitaLegaleRappresentante.Value, CodCatastale, ComuneNascitaLegaleRappresentante.Text, IIf(SessoFLegaleRapp.Checked = True, "F", "M"))
            objCF.VisualizzaCF()
            If objCF.RiportaCF IsNot Nothing Then CodiceFiscaleLegaleRappresentante.Text = objCF.RiportaCF
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Adds nine columns to band 0 of the given grid, keyed exactly like the nine columns that
    ''' InitDipendenze creates in the Comodo table.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try
            Dim C As UltraGridColumn

            ' The four visible text columns come first. Their widths of 100, 40, 330 and 233, plus
            ' 170 for Predefinita, give a visible width of 873.
            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Indirizzo"
            C.Key = "Indirizzo"
            C.Width = 100
            ' Row filtering is turned off on each column added here, so although InitDipendenze
            ' sets a filter row for the band, none of these columns offers a filter.
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Provincia"
            C.Key = "Provincia"
            C.Width = 40
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False


            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Comune"
            C.Key = "Comune"
            C.Width = 330
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Stato"
            C.Key = "Stato"
            C.Width = 233
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            C = Grid.DisplayLayout.Bands(0).Columns.Add
            ' The three location ids and Progressivo are hidden with zero width: they are kept in
            ' each row of the table but never displayed.
            C.Header.Caption = "ProvinciaUnitàOperativa"
            C.Key = "ProvinciaUnitàOperativa"
            C.Width = 0
            C.Hidden = True
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "ComuneUnitàOperativa"
            C.Key = "ComuneUnitàOperativa"
            C.Width = 0
            C.Hidden = True
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "StatoUnitàOperativa"
            C.Key = "StatoUnitàOperativa"
            C.Width = 0
            C.Hidden = True
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Progressivo"
            C.Key = "Progressivo"
            C.Width = 0
            C.Hidden = True
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False


            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Predefinita nelle prestazioni"
            C.Key = "Predefinita"
            C.Width = 170
            C.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' Predefinita is shown as a check box that enters edit mode on a single click;
            ' grouping by it is disabled as well.
            C.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            C.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares UltraGrid1 for the dependencies: applies the saved layout, adds the columns,
    ''' rebuilds the single table named Comodo and binds the grid to a view of it.
    ''' </summary>
    Private Sub InitDipendenze()
        Try
            ' The XML layout is loaded first, so the group-by box, filter row and update settings
            ' applied after it take precedence over whatever the file contains.
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
            ' Columns are added before DataSource is set, so the grid already holds those keys
            ' when the view is bound.
            GestioneColonne(UltraGrid1)
            ' Clearing first keeps Comodo at index 0, which the following lines rely on, and
            ' prevents a DuplicateNameException from adding a second table named Comodo on a
            ' repeated call.
            DT.Tables.Clear()
            DT.Tables.Add("Comodo")
            DT.Tables.Item(0).Columns.Add("Indirizzo", System.Type.GetType("System.String"))
            DT.Tables.Item(0).Columns.Add("Provincia", System.Type.GetType("System.String"))
            DT.Tables.Item(0).Columns.Add("Comune", System.Type.GetType("System.String"))
            DT.Tables.Item(0).Columns.Add("Stato", System.Type.GetType("System.String"))
            ' The four id columns are Int32 and Predefinita is Boolean, matching the grid's hidden
            ' columns and its check-box column; the four display columns are strings.
            DT.Tables.Item(0).Columns.Add("ProvinciaUnitàOperativa", System.Type.GetType("System.Int32"))
            DT.Tables.Item(0).Columns.Add("ComuneUnitàOperativa", System.Type.GetType("System.Int32"))
            DT.Tables.Item(0).Columns.Add("StatoUnitàOperativa", System.Type.GetType("System.Int32"))
            DT.Tables.Item(0).Columns.Add("Progressivo", System.Type.GetType("System.Int32"))
            DT.Tables.Item(0).Columns.Add("Predefinita", System.Type.GetType("System.Boolean"))

            ' DV holds the same view that becomes the grid's DataSource, so rows added to the
            ' Comodo table appear in the grid through it.
            Dim DVM As New DataViewManager(DT)
            DV = DVM.CreateDataView(DT.Tables(0))
            UltraGrid1.DataSource = DV


        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub


End Class
