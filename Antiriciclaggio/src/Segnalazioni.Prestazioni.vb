' Builds a detail table of service registrations, both provisional and definitive, and links it to
' the first table of DT so that each report can show its registrations beneath it. One union query
' reads the first line of every registration. Lookup recordsets, loaded once, turn the codes into
' readable text. Each row also runs its own queries for the anomaly count and the latest version
' of a name. The method expects DT.Tables(0) to already hold an IDSegnalazione column. It can run
' only once per DataSet, because it adds the table and the relation under fixed names.
Option Strict Off
Option Explicit On
Imports CometaClass

Partial Public Class Segnalazioni
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    ''' <summary>
    ''' Any exception raised here, whether from a query or from adding the table or relation, is
    ''' caught at the end and shown in an Errore dialog. Rows added before the failure stay in the
    ''' table.
    ''' </summary>
    Public Sub Prestazioni()

        Try

            Dim Ultimo As Long
            Dim NuovaColonna As DataColumn
            Dim NuovaRelazione As DataRelation
            Dim ColonnaMadre As DataColumn
            Dim rec As Recordset
            Dim stringa As String
            Dim rsC As Recordset
            Dim rsD As Recordset
            Dim rsC4 As Recordset
            Dim rsC5 As Recordset
            Dim rsC2 As Recordset
            Dim rsC3 As Recordset
            Dim rsC1 As Recordset
            Dim rs As Recordset
            Dim rsA As Recordset
            Dim rigaD As DataRow
            Dim rigaC As DataRow

            ' The new table gets index 1 because Tables(0) already exists, and every later
            ' reference depends on that index. A second call throws, because a table named
            ' Dettaglio is already present.
            DT.Tables.Add("Dettaglio")
            ' The columns are positional: the riga array below fills index 0 (Definitivo) through
            ' index 16 (IDSegnalazione), so adding or reordering a column means shifting every
            ' riga index. Definitivo and Anomalie are Object so that they can hold either an image
            ' or DBNull.
            DT.Tables(1).Columns.Add("Definitivo", System.Type.GetType("System.Object"))
            DT.Tables(1).Columns.Add("DataRegistrazione", System.Type.GetType("System.DateTime"))
            DT.Tables(1).Columns.Add("Tipologia", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Cliente", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("PerContoDi", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Controparte", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("ValoreImmobile", System.Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("ImportoVersato", System.Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("DiCuiInContanti", System.Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("Causale", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Collaboratore", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Anomalie", System.Type.GetType("System.Object"))
            DT.Tables(1).Columns.Add("Dipendenza", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("NumRegistrazione", System.Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("Progressivo", System.Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("StatoDellaPrestazione", System.Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("IDSegnalazione", System.Type.GetType("System.Int32"))

            ' Provisional rows are tagged P with a fixed state of '0', and definitive rows are
            ' tagged D with their stored state. Both parts keep only ProgressivoRegistrazione = 1,
            ' so each registration appears once, and definitive rows must also be active. The two
            ' SELECT lists must keep the same column order for UNION ALL to line up.
            stringa = "SELECT 'P' AS Flag, '0' AS StatoDellaPrestazione, DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi" & _
                      ", Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo, IDSegnalazione" & _
                      " FROM PrestazioniProvvisorie WHERE ProgressivoRegistrazione = 1"
            stringa = stringa & " UNION ALL"
            stringa = stringa & " SELECT 'D' AS Flag, StatoRegistrazione AS StatoDellaPrestazione, DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi" & _
                      ", Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo" & _
                      ", IDSegnalazione FROM Prestazioni WHERE Attivo AND ProgressivoRegistrazione = 1"
            ' The ORDER BY sorts the whole union, so the newest registrations come first whichever
            ' table they come from.
            stringa = stringa & " ORDER BY DataRegistrazione DESC"
            rec = DBMain.OpenRecordset(stringa, "")
            Try

            ' The lookup recordsets are opened only when at least one registration exists, which
            ' is why the Finally that closes them sits inside this If.
            If Not rec.Eof Then
                rsC = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                rsC4 = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
                rsC3 = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                rsC2 = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
                rsC1 = DBMain.OpenRecordset("SELECT * FROM AnaditDipendenze", "")
                rsC5 = DBMain.OpenRecordset("SELECT Attivo, Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM Nominativi", "")
                rsD = DBMain.OpenRecordset("SELECT Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM NominativiProvvisori", "")
                Try
                rec.MoveFirst()
                Do While Not rec.Eof
                    ' Any slot whose lookup finds nothing stays Nothing, so that cell is left
                    ' without text.
                    Dim riga(16) As Object
                    ' A definitive row in state 2 gets image 2 and state E, and any other
                    ' definitive row gets image 0 and D. A provisional row gets no image and P.
                    ' For example, StatoRegistrazione '2' on a definitive row yields E.
                    If UCase(rec!Flag) = "D" Then
                        If Convertnulls(rec!StatoDellaPrestazione, "") <> "2" Then
                            riga(0) = ImageList1.Images(0)
                            riga(15) = "D"
                        Else
                            riga(0) = ImageList1.Images(2)
                            riga(15) = "E"
                        End If
                    Else
                        riga(0) = System.DBNull.Value
                        riga(15) = "P"
                    End If
                    riga(1) = rec!DataRegistrazione
                    rigaD = rsC4.FindRow("Codice = " & Convertnulls(rec!CodiceTipoOperatore, 0))
                    If Not rigaD Is Nothing Then riga(2) = Convertnulls(rigaD!Descrizione, "")
                    ' A name is looked up first in the provisional register. If it is not there,
                    ' the highest Progressivo for that code in Nominativi selects the latest
                    ' version: code 57 with versions 1 to 3 matches Codice = 57 AND Progressivo =
                    ' 3. Tipo P shows the surname then the name, Tipo S shows the company name,
                    ' and any other Tipo leaves the cell empty.
                    If Convertnulls(rec!Cliente, 0) > 0 Then
                        rigaD = rsD.FindRow("Codice = " & Convertnulls(rec!Cliente, 0))
                        If rigaD Is Nothing Then
                            stringa = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Convertnulls(rec!Cliente, 0)
                            rs = DBMain.OpenRecordset(stringa, "")
                            If Not rs.Eof Then Ultimo = Convertnulls(rs!Ultimo, 0)
                            rs.Close()
                            rigaD = rsC5.FindRow("Codice = " & Convertnulls(rec!Cliente, 0) & " AND Progressivo = " & Ultimo)
                        End If
                        If Not rigaD Is Nothing Then
                            If UCase(Convertnulls(rigaD!Tipo, "")) = "P" Then
                                riga(3) = Convertnulls(rigaD!Cognome, "") & Space(1) & Convertnulls(rigaD!Nome, "")
                            Else
                                If UCase(Convertnulls(rigaD!Tipo, "")) = "S" Then
                                    riga(3) = Convertnulls(rigaD!RagioneSociale1, "")
                                End If
                            End If
                        End If
                    End If
                    ' This is the same two-step lookup as for Cliente, and its result goes into
                    ' the PerContoDi slot.
                    If Convertnulls(rec!PerContoDi, 0) > 0 Then
                        rigaD = rsD.FindRow("Codice = " & Convertnulls(rec!PerContoDi, 0))
                        If rigaD Is Nothing Then
                            stringa = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Convertnulls(rec!PerContoDi, 0)
                            rs = DBMain.OpenRecordset(stringa, "")
                            If Not rs.Eof Then Ultimo = Convertnulls(rs!Ultimo, 0)
                            rs.Close()
                            rigaD = rsC5.FindRow("Codice = " & Convertnulls(rec!PerContoDi, 0) & " AND Progressivo = " & Ultimo)
                        End If
                        If Not rigaD Is Nothing Then
                            If UCase(Convertnulls(rigaD!Tipo, "")) = "P" Then
                                riga(4) = Convertnulls(rigaD!Cognome, "") & Space(1) & Convertnulls(rigaD!Nome, "")
                            Else
                                If UCase(Convertnulls(rigaD!Tipo, "")) = "S" Then
                                    riga(4) = Convertnulls(rigaD!RagioneSociale1, "")
                                End If
                            End If
                        End If
                    End If
                    ' This is the same two-step lookup again, and its result goes into the
                    ' Controparte slot.
                    If Convertnulls(rec!Controparte, 0) > 0 Then
                        rigaD = rsD.FindRow("Codice = " & Convertnulls(rec!Controparte, 0))
                        If rigaD Is Nothing Then
                            stringa = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Convertnulls(rec!Controparte, 0)
                            rs = DBMain.OpenRecordset(stringa, "")
                            If Not rs.Eof Then Ultimo = Convertnulls(rs!Ultimo, 0)
                            rs.Close()
                            rigaD = rsC5.FindRow("Codice = " & Convertnulls(rec!Controparte, 0) & " AND Progressivo = " & Ultimo)
                        End If
                        If Not rigaD Is Nothing Then
                            If UCase(Convertnulls(rigaD!Tipo, "")) = "P" Then
                                riga(5) = Convertnulls(rigaD!Cognome, "") & Space(1) & Convertnulls(rigaD!Nome, "")
                            Else
                                If UCase(Convertnulls(rigaD!Tipo, "")) = "S" Then
                                    riga(5) = Convertnulls(rigaD!RagioneSociale1, "")
                                End If
                            End If
                        End If
                    End If
                    ' Each amount becomes grouped text with two decimals, and a null amount
                    ' becomes 0.00. For example, 1234.5 gives 1,234.50 under an English culture.
                    riga(6) = Format(Convertnulls(rec!ValoreImmobile, 0), "#,##0.00")
                    riga(7) = Format(Convertnulls(rec!ImportoVersato, 0), "#,##0.00")
                    riga(8) = Format(Convertnulls(rec!DiCuiInContanti, 0), "#,##0.00")
                    ' A reason code is unique only together with its operator type, so both keys
                    ' must match.
                    rigaD = rsC2.FindRow("Codice = " & Convertnulls(rec!Causale, 0) & " AND CodiceOperatore = " & Convertnulls(rec!CodiceTipoOperatore, 0))
                    If Not rigaD Is Nothing Then riga(9) = Convertnulls(rigaD!Descrizione, "")
                    rigaD = rsC3.FindRow("Codice = " & Convertnulls(rec!Collaboratore, 0))
                    If Not rigaD Is Nothing Then riga(10) = Convertnulls(rigaD!Cognome, "") & " " & Convertnulls(rigaD!Nome, "")
                    ' One COUNT query runs per row. It is read without an Eof check because
                    ' COUNT(*) always returns exactly one row. Any anomaly shows image 2, the same
                    ' image used for state E.
                    rsA = DBMain.OpenRecordset("SELECT COUNT(*) AS NumeroAnomalie FROM PrestazioniAnomalie WHERE NumRegistrazione = " & rec!NumRegistrazione, "")
                    If rsA!NumeroAnomalie > 0 Then
                        riga(11) = ImageList1.Images(2)
                    Else
                        riga(11) = System.DBNull.Value
                    End If
                    rsA.Close()
                    rsA = Nothing
                    ' The branch is matched on its Progressivo. A municipality code of 0 shows the
                    ' free-text foreign municipality. Otherwise the code is resolved through
                    ' Comuni, and an unknown code leaves only the address followed by a space.
                    rigaD = rsC1.FindRow("Progressivo = " & Convertnulls(rec!CodiceDipendenza, 0))
                    If Not rigaD Is Nothing Then
                        If Convertnulls(rigaD!ComuneUnitàOperativa, 0) = 0 Then
                            riga(12) = Convertnulls(rigaD!IndirizzoUnitàOperativa, "") & " " & Convertnulls(rigaD!ComuneUnitàOperativaEstero, "")
                        Else
                            rigaC = rsC.FindRow("Codice = " & Convertnulls(rigaD!ComuneUnitàOperativa, 0))
                            riga(12) = Convertnulls(rigaD!IndirizzoUnitàOperativa, "") & " " & If(rigaC Is Nothing, "", Convertnulls(rigaC!Descrizione, ""))
                        End If
                    End If
                    ' NumRegistrazione and Progressivo are copied as read. A null IDSegnalazione
                    ' becomes 0.
                    riga(13) = rec!NumRegistrazione
                    riga(14) = rec!Progressivo
                    riga(16) = Convertnulls(rec!IDSegnalazione, 0)
                    ' Rows.Add assigns the array by position, so riga(n) lands in column n.
                    Me.DT.Tables(1).Rows.Add(riga)
                    rec.MoveNext()
                Loop
                Finally
                ' These lookups are closed even when building a row throws, so none of them stays
                ' open after an error.
                rsC.Close()
                rsC = Nothing
                rsC2.Close()
                rsC2 = Nothing
                rsC5.Close()
                rsC5 = Nothing
                rsC4.Close()
                rsC4 = Nothing
                rsC3.Close()
                rsC3 = Nothing
                rsC1.Close()
                rsC1 = Nothing
                rsD.Close()
                rsD = Nothing
                End Try
            End If
            Finally
            ' The main recordset is closed whether or not any registration was found.
            rec.Close()
            rec = Nothing
            End Try

            ' The relation links each report in Tables(0) to its registrations by IDSegnalazione.
            ' Passing False creates no constraints, so a detail row whose IDSegnalazione has no
            ' matching report, such as 0, is accepted instead of raising an error.
            ColonnaMadre = DT.Tables(0).Columns("IDSegnalazione")
            NuovaColonna = DT.Tables(1).Columns("IDSegnalazione")

            NuovaRelazione = New DataRelation("Prestazioni", ColonnaMadre, NuovaColonna, False)
            DT.Relations.Add(NuovaRelazione)

            ' Grid column setup runs last, once the detail table and its relation are both in
            ' place.
            GestioneColonnePrestazioni(Me.UltraGrid1)

        Catch ex As Exception
            ' The error is shown to the user rather than passed on, so the caller cannot tell
            ' whether the load succeeded.
            Dim oErr As New Errore
            oErr.ex = ex
            oErr.ShowDialog()
        End Try

    End Sub

End Class
