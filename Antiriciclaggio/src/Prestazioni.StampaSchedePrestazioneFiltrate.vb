' Builds one data bundle for every row that passes the grid filter, then prints the bundles
' through a print preview. Each bundle holds that row's prestazione recordset, the client,
' on-behalf-of and counterparty ids read from it, and its anomaly descriptions. The menu click
' handler fills listStampaSchedePrestazioneFiltrate before it opens the preview, and
' PrintDocument5's PrintPage and EndPrint events pass that list to
' StampaSchedaPrestazione_CompletaConNominativi. The fields arrCliente, arrPerContoDi,
' arrControparte, arrAnomalie and rcStampaPrestazioni are scratch state that is reused for each
' row and stored by reference into each bundle.
Imports CometaClass
Imports CometaClass.CreateNumber
''' <summary>
''' Per dichiarare un array all'interno dello script, allore il dim deve esser fatto al di fuori
''' delle varie function altrimenti viene ridichiarato ogni volta.
''' </summary>
''' <remarks></remarks>
Partial Public Class Prestazioni

    Inherits System.Windows.Forms.Form

    ' Dichiarazione delle variabili

    Friend WithEvents PrintDocument5 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Rebuilt by the click handler and read by the PrintPage handler; it gets one entry per grid
    ''' row whose query returned records.
    ''' </summary>
    Dim listStampaSchedePrestazioneFiltrate As List(Of StampaSchedePrestazioneFiltrate)



    ''' <summary>
    ''' Any exception raised while querying or previewing is shown in the Errore dialog instead of
    ''' propagating.
    ''' </summary>
    Private Sub SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem.Click
        Try


            TipoStampa = "SC"

            ' Emptied first so that a second print run does not also print the bundles from the
            ' previous run.
            listStampaSchedePrestazioneFiltrate.Clear()
            ' GetFilteredInNonGroupByRows yields only the data rows that pass the active filters
            ' and skips group-by header rows.
            For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid1.Rows.GetFilteredInNonGroupByRows

                ' A null Definitivo marks a provisional record, which selects the
                ' PrestazioniProvvisorie table below; the bundle also keeps this flag.
                FlagProvvisorio = IIf(r.Cells("Definitivo").Value Is DBNull.Value, True, False)

                Dim strsql As String

                strsql = "SELECT * FROM"

                If FlagProvvisorio = True Then
                    strsql = strsql & " PrestazioniProvvisorie"
                Else
                    strsql = strsql & " Prestazioni"
                End If

                ' Both keys are forced to Long, so a non-numeric cell throws and ends the whole
                ' run in the Catch.
                strsql = strsql & " WHERE NumRegistrazione = " & CLng(r.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(r.Cells("Progressivo").Value)
                strsql = strsql & " ORDER BY ProgressivoRegistrazione"

                rcStampaPrestazioni = DBMain.OpenRecordset(strsql)

                ' A row whose query returns no records produces no bundle.
                If rcStampaPrestazioni.Eof Then

                Else

                    ' Erase sets each array to Nothing, so the Is Nothing checks below start a new
                    ' array for this row, while arrays already stored in earlier bundles keep
                    ' their contents.
                    Erase arrCliente
                    Erase arrPerContoDi
                    Erase arrControparte
                    Erase arrAnomalie


                    While Not rcStampaPrestazioni.Eof

                        ' CLIENTI
                        If Convertnulls(rcStampaPrestazioni!Cliente, 0) > 0 Then
                            ' Appends by growing the array by one. For example, records with
                            ' Cliente 5, 0 and 8 give arrCliente = {5, 8}, because the zero is
                            ' skipped and UBound goes from 0 to 1.
                            Dim I As Short = 0
                            If arrCliente Is Nothing Then
                                I = 0
                                ReDim arrCliente(I)
                            Else
                                I = UBound(arrCliente) + 1
                                ReDim Preserve arrCliente(I)
                            End If
                            arrCliente(I) = rcStampaPrestazioni("Cliente")
                        End If

                        ' PER CONTO DI
                        If Convertnulls(rcStampaPrestazioni!PerContoDi, 0) > 0 Then
                            Dim I As Short = 0
                            If arrPerContoDi Is Nothing Then
                                I = 0
                                ReDim arrPerContoDi(I)
                            Else
                                I = UBound(arrPerContoDi) + 1
                                ReDim Preserve arrPerContoDi(I)
                            End If
                            arrPerContoDi(I) = rcStampaPrestazioni("PerContoDi")
                        End If

                        ' CONTROPARTI
                        If Convertnulls(rcStampaPrestazioni!Controparte, 0) > 0 Then
                            Dim I As Short = 0
                            If arrControparte Is Nothing Then
                                I = 0
                                ReDim arrControparte(I)
                            Else
                                I = UBound(arrControparte) + 1
                                ReDim Preserve arrControparte(I)
                            End If
                            arrControparte(I) = rcStampaPrestazioni("Controparte")
                        End If

                        rcStampaPrestazioni.MoveNext()
                    End While

                    ' Anomalies are looked up by registration number alone, so every Progressivo
                    ' of the same registration gets the same list.
                    strsql = "SELECT * FROM PrestazioniAnomalie WHERE NumRegistrazione = " & CLng(r.Cells("NumRegistrazione").Value)
                    Dim rs As Recordset = DBMain.OpenRecordset(strsql)

                    If Not rs.Eof Then
                        Dim I As Short = 0
                        Dim tb2 As Tabella = DBMain.OpenTable("AnomalieDettaglio")
                        tb2.Index = "Primarykey"
                        Dim tb3 As Tabella = DBMain.OpenTable("AnomalieDescrizione")
                        tb3.Index = "Primarykey"

                        rs.MoveFirst()
                        While Not rs.Eof
                            Dim Descrizione As String = ""
                            ' A detail code of 0 means the anomaly is described at category level,
                            ' so AnomalieDescrizione is sought on two keys; otherwise
                            ' AnomalieDettaglio is sought on category, description and detail.
                            If Convertnulls(rs("AnomaliaDettaglio"), 0) = 0 Then
                                tb3.Seek("=", Convertnulls(rs("AnomaliaCategoria"), 0), Convertnulls(rs("AnomaliaDescrizione"), 0))
                                If Not tb3.NoMatch Then Descrizione = Convertnulls(tb3.Campi("Descrizione"), "")
                            Else
                                tb2.Seek("=", Convertnulls(rs("AnomaliaCategoria"), 0), Convertnulls(rs("AnomaliaDescrizione"), 0), Convertnulls(rs("AnomaliaDettaglio"), 0))
                                If Not tb2.NoMatch Then Descrizione = Convertnulls(tb2.Campi("Descrizione"), "")
                            End If
                            ' Anomalies with no matching description are dropped, and found ones
                            ' are stored with a " - " prefix.
                            If Descrizione.Length > 0 Then
                                If arrAnomalie Is Nothing Then
                                    I = 0
                                    ReDim arrAnomalie(I)
                                Else
                                    I = UBound(arrAnomalie) + 1
                                    ReDim Preserve arrAnomalie(I)
                                End If
                                arrAnomalie(I) = " - " & Descrizione
                            End If
                            rs.MoveNext()
                        End While
                        tb2.Close()
                        tb2 = Nothing
                        tb3.Close()
                        tb3 = Nothing
                    End If
                    rs.Close()
                    rs = Nothing


                    ' Collecting the ids read the recordset to its end, so it is rewound before it
                    ' is handed to the bundle for printing.
                    rcStampaPrestazioni.MoveFirst()

                    ' The bundle holds references to the current arrays and recordset, which is
                    ' why the arrays are erased rather than cleared for the next row.
                    Dim objStampaSchedePrestazioneFiltrate As New StampaSchedePrestazioneFiltrate
                    With objStampaSchedePrestazioneFiltrate
                        .FlagProvvisorio = FlagProvvisorio
                        .rcStampaPrestazioni = rcStampaPrestazioni
                        .arrCliente = arrCliente
                        .arrPerContoDi = arrPerContoDi
                        .arrControparte = arrControparte
                        .arrAnomalie = arrAnomalie

                    End With


                    listStampaSchedePrestazioneFiltrate.Add(objStampaSchedePrestazioneFiltrate)

                End If

            Next


            ' A new dialog is made on each run, and assigning it to the WithEvents field moves the
            ' Printing handler below onto that instance.
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument5

            PrintDialog.Document = PrintDocument5

            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized

            UltraPrintPreviewDialog1.ShowDialog(Me)

            UltraPrintPreviewDialog1.Document = Nothing

            ' Closes the recordset the field now refers to, which is the one opened for the last
            ' filtered row queried.
            rcStampaPrestazioni.Close()
            rcStampaPrestazioni = Nothing


        Catch ex As Exception
            Dim obj As New Errore()
            obj.ex = ex
            obj.ShowDialog()
        End Try

    End Sub



    Private Sub PrintDocument5_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument5.EndPrint

        StampaSchedaPrestazione_CompletaConNominativi.FineStampaStampaSchedaPrestazione_CompletaConNominativi()


    End Sub

    ''' <summary>
    ''' Each page is drawn by the shared routine from the whole bundle list, with the sender and
    ''' event arguments passed through unchanged.
    ''' </summary>
    Private Sub PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage

        StampaSchedaPrestazione_CompletaConNominativi.EseguiStampaSchedaPrestazione_CompletaConNominativi_PrestazioniFiltrate(listStampaSchedePrestazioneFiltrate, sender, e)

    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub


    ''' <summary>
    ''' Raised when printing starts from the preview; cancelling the print dialog sets e.Cancel,
    ''' which stops the print.
    ''' </summary>
    Private Sub UltraPrintPreviewDialog1_Printing(ByVal sender As Object, ByVal e As Infragistics.Win.Printing.PrintingEventArgs) Handles UltraPrintPreviewDialog1.Printing

        Dim resPrintDialog As DialogResult = PrintDialog.ShowDialog()
        If resPrintDialog = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If


    End Sub
End Class
''' <summary>
''' Per-row bundle filled by the click handler and read by the print routine.
''' </summary>
Public Class StampaSchedePrestazioneFiltrate
    Public Stampato As Boolean = False
    Public FlagProvvisorio As Boolean
    Public rcStampaPrestazioni As Recordset
    Public arrCliente() As Long
    Public arrPerContoDi() As Long
    Public arrControparte() As Long
    Public arrAnomalie() As String
End Class
