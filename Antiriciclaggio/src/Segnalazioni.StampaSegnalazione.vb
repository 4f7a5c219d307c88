Imports CometaClass
Imports Infragistics.Win.Printing

Partial Public Class Segnalazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the report of the active row (band 0). Sections A to F of that version
    ''' (IDSegnalazione, ProgRettifica) are written as text into the hidden RichTextBox1 and shown in
    ''' the print preview through PrintDocument, the rich-text document made in New, the same way
    ''' Nominativi prints its privacy letter. The lookup tables are read whole and searched in
    ''' memory, as Segnalazione.Edit does.
    ''' </summary>
    Private Sub StampaSegnalazione()
        Try
            ' A missing active row or a non-numeric key cell throws here, and the Catch below
            ' shows the Errore dialog without opening any preview.
            Dim ID As Long = CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
            Dim ProgRettifica As Long = CLng(UltraGrid1.ActiveRow.Cells("ProgRettifica").Value)

            Dim tbS As Tabella = DBMain.OpenTable("Segnalazioni_QuadroABC", "")
            tbS.Index = "Primarykey"
            ' The report is located by ID and ProgRettifica together, with the remaining eight key
            ' values passed as -1, so each correction of a report is a separate record.
            tbS.Seek("=", ID, ProgRettifica, -1, -1, -1, -1, -1, -1, -1, -1)
            If tbS.NoMatch Then
                tbS.Close()
                tbS = Nothing
                MsgBox("La segnalazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            ' These three lookup tables are opened once and passed to every DescriviLuogo and
            ' DescriviNominativo call in the report, then closed only after sections D to F have
            ' been written.
            Dim rsComuni As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione, Provincia FROM Comuni", "")
            Dim rsProvincie As Recordset = DBMain.OpenRecordset("SELECT Codice, Sigla FROM Provincie", "")
            Dim rsStati As Recordset = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
            Dim Riga As DataRow
            Dim Valore As String
            Dim Testo As New System.Text.StringBuilder

            Testo.AppendLine("SEGNALAZIONE DI OPERAZIONE SOSPETTA")
            Testo.AppendLine()

            'QUADRO A
            Testo.AppendLine("QUADRO A - Informazioni generali sulla segnalazione")
            AggiungiRiga(Testo, "N° Segnalazione", CStr(ID))
            ' An original report has ProgRettifica 0 and prints no correction line, while
            ' correction 2 prints "Rettifica n°: 2".
            If ProgRettifica > 0 Then AggiungiRiga(Testo, "Rettifica n°", CStr(ProgRettifica))
            AggiungiRiga(Testo, "Data della segnalazione", FormattaData(tbS.Campi("QA-DATASEGNALAZIONE")))
            AggiungiRiga(Testo, "Data di invio della segnalazione", FormattaData(tbS.Campi("QA-DATAINVIO")))
            Testo.AppendLine()

            'QUADRO B
            Testo.AppendLine("QUADRO B - Informazioni generali sul segnalante")
            ' TipoOperatore is kept because the reason lookup in section C needs it too. A null
            ' type becomes 0, finds no row, and prints an empty description.
            Dim TipoOperatore As Long = CLng(Convertnulls(tbS.Campi("QB-TIPOOPERATORE"), 0))
            Dim rsTipi As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
            ' FindRow returns Nothing when no row matches, and that case prints as an empty value
            ' instead of failing.
            Riga = rsTipi.FindRow("Codice = " & TipoOperatore)
            AggiungiRiga(Testo, "Tipo", If(Riga Is Nothing, "", Convertnulls(Riga("Descrizione"), "")))
            rsTipi.Close()
            rsTipi = Nothing
            AggiungiRiga(Testo, "Codice Identificativo", tbS.Campi("QB-IDENTIFICATIVO"))
            ' A null or unknown code falls to Case Else, so Natura prints empty. Valore is reused
            ' later as the line buffer for sections D to F.
            Select Case CStr(Convertnulls(tbS.Campi("QB-TIPO"), ""))
                Case "SO" : Valore = "Società"
                Case "PF" : Valore = "Persona fisica"
                Case "DI" : Valore = "Ditta Individuale"
                Case Else : Valore = ""
            End Select
            AggiungiRiga(Testo, "Natura", Valore)
            AggiungiRiga(Testo, "Cognome", tbS.Campi("QB-COGNOME"))
            AggiungiRiga(Testo, "Nome", tbS.Campi("QB-NOME"))
            AggiungiRiga(Testo, "Codice Fiscale", tbS.Campi("QB-CODICEFISCALE"))
            AggiungiRiga(Testo, "Nato il", FormattaData(tbS.Campi("QB-DATANASCITA")))
            ' Each place is given as three fields: the Italian town code, the free-text foreign
            ' town and the country code. DescriviLuogo decides which of them to print.
            AggiungiRiga(Testo, "Luogo di nascita", DescriviLuogo(tbS.Campi("QB-COMUNENASCITA"), tbS.Campi("QB-COMUNEESTERONASCITA"), tbS.Campi("QB-STATONASCITA"), rsComuni, rsProvincie, rsStati))
            AggiungiRiga(Testo, "Sesso", DescriviSesso(tbS.Campi("QB-SESSO")))
            Testo.AppendLine("Sede Legale/Domicilio professionale")
            AggiungiRiga(Testo, "Indirizzo", tbS.Campi("QB-INDIRIZZOSEDELEGALE"))
            AggiungiRiga(Testo, "Comune", DescriviLuogo(tbS.Campi("QB-COMUNESEDELEGALE"), tbS.Campi("QB-COMUNESEDELEGALEESTERO"), tbS.Campi("QB-STATOSEDELEGALE"), rsComuni, rsProvincie, rsStati))
            ' The legal representative is printed only when the report names one.
            If Convertnulls(tbS.Campi("QB-COGNOMELEGALERAPPR"), "") <> "" Or Convertnulls(tbS.Campi("QB-NOMELEGALERAPPR"), "") <> "" Then
                Testo.AppendLine("Legale rappresentante")
                AggiungiRiga(Testo, "Cognome", tbS.Campi("QB-COGNOMELEGALERAPPR"))
                AggiungiRiga(Testo, "Nome", tbS.Campi("QB-NOMELEGALERAPPR"))
                AggiungiRiga(Testo, "Codice Fiscale", tbS.Campi("QB-CODICEFISCALELEGALERAPPR"))
                AggiungiRiga(Testo, "Nato il", FormattaData(tbS.Campi("QB-DATANASCITALEGALERAPPR")))
                AggiungiRiga(Testo, "Luogo di nascita", DescriviLuogo(tbS.Campi("QB-COMUNENASCITALEGALERAPPR"), tbS.Campi("QB-COMUNEESTERONASCITALEGALERAPPR"), tbS.Campi("QB-STATONASCITALEGALERAPPR"), rsComuni, rsProvincie, rsStati))
                AggiungiRiga(Testo, "Sesso", DescriviSesso(tbS.Campi("QB-SESSOLEGALERAPPR")))
                AggiungiRiga(Testo, "Residenza", tbS.Campi("QB-INDIRIZZOLEGALERAPPR"))
                AggiungiRiga(Testo, "Comune", DescriviLuogo(tbS.Campi("QB-COMUNERESIDENZALEGALERAPPR"), tbS.Campi("QB-COMUNERESIDENZAESTEROLEGALERAPPR"), tbS.Campi("QB-STATORESLEGALERAPPR"), rsComuni, rsProvincie, rsStati))
            End If
            Testo.AppendLine("Unità operativa presso cui si è svolta l'operazione")
            AggiungiRiga(Testo, "Comune", DescriviLuogo(tbS.Campi("QB-COMUNEUNITAOPERATIVA"), tbS.Campi("QB-COMUNEESTEROUNITAOPERATIVA"), tbS.Campi("QB-STATOUNITAOPERATIVA"), rsComuni, rsProvincie, rsStati))
            Testo.AppendLine("Soggetto preposto a fornire informazioni relative alla segnalazione")
            AggiungiRiga(Testo, "Telefono", tbS.Campi("QB-TELEFONO"))
            AggiungiRiga(Testo, "Fax", tbS.Campi("QB-FAX"))
            AggiungiRiga(Testo, "Email", tbS.Campi("QB-EMAIL"))
            Testo.AppendLine()

            'QUADRO C
            Testo.AppendLine("QUADRO C - Operazione oggetto di segnalazione")
            ' As in the report form: "1" is an executed operation, anything else (null too) is not.
            AggiungiRiga(Testo, "Stato operazione", IIf(Convertnulls(tbS.Campi("QC-STATO"), "0") = "1", "Eseguita", "Non eseguita"))
            AggiungiRiga(Testo, "Data operazione", FormattaData(tbS.Campi("QC-DATA")))
            ' Reasons are unique only within an operator type, so both codes find the description.
            Dim rsCausali As Recordset = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
            ' For reason 3 and operator type 2, the filter is "Codice = 3 AND CodiceOperatore =
            ' 2". A null reason searches for code 0.
            Riga = rsCausali.FindRow("Codice = " & CLng(Convertnulls(tbS.Campi("QC-CAUSALE"), 0)) & " AND CodiceOperatore = " & TipoOperatore)
            AggiungiRiga(Testo, "Causale", If(Riga Is Nothing, "", Convertnulls(Riga("Descrizione"), "")))
            rsCausali.Close()
            rsCausali = Nothing
            Dim rsValute As Recordset = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM Valute", "")
            ' The currency is matched on its UIC code. A null code searches for 0 and leaves
            ' Divisa empty when nothing matches.
            Riga = rsValute.FindRow("CodiceUIC = " & CLng(Convertnulls(tbS.Campi("QC-DIVISA"), 0)))
            ' A null amount prints as 0.00. The thousands and decimal separators follow the
            ' current culture, so 1234.5 can print as "1.234,50".
            AggiungiRiga(Testo, "Importo operazione", Format(Convertnulls(tbS.Campi("QC-IMPORTO"), 0), "#,##0.00"))
            AggiungiRiga(Testo, "Divisa", If(Riga Is Nothing, "", Convertnulls(Riga("Descrizione"), "")))
            rsValute.Close()
            rsValute = Nothing
            Testo.AppendLine("Descrizione dell'operazione:")
            Testo.AppendLine(Convertnulls(tbS.Campi("QC-DESCRIZIONEOPERAZIONE"), ""))
            Testo.AppendLine("Descrizione dei motivi del sospetto:")
            Testo.AppendLine(Convertnulls(tbS.Campi("QC-DESCRIZIONEMOTIVI"), ""))
            Testo.AppendLine()

            ' The main record is closed here because sections D to F need only ID and
            ' ProgRettifica, which are already held in locals.
            tbS.Close()
            tbS = Nothing

            'QUADRI D, E, F
            ' A person is taken from NominativiProvvisori first, otherwise from its latest version in
            ' Nominativi (highest Progressivo), as the report form shows it.
            Dim rsNominativi As Recordset = DBMain.OpenRecordset("SELECT * FROM Nominativi", "")
            Dim rsProvvisori As Recordset = DBMain.OpenRecordset("SELECT * FROM NominativiProvvisori", "")
            Dim Ultimi As New Dictionary(Of Long, Long)
            ' This loop keeps the highest Progressivo for each Codice. Rows for Codice 7 with
            ' Progressivo 1 and 3 leave Ultimi(7) = 3.
            Do While Not rsNominativi.Eof
                Dim Codice As Long = CLng(Convertnulls(rsNominativi.Campi("Codice"), 0))
                Dim Progressivo As Long = CLng(Convertnulls(rsNominativi.Campi("Progressivo"), 0))
                ' OrElse stops Ultimi(Codice) from being read for a key that is not yet present,
                ' which would throw KeyNotFoundException.
                If Not Ultimi.ContainsKey(Codice) OrElse Ultimi(Codice) < Progressivo Then Ultimi(Codice) = Progressivo
                rsNominativi.MoveNext()
            Loop

            ' Quadri and Titoli are parallel by index, and each letter also names the table, so
            ' "D" reads Segnalazioni_QuadroD.
            Dim Quadri() As String = {"D", "E", "F"}
            Dim Titoli() As String = {"Informazioni sulla persona fisica cui l'operazione va riferita", _
                                      "Informazioni sul soggetto diverso da persona fisica cui l'operazione va riferita", _
                                      "Informazioni sulla persona fisica che ha operato per conto del soggetto cui l'operazione va riferita"}
            For q As Integer = 0 To 2
                Testo.AppendLine("QUADRO " & Quadri(q) & " - " & Titoli(q))
                ' The whole section table is read and the rows of this version are picked here.
                Dim rsQ As Recordset = DBMain.OpenRecordset("SELECT * FROM Segnalazioni_Quadro" & Quadri(q), "")
                Do While Not rsQ.Eof
                    ' Both ID and ProgRettifica must match, so people linked to other corrections
                    ' of the same report are left out.
                    If CLng(Convertnulls(rsQ.Campi("IDSegnalazione"), 0)) = ID And CLng(Convertnulls(rsQ.Campi("ProgRettifica"), 0)) = ProgRettifica Then
                        Dim Codice As Long = CLng(Convertnulls(rsQ.Campi("IDNominativo"), 0))
                        Riga = rsProvvisori.FindRow("Codice = " & Codice)
                        ' A provisional row takes precedence. The latest Nominativi version is
                        ' looked up only when there is no provisional row and the code was seen in
                        ' the loop above.
                        If Riga Is Nothing AndAlso Ultimi.ContainsKey(Codice) Then
                            Riga = rsNominativi.FindRow("Codice = " & Codice & " AND Progressivo = " & Ultimi(Codice))
                        End If
                        ' A person found in neither table is skipped without any line, so a
                        ' section can print only its title.
                        If Not Riga Is Nothing Then
                            Valore = " - " & DescriviNominativo(Riga, rsComuni, rsProvincie, rsStati)
                            If Quadri(q) = "F" Then
                                ' A null link type defaults to "09" and prints as "Per altro", the
                                ' same as any code other than 07 and 08.
                                Select Case CStr(Convertnulls(rsQ.Campi("QF-TIPOLEGAME"), "09"))
                                    Case "07" : Valore = Valore & " - Per mandato con rappresentanza"
                                    Case "08" : Valore = Valore & " - Per mandato senza rappresentanza"
                                    Case Else : Valore = Valore & " - Per altro"
                                End Select
                            End If
                            Testo.AppendLine(Valore)
                        End If
                    End If
                    rsQ.MoveNext()
                Loop
                rsQ.Close()
                rsQ = Nothing
                Testo.AppendLine()
            Next

            rsNominativi.Close()
            rsNominativi = Nothing
            rsProvvisori.Close()
            rsProvvisori = Nothing
            rsComuni.Close()
            rsComuni = Nothing
            rsProvincie.Close()
            rsProvincie = Nothing
            rsStati.Close()
            rsStati = Nothing

            RichTextBox1.Clear()
            ' The report is plain text with no formatting. Clearing first drops any earlier report
            ' held in the hidden box.
            RichTextBox1.Text = Testo.ToString

            ' The print range covers the whole report.
            StartPosInRTFBox = 0
            StopPosInRTFBox = RichTextBox1.TextLength

            ' A new dialog is created on each call and disposed after it closes, so no preview
            ' state carries over between prints.
            UltraPrintPreviewDialog1 = New UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument
            PrintDialog.Document = PrintDocument

            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)

            ' The shared PrintDocument made in New is detached before the dialog is disposed, so
            ' that document stays with the form for the next print.
            UltraPrintPreviewDialog1.Document = Nothing
            UltraPrintPreviewDialog1.Dispose()
        Catch ex As Exception
            ' Every failure in the method ends here, whether a missing table, a bad cast or a
            ' print error, and no preview is shown.
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends one "Etichetta: valore" line; a null value prints as empty.
    ''' </summary>
    Private Sub AggiungiRiga(ByVal Testo As System.Text.StringBuilder, ByVal Etichetta As String, ByVal Valore As Object)
        ' A DBNull value such as a missing surname prints as "Cognome: ", so each label always
        ' keeps its line.
        Testo.AppendLine(Etichetta & ": " & Convertnulls(Valore, ""))
    End Sub

    ''' <summary>
    ''' dd/MM/yyyy, or empty when the value is not a date.
    ''' </summary>
    Private Function FormattaData(ByVal Valore As Object) As String
        ' Null, DBNull and non-date text all give an empty string. Day and month are padded to two
        ' digits.
        If IsDate(Valore) Then Return Format(CDate(Valore), "dd/MM/yyyy")
        Return ""
    End Function

    Private Function DescriviSesso(ByVal Valore As Object) As String
        ' The match ignores case, so "m" also prints Maschio. Null and any other letter give an
        ' empty string.
        Select Case UCase(CStr(Convertnulls(Valore, "")))
            Case "M" : Return "Maschio"
            Case "F" : Return "Femmina"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' An Italian place is its Comuni name with the province code, a foreign one (town code 0) is
    ''' the free-text town; the country name follows when the code is found.
    ''' </summary>
    Private Function DescriviLuogo(ByVal Comune As Object, ByVal ComuneEstero As Object, ByVal Stato As Object, ByVal rsComuni As Recordset, ByVal rsProvincie As Recordset, ByVal rsStati As Recordset) As String
        Dim Luogo As String = ""
        Dim Riga As DataRow
        ' A null or 0 town code counts as a foreign place, and the free-text town is used instead
        ' of Comuni.
        If CLng(Convertnulls(Comune, 0)) > 0 Then
            Riga = rsComuni.FindRow("Codice = " & CLng(Convertnulls(Comune, 0)))
            If Not Riga Is Nothing Then
                Luogo = Convertnulls(Riga("Descrizione"), "")
                ' The province is reached through the town row's Provincia code. A town whose
                ' province is missing prints without the bracketed abbreviation.
                Riga = rsProvincie.FindRow("Codice = " & CLng(Convertnulls(Riga("Provincia"), 0)))
                If Not Riga Is Nothing Then Luogo = Luogo & " (" & Convertnulls(Riga("Sigla"), "") & ")"
            End If
        Else
            Luogo = Convertnulls(ComuneEstero, "")
        End If
        ' The country is appended for Italian and foreign places alike when its code matches. Trim
        ' drops the leading space when no town was found, leaving only the country name.
        Riga = rsStati.FindRow("CodiceUIC = " & CLng(Convertnulls(Stato, 0)))
        If Not Riga Is Nothing Then Luogo = Trim(Luogo & " " & Convertnulls(Riga("Descrizione"), ""))
        Return Luogo
    End Function

    ''' <summary>
    ''' Name (surname and name for a person, the two company-name lines otherwise), address, place
    ''' and tax codes of one Nominativi or NominativiProvvisori row.
    ''' </summary>
    Private Function DescriviNominativo(ByVal Nominativo As DataRow, ByVal rsComuni As Recordset, ByVal rsProvincie As Recordset, ByVal rsStati As Recordset) As String
        Dim Descrizione As String
        ' Only Tipo "P", in either case, is treated as a person. Null and every other value use
        ' the two company-name fields.
        If UCase(Convertnulls(Nominativo("Tipo"), "")) = "P" Then
            Descrizione = Convertnulls(Nominativo("Cognome"), "") & " " & Convertnulls(Nominativo("Nome"), "")
        Else
            Descrizione = Convertnulls(Nominativo("RagioneSociale1"), "") & " " & Convertnulls(Nominativo("RagioneSociale2"), "")
        End If
        ' Trim removes the stray space when one of the two name parts is empty. The address and
        ' place are always joined with " - ", even when empty.
        Descrizione = Trim(Descrizione) & " - " & Convertnulls(Nominativo("Indirizzo"), "") & " - " & _
                      DescriviLuogo(Nominativo("Comune"), Nominativo("ComuneEstero"), Nominativo("Stato"), rsComuni, rsProvincie, rsStati)
        ' The tax code and VAT number are added only when present, so a row without either ends at
        ' the place.
        If Convertnulls(Nominativo("CodiceFiscale"), "") <> "" Then Descrizione = Descrizione & " - C.F. " & Convertnulls(Nominativo("CodiceFiscale"), "")
        If Convertnulls(Nominativo("PartitaIva"), "") <> "" Then Descrizione = Descrizione & " - P.IVA " & Convertnulls(Nominativo("PartitaIva"), "")
        Return Descrizione
    End Function

End Class
