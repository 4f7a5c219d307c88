' Runs a dialog for entering or viewing the frazionamento rows (date, amount, cash part,
' other-instruments part, note) of one Prestazione, held in an in-memory table bound to an
' Infragistics grid. The caller sets VideataPrestazione, calls InitLoad to configure the grid,
' build the table and load stored rows, and then shows the form. The Load handler unlocks or locks
' editing and picks the amount caption from the same Prestazione. TSBElimina removes a row after
' confirmation, and TSBPrecedente validates every row and ends the dialog with OK.
Imports CometaClass.Recordset
Imports System.IO
Imports System.IO.Path
Imports System.Net.Mail
Imports Infragistics.Win

Public Class Frazionamenti
    Inherits System.Windows.Forms.Form

    'Enum per definire la modalità di gestione del <Data>
    Public Enum DataEditMode
        None
        Edit
        AddNew
    End Enum


    'Varie variabili private
    Private DT As New DataSet
    ''' <summary>
    ''' DT holds only the table "Comodo", rebuilt by InitLoad and filled by FillFrazionamenti; this
    ''' view over it is the grid's data source. Both are set to Nothing when the dialog closes with
    ''' OK.
    ''' </summary>
    Private DV As New DataView


    ''' <summary>
    ''' Must be assigned before InitLoad runs and before the form loads, since both read it without
    ''' a null check; it supplies EditMode, TipoOperatore, PrestazioneProvvisoria, NumRegistrazione
    ''' and Progressivo.
    ''' </summary>
    Public VideataPrestazione As Prestazione


#Region "Gestione Colonne"

    ''' <summary>
    ''' Adds five columns to band 0 whose keys match the DataTable columns built in InitLoad and the
    ''' cell names read by TSBPrecedente_Click; a cell enters edit on click only when the
    ''' Prestazione is in Edit or AddNew mode.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraWinGrid.UltraGrid)
        Dim Cl As UltraWinGrid.UltraGridColumn
        Dim Errore As Errore

        Try
            Cl = Grid.DisplayLayout.Bands(0).Columns.Add
            Cl.Header.Caption = "Data Registrazione"
            Cl.Key = "DataRegistrazione"
            Cl.Width = 98
            Cl.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.None Then Cl.CellClickAction = UltraWinGrid.CellClickAction.Edit

            ' No caption is set here; Frazionamenti_Load sets it from TipoOperatore, so that
            ' handler needs this column to exist already.
            Cl = Grid.DisplayLayout.Bands(0).Columns.Add
            Cl.Key = "ImportoVersato"
            Cl.Width = 120
            ' DoubleNonNegative keeps the grid from accepting negative input in this column and
            ' the two amount columns that follow.
            Cl.Style = UltraWinGrid.ColumnStyle.DoubleNonNegative
            Cl.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Cl.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.None Then Cl.CellClickAction = UltraWinGrid.CellClickAction.Edit

            Cl = Grid.DisplayLayout.Bands(0).Columns.Add
            Cl.Header.Caption = "Di cui in contanti"
            Cl.Key = "DiCuiInContanti"
            Cl.Width = 120
            Cl.Style = UltraWinGrid.ColumnStyle.DoubleNonNegative
            Cl.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Cl.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.None Then Cl.CellClickAction = UltraWinGrid.CellClickAction.Edit

            Cl = Grid.DisplayLayout.Bands(0).Columns.Add
            Cl.Header.Caption = "Di cui altri titoli"
            Cl.Key = "DiCuiAltriTitoli"
            Cl.Width = 120
            Cl.Style = UltraWinGrid.ColumnStyle.DoubleNonNegative
            Cl.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Cl.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.None Then Cl.CellClickAction = UltraWinGrid.CellClickAction.Edit

            Cl = Grid.DisplayLayout.Bands(0).Columns.Add
            Cl.Header.Caption = "Note"
            Cl.Key = "Note"
            Cl.MaxLength = 500
            Cl.Width = 450
            Cl.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.None Then Cl.CellClickAction = UltraWinGrid.CellClickAction.Edit

        Catch ex As Exception
            ' Every method follows this pattern: the exception is shown in an Errore dialog and
            ' swallowed, so the caller never sees it.
            Errore = New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub


#End Region


