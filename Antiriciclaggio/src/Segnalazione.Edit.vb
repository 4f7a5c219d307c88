' Loads one stored report, identified by its ID and correction number, into this form for editing.
' The single row of Segnalazioni_QuadroABC fills the QA, QB and QC fields. For every birthplace or
' address, the comune code is looked up in Comuni to find its province, so the state, province and
' comune lists can be filled and selected in that order. Rows of the D, E and F tables for the
' same report are then each resolved to a nominativo row and handed to the matching
' ScriviRigaClienti method. The wait cursor stays on throughout, and the previous cursor is put
' back on every exit.
Imports CometaClass

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once everything is loaded, and False when no QuadroABC row matches. It also
    ''' gives False after an exception, because the Catch block shows the error dialog and then
    ''' reaches the end without a Return, leaving the Boolean default.
    ''' </summary>
    Public Function Edit(ByVal ID As Long, ByVal ProgRettifica As Long) As Boolean
        Dim Precedente As System.Windows.Forms.Cursor
        ' Kept so each exit path, found, not found or failed, can restore the cursor the caller
        ' had.
        Precedente = Cursor.Current
        Dim rs, rsC, rsNC, rsNPr As Recordset
        Dim rsS As Tabella
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim oRiga As DataRow
            Dim CampoOrdine As String
            ' InitClienti runs before any of the ScriviRigaClienti calls further down write rows.
            InitClienti()
            'Apro le tabelle
            rsS = DBMain.OpenTable("Segnalazioni_QuadroABC", "")
            rsS.Index = "Primarykey"
            ' The key is matched on ID and ProgRettifica, with the eight further key parts passed
            ' as -1.
            rsS.Seek("=", ID, ProgRettifica, -1, -1, -1, -1, -1, -1, -1, -1)
            ' No matching header means nothing on the form is touched: the table is closed, the
            ' cursor restored and False returned.
            If rsS.Eof Then
                rsS.Close()
                rsS = Nothing
                Cursor.Current = Precedente
                Return False
            End If

            'Inizializzo la maschera
            Me.IDSegnalazione.Text = ID
            Me.ProgRettifica = ProgRettifica

            Me.QADATASEGNALAZIONE.Value = Convertnulls(rsS("QA-DATASEGNALAZIONE"), Nothing)
            Me.QADATAINVIO.Value = Convertnulls(rsS("QA-DATAINVIO"), Nothing)

            Me.QBTELEFONO.Text = Convertnulls(rsS("QB-TELEFONO"), "")
            Me.QBFAX.Text = Convertnulls(rsS("QB-FAX"), "")
            Me.QBEMAIL.Text = Convertnulls(rsS("QB-EMAIL"), "")
            ' The list is filled before its Value is assigned, so the stored value has an item to
            ' select; the same fill-then-set order is used for every state, province, causale and
            ' currency list below.
            FillTipo()
            Me.QBTIPOOPERATORE.Value = Convertnulls(rsS("QB-TIPOOPERATORE"), 0)

            Me.QBCODICEFISCALE.Text = Convertnulls(rsS("QB-CODICEFISCALE"), "")
            Me.QBIDENTIFICATIVO.Text = Convertnulls(rsS("QB-IDENTIFICATIVO"), "")
            Me.QBNOME.Text = Convertnulls(rsS("QB-NOME"), "")
            Me.QBCOGNOME.Text = Convertnulls(rsS("QB-COGNOME"), "")
            ' Only SO, PF and DI are recognised; any other value, or an empty one, leaves all
            ' three options as they were.
            If Convertnulls(rsS("QB-TIPO"), "") = "SO" Then Me.QBTIPOSO.Checked = True
            If Convertnulls(rsS("QB-TIPO"), "") = "PF" Then Me.QBTIPOPF.Checked = True
            If Convertnulls(rsS("QB-TIPO"), "") = "DI" Then Me.QBTIPODI.Checked = True
            Me.QBDATANASCITA.Value = Convertnulls(rsS("QB-DATANASCITA"), Nothing)


            FillStato(QBSTATONASCITA)
            Me.QBSTATONASCITA.Value = Convertnulls(rsS("QB-STATONASCITA"), 0)

            FillProvincia(QBPROVINCIANASCITA)
            ' The province is not stored on the report, so it is derived from the comune code. A
            ' null code becomes 0, the query then finds no row, and the province and comune lists
            ' stay unfilled.
            rs = DBMain.OpenRecordset("SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(rsS("QB-COMUNENASCITA"), 0), "")
            If Not rs.Eof Then
                rs.MoveFirst()
                Me.QBPROVINCIANASCITA.Value = rs("Provincia")

                FillComune(QBCOMUNENASCITA, rs("Provincia"))
            End If
            ' Closed here because rs is reused for the next lookup.
            rs.Close()
            ' Text is read after Value was set, so it reflects the state just selected. For Italy
            ' the comune is chosen from the province's list by its code; for any other state the
            ' free-text foreign comune name is shown instead.
            If UCase(Me.QBSTATONASCITA.Text) = "ITALIA" Then
                Me.QBCOMUNENASCITA.Value = Convertnulls(rsS("QB-COMUNENASCITA"), 0)
            Else
                Me.QBCOMUNENASCITA.Text = Convertnulls(rsS("QB-COMUNEESTERONASCITA"), "")
            End If

            ' An empty sex column defaults to F, so exactly one of the two options is always
            ' checked.
            If UCase(Convertnulls(rsS("QB-SESSO"), "F")) = "M" Then Me.QBSESSOM.Checked = True Else Me.QBSESSOF.Checked = True
            Me.QBINDIRIZZOSEDELEGALE.Text = Convertnulls(rsS("QB-INDIRIZZOSEDELEGALE"), "")
            FillStato(QBSTATOSEDELEGALE)
            Me.QBSTATOSEDELEGALE.Value = Convertnulls(rsS("QB-STATOSEDELEGALE"), 0)

            FillProvincia(QBPROVINCIASEDELEGALE)
            rs = DBMain.OpenRecordset("SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(rsS("QB-COMUNESEDELEGALE"), 0), "")
            If Not rs.Eof Then
                rs.MoveFirst()
                Me.QBPROVINCIASEDELEGALE.Value = rs("Provincia")

                FillComune(QBCOMUNESEDELEGALE, rs("Provincia"))
            End If
            rs.Close()
            If UCase(Me.QBSTATOSEDELEGALE.Text) = "ITALIA" Then
                Me.QBCOMUNESEDELEGALE.Value = Convertnulls(rsS("QB-COMUNESEDELEGALE"), 0)
            Else
                Me.QBCOMUNESEDELEGALE.Text = Convertnulls(rsS("QB-COMUNESEDELEGALEESTERO"), "")
            End If

            Me.QBNOMELEGALERAPPR.Text = Convertnulls(rsS("QB-NOMELEGALERAPPR"), "")
            Me.QBCOGNOMELEGALERAPPR.Text = Convertnulls(rsS("QB-COGNOMELEGALERAPPR"), "")
            Me.QBDATANASCITALEGALERAPPR.Value = Convertnulls(rsS("QB-DATANASCITALEGALERAPPR"), Nothing)
            FillStato(QBSTATONASCITALEGALERAPPR)
            Me.QBSTATONASCITALEGALERAPPR.Value = Convertnulls(rsS("QB-STATONASCITALEGALERAPPR"), 0)

            FillProvincia(QBPROVINCIANASCITALEGALERAPPR)
            rs = DBMain.OpenRecordset("SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(rsS("QB-COMUNENASCITALEGALERAPPR"), 0), "")
            If Not rs.Eof Then
                rs.MoveFirst()
                Me.QBPROVINCIANASCITALEGALERAPPR.Value = rs("Provincia")

                FillComune(QBCOMUNENASCITALEGALERAPPR, rs("Provincia"))
            End If
            rs.Close()
            If UCase(Me.QBSTATONASCITALEGALERAPPR.Text) = "ITALIA" Then
                Me.QBCOMUNENASCITALEGALERAPPR.Value = Convertnulls(rsS("QB-COMUNENASCITALEGALERAPPR"), 0)
            Else
                Me.QBCOMUNENASCITALEGALERAPPR.Text = Convertnulls(rsS("QB-COMUNEESTERONASCITALEGALERAPPR"), "")
            End If

            If UCase(Convertnulls(rsS("QB-SESSOLEGALERAPPR"), "F")) = "M" Then Me.QBSESSOLEGALERAPPRM.Checked = True Else Me.QBSESSOLEGALERAPPRF.Checked = True
            Me.QBCODICEFISCALELEGALERAPPR.Text = Convertnulls(rsS("QB-CODICEFISCALELEGALERAPPR"), "")

            Me.QBINDIRIZZOLEGALERAPPR.Text = Convertnulls(rsS("QB-INDIRIZZOLEGALERAPPR"), "")
            FillStato(QBSTATORESLEGALERAPPR)
            Me.QBSTATORESLEGALERAPPR.Value = Convertnulls(rsS("QB-STATORESLEGALERAPPR"), 0)

            FillProvincia(QBPROVINCIARESLEGALERAPPR)
            rs = DBMain.OpenRecordset("SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(rsS("QB-COMUNERESIDENZALEGALERAPPR"), 0), "")
            If Not rs.Eof Then
                rs.MoveFirst()
                Me.QBPROVINCIARESLEGALERAPPR.Value = rs("Provincia")

                FillComune(QBCOMUNERESIDENZALEGALERAPPR, rs("Provincia"))
            End If
            rs.Close()
            If UCase(Me.QBSTATORESLEGALERAPPR.Text) = "ITALIA" Then
                Me.QBCOMUNERESIDENZALEGALERAPPR.Value = Convertnulls(rsS("QB-COMUNERESIDENZALEGALERAPPR"), 0)
            Else
                Me.QBCOMUNERESIDENZALEGALERAPPR.Text = Convertnulls(rsS("QB-COMUNERESIDENZAESTEROLEGALERAPPR"), "")
            End If

            FillStato(QBSTATOUNITAOPERATIVA)
            Me.QBSTATOUNITAOPERATIVA.Value = Convertnulls(rsS("QB-STATOUNITAOPERATIVA"), 0)

            FillProvincia(QBPROVINCIAUNITAOPERATIVA)
            rs = DBMain.OpenRecordset("SELECT Provincia FROM Comuni WHERE Codice = " & Convertnulls(rsS("QB-COMUNEUNITAOPERATIVA"), 0), "")
            If Not rs.Eof Then
                rs.MoveFirst()
                Me.QBPROVINCIAUNITAOPERATIVA.Value = rs("Provincia")

                FillComune(QBCOMUNEUNITAOPERATIVA, rs("Provincia"))
            End If
            rs.Close()
            If UCase(Me.QBSTATOUNITAOPERATIVA.Text) = "ITALIA" Then
                Me.QBCOMUNEUNITAOPERATIVA.Value = Convertnulls(rsS("QB-COMUNEUNITAOPERATIVA"), 0)
            Else
                Me.QBCOMUNEUNITAOPERATIVA.Text = Convertnulls(rsS("QB-COMUNEESTEROUNITAOPERATIVA"), "")
            End If

            Me.QCSTATO.Value = Convertnulls(rsS("QC-STATO"), "0")
            Me.QCDATA.Value = Convertnulls(rsS("QC-DATA"), Nothing)
            FillCausale()
            Me.QCCAUSALE.Value = Convertnulls(rsS("QC-CAUSALE"), 0)
            Me.QCIMPORTO.Value = Convertnulls(rsS("QC-IMPORTO"), 0)
            FillValuta()
            Me.QCDIVISA.Value = Convertnulls(rsS("QC-DIVISA"), 0)
            Me.QCDESCRIZIONEOPERAZIONE.Text = Convertnulls(rsS("QC-DESCRIZIONEOPERAZIONE"), "")

            Me.QCDESCRIZIONEMOTIVI.Text = Convertnulls(rsS("QC-DESCRIZIONEMOTIVI"), "")
            ' Both registers are opened once and searched with FindRow for every row of sections
            ' D, E and F; they stay open until all three sections are done.
            rsC = DBMain.OpenRecordset("SELECT * FROM Nominativi", "")
            rsNC = DBMain.OpenRecordset("SELECT * FROM NominativiProvvisori", "")
            'QUADRO D
            CampoOrdine = "SELECT * FROM Segnalazioni_QuadroD WHERE IDSegnalazione = " & Convertnulls(rsS("IDSegnalazione"), 0) & " AND ProgRettifica = " & Convertnulls(rsS("ProgRettifica"), 0)
            rs = DBMain.OpenRecordset(CampoOrdine, "")
            If Not rs.Eof Then
                rs.MoveFirst()
                ' The jump lands on the Eof test first, so these labels form a plain while-not-Eof
                ' loop over the rows of section D.
                GoTo inizio1
uno:
                ' The provisional register is checked first; a hit skips the main-register lookup
                ' and is written as is.
                oRiga = rsNC.FindRow("Codice = " & Convertnulls(rs("IDNominativo"), 0))
                If Not oRiga Is Nothing Then
                    GoTo salto1
                End If
                Dim Progressivo As Long
                Progressivo = 0
                ' The newest version of a nominativo is taken. For example, with progressives 1, 2
                ' and 3 stored for code 42, MAX gives 3 and the row Codice = 42 AND Progressivo =
                ' 3 is looked up. With no rows for the code, MAX yields a null, which becomes 0.
                rsNPr = DBMain.OpenRecordset("SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Convertnulls(rs("IDNominativo"), 0), "")
                If Not rsNPr.Eof Then Progressivo = Convertnulls(rsNPr("Ultimo"), 0)
                rsNPr.Close()
                rsNPr = Nothing
                oRiga = rsC.FindRow("Codice = " & Convertnulls(rs("IDNominativo"), 0) & " AND Progressivo = " & Progressivo)

salto1:
                ' If neither register has the nominativo, oRiga is Nothing and the row is skipped
                ' without any message.
                If Not oRiga Is Nothing Then
                    ScriviRigaClienti(oRiga)
                End If
                rs.MoveNext()
inizio1:
                If Not rs.Eof Then
                    GoTo uno
                End If
            End If
            rs.Close()
            'QUADRO E
            CampoOrdine = "SELECT * FROM Segnalazioni_QuadroE WHERE IDSegnalazione = " & Convertnulls(rsS("IDSegnalazione"), 0) & " AND ProgRettifica = " & Convertnulls(rsS("ProgRettifica"), 0)
            rs = DBMain.OpenRecordset(CampoOrdine, "")
            If Not rs.Eof Then
                rs.MoveFirst()
                GoTo inizio2
due:
                ' Same resolution as in section D: the provisional register first, then the
                ' highest progressive in Nominativi.
                oRiga = rsNC.FindRow("Codice = " & Convertnulls(rs("IDNominativo"), 0))
                If Not oRiga Is Nothing Then
                    GoTo salto2
                End If
                Dim Progressivo As Long
                Progressivo = 0
                rsNPr = DBMain.OpenRecordset("SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Convertnulls(rs("IDNominativo"), 0), "")
                If Not rsNPr.Eof Then Progressivo = Convertnulls(rsNPr("Ultimo"), 0)
                rsNPr.Close()
                rsNPr = Nothing
                oRiga = rsC.FindRow("Codice = " & Convertnulls(rs("IDNominativo"), 0) & " AND Progressivo = " & Progressivo)

salto2:
                If Not oRiga Is Nothing Then
                    ScriviRigaClienti2(oRiga)
                End If
                rs.MoveNext()
inizio2:
                If Not rs.Eof Then
                    GoTo due
                End If
            End If
            rs.Close()
            'QUADRO F
            CampoOrdine = "SELECT * FROM Segnalazioni_QuadroF WHERE IDSegnalazione = " & Convertnulls(rsS("IDSegnalazione"), 0) & " AND ProgRettifica = " & Convertnulls(rsS("ProgRettifica"), 0)
            rs = DBMain.OpenRecordset(CampoOrdine, "")
            If Not rs.Eof Then
                rs.MoveFirst()
                GoTo inizio3
tre:
                ' Same resolution as in sections D and E, but the row is written with its link
                ' type as well.
                oRiga = rsNC.FindRow("Codice = " & Convertnulls(rs("IDNominativo"), 0))
                If Not oRiga Is Nothing Then
                    GoTo salto3
                End If
                Dim Progressivo As Long
                Progressivo = 0
                rsNPr = DBMain.OpenRecordset("SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Convertnulls(rs("IDNominativo"), 0), "")
                If Not rsNPr.Eof Then Progressivo = Convertnulls(rsNPr("Ultimo"), 0)
                rsNPr.Close()
                rsNPr = Nothing
                oRiga = rsC.FindRow("Codice = " & Convertnulls(rs("IDNominativo"), 0) & " AND Progressivo = " & Progressivo)

salto3:
                If Not oRiga Is Nothing Then
                    ' When QF-TIPOLEGAME is empty, "09" is passed as the link type.
                    ScriviRigaClienti3(oRiga, Convertnulls(rs("QF-TIPOLEGAME"), "09"))
                End If
                rs.MoveNext()
inizio3:
                If Not rs.Eof Then
                    GoTo tre
                End If
            End If
            rs.Close()

            ' Everything is closed only after section F, because rsC and rsNC serve all three
            ' sections.
            rsS.Close()
            rsS = Nothing
            rsC.Close()
            rsC = Nothing
            rsNC.Close()
            rsNC = Nothing

            ' Runs only after every field and list has been filled from the stored data.
            InitControl(IDSegnalazione)

            Cursor.Current = Precedente
            Return True
        Catch ex As Exception
            ' Each Close sits in its own Try, so one failing or already-closed recordset does not
            ' stop the others from being closed.
            Try
                If Not rs Is Nothing Then rs.Close()
            Catch
            End Try
            Try
                If Not rsNPr Is Nothing Then rsNPr.Close()
            Catch
            End Try
            Try
                If Not rsC Is Nothing Then rsC.Close()
            Catch
            End Try
            Try
                If Not rsNC Is Nothing Then rsNC.Close()
            Catch
            End Try
            Try
                If Not rsS Is Nothing Then rsS.Close()
            Catch
            End Try
            Cursor.Current = Precedente
            ' The exception is handed to the Errore dialog to show; the caller only sees the False
            ' result.
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()

        End Try
    End Function
End Class
