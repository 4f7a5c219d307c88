' Lists provisional services for review and turns the ticked ones into definitive records.
' RiempiGrid rebuilds the Testata table in DT from the first row of each service in
' PrestazioniProvvisorie, resolving codes to display text through lookup recordsets, and binds it
' to UltraGrid1 through DV. The load event applies the saved layout, then GestioneColonne, then
' RiempiGrid. The Definitivo button validates each ticked row with ControlloValiditàPrestazione
' and passes the valid ones to RendiPrestazioneDefinitiva. It then disables itself until Aggiorna
' rebuilds the grid.
Imports Infragistics.Win.UltraWinGrid
Imports CometaClass

Public Class PrestazioniR
    Public Chiusa As Boolean
    ''' <summary>
    ''' Holds the single table "Testata", which each RiempiGrid call rebuilds. The Definitivo ticks
    ''' and Esito images live only here, and the select, deselect and Definitivo handlers read or
    ''' write these rows directly rather than going through the grid.
    ''' </summary>
    Private DT As New DataSet
    ''' <summary>
    ''' View of Testata bound to UltraGrid1. RiempiGrid replaces it on every reload through a new
    ''' DataViewManager.
    ''' </summary>
    Private DV As New DataView

    Public Sub New()
        InitializeComponent()
        ' The Definitivo button is wired here rather than with Handles, so each form instance has
        ' exactly one subscription to its click.
        AddHandler TSBDefinitivo.Click, AddressOf TSBDefinitivo_Click
    End Sub

    ''' <summary>
    ''' Adds and configures band 0 columns whose keys match the column names RiempiGrid gives
    ''' Testata. The grid's display order differs from the table's order; for example,
    ''' DataConclusioneConcessione appears third here but is the last table column.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try

            Dim Colonna As UltraGridColumn

            ' Checkbox column added first. It is the one column users edit, because
            ' BeforeEnterEditMode cancels editing on every other column index.
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Definitivo"
            Colonna.Key = "Definitivo"
            Colonna.Width = 40
            Colonna.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            Colonna.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit

            ' Esito receives an image from TSBDefinitivo_Click. A click here only selects the row,
            ' so the image cannot be edited.
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Esito"
            Colonna.Key = "Esito"
            Colonna.Width = 60
            Colonna.Style = ColumnStyle.Image
            Colonna.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonna.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Data Contratto/Finanziamento"
            Colonna.Key = "DataConclusioneConcessione"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Data Registrazione"
            Colonna.Key = "DataRegistrazione"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            ' Typed as DateTime so that filtering and sorting compare dates rather than text.
            Colonna.DataType = System.Type.GetType("System.DateTime")

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Venditore/Locatore/Richiedente"
            Colonna.Key = "Cliente"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Per conto di"
            Colonna.Key = "PerContoDi"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Acquirente/Conduttore/Istituto di credito"
            Colonna.Key = "Controparte"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Valore operazione"
            Colonna.Key = "ValoreImmobile"
            Colonna.Width = 120
            Colonna.Style = ColumnStyle.DoubleNonNegative
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Importo versato/erogato"
            Colonna.Key = "ImportoVersato"
            Colonna.Width = 150
            Colonna.Style = ColumnStyle.DoubleNonNegative
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Di cui in contanti"
            Colonna.Key = "DiCuiInContanti"
            Colonna.Width = 120
            Colonna.Style = ColumnStyle.DoubleNonNegative
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Causale"
            Colonna.Key = "Causale"
            Colonna.Width = 220
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Collaboratore"
            Colonna.Key = "Collaboratore"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Anomalie"
            Colonna.Key = "Anomalie"
            Colonna.Width = 70
            Colonna.Style = ColumnStyle.Image
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' Anomalie cells hold an image or DBNull, so grouping by this column goes through
            ' CometaGroupByEvaluatorBitmap instead of the default value comparison.
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Dipendenza"
            Colonna.Key = "Dipendenza"
            Colonna.Width = 300
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Tipologia"
            Colonna.Key = "Tipologia"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            ' NumRegistrazione and Progressivo are the service key. They stay in the row data but
            ' are hidden and zero-width in the grid.
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = ""
            Colonna.Key = "NumRegistrazione"
            Colonna.Width = 0
            Colonna.Hidden = True
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = ""
            Colonna.Key = "Progressivo"
            Colonna.Width = 0
            Colonna.Hidden = True

        Catch ex As Exception
            ' The error is shown in the Errore dialog and not rethrown. Any columns after the
            ' failing one are left unconfigured, and the caller carries on.
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Testata from scratch, with one grid row per provisional service. Party, causal,
    ''' collaborator and branch codes become text by searching lookup recordsets loaded once.
    ''' Anomaly counts and the latest name versions are queried per row. Errors appear in the Errore
    ''' dialog, and the Finally block closes whatever recordsets are still open.
    ''' </summary>
    Public Sub RiempiGrid()
        Dim Rec As Recordset = Nothing
        Dim RecN As Recordset = Nothing
        Dim RecG As Recordset = Nothing
        Dim RecT As Recordset = Nothing
        Dim RecP As Recordset = Nothing
        Dim RecC As Recordset = Nothing
        Dim RecCol As Recordset = Nothing
        Dim RecNP As Recordset = Nothing
        Try
            Dim CursoreAttuale As System.Windows.Forms.Cursor
            CursoreAttuale = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim SQL As String
            Dim Riga As System.Data.DataRow
            Dim RigaComune As System.Data.DataRow
            Dim Progressivo As Long
            Dim RecU As Recordset
            Dim RecA As Recordset


            ' Clearing the tables discards every Definitivo tick and Esito image from the previous
            ' load.
            DT.Tables.Clear()
            DT.Tables.Add("Testata")
            DT.Tables(0).Columns.Add("Definitivo", System.Type.GetType("System.Boolean"))
            DT.Tables(0).Columns.Add("Esito", System.Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("DataRegistrazione", System.Type.GetType("System.DateTime"))
            DT.Tables(0).Columns.Add("Tipologia", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Cliente", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PerContoDi", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Controparte", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("ValoreImmobile", System.Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("ImportoVersato", System.Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("DiCuiInContanti", System.Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("Causale", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Collaboratore", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Anomalie", System.Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("Dipendenza", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NumRegistrazione", System.Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("Progressivo", System.Type.GetType("System.Int32"))
            ' The order of these seventeen columns fixes the indexes of the row array r below.
            ' Index 16, for example, is DataConclusioneConcessione.
            DT.Tables(0).Columns.Add("DataConclusioneConcessione", System.Type.GetType("System.DateTime"))


            Dim dvm As DataViewManager

            dvm = New DataViewManager(DT)

            ' The grid is bound to the new, still empty view before rows are added, so the rows
            ' added below appear in the grid through the binding.
            DV = dvm.CreateDataView(DT.Tables(0))
            UltraGrid1.DataSource = DV

            ' Only the row with ProgressivoRegistrazione 1 of each service is listed. Newest
            ' registrations come first.
            SQL = "SELECT DataPrestazione, DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile," _
                & " ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo" _
                & " FROM PrestazioniProvvisorie" _
                & " WHERE ProgressivoRegistrazione = 1"

            SQL = SQL & " ORDER BY DataRegistrazione DESC"
            Rec = DBMain.OpenRecordset(SQL, "")
            ' The lookup recordsets are opened only when at least one service exists. For an empty
            ' result they stay Nothing, and the grid is left empty.
            If Not Rec.Eof Then
                RecT = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                RecP = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
                RecCol = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                RecC = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
                RecG = DBMain.OpenRecordset("SELECT * FROM AnaditDipendenze", "")
                RecN = DBMain.OpenRecordset("SELECT Attivo, Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM Nominativi", "")
                RecNP = DBMain.OpenRecordset("SELECT Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM NominativiProvvisori", "")
                Rec.MoveFirst()
                Do While Not Rec.Eof
                    ' Definitivo starts unticked and Esito empty. TSBDefinitivo_Click relies on
                    ' Definitivo never being DBNull.
                    Dim r(16) As Object
                    r(0) = False
                    r(1) = Nothing
                    r(2) = Rec("DataRegistrazione")
                    ' The operator type code is resolved to its description. A missing code is
                    ' passed as 0, and if no match is found the Tipologia cell stays empty.
                    Riga = RecP.FindRow("Codice = " & Convertnulls(Rec("CodiceTipoOperatore"), 0))
                    If Not Riga Is Nothing Then r(3) = Convertnulls(Riga("Descrizione"), "")
                    ' A party code above 0 is looked up first among provisional names by Codice
                    ' alone. If none is found, the latest stored version in Nominativi is used.
                    If Convertnulls(Rec("Cliente"), 0) > 0 Then
                        Riga = RecNP.FindRow("Codice = " & Convertnulls(Rec("Cliente"), 0))
                        If Riga Is Nothing Then
                            ' Example: client 42 with Nominativi versions 1, 2 and 3 gives Ultimo
                            ' 3, and the row with Codice 42 and Progressivo 3 is used.
                            SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(Convertnulls(Rec("Cliente"), 0))
                            RecU = DBMain.OpenRecordset(SQL, "")
                            If Not RecU.Eof Then Progressivo = Convertnulls(RecU("Ultimo"), 0)
                            RecU.Close()
                            ' Progressivo is declared outside the loop. Its value carries over
                            ' between parties and services unless this query overwrites it.
                            Riga = RecN.FindRow("Codice = " & Convertnulls(Rec("Cliente"), 0) & " AND Progressivo = " & Progressivo)
                        End If
                        If Not Riga Is Nothing Then
                            ' Tipo "P" shows "Cognome Nome" and "S" shows RagioneSociale1,
                            ' compared case-insensitively. Any other Tipo leaves the cell empty.
                            If UCase(Convertnulls(Riga("Tipo"), "")) = "P" Then
                                r(4) = Convertnulls(Riga("Cognome"), "") & Space(1) & Convertnulls(Riga("Nome"), "")
                            ElseIf UCase(Convertnulls(Riga("Tipo"), "")) = "S" Then
                                r(4) = Convertnulls(Riga("RagioneSociale1"), "")
                            End If
                        End If
                    End If
                    ' Same two-step resolution as for Cliente, applied to the on-behalf-of party.
                    If Convertnulls(Rec("PerContoDi"), 0) > 0 Then
                        Riga = RecNP.FindRow("Codice = " & Convertnulls(Rec("PerContoDi"), 0))
                        If Riga Is Nothing Then
                            SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(Convertnulls(Rec("PerContoDi"), 0))
                            RecU = DBMain.OpenRecordset(SQL, "")
                            If Not RecU.Eof Then Progressivo = Convertnulls(RecU("Ultimo"), 0)
                            RecU.Close()
                            Riga = RecN.FindRow("Codice = " & Convertnulls(Rec("PerContoDi"), 0) & " AND Progressivo = " & Progressivo)
                        End If
                        If Not Riga Is Nothing Then
                            If UCase(Convertnulls(Riga("Tipo"), "")) = "P" Then
                                r(5) = Convertnulls(Riga("Cognome"), "") & Space(1) & Convertnulls(Riga("Nome"), "")
                            ElseIf UCase(Convertnulls(Riga("Tipo"), "")) = "S" Then
                                r(5) = Convertnulls(Riga("RagioneSociale1"), "")
                            End If
                        End If
                    End If
                    ' Same two-step resolution again, for the counterparty.
                    If Convertnulls(Rec("Controparte"), 0) > 0 Then
                        Riga = RecNP.FindRow("Codice = " & Convertnulls(Rec("Controparte"), 0))
                        If Riga Is Nothing Then
                            SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & CLng(Convertnulls(Rec("Controparte"), 0))
                            RecU = DBMain.OpenRecordset(SQL, "")
                            If Not RecU.Eof Then Progressivo = Convertnulls(RecU("Ultimo"), 0)
                            RecU.Close()
                            Riga = RecN.FindRow("Codice = " & Convertnulls(Rec("Controparte"), 0) & " AND Progressivo = " & Progressivo)
                        End If
                        If Not Riga Is Nothing Then
                            If UCase(Convertnulls(Riga("Tipo"), "")) = "P" Then
                                r(6) = Convertnulls(Riga("Cognome"), "") & Space(1) & Convertnulls(Riga("Nome"), "")
                            ElseIf UCase(Convertnulls(Riga("Tipo"), "")) = "S" Then
                                r(6) = Convertnulls(Riga("RagioneSociale1"), "")
                            End If
                        End If
                    End If
                    ' The amounts are passed as formatted text. The Double columns of Testata
                    ' store them as numbers.
                    r(7) = Format(Convertnulls(Rec("ValoreImmobile"), 0), "#,##0.00")
                    r(8) = Format(Convertnulls(Rec("ImportoVersato"), 0), "#,##0.00")
                    r(9) = Format(Convertnulls(Rec("DiCuiInContanti"), 0), "#,##0.00")
                    ' The same causal code can exist under several operator types, so the search
                    ' matches both the code and the service's CodiceTipoOperatore.
                    Riga = RecC.FindRow("Codice = " & Convertnulls(Rec("Causale"), 0) & " AND CodiceOperatore = " & Convertnulls(Rec("CodiceTipoOperatore"), 0))
                    If Not Riga Is Nothing Then r(10) = Convertnulls(Riga("Descrizione"), "")
                    Riga = RecCol.FindRow("Codice = " & Convertnulls(Rec("Collaboratore"), 0))
                    If Not Riga Is Nothing Then r(11) = Convertnulls(Riga("Cognome"), "") & " " & Convertnulls(Riga("Nome"), "")
                    ' One COUNT query runs per service. Any anomaly row for the registration shows
                    ' the first image of ImageList2, and none leaves DBNull.
                    SQL = "SELECT COUNT(*) AS NumeroAnomalie FROM PrestazioniAnomalie" _
                        & " WHERE NumRegistrazione = " & CLng(Rec("NumRegistrazione"))
                    RecA = DBMain.OpenRecordset(SQL, "")
                    If RecA("NumeroAnomalie") > 0 Then
                        r(12) = ImageList2.Images(0)
                    Else
                        r(12) = DBNull.Value
                    End If
                    RecA.Close()
                    RecA = Nothing

                    ' The branch is matched on its Progressivo. A municipality code of 0 means a
                    ' foreign location, so the free-text foreign municipality is appended to the
                    ' address.
                    Riga = RecG.FindRow("Progressivo = " & Convertnulls(Rec("CodiceDipendenza"), 0))
                    If Not Riga Is Nothing Then
                        If Convertnulls(Riga("ComuneUnitàOperativa"), 0) = 0 Then
                            r(13) = Convertnulls(Riga("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(Riga("ComuneUnitàOperativaEstero"), "")
                        Else
                            ' An Italian municipality is resolved through Comuni. If the code is
                            ' not found there, only the address is shown.
                            RigaComune = RecT.FindRow("Codice = " & Convertnulls(Riga("ComuneUnitàOperativa"), 0))
                            If Not RigaComune Is Nothing Then
                                r(13) = Convertnulls(Riga("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(RigaComune("Descrizione"), "")
                            Else
                                r(13) = Convertnulls(Riga("IndirizzoUnitàOperativa"), "")
                            End If
                        End If
                    End If
                    ' These keys are what TSBDefinitivo_Click later passes to the validation and
                    ' promotion methods.
                    r(14) = Rec("NumRegistrazione")
                    r(15) = Rec("Progressivo")
                    ' DataPrestazione lands in the DataConclusioneConcessione column, which the
                    ' grid heads as the contract or financing date.
                    r(16) = Rec("DataPrestazione")
                    DT.Tables(0).Rows.Add(r)
                    Rec.MoveNext()
                Loop
                ' Each recordset is set to Nothing after closing, so the Finally block below does
                ' not close it a second time.
                RecT.Close()
                RecT = Nothing
                RecC.Close()
                RecC = Nothing
                RecN.Close()
                RecN = Nothing
                RecP.Close()
                RecP = Nothing
                RecCol.Close()
                RecCol = Nothing
                RecG.Close()
                RecG = Nothing
                RecNP.Close()
                RecNP = Nothing
            End If
            Rec.Close()
            Rec = Nothing

            System.Windows.Forms.Cursor.Current = CursoreAttuale

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        Finally
            ' On an exception the normal closing is skipped, and the Finally block closes every
            ' recordset that was opened. RecU and RecA are closed inline and are not covered here.
            If Not RecT Is Nothing Then RecT.Close()
            If Not RecC Is Nothing Then RecC.Close()
            If Not RecN Is Nothing Then RecN.Close()
            If Not RecP Is Nothing Then RecP.Close()
            If Not RecCol Is Nothing Then RecCol.Close()
            If Not RecG Is Nothing Then RecG.Close()
            If Not RecNP Is Nothing Then RecNP.Close()
            If Not Rec Is Nothing Then Rec.Close()
        End Try

    End Sub

    Private Sub PrestazioniR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Help opens Antiriciclaggio.chm from DirHelp at topic id 1070.
            Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            Me.HelpProvider1.SetHelpKeyword(Me, CStr(1070))
            Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

            ' The saved layout is loaded first. GestioneColonne and AllowUpdate are then applied
            ' on top of it.
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))

            ' Updates are allowed on the whole band. BeforeEnterEditMode narrows editing to the
            ' Definitivo column.
            UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

            GestioneColonne(UltraGrid1)

            ' Columns must exist before RiempiGrid binds and fills the data.
            RiempiGrid()


        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
        Try
            ' Index 0 is Definitivo, both in Testata's order and in the order GestioneColonne adds
            ' columns. Entering edit mode anywhere else is cancelled.
            If UltraGrid1.ActiveCell.Column.Index <> 0 Then e.Cancel = True

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            ' Both fields are released before closing. Any later use of them on this instance
            ' would find Nothing.
            DT = Nothing
            DV = Nothing
            Me.Close()

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try

    End Sub

    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            Dim CursoreAttuale As System.Windows.Forms.Cursor
            CursoreAttuale = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Undoes the post-Definitivo state: the legend is hidden, the button is enabled again,
            ' and reloading drops both the promoted services and the Esito images.
            ToolLegenda.Visible = False
            TSBDefinitivo.Enabled = True
            RiempiGrid()

            System.Windows.Forms.Cursor.Current = CursoreAttuale

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try

    End Sub

    Private Sub TSBSeleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSeleziona.Click
        Try
            Dim i As Long
            ' Every row of Testata is ticked, including rows the grid is currently hiding with its
            ' filters.
            For i = 0 To DT.Tables(0).Rows.Count - 1
                DT.Tables(0).Rows(i).Item("Definitivo") = True
            Next
            UltraGrid1.Refresh()
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    Private Sub TSBDeseleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBDeseleziona.Click
        Try
            Dim i As Long
            For i = 0 To DT.Tables(0).Rows.Count - 1
                ' Clears the tick on every row of Testata, including rows hidden by grid filters.
                DT.Tables(0).Rows(i).Item("Definitivo") = False
            Next
            UltraGrid1.Refresh()
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub

    ''' <summary>
    ''' Checks each ticked provisional service and makes the valid ones definitive. The Esito column
    ''' shows the outcome as the legend explains (image 1 inserted, image 2 missing data, image 3
    ''' linked to names with missing data); the rows stay until Aggiorna reloads them.
    ''' </summary>
    Private Sub TSBDefinitivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The cursor is saved so it can be restored after the loop.
            Dim wfinder As System.Windows.Forms.Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            For Each Riga As DataRow In DT.Tables(0).Rows
                ' Unticked rows are skipped, and their Esito is left as it is.
                If Riga("Definitivo") = True Then
                    ' "RM", a service no longer found, falls into Case Else and shows the same
                    ' image as "DM".
                    Select Case ControlloValiditàPrestazione(Riga("NumRegistrazione"), Riga("Progressivo"))
                        Case "OK"
                            ' Each service commits in its own transaction. An exception rolls back
                            ' only the current service and ends the loop, but services already
                            ' promoted stay promoted.
                            RendiPrestazioneDefinitiva(Riga("NumRegistrazione"), Riga("Progressivo"))
                            Riga("Esito") = ImageList1.Images(1)
                        Case "NM"
                            Riga("Esito") = ImageList1.Images(3)
                        Case Else
                            Riga("Esito") = ImageList1.Images(2)
                    End Select
                End If
            Next
            ' Disabling the button stops a second pass over rows whose provisional records are
            ' already deleted; that pass would only return "RM" for them.
            ToolLegenda.Visible = True
            TSBDefinitivo.Enabled = False
            UltraGrid1.Refresh()
            Cursor.Current = wfinder
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns "OK" when the provisional service has the fields the service form marks in yellow
    ''' (required for UIF: registration date, contract or financing date, value, amount, currency)
    ''' and every party of all its rows passes ControlloValiditàNominativoERappresentanti. It
    ''' returns "RM" when the service is not found, "DM" for missing service data and "NM" for a
    ''' party with missing data.
    ''' </summary>
    Private Function ControlloValiditàPrestazione(ByVal NumRegistrazione As Long, ByVal Progressivo As Long) As String
        ' The result starts as "OK". Only the party loop below can downgrade it to "NM".
        ControlloValiditàPrestazione = "OK"
        Dim TabProv As Tabella = DBMain.OpenTable("PrestazioniProvvisorie", "")
        TabProv.Index = "Primarykey"
        ' Positions on the first Primarykey entry at or after the given keys. The check below
        ' confirms that the entry really belongs to this service.
        TabProv.Seek(">=", NumRegistrazione, Progressivo, 1, -1, -1, -1, -1, -1, -1, -1)
        ' Landing past the end, or on another registration or version, means the service is not
        ' found.
        If TabProv.Eof OrElse Convertnulls(TabProv.Campi("NumRegistrazione"), 0) <> NumRegistrazione OrElse Convertnulls(TabProv.Campi("Progressivo"), 0) <> Progressivo Then
            TabProv.Close()
            Return "RM"
        End If
        ' The checks use only the row found first. For example, a service with ImportoVersato 0 or
        ' no currency returns "DM" before any party is checked.
        If Not IsDate(TabProv.Campi("DataRegistrazione")) Or Not IsDate(TabProv.Campi("DataPrestazione")) _
            Or Convertnulls(TabProv.Campi("ValoreImmobile"), 0) = 0 Or Convertnulls(TabProv.Campi("ImportoVersato"), 0) = 0 _
            Or Convertnulls(TabProv.Campi("Divisa"), 0) = 0 Then
            TabProv.Close()
            Return "DM"
        End If
        ' The following rows of the same service only add parties.
        Do While Not TabProv.Eof
            ' The loop starts again on the row already checked, so its parties are included, and
            ' it stops at the first row of another service.
            If Convertnulls(TabProv.Campi("NumRegistrazione"), 0) <> NumRegistrazione Or Convertnulls(TabProv.Campi("Progressivo"), 0) <> Progressivo Then Exit Do
            For Each Parte As String In New String() {"Cliente", "PerContoDi", "Controparte"}
                If Convertnulls(TabProv.Campi(Parte), 0) > 0 Then
                    ' A failing party sets "NM" but the loop keeps going, so one bad party
                    ' anywhere among the service's rows decides the result.
                    If ControlloValiditàNominativoERappresentanti(TabProv.Campi(Parte)) <> "OK" Then ControlloValiditàPrestazione = "NM"
                End If
            Next
            TabProv.MoveNext()
        Loop
        TabProv.Close()
    End Function

    ''' <summary>
    ''' Copies the provisional service (all its rows), its split payments and its risk assessment
    ''' into a new version in Prestazioni, PrestazioniFrazionate and PrestazioniValutazioneRischio,
    ''' numbered after the highest Progressivo stored for the registration, and then deletes the
    ''' provisional rows, all in one transaction. Anomalies and attachments are keyed by
    ''' NumRegistrazione alone and stay as they are.
    ''' </summary>
    Private Sub RendiPrestazioneDefinitiva(ByVal NumRegistrazione As Long, ByVal Progressivo As Long)
        Dim Rec As Recordset
        Dim SQL As String
        ' The transaction starts outside the Try block, so the Catch can always roll it back.
        DBMain.BeginTrans()
        Try
            Dim Prog As Long = 0
            ' Example: registration 500 already stored with Progressivo 1 and 2 gives Ultimo 2, so
            ' Prog is 3. With no stored rows, MAX is null, which gives 0 and so Prog 1.
            SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Prestazioni WHERE NumRegistrazione = " & NumRegistrazione
            Rec = DBMain.OpenRecordset(SQL, "")
            If Not Rec.Eof Then Prog = Convertnulls(Rec("Ultimo"), 0)
            Rec.Close()
            Prog = Prog + 1

            Dim Tab As Tabella = DBMain.OpenTable("Prestazioni", "")
            Tab.Index = "Primarykey"
            Dim TabProv As Tabella = DBMain.OpenTable("PrestazioniProvvisorie", "")
            TabProv.Index = "Primarykey"
            ' The same positioning as in ControlloValiditàPrestazione. Copying stops at the first
            ' row of another service.
            TabProv.Seek(">=", NumRegistrazione, Progressivo, 1, -1, -1, -1, -1, -1, -1, -1)
            Do While Not TabProv.Eof
                If Convertnulls(TabProv.Campi("NumRegistrazione"), 0) <> NumRegistrazione Or Convertnulls(TabProv.Campi("Progressivo"), 0) <> Progressivo Then Exit Do
                Tab.AddNew()
                Tab.Campi("NumRegistrazione") = NumRegistrazione
                ' Every copied row gets the same new Prog. The provisional Progressivo is used
                ' only to find the rows and delete them afterwards.
                Tab.Campi("Progressivo") = Prog
                Tab.Campi("ProgressivoRegistrazione") = TabProv.Campi("ProgressivoRegistrazione")
                Tab.Campi("DataRegistrazione") = TabProv.Campi("DataRegistrazione")
                Tab.Campi("DataPrestazione") = TabProv.Campi("DataPrestazione")
                Tab.Campi("CodiceTipoOperatore") = TabProv.Campi("CodiceTipoOperatore")
                Tab.Campi("Causale") = TabProv.Campi("Causale")
                Tab.Campi("CodiceDipendenza") = TabProv.Campi("CodiceDipendenza")
                Tab.Campi("Collaboratore") = TabProv.Campi("Collaboratore")
                Tab.Campi("Cliente") = TabProv.Campi("Cliente")
                Tab.Campi("PerContoDi") = TabProv.Campi("PerContoDi")
                Tab.Campi("Controparte") = TabProv.Campi("Controparte")
                Tab.Campi("Acquirentecheoperapercontodi") = TabProv.Campi("Acquirentecheoperapercontodi")
                Tab.Campi("ValoreImmobile") = TabProv.Campi("ValoreImmobile")
                Tab.Campi("ImportoVersato") = TabProv.Campi("ImportoVersato")
                Tab.Campi("DiCuiInContanti") = TabProv.Campi("DiCuiInContanti")
                Tab.Campi("DiCuiAltriTitoli") = TabProv.Campi("DiCuiAltriTitoli")
                Tab.Campi("Divisa") = TabProv.Campi("Divisa")
                Tab.Campi("TipoPagamento") = TabProv.Campi("TipoPagamento")
                Tab.Campi("TipoFinanziamento") = TabProv.Campi("TipoFinanziamento")
                Tab.Campi("IndirizzoImmobile") = TabProv.Campi("IndirizzoImmobile")
                Tab.Campi("Note") = TabProv.Campi("Note")
                Tab.Campi("Frazionata") = TabProv.Campi("Frazionata")
                Tab.Campi("IDSegnalazione") = TabProv.Campi("IDSegnalazione")
                Tab.Campi("IDUtente") = TabProv.Campi("IDUtente")
                ' As for names: the new version is active, with no rectification date; the first
                ' version gets StatoRegistrazione "0" and every later one "1".
                Tab.Campi("Attivo") = True
                Tab.Campi("DataRettifica") = DBNull.Value
                If Prog = 1 Then
                    Tab.Campi("StatoRegistrazione") = "0"
                Else
                    Tab.Campi("StatoRegistrazione") = "1"
                End If
                Tab.Update()
                TabProv.MoveNext()
            Loop
            TabProv.Close()
            Tab.Close()

            'GESTIONE FRAZIONAMENTI
            Dim TabFraz As Tabella = DBMain.OpenTable("PrestazioniFrazionate", "")
            ' Split payments are copied under Prog, and their keys are rewritten rather than
            ' copied.
            SQL = "SELECT * FROM PrestazioniProvvisorieFrazionate WHERE NumRegistrazione = " & NumRegistrazione & " AND Progressivo = " & Progressivo
            Rec = DBMain.OpenRecordset(SQL, "")
            Do While Not Rec.Eof
                TabFraz.AddNew()
                TabFraz.Campi("NumRegistrazione") = NumRegistrazione
                TabFraz.Campi("Progressivo") = Prog
                TabFraz.Campi("DataRegistrazione") = Rec("DataRegistrazione")
                TabFraz.Campi("ImportoVersato") = Rec("ImportoVersato")
                TabFraz.Campi("DiCuiInContanti") = Rec("DiCuiInContanti")
                TabFraz.Campi("DiCuiAltriTitoli") = Rec("DiCuiAltriTitoli")
                TabFraz.Campi("Note") = Rec("Note")
                TabFraz.Update()
                Rec.MoveNext()
            Loop
            Rec.Close()
            TabFraz.Close()

            'GESTIONE VALUTAZIONE RISCHIO
            Dim TabVRProv As Tabella = DBMain.OpenTable("PrestazioniProvvisorieValutazioneRischio", "")
            TabVRProv.Index = "Primarykey"
            ' An exact match on the provisional key. When there is no risk assessment, nothing is
            ' written to PrestazioniValutazioneRischio.
            TabVRProv.Seek("=", NumRegistrazione, Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
            If Not TabVRProv.NoMatch Then
                Dim TabVR As Tabella = DBMain.OpenTable("PrestazioniValutazioneRischio", "")
                TabVR.Index = "Primarykey"
                TabVR.AddNew()
                TabVR.Campi("NumRegistrazione") = NumRegistrazione
                TabVR.Campi("Progressivo") = Prog
                ' Each of the six criteria is copied together with its matching "Valutazione"
                ' field.
                For Each Campo As String In New String() {"Tipologia", "Svolgimento", "Ammontare", "FrequenzaDurata", "Ragionevolezza", "AreaGeografica"}
                    TabVR.Campi(Campo) = TabVRProv.Campi(Campo)
                    TabVR.Campi("Valutazione" & Campo) = TabVRProv.Campi("Valutazione" & Campo)
                Next
                TabVR.Update()
                TabVR.Close()
            End If
            TabVRProv.Close()

            ' The provisional rows go only after every definitive row has been written.
            SQL = "DELETE * FROM PrestazioniProvvisorieFrazionate WHERE NumRegistrazione = " & NumRegistrazione & " AND Progressivo = " & Progressivo
            DBMain.Execute(SQL)
            SQL = "DELETE * FROM PrestazioniProvvisorieValutazioneRischio WHERE NumRegistrazione = " & NumRegistrazione & " AND Progressivo = " & Progressivo
            DBMain.Execute(SQL)
            SQL = "DELETE * FROM PrestazioniProvvisorie WHERE NumRegistrazione = " & NumRegistrazione & " AND Progressivo = " & Progressivo
            DBMain.Execute(SQL)
            ' The commit happens only after the copies and all three deletes succeed.
            DBMain.CommitTrans()
        Catch
            ' The rollback undoes both the copies and the deletes. Rethrowing lets
            ' TSBDefinitivo_Click stop and show the error.
            DBMain.RollBackTrans()
            Throw
        End Try
    End Sub
End Class
