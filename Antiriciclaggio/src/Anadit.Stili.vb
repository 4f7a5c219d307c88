' Builds the read-only style preview grid and switches between saved layouts. FillStili fills the
' Stili combo with the current layout file plus every Stile*.xml found beside the executable, and
' each item's value is the file's full path. When the user commits a choice, the handler loads
' that XML into UltraGrid2, blocks edits on band 0, then calls GestioneColonneStili to append a
' fixed set of unbound columns. Each method catches any exception and shows it in an Errore dialog
' rather than letting it propagate.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.OleDb
Imports Infragistics.Win
Imports System.IO
Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.Codecs
Imports Leadtools.Drawing


Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends twelve unbound columns to band 0 of the given grid, in display order, each
    ''' identified by its Key rather than its caption.
    ''' </summary>
    Private Sub GestioneColonneStili(ByVal Grid As UltraWinGrid.UltraGrid)
        Try
            Dim c As UltraGridColumn
            ' Checkbox columns such as this one and Privacy turn row filtering off and group rows
            ' through a CometaGroupByEvaluatorBitmap instead of the default evaluator.
            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Definitivo"
            c.Key = "Definitivo"
            c.Width = 40
            c.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            c.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Cognome \ Ragione Sociale 1"
            c.Key = "CognomeRagioneSociale1"
            c.Width = 250
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia"
            c.Key = "NomeRagioneSociale2"
            c.Width = 250
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Indirizzo"
            c.Key = "Indirizzo"
            c.Width = 200
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Città"
            ' The key is Comune although the header reads Città, so code looking up this column
            ' must use Comune.
            c.Key = "Comune"
            c.Width = 250
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Stato"
            c.Key = "Stato"
            c.Width = 250
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Codice Fiscale"
            c.Key = "CodiceFiscale"
            c.Width = 100
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Partita IVA"
            c.Key = "PartitaIva"
            c.Width = 100
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = "Privacy"
            c.Key = "Privacy"
            c.Width = 60
            c.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            c.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            ' Codice, Progressivo and StatoDelNominativo are hidden at zero width, so their values
            ' stay in the row without being shown.
            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = ""
            c.Key = "Codice"
            c.Width = 0
            c.Hidden = True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = ""
            c.Key = "Progressivo"
            c.Width = 0
            c.Hidden = True

            c = Grid.DisplayLayout.Bands(0).Columns.Add
            c.Header.Caption = ""
            c.Key = "StatoDelNominativo"
            c.Width = 0
            c.Hidden = True

        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

    Private Sub FillStili()
        Try
            ' Clearing first keeps repeated calls from piling up duplicate entries. Default.xml is
            ' always listed first as Attuale, even if it does not exist; the selection handler
            ' then just hides the grid.
            Stili.Clear()
            Stili.Items.Add(Path.Combine(DirLayout, "Default.xml"), "Attuale")
            ' Style files are searched in the startup folder, not in DirLayout where Default.xml
            ' lives.
            Dim Files() As String = Directory.GetFiles(Application.StartupPath, "Stile*.xml")
            If Files.Length > 0 Then
                Dim i As Int16
                For i = 0 To Files.Length - 1
                    Stili.Items.Add(Files(i), Path.GetFileNameWithoutExtension(Files(i)))
                Next
            End If
        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub
    Private Sub Stili_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stili.SelectionChangeCommitted
        Try
            ' Stili.Value holds the full path stored by FillStili, so a missing file hides the
            ' grid instead of failing in LoadFromXml.
            If File.Exists(Stili.Value) Then
                UltraGrid2.Visible = True
                UltraGrid2.DisplayLayout.LoadFromXml(Stili.Value)
                ' Set after LoadFromXml, so any edit permission saved in the layout is overridden.
                UltraGrid2.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
                ' Columns are added after the layout loads, so they sit on top of whatever the XML
                ' restored.
                GestioneColonneStili(UltraGrid2)
            Else
                UltraGrid2.Visible = False
            End If
        Catch ex As Exception
            Dim er As New Errore
            er.ex = ex
            er.ShowDialog()
        End Try
    End Sub

End Class