#Region "Procedure pubbliche"

    ''' <summary>
    ''' Must run after VideataPrestazione is set and before the form is shown, because Load looks up
    ''' the ImportoVersato column created here. The saved layout is applied first, then its
    ''' group-by, filter and error-info settings are overridden, then the columns are added, and
    ''' only then is the data source bound.
    ''' </summary>
    Public Sub InitLoad()
        Dim DTV As DataViewManager
        Dim Errore As Errore

        Try

            'Restore del Layout della griglia
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Override.FilterUIType = UltraWinGrid.FilterUIType.HeaderIcons
            UltraGrid1.DisplayLayout.Bands(0).Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.RowsAndCells
            UltraGrid1.DisplayLayout.Bands(0).Override.RowSelectorWidth = 32
            'End Restore

            'Configuro il datagrid
            GestioneColonne(UltraGrid1)
            'End Configurazione


            DT.Tables.Clear()
            ' Clearing first lets InitLoad run more than once; adding a second table named
            ' "Comodo" to the DataSet would otherwise throw a duplicate name exception.
            DT.Tables.Add("Comodo")

            DT.Tables(0).Columns.Add("DataRegistrazione", Type.GetType("System.DateTime"))
            DT.Tables(0).Columns.Add("ImportoVersato", Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("DiCuiInContanti", Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("DiCuiAltriTitoli", Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("Note", Type.GetType("System.String"))

            ' Edits and deletions made in the grid go through DV into DT.Tables(0).
            DTV = New DataViewManager(DT)
            DV = DTV.CreateDataView(DT.Tables(0))
            UltraGrid1.DataSource = DV


            ' In AddNew mode the table stays empty and no query runs; in Edit and None modes the
            ' stored rows are loaded.
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.AddNew Then FillFrazionamenti()

        Catch ex As Exception
            Errore = New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

#End Region

#Region "Load & Form Related"

    '-> Init Load del form
    Private Sub Frazionamenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cl As UltraWinGrid.UltraGridColumn
        Dim Errore As Errore

        Try

            HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")

            ' Without the control box, the exit path in this code is TSBPrecedente, which closes
            ' the dialog only after the rows validate.
            Me.ControlBox = False

            ' Edit and AddNew both allow updates and show a template add-row at the top of the
            ' grid; None makes the grid read-only and hides the delete button together with its
            ' separator.
            If VideataPrestazione.EditMode <> Prestazione.DataEditMode.None Then
                UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
                UltraGrid1.DisplayLayout.Bands(0).Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnTop
            Else
                UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
                UltraGrid1.DisplayLayout.Bands(0).Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
                ToolStripSeparator1.Visible = False
                TSBElimina.Visible = False
            End If

            Cl = UltraGrid1.DisplayLayout.Bands(0).Columns("ImportoVersato")
            ' TipoOperatore 33 gives the caption "Importo versato" and help topic 1010; any other
            ' value gives "Importo erogato" and topic 2070. The same test chooses the wording of
            ' the validation messages in TSBPrecedente_Click.
            If VideataPrestazione.TipoOperatore.Value = 33 Then
                Cl.Header.Caption = "Importo versato"
                HelpProvider1.SetHelpKeyword(Me, 1010)
                HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            Else
                Cl.Header.Caption = "Importo erogato"
                HelpProvider1.SetHelpKeyword(Me, 2070)
                HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            End If


        Catch ex As Exception
            Errore = New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub
#Region "FillFrazionamenti"


    '-> Fill specifica di prestazione. Caso di edit
    Private Sub FillFrazionamenti()
        Dim CurrentCursor As Windows.Forms.Cursor
        Dim Rec As CometaClass.Recordset
        Dim Sql1 As String
        Dim RwDett As DataRow
        Dim Errore As Errore

        Try

            ' Loads the stored rows of the current Prestazione into DT.Tables(0); the cursor saved
            ' here is restored both on the normal path and in Finally.
            CurrentCursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Cursors.WaitCursor


            Sql1 = "SELECT * FROM"
            ' Provisional prestazioni keep their rows in PrestazioniProvvisorieFrazionate and the
            ' others in PrestazioniFrazionate; both queries filter on the NumRegistrazione and
            ' Progressivo pair.
            If VideataPrestazione.PrestazioneProvvisoria Then
                Sql1 = Sql1 & " PrestazioniProvvisorieFrazionate"
            Else
                Sql1 = Sql1 & " PrestazioniFrazionate"
            End If
            Sql1 = Sql1 & " WHERE NumRegistrazione = " & VideataPrestazione.NumRegistrazione & " And Progressivo = " & VideataPrestazione.Progressivo
            ' Newest registration first, which is the order in which rows are added to the table
            ' and first shown.
            Sql1 = Sql1 & " ORDER BY DataRegistrazione DESC"

            Rec = DBMain.OpenRecordset(Sql1, "")

            'Se Il record set è vuoto esco...
            If Rec.Eof Then
                'Niente
            Else    'Sennò valorizzo la DT
                Rec.MoveFirst()
                Do While Not Rec.Eof


                    ' Null amounts become 0 and a null note becomes an empty string; for example,
                    ' a record whose DiCuiAltriTitoli is Null is loaded with 0 in that column.
                    RwDett = DT.Tables(0).Rows.Add(New Object() _
                                        {Rec.Campi("DataRegistrazione"), _
                                         Format(Convertnulls(Rec.Campi("ImportoVersato"), 0), "#,##0.00"), _
                                         Format(Convertnulls(Rec.Campi("DiCuiInContanti"), 0), "#,##0.00"), _
                                         Format(Convertnulls(Rec.Campi("DiCuiAltriTitoli"), 0), "#,##0.00"), _
                                         Convertnulls(Rec.Campi("Note"), "")})


                    Rec.MoveNext()
                Loop
            End If

            Rec.Close()
            ' Setting Rec to Nothing stops Finally from closing it a second time, so Finally
            ' closes it only when an exception came after the recordset was opened.
            Rec = Nothing

            Windows.Forms.Cursor.Current = CurrentCursor

        Catch ex As Exception
            Errore = New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        Finally
            If Rec IsNot Nothing Then Rec.Close()
            If CurrentCursor IsNot Nothing Then Windows.Forms.Cursor.Current = CurrentCursor
        End Try
    End Sub
#End Region


    '-> Click del pulsante Precedente
    Private Sub TSBPrecedente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBPrecedente.Click
        ' Validates every real row and, if all of them pass, ends the dialog with OK; the first
        ' failure shows a message, activates that row and leaves the form open.
        Dim kk As Short
        Dim Errore As Errore

        Try
            'Forzo l'update dei dati sul datagrid
            Try
                ' Commits any pending cell edit so the checks read the latest values; if the
                ' commit throws, the method returns without a message and the form stays open.
                UltraGrid1.UpdateData()
            Catch ex As Exception

                'Niente, purtroppo non riesco a chiudere l'edit sulla colonna prima se
                'e' uscito dall'edit della cella prima!!!

                Exit Sub

            End Try

            'Controllo di avere almeno 1 frazionamento
            If UltraGrid1.Rows.Count > 0 Then

                ' With zero rows the loop is skipped and the dialog closes with OK, so no minimum
                ' row count is enforced here.
                For kk = 0 To UltraGrid1.Rows.Count - 1

                    ' The template add-row is empty by design and would always fail the checks, so
                    ' it is skipped.
                    If Not UltraGrid1.Rows(kk).IsAddRow Then

                        'Controllo che la data registrazione sia valorizzata
                        If IsDate(UltraGrid1.Rows(kk).Cells("DataRegistrazione").Value) = False Then
                            MsgBox("Il campo <Data registrazione> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)

                            UltraGrid1.Rows(kk).Activate()

                            Exit Sub

                        End If

                        'Controllo importo registrazione
                        If IsNumeric(UltraGrid1.Rows(kk).Cells("ImportoVersato").Value) = False Then

                            If VideataPrestazione.TipoOperatore.Value = 33 Then
                                MsgBox("Il campo <Importo versato> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                            Else
                                MsgBox("Il campo <Importo erogato> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                            End If

                            UltraGrid1.Rows(kk).Activate()

                            Exit Sub

                        End If

                        ' Reached only after IsNumeric passed, so the value compares as a number;
                        ' an amount of 0 gets the same message as a missing one. DiCuiInContanti
                        ' and DiCuiAltriTitoli are not checked.
                        If UltraGrid1.Rows(kk).Cells("ImportoVersato").Value = 0 Then

                            If VideataPrestazione.TipoOperatore.Value = 33 Then
                                MsgBox("Il campo <Importo versato> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                            Else
                                MsgBox("Il campo <Importo erogato> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                            End If

                            UltraGrid1.Rows(kk).Activate()

                            Exit Sub

                        End If

                    End If

                Next
            End If

            'Ripulisco risorse
            DT = Nothing
            ' Only the fields are cleared. The grid keeps its bound view and the dialog ends with a
            ' result, which hides the form without disposing it, so the caller can still read the
            ' rows through the public UltraGrid1.
            DV = Nothing

            'Nascondo il form
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            Errore = New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    '-> Elimina il rigo di frazionamento selezionato dalla griglia
    Private Sub TSBElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBElimina.Click
        Dim Mb As MsgBoxResult
        Dim Errore As Errore

        Try
            ' Each guard exits silently: no active row, an empty grid, no cells, a multi-row
            ' selection, an active row with index -1, or the template add-row. Only a single
            ' existing row is deleted.
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.IsAddRow Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter does not delete the row.
            Mb = MsgBox("Sei sicuro di volere eliminare la riga di frazionamento selezionata ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)

            If Mb = MsgBoxResult.No Then Exit Sub

            ' False suppresses the grid's own delete prompt, since the user has just confirmed;
            ' the row is removed through DV from the bound table.
            UltraGrid1.ActiveRow.Delete(False)

        Catch ex As Exception
            Errore = New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub
#End Region

End Class
