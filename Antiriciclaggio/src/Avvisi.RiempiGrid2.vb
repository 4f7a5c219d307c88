' Builds and shows a grid of provisional service records (PrestazioniProvvisorie) whose 30-day
' deadline falls within the warning window, with a status icon and the days left for each.
' RiempiGrid2 rebuilds the DT2 dataset schema, binds a view of it to UltraGrid2, then opens one
' recordset per lookup table so each record's codes can be turned into names and descriptions in
' memory. Rows whose date fails the checks are skipped by jumping to the MoveNext label, so they
' never reach the table. Lookup recordsets, the main recordset and the wait cursor are released in
' Finally blocks, and any exception is shown through the Errore dialog.
Imports System.Data.SqlClient
Imports CometaClass
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class Avvisi
    Inherits System.Windows.Forms.Form

    Private Sub RiempiGrid2()
        Try
            Dim MyCursore As Cursor

            ' The current cursor is saved so the Finally block can restore it whether filling
            ' succeeds or fails.
            MyCursore = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Relations are cleared before tables because a DataSet will not drop a table still
            ' referenced by a relation, so this lets the method be called again to rebuild from
            ' scratch.
            DT2.Relations.Clear()
            DT2.Tables.Clear()
            DT2.Tables.Add("Testata")
            ' The 18 columns are added in the order the 18-element MyArray fills them
            ' positionally, so a column inserted here must be matched by shifting every index
            ' below.
            DT2.Tables(0).Columns.Add("Flag", Type.GetType("System.Object"))
            DT2.Tables(0).Columns.Add("Scadenza", Type.GetType("System.Int32"))
            DT2.Tables(0).Columns.Add("DataConclusioneConcessione", Type.GetType("System.DateTime"))
            DT2.Tables(0).Columns.Add("Tipologia", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Cliente", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("PerContoDi", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Controparte", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("ValoreImmobile", Type.GetType("System.Double"))
            DT2.Tables(0).Columns.Add("ImportoVersato", Type.GetType("System.Double"))
            DT2.Tables(0).Columns.Add("DiCuiInContanti", Type.GetType("System.Double"))
            DT2.Tables(0).Columns.Add("Causale", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Collaboratore", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Anomalie", Type.GetType("System.Object"))
            DT2.Tables(0).Columns.Add("Dipendenza", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("NumRegistrazione", Type.GetType("System.Int32"))
            DT2.Tables(0).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT2.Tables(0).Columns.Add("StatoDellaPrestazione", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("IDSegnalazione", Type.GetType("System.Int32"))

            ' DV2 is bound before any row is added; the view tracks DT2's first table, so rows
            ' added later appear in UltraGrid2 without rebinding.
            Dim DV1 As New DataViewManager(DT2)
            DV2 = DV1.CreateDataView(DT2.Tables(0))

            UltraGrid2.DataSource = DV2

            Dim SQL As String
            ' Only records whose ProgressivoRegistrazione is 1 are read, ordered by
            ' DataPrestazione so the grid rows come out in service-date order.
            SQL = "SELECT '0' AS StatoDellaPrestazione, DataPrestazione, DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo, IDSegnalazione FROM PrestazioniProvvisorie WHERE ProgressivoRegistrazione = 1 ORDER BY DataPrestazione"

            Dim MyRec As Recordset = DBMain.OpenRecordset(SQL, "")
            Try
            If Not MyRec.EOF Then
                ' Each lookup table is loaded once, before the loop, and searched with FindRow for
                ' every record instead of being queried per row.
                Dim MyRs4 As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                Dim MyRis As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
                Dim MyRs8 As Recordset = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                Dim MyRs3 As Recordset = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
                Dim MyRs2 As Recordset = DBMain.OpenRecordset("SELECT * FROM AnaditDipendenze", "")
                Dim MyRsNom As Recordset = DBMain.OpenRecordset("SELECT Attivo, Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM Nominativi", "")
                Dim MyRsNoP As Recordset = DBMain.OpenRecordset("SELECT Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM NominativiProvvisori", "")

                Try
                ' Records with no valid DataPrestazione are skipped because every later step
                ' derives the deadline from that date.
                MyRec.MoveFirst()
                Do While Not MyRec.EOF
                    If Not IsDate(MyRec("DataPrestazione")) Then GoTo Salta_PrestazioneSucc

                    Dim MyArray(17) As Object, MyData, MyDataScad As Date
                    ' MyData becomes the deadline (service date plus 30 days) and MyDataScad the
                    ' start of the warning window, AvvisoScadenze days earlier.
                    MyData = CDate(MyRec("DataPrestazione"))
                    MyData = MyData.AddDays(30)
                    MyDataScad = MyData.AddDays(-AvvisoScadenze)
                    ' Records registered after the fixed cutoff in this literal are left out.
                    If MyRec("DataRegistrazione") > CDate("03/07/2017") Then GoTo Salta_PrestazioneSucc
                    ' Dates go through Format and CDate to drop the time of day, so comparisons
                    ' are by calendar day; records whose warning window has not yet opened are
                    ' skipped.
                    If CDate(Format(Now, "dd/MM/yyyy")) < CDate(Format(MyDataScad, "dd/MM/yyyy")) Then GoTo Salta_PrestazioneSucc
                    ' Worked example with AvvisoScadenze = 10 and service date D: the window opens
                    ' on D+20 and the deadline is D+30. On D+25 the record gets image 0; once past
                    ' D+30 it gets image 2.
                    If CDate(Format(Now, "dd/MM/yyyy")) >= CDate(Format(MyDataScad, "dd/MM/yyyy")) And CDate(Format(Now, "dd/MM/yyyy")) <= CDate(Format(MyData, "dd/MM/yyyy")) Then
                        MyArray(0) = ImageList1.Images(0)
                    Else
                        MyArray(0) = ImageList1.Images(2)
                    End If
                    ' Days left until the deadline, e.g. 5 on D+25. Scadenza is filled only when
                    ' positive, so for overdue records it stays DBNull.
                    Dim MyData2 As Long = DateDiff(DateInterval.Day, CDate(Format(Now, "dd/MM/yyyy")), CDate(Format(MyData, "dd/MM/yyyy")))
                    If MyData2 > 0 Then
                        MyArray(1) = MyData2
                    End If
                    ' On the deadline day itself the icon is replaced with image 3 and Scadenza
                    ' stays empty.
                    If MyData2 = 0 Then
                        MyArray(0) = ImageList1.Images(3)
                    End If
                    MyArray(2) = MyRec("DataPrestazione")
                    ' The operator type is looked up by CodiceTipoOperatore; a null code becomes
                    ' 0, and a missing row leaves Tipologia empty.
                    Dim MyRow As DataRow = MyRis.FindRow("Codice = " & ConvertNulls(MyRec("CodiceTipoOperatore"), 0))
                    If Not MyRow Is Nothing Then MyArray(3) = ConvertNulls(MyRow("Descrizione"), "")
                    ' Customer names are looked up first in NominativiProvvisori by Codice; only
                    ' if absent is the latest Progressivo in Nominativi queried and that row used.
                    If ConvertNulls(MyRec("Cliente"), 0) > 0 Then
                        Dim MyRow2 As DataRow
                        MyRow2 = MyRsNoP.FindRow("Codice = " & ConvertNulls(MyRec("Cliente"), 0))
                        If MyRow2 Is Nothing Then
                            Dim MyRsN1 As Recordset
                            Dim SQL2 As String = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(ConvertNulls(MyRec("Cliente"), 0))
                            Dim UltimoProgressivo As Long
                            MyRsN1 = DBMain.OpenRecordset(SQL2, "")
                            If Not MyRsN1.EOF Then
                                ' If Nominativi has no row for the code, UltimoProgressivo stays 0
                                ' and the FindRow that follows uses Progressivo = 0.
                                UltimoProgressivo = ConvertNulls(MyRsN1("Ultimo"), 0)
                            End If
                            MyRsN1.Close()
                            MyRow2 = MyRsNom.FindRow("Codice = " & ConvertNulls(MyRec("Cliente"), 0) & " AND Progressivo = " & UltimoProgressivo)
                        End If
                        If Not MyRow2 Is Nothing Then
                            ' Tipo P is shown as surname and name, Tipo S as RagioneSociale1; any
                            ' other Tipo leaves the cell empty.
                            If UCase(ConvertNulls(MyRow2("Tipo"), "")) = "P" Then
                                MyArray(4) = ConvertNulls(MyRow2("Cognome"), "") & Space(1) & ConvertNulls(MyRow2("Nome"), "")
                            Else
                                If UCase(ConvertNulls(MyRow2("Tipo"), "")) = "S" Then
                                    MyArray(4) = ConvertNulls(MyRow2("RagioneSociale1"), "")
                                End If
                            End If
                        End If
                    End If
                    ' Same two-step lookup as for Cliente, writing the PerContoDi name into index
                    ' 5.
                    If ConvertNulls(MyRec("PerContoDi"), 0) > 0 Then
                        Dim MyRow2 As DataRow
                        MyRow2 = MyRsNoP.FindRow("Codice = " & ConvertNulls(MyRec("PerContoDi"), 0))
                        If MyRow2 Is Nothing Then
                            Dim MyRsN1 As Recordset
                            Dim SQL2 As String = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(ConvertNulls(MyRec("PerContoDi"), 0))
                            Dim UltimoProgressivo As Long
                            MyRsN1 = DBMain.OpenRecordset(SQL2, "")
                            If Not MyRsN1.EOF Then
                                UltimoProgressivo = ConvertNulls(MyRsN1("Ultimo"), 0)
                            End If
                            MyRsN1.Close()
                            MyRow2 = MyRsNom.FindRow("Codice = " & ConvertNulls(MyRec("PerContoDi"), 0) & " AND Progressivo = " & UltimoProgressivo)
                        End If
                        If Not MyRow2 Is Nothing Then
                            If UCase(ConvertNulls(MyRow2("Tipo"), "")) = "P" Then
                                MyArray(5) = ConvertNulls(MyRow2("Cognome"), "") & Space(1) & ConvertNulls(MyRow2("Nome"), "")
                            Else
                                If UCase(ConvertNulls(MyRow2("Tipo"), "")) = "S" Then
                                    MyArray(5) = ConvertNulls(MyRow2("RagioneSociale1"), "")
                                End If
                            End If
                        End If
                    End If
                    ' Same two-step lookup again for Controparte, writing into index 6.
                    If ConvertNulls(MyRec("Controparte"), 0) > 0 Then
                        Dim MyRow2 As DataRow
                        MyRow2 = MyRsNoP.FindRow("Codice = " & ConvertNulls(MyRec("Controparte"), 0))
                        If MyRow2 Is Nothing Then
                            Dim MyRsN1 As Recordset
                            Dim SQL2 As String = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(ConvertNulls(MyRec("Controparte"), 0))
                            Dim UltimoProgressivo As Long
                            MyRsN1 = DBMain.OpenRecordset(SQL2, "")
                            If Not MyRsN1.EOF Then
                                UltimoProgressivo = ConvertNulls(MyRsN1("Ultimo"), 0)
                            End If
                            MyRsN1.Close()
                            MyRow2 = MyRsNom.FindRow("Codice = " & ConvertNulls(MyRec("Controparte"), 0) & " AND Progressivo = " & UltimoProgressivo)
                        End If
                        If Not MyRow2 Is Nothing Then
                            If UCase(ConvertNulls(MyRow2("Tipo"), "")) = "P" Then
                                MyArray(6) = ConvertNulls(MyRow2("Cognome"), "") & Space(1) & ConvertNulls(MyRow2("Nome"), "")
                            Else
                                If UCase(ConvertNulls(MyRow2("Tipo"), "")) = "S" Then
                                    MyArray(6) = ConvertNulls(MyRow2("RagioneSociale1"), "")
                                End If
                            End If
                        End If
                    End If
                    ' The three amounts are stored as text formatted with two decimals; the Double
                    ' columns convert them back when the row is added.
                    MyArray(7) = Format(ConvertNulls(MyRec("ValoreImmobile"), 0), "#,##0.00")
                    MyArray(8) = Format(ConvertNulls(MyRec("ImportoVersato"), 0), "#,##0.00")
                    MyArray(9) = Format(ConvertNulls(MyRec("DiCuiInContanti"), 0), "#,##0.00")
                    Dim SQL6 As String
                    ' The reason description needs both the reason code and the operator type,
                    ' since Causali is keyed by the pair.
                    SQL6 = "Codice = " & ConvertNulls(MyRec("Causale"), 0) & " AND CodiceOperatore = " & ConvertNulls(MyRec("CodiceTipoOperatore"), 0)
                    MyRow = MyRs3.FindRow(SQL6)
                    If Not MyRow Is Nothing Then
                        MyArray(10) = ConvertNulls(MyRow("Descrizione"), "")
                    End If
                    Dim MyRow6 As DataRow
                    MyRow6 = MyRs8.FindRow("Codice = " & ConvertNulls(MyRec("Collaboratore"), 0))
                    If Not MyRow6 Is Nothing Then MyArray(11) = ConvertNulls(MyRow6("Cognome"), "") & " " & ConvertNulls(MyRow6("Nome"), "")
                    ' A separate COUNT query runs for each record; any anomaly for its
                    ' NumRegistrazione puts image 2 in Anomalie, otherwise the cell is DBNull.
                    SQL = "SELECT COUNT(*) AS NumeroAnomalie FROM PrestazioniAnomalie WHERE NumRegistrazione = " & CLng(ConvertNulls(MyRec("NumRegistrazione"), 0))
                    Dim MyRec2 As Recordset = DBMain.OpenRecordset(SQL, "")
                    If MyRec2("NumeroAnomalie") > 0 Then
                        MyArray(12) = ImageList1.Images(2)
                    Else
                        MyArray(12) = DBNull.Value
                    End If
                    MyRec2.Close()
                    MyRec2 = Nothing

                    ' CARICO DIPENDENZA
                    MyRow6 = MyRs2.FindRow("Progressivo = " & ConvertNulls(MyRec("CodiceDipendenza"), 0))
                    If Not MyRow6 Is Nothing Then
                        ' A municipality code of 0 means the foreign municipality text is used;
                        ' otherwise its description comes from Comuni, or is left blank if the
                        ' code is not found.
                        If ConvertNulls(MyRow6("ComuneUnitàOperativa"), 0) = 0 Then
                            MyArray(13) = ConvertNulls(MyRow6("IndirizzoUnitàOperativa"), "") & " " & ConvertNulls(MyRow6("ComuneUnitàOperativaEstero"), "")
                        Else
                            Dim MyRow7 As DataRow = MyRs4.FindRow("Codice = " & ConvertNulls(MyRow6("ComuneUnitàOperativa"), 0))
                            MyArray(13) = ConvertNulls(MyRow6("IndirizzoUnitàOperativa"), "") & " " & If(MyRow7 Is Nothing, "", ConvertNulls(MyRow7("Descrizione"), ""))
                        End If
                    End If

                    MyArray(14) = MyRec("NumRegistrazione")
                    MyArray(15) = MyRec("Progressivo")
                    ' StatoDellaPrestazione is always set to P here; the '0' alias selected in the
                    ' query is not used.
                    MyArray(16) = "P"
                    ' IDSegnalazione is copied only when positive, so 0 or null leaves the cell
                    ' DBNull.
                    If ConvertNulls(MyRec("IDSegnalazione"), 0) > 0 Then MyArray(17) = MyRec("IDSegnalazione")

                    ' The array is added positionally, so index n lands in the nth column defined
                    ' above.
                    DT2.Tables(0).Rows.Add(MyArray)
' Skipped records jump here, so MoveNext runs for every record and the loop always advances.
Salta_PrestazioneSucc:
                    MyRec.MoveNext()
                Loop
                Finally
                ' Closed in Finally so the lookup recordsets are released even if a row throws
                ' during the loop.
                MyRs4.Close()
                MyRs4 = Nothing
                MyRs3.Close()
                MyRs3 = Nothing
                MyRsNom.Close()
                MyRsNom = Nothing
                MyRis.Close()
                MyRis = Nothing
                MyRs8.Close()
                MyRs8 = Nothing
                MyRs2.Close()
                MyRs2 = Nothing
                MyRsNoP.Close()
                MyRsNoP = Nothing
                End Try
            End If

            Finally
            ' The main recordset is closed and the cursor restored even when no records were found
            ' or an error occurred.
            MyRec.Close()
            MyRec = Nothing

            Cursor.Current = MyCursore
            End Try
            ' The row count is converted to Boolean, so the group box expands only when at least
            ' one row was added.
            UltraExpandableGroupBox2.Expanded = UltraGrid2.Rows.Count
        Catch ex As Exception
            ' Any failure, including one raised while building the schema, is shown in the Errore
            ' dialog instead of propagating.
            Dim Tmsg As New Errore
            Tmsg.ex = ex
            Tmsg.ShowDialog()
        End Try
    End Sub

End Class
