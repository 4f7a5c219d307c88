' Fills and configures the client grids of the Prestazione form and computes its risk total.
' InitClienti loads a shared layout into three grids and binds each one to a fresh single-table
' DataSet (DT, DT2, DT3) with matching columns. ScriviRigaClienti3 then appends one row to DT3 for
' each Tabella record, so InitClienti must run first. TrovaCliente returns an open Tabella
' positioned on a client record, and it searches the provisional table first. Six score controls
' each recompute the risk total when they change, and the registration date turns one tab page on
' or off when it loses focus.
Imports CometaClass

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one DT3 row from the current record of Nominativi. The buffer order matches the DT3
    ''' columns created in InitClienti: flag, two name parts, address, comune, stato, codice
    ''' fiscale, partita IVA and id. Nothing is added when Nominativi is Nothing.
    ''' </summary>
    Private Sub ScriviRigaClienti3(ByVal Nominativi As Tabella, ByVal Acquirentecheoperapercontodi As Boolean)
        Try
            Dim R As DataRow

            Dim RS As Recordset
            Dim RS2 As Recordset

            If Nominativi Is Nothing Then
                Return
            End If
            ' Both lookup recordsets are opened and closed on every call, so writing many rows
            ' repeats these two queries once per row.
            RS = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            RS2 = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            Dim RowBuf(8) As Object
            RowBuf(0) = Acquirentecheoperapercontodi
            ' Tipo is compared in upper case, so "p" and "P" both select the personal-name fields.
            ' A Tipo other than P or S leaves both name slots Nothing, and those cells become null
            ' in the row.
            If UCase(Convertnulls(Nominativi.Campi("Tipo"), "")) = "P" Then
                RowBuf(1) = Convertnulls(Nominativi.Campi("Cognome"), "")
                RowBuf(2) = Convertnulls(Nominativi.Campi("Nome"), "")
            End If
            If UCase(Convertnulls(Nominativi.Campi("Tipo"), "")) = "S" Then
                RowBuf(1) = Convertnulls(Nominativi.Campi("RagioneSociale1"), "")
                RowBuf(2) = Convertnulls(Nominativi.Campi("RagioneSociale2"), "")
            End If

            RowBuf(3) = Convertnulls(Nominativi.Campi("Indirizzo"), "")

            ' A null Comune becomes 0 in the filter, for example "Codice = 0". When no Comuni row
            ' matches, the free-text ComuneEstero is used instead. If that is also empty, the
            ' Comune cell stays null.
            R = RS.FindRow("Codice = " & Convertnulls(Nominativi.Campi("Comune"), 0))
            If Not R Is Nothing Then
                RowBuf(4) = Convertnulls(R("Descrizione"), "")
            Else
                'Cerco tra i comuni esteri
                If Convertnulls(Nominativi.Campi("ComuneEstero"), "") <> "" Then
                    RowBuf(4) = Convertnulls(Nominativi.Campi("ComuneEstero"), "")
                End If
            End If
            ' Stato is matched on the UIC code. An unmatched or null code leaves the cell null,
            ' and there is no free-text fallback.
            R = RS2.FindRow("CodiceUIC = " & Convertnulls(Nominativi.Campi("Stato"), 0))
            If Not R Is Nothing Then
                RowBuf(5) = Convertnulls(R("Descrizione"), "")
            End If
            RowBuf(6) = Convertnulls(Nominativi.Campi("CodiceFiscale"), "")
            RowBuf(7) = Convertnulls(Nominativi.Campi("PartitaIva"), "")
            RowBuf(8) = Convertnulls(Nominativi.Campi("Codice"), 0)

            DT3.Tables(0).Rows.Add(RowBuf)

            RS.Close()
            RS = Nothing
            RS2.Close()
            RS2 = Nothing
        Catch ex As System.Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Must run before any ScriviRigaClienti3 call, because it clears DT3 and recreates the columns
    ''' that the row buffer depends on. Each Tables.Clear also drops rows written earlier, so
    ''' calling this again empties all three grids.
    ''' </summary>
    Private Sub InitClienti()
        Try
            ' The layout file is loaded first and the overrides are set afterwards, so the saved
            ' layout cannot replace the hidden group-by box or the filter row.
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            GestioneColonne2(Me.UltraGrid1)

            DT.Tables.Clear()
            DT.Tables.Add("Comodo")
            DT.Tables(0).Columns.Add("CognomeRagioneSociale1", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NomeRagioneSociale2", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Indirizzo", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Comune", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Stato", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("CodiceFiscale", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PartitaIva", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("IdNominativo", System.Type.GetType("System.Int32"))

            Dim DVM As New DataViewManager(DT)
            DV = DVM.CreateDataView(DT.Tables(0))
            Me.UltraGrid1.DataSource = DV

            UltraGrid2.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            GestioneColonne1(UltraGrid2)
            DT2.Tables.Clear()
            DT2.Tables.Add("Comodo")
            DT2.Tables(0).Columns.Add("CognomeRagioneSociale1", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("NomeRagioneSociale2", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Indirizzo", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Comune", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Stato", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("CodiceFiscale", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("PartitaIva", System.Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("IdNominativo", System.Type.GetType("System.Int32"))
            Dim DVN As New DataViewManager(DT2)
            ' DV is reassigned for each grid, so after this method it refers to the DT3 view. Each
            ' grid keeps its own view through its DataSource.
            DV = DVN.CreateDataView(DT2.Tables(0))
            Me.UltraGrid2.DataSource = DV

            UltraGrid3.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid3.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid3.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            ' The third grid becomes editable only in Edit or AddNew mode, which lets the user
            ' change cells such as the Acquirentecheoperapercontodi flag.
            If Me.EditMode <> DataEditMode.None Then
                UltraGrid3.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
            End If
            GestioneColonne3(UltraGrid3)
            DT3.Tables.Clear()
            DT3.Tables.Add("Comodo")
            DT3.Tables(0).Columns.Add("Acquirentecheoperapercontodi", System.Type.GetType("System.Boolean"))
            DT3.Tables(0).Columns.Add("CognomeRagioneSociale1", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("NomeRagioneSociale2", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Indirizzo", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Comune", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Stato", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("CodiceFiscale", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("PartitaIva", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("IdNominativo", System.Type.GetType("System.Int32"))
            Dim DVN3 As New DataViewManager(DT3)
            DV = DVN3.CreateDataView(DT3.Tables(0))
            Me.UltraGrid3.DataSource = DV

        Catch ex As System.Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Returns an open Tabella positioned on the client's record, or Nothing, and the caller owns
    ''' the returned table and must close it. The provisional table is searched first with
    ''' progressivo 1. Otherwise the regular table is searched at the highest Progressivo stored for
    ''' that Codice. Errors are shown in the Errore dialog and Nothing is returned.
    ''' </summary>
    Function TrovaCliente(ByVal ID As Long) As Tabella

        Try

            TrovaCliente = Nothing
            Dim Nominativi As Tabella
            Nominativi = DBMain.OpenTable("NominativiProvvisori", "")
            Nominativi.Index = "Primarykey"
            Nominativi.Seek("=", ID, 1, -1, -1, -1, -1, -1, -1, -1, -1)
            If Not Nominativi.NoMatch Then
                TrovaCliente = Nominativi
            Else
                Nominativi.Close()
                Dim Progressivo As Long = 0
                Dim S As String
                ' Example: with Progressivo 1, 2 and 3 stored for Codice 42, Ultimo is 3 and the
                ' seek targets (42, 3). With no rows MAX is null, so Progressivo stays 0.
                S = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
                Dim RS As Recordset = DBMain.OpenRecordset(S, "")
                If Not RS.Eof Then
                    Progressivo = Convertnulls(RS("Ultimo"), 0)
                End If
                RS.Close()
                RS = Nothing
                Nominativi = DBMain.OpenTable("Nominativi", "")
                Nominativi.Index = "Primarykey"
                Nominativi.Seek("=", ID, Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not Nominativi.NoMatch Then
                    TrovaCliente = Nominativi
                End If
            End If

            ' Only a failed lookup closes the table here; a found table is left open for the
            ' caller.
            If TrovaCliente Is Nothing Then
                Nominativi.Close()
            End If
        Catch ex As System.Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Function

#Region "    Valutazione Rischio della Prestazione   "

    ''' <summary>
    ''' Each of the six score controls triggers the same recomputation, so the total follows
    ''' whichever value changed last.
    ''' </summary>
    Private Sub ValutazioneTipologia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValutazioneTipologia.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    Private Sub ValutazioneSvolgimento_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValutazioneSvolgimento.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    Private Sub ValutazioneAmmontare_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValutazioneAmmontare.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    Private Sub ValutazioneFreqDurata_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValutazioneFreqDurata.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    Private Sub ValutazioneRagionevolezza_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValutazioneRagionevolezza.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    Private Sub ValutazioneArea_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValutazioneArea.ValueChanged
        CalcolaTotaliValutazioneRischio()
    End Sub

    ''' <summary>
    ''' Sums the six scores and counts an empty control as 1. With Tipologia 2, Svolgimento 3 and
    ''' the other four empty, the total is 2+3+4 = 9; with all six empty it is 6. The Decimal result
    ''' is written to the total box as text.
    ''' </summary>
    Private Sub CalcolaTotaliValutazioneRischio()
        Dim Totale As Decimal
        Totale = 0
        Totale = Totale + CDbl(Convertnulls(ValutazioneTipologia.Value, 1))
        Totale = Totale + CDbl(Convertnulls(ValutazioneSvolgimento.Value, 1))
        Totale = Totale + CDbl(Convertnulls(ValutazioneAmmontare.Value, 1))
        Totale = Totale + CDbl(Convertnulls(ValutazioneFreqDurata.Value, 1))
        Totale = Totale + CDbl(Convertnulls(ValutazioneRagionevolezza.Value, 1))
        Totale = Totale + CDbl(Convertnulls(ValutazioneArea.Value, 1))
        ValutazioneTotaleRischioPrestazione.Text = CStr(Totale)
    End Sub
#End Region


#Region "    Data Registrazone  "


    ''' <summary>
    ''' Disables the tab page when the registration date is after the fixed cutoff and enables it
    ''' otherwise. The check runs only on focus loss, so a value set from code does not update the
    ''' tab until the control loses focus. CDate parses the literal using the current culture's day
    ''' and month order.
    ''' </summary>
    Private Sub DataRegistrazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRegistrazione.LostFocus

        If Me.DataRegistrazione.Value > CDate("03/07/2017") Then
            UltraTabPageControl5.Enabled = False
        Else
            UltraTabPageControl5.Enabled = True
        End If

    End Sub
#End Region

    Private Sub Note_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Note.ValueChanged

    End Sub

    ''' <summary>
    ''' None keeps the third client grid read-only in InitClienti, while Edit and AddNew allow
    ''' updates.
    ''' </summary>
    Public Enum DataEditMode As Integer
        None = 0
        Edit = 1
        AddNew = 2
    End Enum
End Class
