' Lists provisional names whose thirty-day window from insertion is in its warning period or past,
' and opens a record's detail form on double click. RiempiGrid1 rebuilds a one-table data set and
' binds a view of it to the grid. It then reads the provisional records, looks up municipality and
' country descriptions in two side recordsets, and adds one grid row per qualifying record. The
' double-click handler reads the Codice, Progressivo and StatoDelNominativo columns that
' RiempiGrid1 fills, so the column names in both methods must match.
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Avvisi
    Inherits System.Windows.Forms.Form

    Private Sub RiempiGrid1()
        ' C keeps the cursor in force on entry, so the catch block and the finally block can
        ' restore it on every exit path.
        Dim C As Cursor = Cursor.Current
        Dim R As CometaClass.Recordset = Nothing
        Dim RSComuni As CometaClass.Recordset = Nothing
        Dim RSPaesiEsteri As CometaClass.Recordset = Nothing
        Try
            C = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Relations are cleared before tables so that no relation still refers to a table
            ' being removed. The schema is rebuilt on each call, so a refresh never duplicates
            ' columns or rows.
            DT1.Relations.Clear()
            DT1.Tables.Clear()
            DT1.Tables.Add("Testata")

            ' The column order must match the IDR indices 0 to 12 below, because rows are added by
            ' position through Rows.Add(Object()).
            DT1.Tables(0).Columns.Add("Flag", Type.GetType("System.Object"))
            DT1.Tables(0).Columns.Add("Scadenza", Type.GetType("System.Int32"))
            DT1.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT1.Tables(0).Columns.Add("Privacy", Type.GetType("System.Object"))
            DT1.Tables(0).Columns.Add("Codice", Type.GetType("System.Int32"))
            DT1.Tables(0).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT1.Tables(0).Columns.Add("StatoDelNominativo", Type.GetType("System.String"))

            Dim DVM As New DataViewManager(DT1)
            DV1 = DVM.CreateDataView(DT1.Tables(0))

            ' The grid is bound before any rows are loaded, so rows added to the table show up
            ' through the view.
            UltraGrid1.DataSource = DV1

            '... MODIFICATO IL FILTRO SU 'DATAINSERIMENTO' INVECE CHE SU 'DATA'
            Dim S As String = "SELECT DataInserimento, '0' AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo FROM NominativiProvvisori ORDER BY Cognome, Nome, RagioneSociale1, RagioneSociale2"
            R = DBMain.OpenRecordset(S, "")

            ' The lookup recordsets are opened only when at least one provisional record exists.
            If Not R.Eof Then
                RSComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                RSPaesiEsteri = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
                R.MoveFirst()
                Do While Not R.Eof
                    ' New Object(12) gives 13 slots, one per column. Slots never assigned stay
                    ' Nothing, for example Scadenza when no days remain.
                    Dim IDR As Object() = New Object(12) {}
                    '... MODIFICATO PER CALCOLARE LA SCADENZA GIUSTA ED EVITARE DUPLICAZIONI NEL GRID
                    Dim DataInserimento As Date = CDate(R.Campi("DataInserimento"))
                    Dim Data As New Date
                    ' The deadline is 30 days after insertion, and warnings start AvvisoScadenze
                    ' days earlier. For example, an insertion on 1 March gives a deadline of 31
                    ' March, and with AvvisoScadenze = 5 the warning starts on 26 March.
                    Data = DataInserimento.AddDays(30)
                    Dim DataAvviso As Date = Data.AddDays(-AvvisoScadenze)
                    ' Records inserted after the fixed cutoff fall into the empty branch and are
                    ' never listed.
                    If R.Campi("DataInserimento") > CDate("03/07/2017") Then
                    Else
                        ' Format followed by CDate drops the time of day, so comparisons are by
                        ' calendar day. Records whose warning date is still in the future are
                        ' skipped.
                        If CDate(Format(Now(), "dd/MM/yyyy")) < CDate(Format(DataAvviso, "dd/MM/yyyy")) Then
                        Else
                            ' Today between DataAvviso and Data inclusive gets image 0. Today past
                            ' the deadline gets image 2.
                            If CDate(Format(Now(), "dd/MM/yyyy")) >= CDate(Format(DataAvviso, "dd/MM/yyyy")) And CDate(Format(Now(), "dd/MM/yyyy")) <= CDate(Format(Data, "dd/MM/yyyy")) Then
                                IDR(0) = ImageList1.Images(0)
                            Else
                                IDR(0) = ImageList1.Images(2)
                            End If
                            ' For example, today 28 March with a deadline of 31 March gives 3,
                            ' which is shown in Scadenza. On the deadline day the result is 0,
                            ' Scadenza stays empty and image 3 replaces the icon. After the
                            ' deadline the result is negative and Scadenza stays empty.
                            Dim GiorniMancanti As Long = DateDiff(DateInterval.Day, CDate(Format(Now(), "dd/MM/yyyy")), CDate(Format(Data, "dd/MM/yyyy")))
                            If GiorniMancanti > 0 Then
                                IDR(1) = GiorniMancanti
                            End If
                            If GiorniMancanti = 0 Then IDR(0) = ImageList1.Images(3)
                            ' Person names take priority. The company name fields fill the same
                            ' columns when the surname or first name is blank.
                            If Convertnulls(R.Campi("Cognome"), "") <> "" Then
                                IDR(2) = Convertnulls(R.Campi("Cognome"), "")
                            Else
                                IDR(2) = Convertnulls(R.Campi("RagioneSociale1"), "")
                            End If
                            If Convertnulls(R.Campi("Nome"), "") <> "" Then
                                IDR(3) = Convertnulls(R.Campi("Nome"), "")
                            Else
                                IDR(3) = Convertnulls(R.Campi("RagioneSociale2"), "")
                            End If
                            IDR(4) = Convertnulls(R.Campi("Indirizzo"), "")
                            Dim Riga As DataRow
                            Dim Soc As String = ""
                            ' The filter is built by concatenating the stored code. When no
                            ' municipality matches, Comune is left unset.
                            Soc = "Codice = " & Convertnulls(R.Campi("Comune"), 0)
                            Riga = RSComuni.FindRow(Soc)
                            If Not (Riga Is Nothing) Then
                                IDR(5) = Convertnulls(Riga("Descrizione"), "")
                            End If
                            Dim Soc1 As String = ""
                            ' Same lookup for the country, matched on CodiceUIC.
                            Soc1 = "CodiceUIC = " & Convertnulls(R.Campi("Stato"), 0)
                            Riga = RSPaesiEsteri.FindRow(Soc1)
                            If Not (Riga Is Nothing) Then
                                IDR(6) = Convertnulls(Riga("Descrizione"), "")
                            End If
                            IDR(7) = Convertnulls(R.Campi("CodiceFiscale"), "")
                            IDR(8) = Convertnulls(R.Campi("PartitaIva"), "")
                            ' Records with StampatoPrivacy set show image 1. All others get
                            ' DBNull.
                            If R.Campi("StampatoPrivacy") Then
                                IDR(9) = ImageList1.Images(1)
                            Else
                                IDR(9) = DBNull.Value
                            End If
                            IDR(10) = Convertnulls(R.Campi("Codice"), 0)
                            IDR(11) = Convertnulls(R.Campi("Progressivo"), 0)
                            ' Every row added here is marked "P". On double click, this value is
                            ' passed to View as the record's state.
                            IDR(12) = "P"
                            DT1.Tables(0).Rows.Add(IDR)
                        End If

                    End If
                    R.MoveNext()
                Loop
                RSComuni.Close()
                ' Setting each recordset to Nothing after closing it keeps the Finally block from
                ' closing it a second time.
                RSComuni = Nothing
                RSPaesiEsteri.Close()
                RSPaesiEsteri = Nothing
            End If
            R.Close()
            R = Nothing

            Cursor.Current = C

            ' The group box is expanded only when at least one record reached the grid.
            UltraExpandableGroupBox1.Expanded = (UltraGrid1.Rows.Count <> 0)
        Catch ex As Exception
            Cursor.Current = C
            ' Errors are shown in the Errore dialog instead of being rethrown, so the form stays
            ' usable.
            Dim ER As New Errore
            ER.ex = ex
            ER.ShowDialog()
        Finally
            If RSComuni IsNot Nothing Then RSComuni.Close()
            If RSPaesiEsteri IsNot Nothing Then RSPaesiEsteri.Close()
            If R IsNot Nothing Then R.Close()
            Cursor.Current = C
        End Try
    End Sub

    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            'Controllo se è stato fatto un doppio click nello spazio bianco del griglia
            If e.Row.Index = -1 Then
                Exit Sub
            End If
            If e.Row.Cells Is Nothing Then
                Exit Sub
            End If
            Dim CELLE As CellsCollection = e.Row.Cells

            ' A previous detail form not flagged Chiusa is closed first, and a fresh Nominativo
            ' instance is always created.
            If frmNominativo Is Nothing Then
                frmNominativo = New Nominativo
            Else
                If frmNominativo.Chiusa Then
                    frmNominativo = New Nominativo
                Else
                    frmNominativo.Close()
                    frmNominativo = New Nominativo
                End If
            End If

            ' True tells View to look the record up as provisional.
            Dim NominativoProvvisorio As Boolean = True

            frmNominativo.MdiParent = Me.MdiParent

            frmNominativo.EditMode = Nominativo.DataEditMode.None

            ' View loads the record by Codice and Progressivo. False means it was not found, so
            ' the form is closed without being shown.
            If Not frmNominativo.View(CELLE.Item("Codice").Value, CELLE.Item("Progressivo").Value, NominativoProvvisorio, CELLE.Item("StatoDelNominativo").Value) Then
                MsgBox("Il nominativo non è stato trovato nell'archivio.", vbCritical, Me.Text)
                frmNominativo.Close()
                Exit Sub
            End If

            frmNominativo.Show()
            frmNominativo.Focus()

        Catch ex As Exception
            Dim ER As New Errore
            ER.ex = ex
            ER.ShowDialog()
        End Try


    End Sub

End Class
