' Keeps the beneficial-owner ("titolari") grid of the Nominativo form and scores the risk of an
' operation. Owner rows live in `DT.Tables(1)` as five values in a fixed order: Cognome, Nome,
' CodiceFiscale, QuotaPartecipazione, Note. Rows loaded from a recordset and rows added by the
' button both use that order. The grid columns are created with keys of the same names, and
' `EditMode` decides whether a click edits a cell. Changing any of the six operation scores
' recomputes the totals and the Basso/Medio/Alto rating, which also takes in the client-risk total
' shown on the form.
Imports CometaClass
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
imports System.Data.DataRow

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

#Region " Titolari effettivi "

    ''' <summary>
    ''' Copies one owner record into the owners table, turning null fields into "" or 0 so the row
    ''' holds no DBNull values; the array positions must match the column order of `DT.Tables(1)`.
    ''' </summary>
    Private Sub ScriviRigaTitolare(ByVal Nominativi As Recordset)
        Try
            Dim Metodo(4) As Object
            Metodo(0) = Convertnulls(Nominativi.Campi("Cognome"), "")
            Metodo(1) = Convertnulls(Nominativi.Campi("Nome"), "")
            Metodo(2) = Convertnulls(Nominativi.Campi("CodiceFiscale"), "")
            Metodo(3) = Convertnulls(Nominativi.Campi("QuotaPartecipazione"), 0)
            Metodo(4) = Convertnulls(Nominativi.Campi("Note"), "")

            ' Any failure here or in the reads above is shown in the Errore dialog rather than
            ' raised, so the caller carries on with the next record.
            DT.Tables(1).Rows.Add(Metodo)
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Adds five columns to band 0 whose keys match the table's field names. When `EditMode` is
    ''' anything other than None, a click on any cell opens it for editing.
    ''' </summary>
    Private Sub GestioneColonneTitolari(ByVal Grid As UltraGrid)
        Try
            Dim band As UltraGridBand = Grid.DisplayLayout.Bands(0)
            Dim col As UltraGridColumn
            col = band.Columns.Add
            col.Header.Caption = "Cognome"

            col.Key = "Cognome"
            col.Width = 220
            col.MaxLength = 35
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            If EditMode <> DataEditMode.None Then
                col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If

            col = band.Columns.Add
            col.Header.Caption = "Nome"

            col.Key = "Nome"
            col.Width = 220
            col.MaxLength = 35
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' In read-only mode this column selects the whole row on click, and the edit check
            ' just below overrides that in the other modes.
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            If EditMode <> DataEditMode.None Then
                col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If

            col = band.Columns.Add
            col.Header.Caption = "Codice Fiscale"

            col.Key = "CodiceFiscale"
            col.Width = 190
            col.MaxLength = 16
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            If EditMode <> DataEditMode.None Then
                col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If

            col = band.Columns.Add
            col.Header.Caption = "Quota %"

            ' The 0 to 100 bounds apply to each row's share separately; nothing here checks that
            ' the shares of all owners add up to 100.
            col.Key = "QuotaPartecipazione"
            col.Width = 100
            col.MaxLength = 6
            ' The shown value always has two decimals, for example 12.5 is shown as "12.50".
            col.Format = "#.00"
            col.MaxValue = 100
            col.MinValue = 0
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            If EditMode <> DataEditMode.None Then
                col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If

            col = band.Columns.Add
            col.Header.Caption = "Note"

            col.Key = "Note"
            col.Width = 220
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            If EditMode <> DataEditMode.None Then
                col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
            End If
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Appends an empty owner row in the same five-value order as `ScriviRigaTitolare`, with the
    ''' share starting at 0.
    ''' </summary>
    Private Sub BTNAggiungiTitolare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungiTitolare.Click
        Try
            Dim Metodo(4) As Object
            Metodo(0) = ""
            Metodo(1) = ""
            Metodo(2) = ""
            Metodo(3) = 0
            Metodo(4) = ""

            DT.Tables(1).Rows.Add(Metodo)

        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes only the single active row; the method does nothing when there is no active row, the
    ''' grid is empty, the row index is -1, or more than one row is selected.
    ''' </summary>
    Private Sub BTNRimuoviTitolare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuoviTitolare.Click
        Try
            If UltraGrid2.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid2.Rows.Count = 0 Then Exit Sub
            If UltraGrid2.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid2.ActiveRow Is Nothing Then
                Exit Sub
            End If

            If UltraGrid2.Selected.Rows.Count > 1 Then
                Exit Sub
            End If
            ' Passing False deletes the row without the grid's own confirmation prompt.
            UltraGrid2.ActiveRow.Delete(False)
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Answering yes enables adding and removing owners, and any other state disables them; the NO
    ''' handler below applies the same rule from the other button's side.
    ''' </summary>
    Private Sub rbTitolareEffettivoSI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTitolareEffettivoSI.CheckedChanged
        If rbTitolareEffettivoSI.Checked = True Then
            BTNAggiungiTitolare.Enabled = True
            BTNRimuoviTitolare.Enabled = True
        Else
            BTNAggiungiTitolare.Enabled = False
            BTNRimuoviTitolare.Enabled = False
        End If
    End Sub

    Private Sub rbTitolareEffettivoNO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTitolareEffettivoNO.CheckedChanged
        If rbTitolareEffettivoNO.Checked = True Then
            BTNAggiungiTitolare.Enabled = False
            BTNRimuoviTitolare.Enabled = False
        Else
            BTNAggiungiTitolare.Enabled = True
            BTNRimuoviTitolare.Enabled = True
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Each of the six score editors recomputes the totals as soon as its value changes.
    ''' </summary>
    Private Sub ValutazioneTipologia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneTipologia.ValueChanged
        CalcolaTotaliValutazioneRischioOperazione()
    End Sub

    Private Sub ValutazioneSvolgimento_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneSvolgimento.ValueChanged
        CalcolaTotaliValutazioneRischioOperazione()
    End Sub

    Private Sub ValutazioneAmmontare_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneAmmontare.ValueChanged
        CalcolaTotaliValutazioneRischioOperazione()
    End Sub

    Private Sub ValutazioneFreqDurata_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneFreqDurata.ValueChanged
        CalcolaTotaliValutazioneRischioOperazione()
    End Sub

    Private Sub ValutazioneRagionevolezza_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneRagionevolezza.ValueChanged
        CalcolaTotaliValutazioneRischioOperazione()
    End Sub

    Private Sub ValutazioneAreaOperazione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValutazioneAreaOperazione.ValueChanged
        CalcolaTotaliValutazioneRischioOperazione()
    End Sub

    ''' <summary>
    ''' Adds the six operation scores, counting an empty score as 1, shows the sum in two boxes,
    ''' then adds the client total to it and grades the result. For example, six scores of 2 give
    ''' 12; a client total of 9 makes 21, which falls in 19–25 and gives "Medio".
    ''' </summary>
    Private Sub CalcolaTotaliValutazioneRischioOperazione()

        Dim tot As Decimal = 0
        tot += Convertnulls(ValutazioneTipologia.Value, 1)
        tot += Convertnulls(ValutazioneSvolgimento.Value, 1)
        tot += Convertnulls(ValutazioneAmmontare.Value, 1)
        tot += Convertnulls(ValutazioneFreqDurata.Value, 1)
        tot += Convertnulls(ValutazioneRagionevolezza.Value, 1)
        tot += Convertnulls(ValutazioneAreaOperazione.Value, 1)
        ValutazioneTotaleRischioPrestazione.Text = tot
        TotaleOperazione.Text = tot
        ' `Val` reads the numeric prefix of each box, so a blank client total counts as 0.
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
    ''' None makes the owner grid read-only: its clicks select rows instead of editing cells.
    ''' </summary>
    Public Enum DataEditMode As Integer
        None = 0
        Edit = 1
        AddNew = 2
    End Enum

End Class
