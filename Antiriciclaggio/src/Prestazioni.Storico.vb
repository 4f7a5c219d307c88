' Builds the history of superseded services shown under each current registration. Storico adds a
' Dettaglio table as the second table of the DT dataset and fills it from the inactive Prestazioni
' rows whose ProgressivoRegistrazione is 1. It then links that table to the first table by
' NumRegistrazione. Codes in each row are turned into readable text through lookup recordsets that
' are loaded once before the loop and searched in memory per row, plus one MAX query for each
' party not found among the provisional names. DT must already hold exactly one table, with a
' NumRegistrazione column, and the grid columns are set up only after the relation exists.
Imports CometaClass

Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Meant to run once per DT: a second call would try to add another table named Dettaglio and
    ''' another relation named Storico, which the DataSet collections reject.
    ''' </summary>
    Private Sub Storico()

            ' Ultimo holds the latest Progressivo found in Nominativi; the three party lookups
            ' share it, and it changes only when the MAX query returns a row.
            Dim Ultimo As Long
            Dim SQLString As String
            Dim RsPrestazioni As Recordset
            Dim RsCausali As Recordset
            Dim RsTipiOperatori As Recordset
            Dim RsCollaboratori As Recordset
            Dim RsMaxProvvisorio As Recordset
            ' Reused by every lookup; each FindRow overwrites it, so it is tested for Nothing
            ' right after each search.
            Dim PosizioneProvvisorio As DataRow
            Dim RsDipendenze As Recordset
            Dim Rsstatoregistrazione As Recordset
            Dim RsCliente As Recordset
            Dim RsControparte As Recordset

        Try

            ' The new table is reached as Tables(1) from here on, which holds only if DT already
            ' contains exactly one table.
            DT.Tables.Add("Dettaglio")

            ' Columns are declared in the same order as the slots of the st array, since Rows.Add
            ' fills columns by position; adding or moving a column means shifting every st index
            ' after it.
            DT.Tables(1).Columns.Add("DataRettifica", Type.GetType("System.DateTime"))
            DT.Tables(1).Columns.Add("DataRegistrazione", Type.GetType("System.DateTime"))
            DT.Tables(1).Columns.Add("Tipologia", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Cliente", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("PerContoDi", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Controparte", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("ValoreImmobile", Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("ImportoVersato", Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("DiCuiInContanti", Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("Causale", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Collaboratore", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Dipendenza", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("StatoRegistrazione", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("NumRegistrazione", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("StatoDellaPrestazione", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("DataConclusioneConcessione", Type.GetType("System.DateTime"))


            ' Ordering puts the most recent rectification first, then groups rows by registration
            ' number and progressive.
            SQLString = "SELECT StatoRegistrazione, DataRettifica, DataPrestazione, " & _
                            "DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, " & _
                            "PerContoDi, Controparte, Collaboratore, " & _
                            "ValoreImmobile, ImportoVersato, DiCuiInContanti, " & _
                            "CodiceDipendenza, NumRegistrazione, Progressivo " & _
                        "FROM Prestazioni " & _
                        "WHERE NOT Attivo " & _
                            "AND ProgressivoRegistrazione = 1 " & _
                        "ORDER BY DataRettifica DESC, NumRegistrazione, Progressivo"

            RsPrestazioni = DBMain.OpenRecordset(SQLString, "")

            ' When nothing matches, no lookup recordset is opened and they all stay Nothing, so
            ' Finally skips them; the empty table and the relation are still built.
            If Not RsPrestazioni.Eof Then

                ' Each lookup table is read whole once, so the loop resolves codes in memory
                ' instead of querying per row.
                RsTipiOperatori = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
                RsCollaboratori = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                RsCausali = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
                RsDipendenze = DBMain.OpenRecordset("SELECT Progressivo, IndirizzoUnitàOperativa FROM AnaditDipendenze", "")
                RsCliente = DBMain.OpenRecordset("SELECT Attivo, Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM Nominativi", "")
                RsControparte = DBMain.OpenRecordset("SELECT Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM NominativiProvvisori", "")
                Rsstatoregistrazione = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM StatoRegistrazione", "")

                RsPrestazioni.MoveFirst()

                Do While Not RsPrestazioni.Eof

                    ' One slot per Dettaglio column, 0 to 16; a slot left unset stays Nothing, and
                    ' that cell is left without a value.
                    Dim st(16) As Object


                    st(0) = RsPrestazioni("DataRettifica")
                    st(1) = RsPrestazioni("DataRegistrazione")


                    ' A null operator type code becomes 0, which simply finds no description.
                    PosizioneProvvisorio = RsTipiOperatori.FindRow("Codice = " & Convertnulls(RsPrestazioni("CodiceTipoOperatore"), 0))
                    If Not PosizioneProvvisorio Is Nothing Then
                        st(2) = Convertnulls(PosizioneProvvisorio("Descrizione"), "")
                    End If


                    ' Party resolution, repeated for PerContoDi and Controparte: a provisional
                    ' name with the same code wins; otherwise the highest Progressivo for that
                    ' code in Nominativi picks the latest version. Example: code 120 is absent
                    ' from NominativiProvvisori and MAX(Progressivo) is 3, so the row Codice = 120
                    ' AND Progressivo = 3 supplies the name.
                    If Convertnulls(RsPrestazioni("Cliente"), 0) > 0 Then

                        PosizioneProvvisorio = RsControparte.FindRow("Codice = " & Convertnulls(RsPrestazioni("Cliente"), 0))

                        If PosizioneProvvisorio Is Nothing Then

                            SQLString = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(Convertnulls(RsPrestazioni("Cliente"), 0))

                            RsMaxProvvisorio = DBMain.OpenRecordset(SQLString, "")

                            If Not RsMaxProvvisorio.Eof Then
                                Ultimo = Convertnulls(RsMaxProvvisorio("Ultimo"), 0)
                            End If

                            RsMaxProvvisorio.Close()

                            PosizioneProvvisorio = RsCliente.FindRow("Codice = " & Convertnulls(RsPrestazioni("Cliente"), 0) & " AND Progressivo = " & Ultimo)

                        End If

                        If Not PosizioneProvvisorio Is Nothing Then

                            ' Tipo P yields "Cognome Nome" and S yields the company name; any
                            ' other type leaves the cell empty.
                            If UCase(Convertnulls(PosizioneProvvisorio("Tipo"), "")) = "P" Then

                                st(3) = Convertnulls(PosizioneProvvisorio("Cognome"), "") & Space(1) & Convertnulls(PosizioneProvvisorio("Nome"), "")

                            ElseIf UCase(Convertnulls(PosizioneProvvisorio("Tipo"), "")) = "S" Then

                                st(3) = Convertnulls(PosizioneProvvisorio("RagioneSociale1"), "")

                            End If

                        End If

                    End If

                    ' Same resolution as for the client, writing the name into the PerContoDi
                    ' slot.
                    If Convertnulls(RsPrestazioni("PerContoDi"), 0) > 0 Then

                        PosizioneProvvisorio = RsControparte.FindRow("Codice = " & Convertnulls(RsPrestazioni("PerContoDi"), 0))

                        If PosizioneProvvisorio Is Nothing Then

                            SQLString = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(Convertnulls(RsPrestazioni("PerContoDi"), 0))

                            RsMaxProvvisorio = DBMain.OpenRecordset(SQLString, "")

                            If Not RsMaxProvvisorio.Eof Then
                                Ultimo = Convertnulls(RsMaxProvvisorio("Ultimo"), 0)
                            End If

                            RsMaxProvvisorio.Close()

                            PosizioneProvvisorio = RsCliente.FindRow("Codice = " & Convertnulls(RsPrestazioni("PerContoDi"), 0) & " AND Progressivo = " & Ultimo)

                        End If

                        If Not PosizioneProvvisorio Is Nothing Then

                            If UCase(Convertnulls(PosizioneProvvisorio("Tipo"), "")) = "P" Then

                                st(4) = Convertnulls(PosizioneProvvisorio("Cognome"), "") & Space(1) & Convertnulls(PosizioneProvvisorio("Nome"), "")

                            ElseIf UCase(Convertnulls(PosizioneProvvisorio("Tipo"), "")) = "S" Then

                                st(4) = Convertnulls(PosizioneProvvisorio("RagioneSociale1"), "")

                            End If

                        End If

                    End If

                    ' Same resolution again, for the counterparty slot.
                    If Convertnulls(RsPrestazioni("Controparte"), 0) > 0 Then

                        PosizioneProvvisorio = RsControparte.FindRow("Codice = " & Convertnulls(RsPrestazioni("Controparte"), 0))

                        If PosizioneProvvisorio Is Nothing Then

                            SQLString = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(Convertnulls(RsPrestazioni("Controparte"), 0))

                            RsMaxProvvisorio = DBMain.OpenRecordset(SQLString, "")

                            If Not RsMaxProvvisorio.Eof Then
                                Ultimo = Convertnulls(RsMaxProvvisorio("Ultimo"), 0)
                            End If

                            RsMaxProvvisorio.Close()

                            PosizioneProvvisorio = RsCliente.FindRow("Codice = " & Convertnulls(RsPrestazioni("Controparte"), 0) & " AND Progressivo = " & Ultimo)

                        End If

                        If Not PosizioneProvvisorio Is Nothing Then

                            If UCase(Convertnulls(PosizioneProvvisorio("Tipo"), "")) = "P" Then

                                st(5) = Convertnulls(PosizioneProvvisorio("Cognome"), "") & Space(1) & Convertnulls(PosizioneProvvisorio("Nome"), "")

                            ElseIf UCase(Convertnulls(PosizioneProvvisorio("Tipo"), "")) = "S" Then

                                st(5) = Convertnulls(PosizioneProvvisorio("RagioneSociale1"), "")

                            End If

                        End If

                    End If

                    ' Null amounts become 0 and are passed as text with two decimals, e.g. 1234.5
                    ' as 1,234.50; the Double column converts that text when the row is added.
                    st(6) = Format(Convertnulls(RsPrestazioni("ValoreImmobile"), 0), "#,##0.00")

                    st(7) = Format(Convertnulls(RsPrestazioni("ImportoVersato"), 0), "#,##0.00")

                    st(8) = Format(Convertnulls(RsPrestazioni("DiCuiInContanti"), 0), "#,##0.00")

                    ' The cause is matched on both its code and the operator type, so the same
                    ' cause code can carry different descriptions under different operator types.
                    PosizioneProvvisorio = RsCausali.FindRow("Codice = " & Convertnulls(RsPrestazioni("Causale"), 0) & " AND CodiceOperatore = " & Convertnulls(RsPrestazioni("CodiceTipoOperatore"), 0))
                    If Not PosizioneProvvisorio Is Nothing Then
                        st(9) = Convertnulls(PosizioneProvvisorio("Descrizione"), "")
                    End If

                    PosizioneProvvisorio = RsCollaboratori.FindRow("Codice = " & Convertnulls(RsPrestazioni("Collaboratore"), 0))
                    If Not PosizioneProvvisorio Is Nothing Then
                        st(10) = Convertnulls(PosizioneProvvisorio("Cognome"), "") & " " & Convertnulls(PosizioneProvvisorio("Nome"), "")
                    End If

                    PosizioneProvvisorio = RsDipendenze.FindRow("Progressivo = " & Convertnulls(RsPrestazioni("CodiceDipendenza"), 0))
                    If Not PosizioneProvvisorio Is Nothing Then
                        st(11) = Convertnulls(PosizioneProvvisorio("IndirizzoUnitàOperativa"), "")
                    End If

                    ' The status code is text, so it is quoted for the filter and any apostrophe
                    ' is doubled to keep the expression valid.
                    PosizioneProvvisorio = Rsstatoregistrazione.FindRow("Codice = '" & Replace(CStr(Convertnulls(RsPrestazioni("StatoRegistrazione"), "")), "'", "''") & "'")
                    If Not PosizioneProvvisorio Is Nothing Then
                        st(12) = Convertnulls(PosizioneProvvisorio("Descrizione"), "")
                    End If

                    ' The last slots take raw values: NumRegistrazione feeds the relation, and
                    ' slots 15 and 16 put the unresolved status code and DataPrestazione into the
                    ' last two declared columns.
                    st(13) = RsPrestazioni("NumRegistrazione")
                    st(14) = RsPrestazioni("Progressivo")
                    st(15) = RsPrestazioni("StatoRegistrazione")
                    st(16) = RsPrestazioni("DataPrestazione")
                    DT.Tables(1).Rows.Add(st)

                    RsPrestazioni.MoveNext()

                Loop

                ' Setting each recordset to Nothing after closing it keeps the Finally block from
                ' closing it a second time.
                RsCausali.Close()
                RsCausali = Nothing
                RsCliente.Close()
                RsCliente = Nothing
                RsTipiOperatori.Close()
                RsTipiOperatori = Nothing
                RsCollaboratori.Close()
                RsCollaboratori = Nothing
                RsDipendenze.Close()
                RsDipendenze = Nothing
                Rsstatoregistrazione.Close()
                Rsstatoregistrazione = Nothing
                RsControparte.Close()
                RsControparte = Nothing

            End If

            RsPrestazioni.Close()
            RsPrestazioni = Nothing

            Dim c1 As DataColumn
            Dim c2 As DataColumn
            Dim rel As DataRelation

            ' The parent column comes from the first table and the child column from Dettaglio.
            c1 = DT.Tables(0).Columns("NumRegistrazione")
            c2 = DT.Tables(1).Columns("NumRegistrazione")
            ' With createConstraints False no unique or foreign key constraint is added, so
            ' repeated registration numbers in the first table and history rows without a parent
            ' do not throw.
            rel = New DataRelation("Storico", c1, c2, False)

            DT.Relations.Add(rel)

            ' Called last, once DT holds both tables and the Storico relation.
            GestioneColonneStorico(Me.UltraGrid1)


        Catch ex As Exception

            ' The error is shown in the Errore dialog and the method then returns normally, so DT
            ' may be left partly built.
            Dim MyErr As New Errore

            MyErr.ex = ex

            MyErr.ShowDialog()

        Finally

            ' Closes recordsets still open after an exception; in the normal path they were
            ' already closed and set to Nothing, so these tests skip them.
            If Not RsPrestazioni Is Nothing Then RsPrestazioni.Close()
            If Not RsCausali Is Nothing Then RsCausali.Close()
            If Not RsCliente Is Nothing Then RsCliente.Close()
            If Not RsTipiOperatori Is Nothing Then RsTipiOperatori.Close()
            If Not RsCollaboratori Is Nothing Then RsCollaboratori.Close()
            If Not RsDipendenze Is Nothing Then RsDipendenze.Close()
            If Not Rsstatoregistrazione Is Nothing Then Rsstatoregistrazione.Close()
            If Not RsControparte Is Nothing Then RsControparte.Close()

        End Try


  End Sub


End Class
