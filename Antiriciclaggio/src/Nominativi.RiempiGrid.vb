' Rebuilds the grid's data by clearing the shared DataSet DT, defining one "Testata" table and
' binding a view of it to UltraGrid1. It then fills the table from one query that merges
' provisional records with active definitive ones, read through DBMain. Codes for town, country
' and identifying collaborator are turned into readable text by searching lookup recordsets that
' are opened once for the whole load. Storico and Prestazioni run after the table is filled, and
' only when their toolbar buttons are checked. Any exception is shown in an Errore dialog.
Imports CometaClass

Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    Public Sub RiempiGrid()
        Try

            Dim SaveCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim StringaSql As String


            ' Relations go first so that no relation still refers to a table being removed by
            ' Tables.Clear.
            DT.Relations.Clear()
            DT.Tables.Clear()

            DT.Tables.Add("Testata")
            ' Column order must match the indices of the row array w built below (Definitivo is
            ' w(0), Cellulare is w(18)). Definitivo and Privacy are typed Object so they can hold
            ' either an image or DBNull.
            DT.Tables(0).Columns.Add("Definitivo", Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Privacy", Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("Codice", Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("StatoDelNominativo", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("IdentificatoIl", Type.GetType("System.DateTime"))
            DT.Tables(0).Columns.Add("IdentificatoDa", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Tipo", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NatoIl", Type.GetType("System.DateTime"))
            DT.Tables(0).Columns.Add("Email", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Telefono1", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Cellulare", Type.GetType("System.String"))

            Dim DVM As New DataViewManager(DT)
            ' The grid is bound before any row exists, and rows added later reach it through this
            ' view.
            DV = DVM.CreateDataView(DT.Tables(0))

            UltraGrid1.DataSource = DV


            ' Provisional rows carry flag 'P' and the constant status '0'. Definitive rows carry
            ' flag 'D' and their real StatoRegistrazione, and only rows with Attivo set are
            ' included. The ORDER BY sorts the merged result, so within the same name the most
            ' recent identification comes first.
            StringaSql = "SELECT 'P' AS Flag, '0' AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo, IdentificatoIl, IdentificatoDa,Tipo, NatoIl, Email,telefono1,cellulare , ComuneEstero FROM NominativiProvvisori"
            StringaSql = StringaSql + " UNION ALL"
            StringaSql = StringaSql + " SELECT 'D'AS Flag, StatoRegistrazione AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo, IdentificatoIl, IdentificatoDa,Tipo,NatoIl, Email,telefono1,cellulare ,ComuneEstero FROM Nominativi WHERE Attivo"
            StringaSql = StringaSql + " ORDER BY Cognome, Nome, RagioneSociale1, RagioneSociale2, IdentificatoIl DESC"

            Dim RsMembri As Recordset
            RsMembri = DBMain.OpenRecordset(StringaSql, "")
            Try

            ' On an empty result the lookup recordsets are never opened, and the table keeps its
            ' columns with no rows.
            If Not RsMembri.Eof Then

                Dim RsComuni As Recordset
                ' The lookup tables are read once and searched with FindRow for each row, instead
                ' of being joined in the main query.
                RsComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")

                Dim RsPaesiEsteri As Recordset
                RsPaesiEsteri = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

                Dim rs As Recordset
                rs = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                ' The inner Finally closes the three lookup recordsets even if building a row
                ' throws.
                Try

                Dim Dr As DataRow

                RsMembri.MoveFirst()
                Do While Not RsMembri.Eof
                    Dim w(18) As Object
                    ' Example: a definitive row with status "2" gets image 2 and code "E", a
                    ' definitive row with any other status gets image 0 and "D", and a provisional
                    ' row gets no image and "P".
                    If UCase(RsMembri("Flag")) = "D" Then
                        If Convertnulls(RsMembri("StatoDelNominativo"), "") <> "2" Then
                            w(0) = ImageList1.Images(0)
                            w(11) = "D"
                        Else
                            w(0) = ImageList1.Images(2)
                            w(11) = "E"
                        End If
                    Else
                        w(0) = DBNull.Value
                        w(11) = "P"
                    End If
                    ' Person records use Cognome and Nome. When these are empty, as for companies,
                    ' RagioneSociale1 and RagioneSociale2 fill the same two columns.
                    If Convertnulls(RsMembri("Cognome"), "") <> "" Then
                        w(1) = Convertnulls(RsMembri("Cognome"), "")
                    Else
                        w(1) = Convertnulls(RsMembri("RagioneSociale1"), "")
                    End If

                    If Convertnulls(RsMembri("Nome"), "") <> "" Then
                        w(2) = Convertnulls(RsMembri("Nome"), "")
                    Else
                        w(2) = Convertnulls(RsMembri("RagioneSociale2"), "")
                    End If


                    w(3) = Convertnulls(RsMembri("Indirizzo"), "")

                    ' A null town code becomes 0 and is searched as "Codice = 0". If no Italian
                    ' town matches, the foreign town text is used. If that is also empty, the cell
                    ' stays unset.
                    Dr = RsComuni.FindRow("Codice = " & Convertnulls(RsMembri("Comune"), 0))
                    If Not Dr Is Nothing Then
                        w(4) = Convertnulls(Dr("Descrizione"), "")
                    ElseIf Convertnulls(RsMembri("ComuneEstero"), "") <> "" Then
                        w(4) = Convertnulls(RsMembri("ComuneEstero"), "")
                    End If

                    ' The country is matched on CodiceUIC and has no fallback, so an unknown code
                    ' leaves the cell unset.
                    Dr = RsPaesiEsteri.FindRow("CodiceUIC = " & Convertnulls(RsMembri("Stato"), 0))
                    If Not Dr Is Nothing Then
                        w(5) = Convertnulls(Dr("Descrizione"), "")
                    End If
                    w(6) = Convertnulls(RsMembri("CodiceFiscale"), "")
                    w(7) = Convertnulls(RsMembri("PartitaIva"), "")
                    ' The privacy column shows image 1 only when the privacy form was printed.
                    If CBool(RsMembri("StampatoPrivacy")) Then
                        w(8) = ImageList1.Images(1)
                    Else
                        w(8) = DBNull.Value
                    End If
                    w(9) = Convertnulls(RsMembri("Codice"), 0)
                    w(10) = Convertnulls(RsMembri("Progressivo"), 0)
                    ' Only values recognised as dates are written, as dd/MM/yyyy text. Any other
                    ' value leaves the cell empty.
                    If IsDate(RsMembri("IdentificatoIl")) Then
                        w(12) = Format(RsMembri("IdentificatoIl"), "dd/MM/yyyy")
                    End If
                    ' A null or zero collaborator code skips the lookup and leaves an empty
                    ' string. A match is shown as "Cognome Nome".
                    Dim c As Integer = Convertnulls(RsMembri("IdentificatoDa"), 0)
                    w(13) = ""
                    If c > 0 Then
                        Dr = rs.FindRow("Codice = " & c.ToString)
                        If Not Dr Is Nothing Then
                            w(13) = Convertnulls(Dr("Cognome"), "") & " " & Convertnulls(Dr("Nome"), "")
                        End If
                    End If

                    w(14) = Convertnulls(RsMembri("Tipo"), "")
                    If IsDate(RsMembri("NatoIl")) Then
                        w(15) = Format(RsMembri("NatoIl"), "dd/MM/yyyy")
                    End If
                    w(16) = Convertnulls(RsMembri("Email"), "")


                    w(17) = Convertnulls(RsMembri("Telefono1"), "")
                    w(18) = Convertnulls(RsMembri("Cellulare"), "")

                    ' Values are assigned by position, so w's indices must stay in step with the
                    ' column definitions above.
                    DT.Tables(0).Rows.Add(w)
                    RsMembri.MoveNext()
                Loop
                Finally
                RsComuni.Close()
                RsComuni = Nothing
                RsPaesiEsteri.Close()
                RsPaesiEsteri = Nothing
                rs.Close()
                rs = Nothing
                End Try
            End If
            Finally
            ' The main recordset is closed whether or not the rows were built without error.
            RsMembri.Close()
            RsMembri = Nothing
            End Try

            ' These extra passes run only after the base table is complete.
            If TSBStorico.Checked Then
                Storico()
            End If

            If TSBPrestazioni.Checked Then
                Me.Prestazioni()
            End If

            System.Windows.Forms.Cursor.Current = SaveCursor
        Catch ex As Exception
            ' Any failure during the load is reported in a modal Errore dialog instead of
            ' propagating to the caller.
            Dim Task As New Errore
            Task.ex = ex
            Task.ShowDialog()
        End Try
    End Sub
End Class
