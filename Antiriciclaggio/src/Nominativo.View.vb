' Gives the Nominativo form a viewing presentation and some grid and lookup setup. View first
' loads the record through Edit, then runs InitControl over the form and each listed group box and
' page, and hides or disables the editing and registration commands. GestioneColonne builds the
' five columns of a representatives grid; EditMode decides whether two of them accept edits.
' FillFormaSocietaria refills the company-form combo from the FormaSocietaria table and keeps the
' earlier selection. Each routine catches its own exceptions and shows them in an Errore dialog
' instead of passing them on.
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns what Edit returned if that was False, and True after every step succeeds; after an
    ''' exception the result is the last value assigned, so it can still be True from Edit.
    ''' </summary>
    Public Function View(ByVal ID As Long, ByVal Progressivo As Long, ByVal NominativoProvvisorio As Boolean, StatoDelNominativo As String) As Boolean
        Try
            View = Edit(ID, Progressivo, NominativoProvvisorio, StatoDelNominativo)
            ' Leaves early with False, so no control is touched when the record could not be
            ' loaded.
            If View = False Then View = View : Exit Function
            ' Each loop passes InitControl only the direct children of one container, so controls
            ' inside group boxes and pages are reached only because each container is listed here.
            For Each C In Me.Controls
                InitControl(C)
            Next
            For Each C In GBPersonaFisica.Controls
                InitControl(C)
            Next
            For Each C In GBSocietà.Controls
                InitControl(C)
            Next
            For Each C In GBDatiComuni.Controls
                InitControl(C)
            Next
            For Each C In GBResidenzaDomicilio.Controls
                InitControl(C)
            Next
            For Each C In GBPersonaFisica2.Controls
                InitControl(C)
            Next
            For Each C In GBDocumentoIdentificativo.Controls
                InitControl(C)
            Next
            For Each C In GBSesso2.Controls
                InitControl(C)
            Next
            For Each C In GBRappresentantiSocietà.Controls
                InitControl(C)
            Next
            For Each C In GBDatiIdentificazione.Controls
                InitControl(C)
            Next
            For Each C In pagDatiPrincipali.Controls
                InitControl(C)
            Next
            For Each C In grpPrestazione.Controls
                InitControl(C)
            Next
            For Each C In grpSvolgimento.Controls
                InitControl(C)
            Next
            For Each C In grpOperazione.Controls
                InitControl(C)
            Next
            For Each C In grpNaturaGiuridica.Controls
                InitControl(C)
            Next
            For Each C In grpAttSvolta.Controls
                InitControl(C)
            Next
            For Each C In grpComportamentoOperazione.Controls
                InitControl(C)
            Next
            For Each C In grpArea.Controls
                InitControl(C)
            Next
            For Each C In GBTitolariEffettivi.Controls
                InitControl(C)
            Next
            For Each C In grpTipologia.Controls
                InitControl(C)
            Next
            For Each C In grpModalitaSvolgimento.Controls
                InitControl(C)
            Next
            For Each C In grpAmmontare.Controls
                InitControl(C)
            Next
            For Each C In grpFreqDurata.Controls
                InitControl(C)
            Next
            For Each C In grpTipologia.Controls
                InitControl(C)
            Next
            For Each C In grpModalitaSvolgimento.Controls
                InitControl(C)
            Next
            For Each C In grpAmmontare.Controls
                InitControl(C)
            Next
            For Each C In grpFreqDurata.Controls
                InitControl(C)
            Next
            For Each C In grpRagionevolezza.Controls
                InitControl(C)
            Next
            For Each C In grpAreaGeoDest.Controls
                InitControl(C)
            Next

            ' With both type buttons disabled, the shown record cannot switch between the person
            ' and company layouts.
            RBPersonaFisica.Enabled = False
            RBSocietà.Enabled = False

            BTNAggiungi.Visible = False
            BTNRimuovi.Visible = False

            ' The title-holder buttons are both hidden and disabled, while the representative
            ' buttons above are only hidden.
            BTNAggiungiTitolare.Visible = False
            BTNRimuoviTitolare.Visible = False

            BTNAggiungiTitolare.Enabled = False
            BTNRimuoviTitolare.Enabled = False

            ' Hides the registration and import commands and the separators around them, so the
            ' toolbar shows no save path.
            TSBRegistra.Visible = False
            TSLLabel1.Visible = False
            ToolStripSeparator1.Visible = False
            ToolStripSeparator2.Visible = False
            ToolStripSeparator3.Visible = False
            TSBImportaDaCometa.Visible = False


            Allegati1.Visualizzazione()


            View = True
        Catch ex As Exception
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try
    End Function
    ''' <summary>
    ''' Columns are appended to band 0 in this order, each found by its Key. Clicking the name
    ''' columns and the hidden ID column selects the whole row. Only when EditMode is not None do
    ''' the two power and authorisation columns switch to edit on click.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try
            Dim C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Cognome"
            C.Key = "CognomeRagioneSociale1"
            C.Width = 220
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            C.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Nome"
            C.Key = "NomeRagioneSociale2"
            C.Width = 220
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            C.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Potere Conferito"
            C.Key = "PotereConferito"
            C.Width = 190
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            If Not EditMode = DataEditMode.None Then
                C.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If
            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = ""
            ' Hidden with zero width, this column carries the representative's ID alongside the
            ' visible fields.
            C.Key = "IDRappresentante"
            C.Width = 0
            C.Hidden = True
            C.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            C = Grid.DisplayLayout.Bands(0).Columns.Add
            C.Header.Caption = "Autorizzato per eventuale segnalazione"
            C.Key = "LegaleRappresentanteSegnalazione"
            C.Width = 276
            C.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            C.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' Shown as a checkbox; row filtering and grouping are both turned off for it.
            C.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox

            If Not EditMode = DataEditMode.None Then
                C.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If



        Catch ex As Exception
            Dim ERRORE As New Errore
            ERRORE.ex = ex
            ERRORE.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try


            ' Releases the form's table and view references before the form closes.
            DT = Nothing
            DV = Nothing


            Me.Close()
        Catch ex As Exception
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try
    End Sub

    Private Sub FillFormaSocietaria()
        Try
            ' The selection is stashed in Tag because Items.Clear below discards it; it is put
            ' back once the list is refilled.
            FormaSocietaria.Tag = FormaSocietaria.Value
            Dim N As Cursor
            ' The current cursor is saved so it can be restored after the query.
            N = Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            FormaSocietaria.Items.Clear()
            ' Key 0 with a single space is the blank choice, which also becomes the fallback
            ' selection.
            FormaSocietaria.Items.Add(0, Space(1))
            Dim Query As String
            Query = "SELECT * FROM FormaSocietaria"
            Dim ADORec As CometaClass.Recordset
            ADORec = DBMain.OpenRecordset(Query, "")

            Do While Not ADORec.Eof
                ' Null Tipo or Descrizione become empty strings. Tipo is uppercased and padded to
                ' four characters, so Tipo "srl" with Descrizione "X" gives "SRL" plus one space,
                ' then " - X".
                FormaSocietaria.Items.Add(ADORec.Campi("Codice"), UCase(Convertnulls(ADORec.Campi("Tipo"), "")) & StrDup(4 - Len(Convertnulls(ADORec.Campi("Tipo"), "")), " ") & " - " & Convertnulls(ADORec.Campi("Descrizione"), ""))
                ADORec.MoveNext()
            Loop
            ADORec.Close()
            ADORec = Nothing
            System.Windows.Forms.Cursor.Current = N

            ' A stashed key above 0 is reselected; otherwise the blank item 0 is chosen.
            If FormaSocietaria.Tag > 0 Then
                FormaSocietaria.Value = FormaSocietaria.Tag
            Else
                FormaSocietaria.Value = 0
            End If
        Catch ex As Exception
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try
    End Sub

End Class
