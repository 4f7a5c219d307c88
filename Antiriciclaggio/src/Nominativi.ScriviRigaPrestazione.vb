' Fills and drives the Nominativi form's grid. ScriviRigaPrestazione reads the record
' rcPrestazioni currently points at, resolves its codes through FindRow lookups on the other
' recordsets, and appends a 15-cell row to DT.Tables(1). The load handler sets help, layout and
' columns before RiempiGrid runs. Double-clicking a row opens either a Nominativo or a Prestazione
' form read-only, and row cells refuse edit mode. Every handler catches its exceptions and shows
' them in an Errore dialog.
Imports Infragistics.Win.UltraWinGrid
Imports CometaClass
Imports Infragistics.Win

Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    ''' <summary>
    ''' The caller must position rcPrestazioni first. Each Riga index matches a column of
    ''' DT.Tables(1) by position, so reordering indexes changes which column gets which value.
    ''' </summary>
    Private Sub ScriviRigaPrestazione(ByVal Nominativo As Int64, ByVal rcPrestazioni As Recordset, ByVal rcTipiOperatori As Recordset, _
                                      ByVal rcCausali As Recordset, ByVal rcCollaboratori As Recordset, ByVal rcAnaditDipendenze As Recordset, _
                                      ByVal rcNominativi As Recordset, ByVal rcNominativiProvvisori As Recordset)

        Dim oReader As Recordset
        ' Declaring Riga(14) gives 15 slots, indexes 0 to 14, one per column written below.
        Dim Riga(14) As Object
        Dim DR As DataRow
        Dim strsql As String
        Dim Ultimo As Long

        Try

            ' Only flag "D" gets an icon: status "2" shows image 2, and any other status (null
            ' becomes "") shows image 0. Other flags leave the cell DBNull.
            If UCase(rcPrestazioni.Campi("Flag")) = "D" Then
                If Convertnulls(rcPrestazioni.Campi("StatoDellaPrestazione"), "") <> "2" Then
                    Riga(0) = ImageList1.Images(0)
                Else
                    Riga(0) = ImageList1.Images(2)
                End If
            Else
                Riga(0) = DBNull.Value
            End If
            Riga(1) = rcPrestazioni.Campi("DataRegistrazione")
            ' A null operator type becomes 0, so the filter reads "Codice = 0". With no match,
            ' Riga(2) stays Nothing.
            DR = rcTipiOperatori.FindRow("Codice = " & Convertnulls(rcPrestazioni.Campi("CodiceTipoOperatore"), 0))
            If Not DR Is Nothing Then
                Riga(2) = Convertnulls(DR.Item("Descrizione"), "")
            End If

            ' Cerco gli altri dati nella tabella dei Nominativi
            ' dei Nominativi provvisori cerco il record completo
            DR = rcNominativiProvvisori.FindRow("Codice = " & Nominativo)
            ' A provisional record for this code takes precedence. The permanent Nominativi table
            ' is consulted only when none exists.
            If DR Is Nothing Then

                ' dei nominativi cerco l'ultima versione
                strsql = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & Nominativo
                ' This picks the newest version, so Progressivo values 1, 2 and 3 give Ultimo = 3.
                ' At Eof or on a NULL maximum, Ultimo stays 0 and the lookup below searches for
                ' Progressivo 0.
                oReader = DBMain.OpenRecordset(strsql, "")
                If Not oReader.Eof Then
                    Ultimo = Convertnulls(oReader.Campi("Ultimo"), 0)
                End If
                ' The reader is closed before the in-memory lookup, so no database cursor stays
                ' open per row.
                oReader.Close()

                DR = rcNominativi.FindRow("Codice = " & Nominativo & " AND Progressivo = " & Ultimo)
            End If

            If Not DR Is Nothing Then
                ' Tipo "P" yields "Cognome Nome", for example "Rossi Mario". Tipo "S" yields
                ' RagioneSociale1. Any other Tipo leaves Riga(3) empty.
                If UCase(Convertnulls(DR.Item("Tipo"), "")) = "P" Then
                    Riga(3) = Convertnulls(DR.Item("Cognome"), "") & Space(1) & Convertnulls(DR.Item("Nome"), "")
                Else
                    If UCase(Convertnulls(DR.Item("Tipo"), "")) = "S" Then
                        Riga(3) = Convertnulls(DR.Item("RagioneSociale1"), "")
                    End If
                End If
            End If

            ' Amounts are stored as formatted text, with null read as 0. Under a culture using
            ' comma grouping, 1234.5 becomes "1,234.50".
            Riga(4) = Format(Convertnulls(rcPrestazioni.Campi("ValoreImmobile"), 0), "#,##0.00")
            Riga(5) = Format(Convertnulls(rcPrestazioni.Campi("ImportoVersato"), 0), "#,##0.00")
            Riga(6) = Format(Convertnulls(rcPrestazioni.Campi("DiCuiInContanti"), 0), "#,##0.00")
            ' Causes are keyed by both cause code and operator type, so one cause code can carry
            ' different descriptions per operator type.
            DR = rcCausali.FindRow("Codice = " & Convertnulls(rcPrestazioni.Campi("Causale"), 0) & " AND CodiceOperatore = " & Convertnulls(rcPrestazioni.Campi("CodiceTipoOperatore"), 0))
            If Not DR Is Nothing Then
                Riga(7) = Convertnulls(DR.Item("Descrizione"), "")
            End If
            DR = rcCollaboratori.FindRow("Codice = " & Convertnulls(rcPrestazioni.Campi("Collaboratore"), 0))
            If Not DR Is Nothing Then
                Riga(8) = Convertnulls(DR.Item("Cognome"), "") & " " & Convertnulls(DR.Item("Nome"), "")

            End If
            ' Branches are matched on their Progressivo, not on a Codice column.
            DR = rcAnaditDipendenze.FindRow("Progressivo = " & Convertnulls(rcPrestazioni.Campi("CodiceDipendenza"), 0))
            If Not DR Is Nothing Then
                Riga(9) = Convertnulls(DR.Item("IndirizzoUnitàOperativa"), "")
            End If

            ' These trailing values keep the service's registration number, version, owner and
            ' status on the row alongside the display columns.
            Riga(10) = rcPrestazioni.Campi("NumRegistrazione")
            Riga(11) = rcPrestazioni.Campi("Progressivo")
            Riga(12) = Nominativo : Riga(13) = rcPrestazioni.Campi("StatoDellaPrestazione")
            Riga(14) = rcPrestazioni.Campi("DataPrestazione")
            ' Rows.Add maps the array to columns by position. A mismatch throws, so the row is
            ' skipped and the error is shown.
            DT.Tables(1).Rows.Add(Riga)

        Catch ex As Exception
            ' The error is shown and the method returns normally, so a caller looping over
            ' services can go on to the next one.
            Dim TestoErrore As New Errore
            TestoErrore.ex = ex
            TestoErrore.ShowDialog()
        End Try
    End Sub

    Private Sub Nominativi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The help file is resolved under DirHelp. With the TopicId navigator, F1 on this form
            ' opens the topic given by the keyword.
            HelpProvider1.HelpNamespace = IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 1050)
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            ' The saved layout is loaded first so that the read-only override and GestioneColonne
            ' are applied on top of it, before RiempiGrid adds data.
            UltraGrid1.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.False
            GestioneColonne(UltraGrid1)
            RiempiGrid()
        Catch ex As Exception
            Dim TestoErrore As New Errore
            TestoErrore.ex = ex
            TestoErrore.ShowDialog()
        End Try

    End Sub



    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            Dim NominativoProvvisorio As Boolean
            Dim Cells As CellsCollection
            Dim PrestazioneProvvisoria As Boolean

            ' Rows without a data index, and rows without cells, open nothing.
            If e.Row.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub
            ' Band-0 rows, or any row while the Prestazioni toggle is off, open a Nominativo.
            ' Otherwise the row is treated as a service.
            If UltraGrid1.ActiveRow.Band.Index = 0 Or TSBPrestazioni.Checked = False Then
                Cells = e.Row.Cells
                ' Only one Nominativo form is kept. An open one is closed and replaced, and one
                ' whose Chiusa flag is set is simply replaced.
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

                ' Child-band rows never set the flag to True, so the Boolean default False opens
                ' them as permanent records.
                If e.Row.Band.Index > 0 Then
                    If TSBStorico.Checked Then
                        NominativoProvvisorio = False
                    End If
                Else
                    ' Rows whose Definitivo cell is null are opened as provisional.
                    NominativoProvvisorio = If(Cells("Definitivo").Value Is DBNull.Value, True, False)
                End If

                ' The form becomes a sibling MDI child and opens in view-only mode.
                frmNominativo.MdiParent = Me.MdiParent
                frmNominativo.EditMode = Nominativo.DataEditMode.None
                ' When View reports the record missing, the new form is closed and never shown.
                If Not frmNominativo.View(Cells("Codice").Value, Cells("Progressivo").Value, NominativoProvvisorio, Cells("StatoDelNominativo").Value) Then
                    MsgBox("Il nominativo non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                    frmNominativo.Close()
                    Exit Sub
                End If
                frmNominativo.Show()
                frmNominativo.Focus()

            Else
                Cells = e.Row.Cells

                ' The same single-instance replacement applies to the Prestazione form.
                If frmPrestazione Is Nothing Then
                    frmPrestazione = New Prestazione
                Else
                    If frmPrestazione.Chiusa Then
                        frmPrestazione = New Prestazione
                    Else
                        frmPrestazione.Close()
                        frmPrestazione = New Prestazione
                    End If
                End If

                ' A null Definitivo cell opens the service as provisional.
                PrestazioneProvvisoria = If(Cells("Definitivo").Value Is DBNull.Value, True, False)
                frmPrestazione.MdiParent = Me.MdiParent
                frmPrestazione.EditMode = Prestazione.DataEditMode.None
                ' The service is looked up by registration number and version, with its
                ' provisional flag and status passed along.
                If Not frmPrestazione.View(Cells("NumRegistrazione").Value, Cells("Progressivo").Value, PrestazioneProvvisoria, Cells("StatoDellaPrestazione").Value) Then
                    MsgBox("La prestazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                    frmPrestazione.Close()
                    Exit Sub
                End If
                frmPrestazione.Show()
                frmPrestazione.Focus()

            End If

        Catch ex As Exception
            Dim TestoErrore As New Errore
            TestoErrore.ex = ex
            TestoErrore.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
        Try
            ' Any data row cancels edit mode, so cells stay read-only even if the layout allows
            ' updates.
            If UltraGrid1.ActiveRow.IsDataRow Then e.Cancel = True
        Catch ex As Exception
            Dim TestoErrore As New Errore
            TestoErrore.ex = ex
            TestoErrore.ShowDialog()
        End Try
    End Sub

End Class
