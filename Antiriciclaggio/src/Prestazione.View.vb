' Loads a saved risk assessment for a service into the form's radio buttons and score controls,
' puts the form into a viewing mode, and defines two column layouts for name grids. View runs Edit
' first and does nothing more if Edit returns False. On success it passes each control, including
' those inside the group boxes, to InitControl and hides the add, remove and register buttons. The
' risk-assessment fill reads one record from the provisional or the definitive table, sets the
' controls, and only then recalculates the totals.
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinTree
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Looks up the record by ID and Progressivo, maps each stored text code to one radio button
    ''' and each score to its numeric control, then calls CalcolaTotaliValutazioneRischio. The
    ''' PrestazioneProvvisoria flag decides whether the provisional or the definitive table is read.
    ''' </summary>
    Private Sub FillModelloValutazioneRischioPrestazione(ByVal ID As Long, ByVal Progressivo As Long, ByVal PrestazioneProvvisoria As Boolean)

        Dim rec As CometaClass.Tabella
        Dim campostr As String

        If PrestazioneProvvisoria = True Then
            rec = DBMain.OpenTable("PrestazioniProvvisorieValutazioneRischio", "")
        Else
            rec = DBMain.OpenTable("PrestazioniValutazioneRischio", "")

        End If
        rec.Index = "Primarykey"
        ' The two key values are passed in the order ID, Progressivo, which must match the column
        ' order of the Primarykey index.
        rec.Seek("=", ID, Progressivo)

        If rec.Eof = True Then 'caso in cui non è stata effettuata la valutazione del rischio
            ' This path closes the record itself and exits early, so
            ' CalcolaTotaliValutazioneRischio is not called and the total of 6 set here is not
            ' recalculated.
            ValutazioneTotaleRischioPrestazione.Text = 6 'le verifiche rafforzate
            rec.Close()
            rec = Nothing
            Exit Sub
        End If


        campostr = "Tipologia"
        ' A null or empty code leaves both radio buttons as they were. Any non-empty value other
        ' than "NO" selects rdbFuoriNorma.
        If Convertnulls(rec.Campi(campostr), "") <> "" Then
            If rec.Campi(campostr) = "NO" Then
                rdbNormale.Checked = True
            Else
                rdbFuoriNorma.Checked = True
            End If
        End If
        campostr = "ValutazioneTipologia"
        ' A null score is shown as 1. The same default applies to every Valutazione field below.
        ValutazioneTipologia.Value = Convertnulls(rec.Campi(campostr), 1)


        campostr = "Svolgimento"
        ' Only "PP" selects rdbPrestPersFisiche; any other non-empty code selects rdbPrestSocieta.
        If Convertnulls(rec.Campi(campostr), "") <> "" Then
            If rec.Campi(campostr) = "PP" Then
                rdbPrestPersFisiche.Checked = True
            Else
                rdbPrestSocieta.Checked = True
            End If
        End If
        campostr = "ValutazioneSvolgimento"
        ValutazioneSvolgimento.Value = Convertnulls(rec.Campi(campostr), 1)

        campostr = "Ammontare"
        If Convertnulls(rec.Campi(campostr), "") <> "" Then
            ' "BA" selects rdbBasso and "ME" selects rdbMedio. Every other non-empty code, known
            ' or not, falls through to rdbAlto.
            Select Case rec.Campi(campostr)
                Case "BA"
                    rdbBasso.Checked = True
                Case "ME"
                    rdbMedio.Checked = True
                Case Else
                    rdbAlto.Checked = True
            End Select
        End If
        campostr = "ValutazioneAmmontare"
        ValutazioneAmmontare.Value = Convertnulls(rec.Campi(campostr), 1)


        campostr = "FrequenzaDurata"
        If Convertnulls(rec.Campi(campostr), "") <> "" Then
            ' "OC" and "FR" are matched explicitly; any other non-empty code, for example "XX",
            ' checks rdbContinuativo.
            Select Case rec.Campi(campostr)
                Case "OC"
                    rdbOccasionale.Checked = True
                Case "FR"
                    rdbFrequente.Checked = True
                Case Else
                    rdbContinuativo.Checked = True
            End Select
        End If
        campostr = "ValutazioneFrequenzaDurata"
        ValutazioneFreqDurata.Value = Convertnulls(rec.Campi(campostr), 1)


        campostr = "Ragionevolezza"
        If Convertnulls(rec.Campi(campostr), "") <> "" Then
            ' Only "CC" means coherent with the client profile; any other non-empty code checks
            ' rdbNonCoerente.
            If rec.Campi(campostr) = "CC" Then
                rdbProfiloCliente.Checked = True
            Else
                rdbNonCoerente.Checked = True
            End If
        End If
        campostr = "ValutazioneRagionevolezza"
        ValutazioneRagionevolezza.Value = Convertnulls(rec.Campi(campostr), 1)

        campostr = "AreaGeografica"
        If Convertnulls(rec.Campi(campostr), "") <> "" Then
            ' "UE" and "PE" are matched explicitly; any other non-empty code selects
            ' rdbPaeseRischio.
            Select Case rec.Campi(campostr)
                Case "UE"
                    rdbUE.Checked = True
                Case "PE"
                    rdbExtraUE.Checked = True
                Case Else
                    rdbPaeseRischio.Checked = True
            End Select
        End If
        campostr = "ValutazioneAreaGeografica"
        ValutazioneArea.Value = Convertnulls(rec.Campi(campostr), 1)
        ' The record is closed before the totals are recalculated, so the recalculation works only
        ' from the controls set above.
        rec.Close()
        rec = Nothing


        ' This is reached only when a record was found, and only after all six score controls have
        ' been assigned.
        CalcolaTotaliValutazioneRischio()


    End Sub

    ''' <summary>
    ''' Returns whatever Edit returns when that is False. On success it returns True after the
    ''' control setup below. If an exception occurs, the Errore dialog is shown and the function
    ''' falls through with its default value, False.
    ''' </summary>
    Public Function View(ByVal ID As Long, ByVal Progressivo As Long, ByVal PrestazioneProvvisoria As Boolean, ByVal StatoDellaPrestazione As String) As Boolean
        Try
            View = Edit(ID, Progressivo, PrestazioneProvvisoria, StatoDellaPrestazione)
            ' When Edit fails, the controls are not passed to InitControl and the buttons stay
            ' visible.
            If View = False Then
                View = View
                Exit Function
            End If
            ' Me.Controls lists only the form's direct children, so the contents of each group box
            ' are passed to InitControl in separate loops. A new group box needs its own loop
            ' here.
            For Each Control As Object In Me.Controls
                InitControl(Control)
            Next
            For Each Control As Object In GBPrincipale.Controls
                InitControl(Control)
            Next
            For Each Control As Object In GBContratto.Controls
                InitControl(Control)
            Next
            For Each Control As Object In GBFinanziamento.Controls
                InitControl(Control)
            Next
            For Each Control As Object In grpTipologia.Controls
                InitControl(Control)
            Next
            For Each Control As Object In grpModalitaSvolgimento.Controls
                InitControl(Control)
            Next
            For Each Control As Object In grpAmmontare.Controls
                InitControl(Control)
            Next
            For Each Control As Object In grpFreqDurata.Controls
                InitControl(Control)
            Next
            For Each Control As Object In grpRagionevolezza.Controls
                InitControl(Control)
            Next
            For Each Control As Object In grpArea.Controls
                InitControl(Control)
            Next
            ' The add and remove buttons of all three lists are hidden together; hiding only some
            ' of them would leave a list editable from the view.
            BTNAggiungi.Visible = False
            BTNAggiungi2.Visible = False
            BTNAggiungi3.Visible = False

            BTNRimuovi.Visible = False
            BTNRimuovi2.Visible = False
            BTNRimuovi3.Visible = False

            TSBRegistra.Visible = False
            TSLLabel1.Visible = False
            ' Unlike the other separators, this one stays visible when the service is marked as
            ' split (Frazionata).
            ToolStripSeparator1.Visible = Frazionata.Checked
            ToolStripSeparator2.Visible = False
            ToolStripSeparator3.Visible = False

            Allegati1.Visualizzazione()

            ' BloccaTree is set only on the success path, after every control has been set up.
            BloccaTree = True
            Return True
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Appends eight columns to band 0 of the grid, in display order. Row filtering is turned off
    ''' on each visible column. The captions cover both people and companies, for example "Cognome \
    ''' Ragione Sociale 1".
    ''' </summary>
    Private Sub GestioneColonne1(ByVal Grid As UltraGrid)

        Try


            Dim Colonna As UltraGridColumn

            'Elenco delle colonne
            'Cognome\Ragione Sociale1
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Cognome \ Ragione Sociale 1"
            ' The column keys are shared with GestioneColonne2, so code that reads cells by key
            ' works with either layout.
            Colonna.Key = "CognomeRagioneSociale1"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Nome\Ragione Sociale2
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia"
            Colonna.Key = "NomeRagioneSociale2"
            Colonna.Width = 210
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Indirizzo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Indirizzo"
            Colonna.Key = "Indirizzo"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'citta
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Città"
            Colonna.Key = "Comune"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Stato (nazionalita)
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Stato"
            Colonna.Key = "Stato"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Codice_Fiscale
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Codice Fiscale"
            Colonna.Key = "CodiceFiscale"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Partita IVA
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Partita IVA"
            Colonna.Key = "PartitaIva"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'ID
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            ' The nominative identifier is kept in a hidden column with width 0, so rows can be
            ' traced back to their record without showing the ID.
            Colonna.Header.Caption = ""
            Colonna.Key = "IdNominativo"
            Colonna.Width = 0
            Colonna.Hidden = True


        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same eight columns, keys and widths as GestioneColonne1, but with person-only
    ''' captions "Cognome" and "Nome" for the first two columns.
    ''' </summary>
    Private Sub GestioneColonne2(ByVal Grid As UltraGrid)

        Try


            Dim Colonna As UltraGridColumn

            'Elenco delle colonne
            'Cognome
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Cognome"
            Colonna.Key = "CognomeRagioneSociale1"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Nome
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Nome"
            Colonna.Key = "NomeRagioneSociale2"
            Colonna.Width = 210
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Indirizzo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Indirizzo"
            Colonna.Key = "Indirizzo"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'citta
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Città"
            Colonna.Key = "Comune"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Stato (nazionalita)
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Stato"
            Colonna.Key = "Stato"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Codice_Fiscale
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Codice Fiscale"
            Colonna.Key = "CodiceFiscale"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'Partita IVA
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Partita IVA"
            Colonna.Key = "PartitaIva"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = DefaultableBoolean.False

            'ID
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            ' As in the first layout, the IdNominativo key is hidden and has width 0 but is still
            ' present for lookups by key.
            Colonna.Header.Caption = ""
            Colonna.Key = "IdNominativo"
            Colonna.Width = 0
            Colonna.Hidden = True


        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try

    End Sub

End Class
