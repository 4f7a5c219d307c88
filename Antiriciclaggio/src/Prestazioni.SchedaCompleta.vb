' Prints a full record sheet, with names, for the single row selected in UltraGrid1. The click
' handler loads that record's rows from the provisional or the final table, depending on the row.
' It gathers the client, on-behalf-of and counterparty ids and the registration's anomaly
' descriptions into form-level arrays, then opens a maximised preview of PrintDocument4. The
' PrintPage handler passes that flag, the recordset and the arrays to the print routine, so they
' must be filled and the recordset rewound before the preview opens. EndPrint calls the closing
' routine.
Imports CometaClass
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Prestazioni
  Inherits System.Windows.Forms.Form

  Friend WithEvents PrintDocument4 As System.Drawing.Printing.PrintDocument

  Private Sub SchedaCompletaconStampaNominativiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchedaCompletaconStampaNominativiToolStripMenuItem.Click
    Dim strSQL As String

    Dim PosCliente As Short
    Dim PosPerContoDi As Short
    Dim PosControparte As Short
    Dim PosAnomalie As Short

    Dim tbAnomDesc As Tabella
    Dim tbAnomDett As Tabella
    Dim DescrizioneAnomalia As String


    Try
      TipoStampa = "SC"

      If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
      If UltraGrid1.Rows.Count = 0 Then Exit Sub
      If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
      If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
      If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
      ' Child-band rows are refused while TSBNominativi is checked; otherwise a child row goes on
      ' below.
      If UltraGrid1.ActiveRow.Band.Index > 0 And TSBNominativi.Checked = True Then Exit Sub

      ' A child-band row always reads the final table; a top-band row reads the provisional table
      ' only when its Definitivo cell is null.
      If UltraGrid1.ActiveRow.Band.Index > 0 Then
        FlagProvvisorio = False
      Else
        FlagProvvisorio = IIf(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)
      End If

      strSQL = "SELECT * FROM"
      If FlagProvvisorio = True Then
        strSQL = strSQL & " PrestazioniProvvisorie"
      Else
        strSQL = strSQL & " Prestazioni"
      End If

      ' Both keys are cast to Long before concatenation, so a non-numeric cell raises an exception
      ' and reaches the error dialog.
      strSQL = strSQL & " WHERE NumRegistrazione = " & CType(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value, Long) _
        & " AND Progressivo = " & CType(UltraGrid1.ActiveRow.Cells("Progressivo").Value, Long)

      ' Ordering by ProgressivoRegistrazione fixes the order in which ids enter the arrays and
      ' rows reach the print routine.
      strSQL = strSQL & " ORDER BY ProgressivoRegistrazione"
      rcStampaPrestazioni = DBMain.OpenRecordset(strSQL, "")

      If rcStampaPrestazioni.Eof Then
      Else

        'QUI INZIO L'ELABORAZIONE
        arrCliente = Nothing
        ' The arrays are reset so ids from an earlier print do not carry over; an array left as
        ' Nothing means no id of that kind was found.
        arrPerContoDi = Nothing
        arrControparte = Nothing
        arrAnomalie = Nothing

        'determino il numero dei clienti per l'array
        Do While Not rcStampaPrestazioni.Eof
          ' Only positive ids are kept, with null counted as 0, and duplicates are not removed:
          ' rows with Cliente 5, null and 5 give arrCliente = {5, 5}.
          If Convertnulls(rcStampaPrestazioni("Cliente"), 0) > 0 Then
            PosCliente = 0
            If arrCliente Is Nothing Then
              PosCliente = 0
              ReDim arrCliente(PosCliente)
            Else
              PosCliente = UBound(arrCliente) + 1
              ReDim Preserve arrCliente(PosCliente)
            End If

            arrCliente(PosCliente) = CType(rcStampaPrestazioni("Cliente"), Long)
          End If


          If Convertnulls(rcStampaPrestazioni("PerContoDi"), 0) > 0 Then
            PosPerContoDi = 0
            If arrPerContoDi Is Nothing Then
              PosPerContoDi = 0
              ReDim arrPerContoDi(PosPerContoDi)
            Else
              PosPerContoDi = UBound(arrPerContoDi) + 1
              ReDim Preserve arrPerContoDi(PosPerContoDi)
            End If

            arrPerContoDi(PosPerContoDi) = CType(rcStampaPrestazioni("PerContoDi"), Long)
          End If

          If Convertnulls(rcStampaPrestazioni("Controparte"), 0) > 0 Then
            PosControparte = 0
            If arrControparte Is Nothing Then
              PosControparte = 0
              ReDim arrControparte(PosControparte)
            Else
              PosControparte = UBound(arrControparte) + 1
              ReDim Preserve arrControparte(PosControparte)
            End If

            arrControparte(PosControparte) = CType(rcStampaPrestazioni("Controparte"), Long)

          End If

          rcStampaPrestazioni.MoveNext()
        Loop


        'AGGIUNGO LE ANOMALIE PRESENTI SULLA PRESTAZIONE FINALE
        strSQL = "SELECT * FROM PrestazioniAnomalie" & " WHERE NumRegistrazione = " & CType(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value, Long)
        ' Anomalies are matched on NumRegistrazione alone, so rows with any Progressivo of the
        ' registration are included.
        Dim rcAnomalie As Recordset = DBMain.OpenRecordset(strSQL, "")

        If Not rcAnomalie.Eof Then

          PosAnomalie = 0

          tbAnomDett = DBMain.OpenTable("AnomalieDettaglio", "")
          tbAnomDett.Index = "Primarykey"

          tbAnomDesc = DBMain.OpenTable("AnomalieDescrizione", "")
          tbAnomDesc.Index = "Primarykey"

          rcAnomalie.MoveFirst()
          Do While Not rcAnomalie.Eof

            DescrizioneAnomalia = ""
            ' A zero detail code means a category-level anomaly, looked up by category and
            ' description in AnomalieDescrizione; otherwise the three-part key is looked up in
            ' AnomalieDettaglio.
            If Convertnulls(rcAnomalie("AnomaliaDettaglio"), 0) = 0 Then
              tbAnomDesc.Seek("=", Convertnulls(rcAnomalie("AnomaliaCategoria"), 0), Convertnulls(rcAnomalie("AnomaliaDescrizione"), 0))
              If Not tbAnomDesc.NoMatch Then DescrizioneAnomalia = Convertnulls(tbAnomDesc("Descrizione"), "")
            Else
              tbAnomDett.Seek("=", Convertnulls(rcAnomalie("AnomaliaCategoria"), 0), Convertnulls(rcAnomalie("AnomaliaDescrizione"), 0), Convertnulls(rcAnomalie("AnomaliaDettaglio"), 0))
              If Not tbAnomDett.NoMatch Then DescrizioneAnomalia = Convertnulls(tbAnomDett("Descrizione"), "")
            End If

            ' Anomalies with no matching entry or an empty description are skipped rather than
            ' printed blank.
            If DescrizioneAnomalia.Length > 0 Then
              If arrAnomalie Is Nothing Then
                PosAnomalie = 0
                ReDim arrAnomalie(PosAnomalie)
              Else
                PosAnomalie = UBound(arrAnomalie) + 1
                ReDim Preserve arrAnomalie(PosAnomalie)
              End If

              arrAnomalie(PosAnomalie) = " - " & DescrizioneAnomalia
            End If
            rcAnomalie.MoveNext()
          Loop

          tbAnomDett.Close()
          tbAnomDett = Nothing
          tbAnomDesc.Close()
          tbAnomDesc = Nothing
        End If

        ' This recordset is closed whether or not it returned rows; the two lookup tables are
        ' opened and closed only when it did.
        rcAnomalie.Close()
        rcAnomalie = Nothing

        ' The loop above left the recordset at Eof, so it is rewound for the page handler to read
        ' from the first row.
        rcStampaPrestazioni.MoveFirst()

        'STAMPA*****************************************************************************

        UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
        UltraPrintPreviewDialog1.Document = PrintDocument4
        PrintDialog.Document = PrintDocument4
        UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
        UltraPrintPreviewDialog1.ShowDialog(Me)
        ' Detaching the document after the modal preview closes keeps the dialog from holding it.
        UltraPrintPreviewDialog1.Document = Nothing

      End If

      ' When no record matches, the recordset is closed here without any preview.
      rcStampaPrestazioni.Close()
      rcStampaPrestazioni = Nothing


    Catch ex As Exception
      ' Any exception in the steps above is shown in the Errore dialog instead of being rethrown.
      Dim Errore As New Errore

      Errore.ex = ex
      Errore.ShowDialog()

    End Try
  End Sub


#Region "STAMPA"


  Private Sub PrintDocument4_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument4.EndPrint
    ' Runs once after the last page of the preview or the print.
    FineStampaStampaSchedaPrestazione_CompletaConNominativi()
  End Sub


  Private Sub PrintDocument4_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage
    ' Runs for each page and reads the shared form state set by the click handler.
    EseguiStampaSchedaPrestazione_CompletaConNominativi(FlagProvvisorio, rcStampaPrestazioni, arrCliente, arrPerContoDi, arrControparte, arrAnomalie, sender, e)
  End Sub

#End Region


End Class
