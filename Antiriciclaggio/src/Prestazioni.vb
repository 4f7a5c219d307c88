' RiempiGrid rebuilds the form-level DataSet DT as a single "Testata" table, binds a DataView over
' it to UltraGrid1, and then fills it row by row from a UNION of provisional and definitive
' prestazioni. Codes in each prestazione are turned into readable text through lookup recordsets
' that are loaded once before the loop. Some lookups still run a query for every row: the latest
' Progressivo of a nominativo and the count of anomalies. After the table is filled, Storico and
' then Nominativi run if their toolbar buttons are checked. Any exception is shown in an Errore
' dialog.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports CometaClass.Codice
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolbars
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports CometaClass

Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the grid by building each row as a 19-element object array whose indexes match the
    ''' column order of the "Testata" table, so each column added below and each rowArray index must
    ''' change together.
    ''' </summary>
    Public Sub RiempiGrid()
        Dim CursoreAttesa As Cursor
        Try

            'Attivo il cursore di attesa
            CursoreAttesa = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Relations are cleared first so that removing the tables is not blocked by relations
            ' that still refer to them.
            DT.Relations.Clear()
            DT.Tables.Clear()

            'Ricostruisco i DataTables
            DT.Tables.Add("Testata")

            ' Column positions are significant: Rows.Add fills column i from rowArray(i).
            ' Definitivo is typed Object because it receives either an image from ImageList1 or
            ' DBNull.
            DT.Tables(0).Columns.Add("Definitivo", Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("DataRegistrazione", Type.GetType("System.DateTime"))
            DT.Tables(0).Columns.Add("Tipologia", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Cliente", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PerContoDi", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Controparte", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("ValoreImmobile", Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("ImportoVersato", Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("DiCuiInContanti", Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("Causale", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Collaboratore", Type.GetType("System.String"))
            ' Holds the anomaly icon or DBNull, so it is typed Object like Definitivo.
            DT.Tables(0).Columns.Add("Anomalie", Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("Dipendenza", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NumRegistrazione", Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            ' Receives the letter code P, D or E set at the start of the loop, not the raw
            ' database state.
            DT.Tables(0).Columns.Add("StatoDellaPrestazione", Type.GetType("System.String"))

            ' Left null unless the source IDSegnalazione is greater than zero.
            DT.Tables(0).Columns.Add("IDSegnalazione", Type.GetType("System.Int32"))
            ' Filled from DataPrestazione, not from a date of its own.
            DT.Tables(0).Columns.Add("DataConclusioneConcessione", Type.GetType("System.DateTime"))

            'Solo per filtrare correttamente le colonne DataRegistrazione ricocostruisco anche una colonna dataRegistrazione di tipo Date...
            DT.Tables(0).Columns.Add("DataRegistrazioneFiltro", Type.GetType("System.DateTime"))

            ' Create a new DataViewManager.
            Dim MyDataViewManager As New DataViewManager(DT)

            ' Set the DataView to a member of the DataViewManager.
            DV = MyDataViewManager.CreateDataView(DT.Tables(0))


            ' The grid is bound before any row exists, so the rows added in the loop reach it
            ' through DV.
            UltraGrid1.DataSource = DV

            Dim rsprestazioni As CometaClass.Recordset
            Dim sSQL As String

            ' Both SELECTs must list the same columns in the same order for UNION ALL. Provisional
            ' rows get Flag 'P' and a fixed state '0', while definitive rows get Flag 'D' and
            ' their StatoRegistrazione. Only ProgressivoRegistrazione = 1 rows are read, and only
            ' Attivo ones among the definitive. The ORDER BY applies to the whole union, newest
            ' registration first.
            sSQL = "SELECT 'P' AS Flag, '0' AS StatoDellaPrestazione, DataPrestazione, DataRegistrazione, CodiceTipoOperatore, " & _
                   "Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo, IDSegnalazione " & _
                   "FROM PrestazioniProvvisorie WHERE ProgressivoRegistrazione = 1"
            sSQL = sSQL & " UNION ALL"
            sSQL = sSQL & " SELECT 'D' AS Flag, StatoRegistrazione AS StatoDellaPrestazione, DataPrestazione, DataRegistrazione, CodiceTipoOperatore, " & _
                   "Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo, IDSegnalazione " & _
                   "FROM Prestazioni WHERE Attivo AND ProgressivoRegistrazione = 1"
            sSQL = sSQL & " ORDER BY DataRegistrazione DESC"

            rsprestazioni = DBMain.OpenRecordset(sSQL, "")


            'Variabili con valore noto
            Dim recComuni As CometaClass.Recordset
            Dim recCausali As CometaClass.Recordset
            Dim recTipiOperatore As CometaClass.Recordset
            Dim recCollaboratori As CometaClass.Recordset
            Dim recDipendenza As CometaClass.Recordset
            Dim recNominativi As CometaClass.Recordset
            Dim recNominativiProvvisori As CometaClass.Recordset
            Dim recAnomalie As CometaClass.Recordset

            'Variabili con valore da determinare
            Dim rsMaxProgressivo As CometaClass.Recordset
            Dim rowFound As System.Data.DataRow
            Dim ProgMax As Long


            ' The lookup recordsets are opened, and later closed, only when there is at least one
            ' prestazione.
            If Not rsprestazioni.Eof Then
                recComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                recTipiOperatore = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
                recCollaboratori = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                recCausali = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
                ' All columns are taken because the Dipendenza step reads the operating-unit
                ' address and commune fields.
                recDipendenza = DBMain.OpenRecordset("SELECT * FROM AnaditDipendenze", "")
                recNominativi = DBMain.OpenRecordset("SELECT Attivo, Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM Nominativi", "")
                recNominativiProvvisori = DBMain.OpenRecordset("SELECT Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM NominativiProvvisori", "")

                rsprestazioni.MoveFirst()
                Do While Not rsprestazioni.Eof
                    Dim rowArray(18) As Object
                    ' Example: a 'D' row with StatoRegistrazione "2" gets icon 3 and code "E". Any
                    ' other 'D' state gets icon 0 and "D". A 'P' row gets no icon and "P".
                    If UCase(rsprestazioni.Campi("Flag")) = "D" Then
                        If ConvertNulls(rsprestazioni.Campi("StatoDellaPrestazione"), "") <> "2" Then
                            rowArray(0) = ImageList1.Images(0) '"D"
                            rowArray(15) = "D"
                        Else
                            rowArray(0) = ImageList1.Images(3) 'Definitiva con dati anomali
                            rowArray(15) = "E" 'Definitiva con dati anomali
                        End If
                    Else
                        rowArray(0) = System.DBNull.Value '"P"
                        rowArray(15) = "P"
                    End If

                    rowArray(1) = rsprestazioni.Campi("DataRegistrazione")

                    ' A null code becomes 0 in the filter, so the description is found only if a
                    ' record with Codice 0 exists; otherwise the cell stays empty.
                    rowFound = recTipiOperatore.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("CodiceTipoOperatore"), 0))
                    If Not rowFound Is Nothing Then
                        rowArray(2) = ConvertNulls(rowFound("Descrizione"), "")
                    End If

                    'Cliente
                    If ConvertNulls(rsprestazioni.Campi("Cliente"), 0) > 0 Then
                        rowFound = recNominativiProvvisori.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("Cliente"), 0))
                        If rowFound Is Nothing Then
                            ' A MAX aggregate without GROUP BY returns one row even when nothing
                            ' matches, and its null Ultimo becomes 0 through ConvertNulls. The
                            ' FindRow that follows then searches Progressivo 0.
                            sSQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ConvertNulls(rsprestazioni.Campi("Cliente"), 0)
                            rsMaxProgressivo = DBMain.OpenRecordset(sSQL, "")
                            If Not rsMaxProgressivo.Eof Then
                                ProgMax = ConvertNulls(rsMaxProgressivo.Campi("Ultimo"), 0)
                            End If
                            rsMaxProgressivo.Close()
                            rowFound = recNominativi.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("Cliente"), 0) & " AND Progressivo = " & ProgMax)
                        End If
                        If Not rowFound Is Nothing Then
                            If UCase(ConvertNulls(rowFound("Tipo"), "")) = "P" Then
                                rowArray(3) = ConvertNulls(rowFound("Cognome"), "") & Space(1) & ConvertNulls(rowFound("Nome"), "")
                            Else
                                If UCase(ConvertNulls(rowFound("Tipo"), "")) = "S" Then
                                    rowArray(3) = ConvertNulls(rowFound("RagioneSociale1"), "")
                                End If
                            End If
                        End If
                    End If

                    'PerContoDi
                    If ConvertNulls(rsprestazioni.Campi("PerContoDi"), 0) > 0 Then
                        rowFound = recNominativiProvvisori.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("PerContoDi"), 0))
                        If rowFound Is Nothing Then
                            sSQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ConvertNulls(rsprestazioni.Campi("PerContoDi"), 0)
                            rsMaxProgressivo = DBMain.OpenRecordset(sSQL, "")
                            If Not rsMaxProgressivo.Eof Then
                                ProgMax = ConvertNulls(rsMaxProgressivo.Campi("Ultimo"), 0)
                            End If
                            rsMaxProgressivo.Close()
                            rowFound = recNominativi.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("PerContoDi"), 0) & " AND Progressivo = " & ProgMax)
                        End If
                        If Not rowFound Is Nothing Then
                            If UCase(ConvertNulls(rowFound("Tipo"), "")) = "P" Then
                                rowArray(4) = ConvertNulls(rowFound("Cognome"), "") & Space(1) & ConvertNulls(rowFound("Nome"), "")
                            Else
                                If UCase(ConvertNulls(rowFound("Tipo"), "")) = "S" Then
                                    rowArray(4) = ConvertNulls(rowFound("RagioneSociale1"), "")
                                End If
                            End If
                        End If
                    End If

                    'Controparte
                    If ConvertNulls(rsprestazioni.Campi("Controparte"), 0) > 0 Then
                        rowFound = recNominativiProvvisori.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("Controparte"), 0))
                        If rowFound Is Nothing Then
                            sSQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ConvertNulls(rsprestazioni.Campi("Controparte"), 0)
                            rsMaxProgressivo = DBMain.OpenRecordset(sSQL, "")
                            If Not rsMaxProgressivo.Eof Then
                                ProgMax = ConvertNulls(rsMaxProgressivo.Campi("Ultimo"), 0)
                            End If
                            rsMaxProgressivo.Close()
                            rowFound = recNominativi.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("Controparte"), 0) & " AND Progressivo = " & ProgMax)
                        End If
                        If Not rowFound Is Nothing Then
                            If UCase(ConvertNulls(rowFound("Tipo"), "")) = "P" Then
                                rowArray(5) = ConvertNulls(rowFound("Cognome"), "") & Space(1) & ConvertNulls(rowFound("Nome"), "")
                            Else
                                If UCase(ConvertNulls(rowFound("Tipo"), "")) = "S" Then
                                    rowArray(5) = ConvertNulls(rowFound("RagioneSociale1"), "")
                                End If
                            End If
                        End If
                    End If

                    ' Null amounts become 0 and are formatted with a thousands separator and two
                    ' decimals using the current culture before being stored in the Double
                    ' columns.
                    rowArray(6) = Format(ConvertNulls(rsprestazioni.Campi("ValoreImmobile"), 0), "#,##0.00")
                    rowArray(7) = Format(ConvertNulls(rsprestazioni.Campi("ImportoVersato"), 0), "#,##0.00")
                    rowArray(8) = Format(ConvertNulls(rsprestazioni.Campi("DiCuiInContanti"), 0), "#,##0.00")
                    ' A causale is matched on the pair Codice and CodiceOperatore, so the same
                    ' Causale code gives different descriptions under different operator types.
                    rowFound = recCausali.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("Causale"), 0) & " AND CodiceOperatore = " & ConvertNulls(rsprestazioni.Campi("CodiceTipoOperatore"), 0))
                    If Not rowFound Is Nothing Then
                        rowArray(9) = ConvertNulls(rowFound("Descrizione"), "")
                    End If

                    ' Written as "Cognome Nome" with a single space, even when one part is empty.
                    rowFound = recCollaboratori.FindRow("Codice = " & ConvertNulls(rsprestazioni.Campi("Collaboratore"), 0))
                    If Not rowFound Is Nothing Then
                        rowArray(10) = ConvertNulls(rowFound("Cognome"), "") & " " & ConvertNulls(rowFound("Nome"), "")
                    End If

                    'Anomalie
                    sSQL = "SELECT COUNT(*) AS NumeroAnomalie FROM PrestazioniAnomalie WHERE NumRegistrazione = " & rsprestazioni.Campi("NumRegistrazione")
                    recAnomalie = DBMain.OpenRecordset(sSQL, "")
                    If recAnomalie.Campi("NumeroAnomalie") > 0 Then
                        rowArray(11) = ImageList1.Images(2)  'Icona Anomalie
                    Else
                        rowArray(11) = System.DBNull.Value 'NO anomalie
                    End If
                    recAnomalie.Close()
                    recAnomalie = Nothing


                    'Dipendenza (Controllo se sotto codice di una Dipendenza serve prima come l'unitàOperativa cliente determinare la tipologia di unità)
                    rowFound = recDipendenza.FindRow("Progressivo = " & ConvertNulls(rsprestazioni.Campi("CodiceDipendenza"), 0))
                    If Not rowFound Is Nothing Then
                        If ConvertNulls(rowFound("ComuneUnitàOperativa"), 0) = 0 Then
                            rowArray(12) = ConvertNulls(rowFound("IndirizzoUnitàOperativa"), "") & " " & ConvertNulls(rowFound("ComuneUnitàOperativaEstero"), "")

                        Else
                            Dim rowComune As DataRow = recComuni.FindRow("Codice = " & ConvertNulls(rowFound("ComuneUnitàOperativa"), 0))
                            rowArray(12) = ConvertNulls(rowFound("IndirizzoUnitàOperativa"), "") & " " & If(rowComune Is Nothing, "", ConvertNulls(rowComune("Descrizione"), ""))
                        End If
                    End If
                    ' The source NumRegistrazione and Progressivo are stored unchanged, without
                    ' any lookup.
                    rowArray(13) = rsprestazioni.Campi("NumRegistrazione")
                    rowArray(14) = rsprestazioni.Campi("Progressivo")
                    If ConvertNulls(rsprestazioni.Campi("IDSegnalazione"), 0) > 0 Then rowArray(16) = rsprestazioni.Campi("IDSegnalazione")

                    'Allineamento data conclusione concessione con il sistema
                    rowArray(17) = rsprestazioni.Campi("DataPrestazione")

                    rowArray(18) = rsprestazioni.Campi("DataRegistrazione")

                    ' Rows.Add assigns values by position, converting each value to its column
                    ' type.
                    DT.Tables(0).Rows.Add(rowArray)

                    rsprestazioni.MoveNext()
                Loop

                ' The lookup recordsets are released only after the loop, because every row in the
                ' loop uses them.
                recComuni.Close()
                recComuni = Nothing
                recCausali.Close()
                recCausali = Nothing
                recNominativi.Close()
                recNominativi = Nothing
                recTipiOperatore.Close()
                recTipiOperatore = Nothing
                recCollaboratori.Close()
                recCollaboratori = Nothing
                recDipendenza.Close()
                recDipendenza = Nothing
                recNominativiProvvisori.Close()
                recNominativiProvvisori = Nothing
            End If

            rsprestazioni.Close()
            rsprestazioni = Nothing

            ' These run only after the grid has been filled, Storico first and then Nominativi,
            ' each controlled by its own toolbar button.
            If TSBStorico.Checked = True Then
                Storico()
            End If

            If TSBNominativi.Checked = True Then
                Nominativi()
            End If

            ' Puts back the cursor saved before the wait cursor was shown.
            Cursor.Current = CursoreAttesa

        Catch ex As Exception

            ' The exception is shown in the Errore dialog and not rethrown, so rows added before
            ' the failure stay in the grid.
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()

        End Try
    End Sub
End Class
