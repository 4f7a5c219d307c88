' Partial form class that tracks the form's edit mode and lays out the columns of its search
' grids. Assigning EditMode stores the value in mEditMode and puts an Italian verb in front of the
' form title. The three GestioneColonne procedures each add a fixed set of columns to band 0 of
' the grid they are given. The sets share the same column keys and differ in captions, visibility
' and one extra leading column. Any exception while building columns is shown in an Errore dialog
' and is not passed back to the caller.
Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    Public Property EditMode() As DataEditMode
        Get
            ' The getter returns the mEditMode field that the setter stores.
            EditMode = mEditMode
        End Get
        Set(ByVal Value As DataEditMode)
            mEditMode = Value
            ' Only Edit and None change the title; any other value is stored without touching
            ' Text.
            Select Case mEditMode
                Case DataEditMode.Edit
                    ' The prefix is joined to whatever Text holds now, not to a saved base title,
                    ' so each assignment adds one more prefix.
                    Me.Text = "Variazione" & Space(1) & Me.Text
                Case DataEditMode.None
                    Me.Text = "Visualizzazione" & Space(1) & Me.Text
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Columns.Add() with no argument creates a column that is then renamed through Key. Captions
    ''' here name companies: "Ragione Sociale 1" and "Ragione Sociale 2 \ Agenzia" are placed on the
    ''' same keys that GestioneColonne2 labels Cognome and Nome.
    ''' </summary>
    Private Sub GestioneColonne1(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim c1 As Infragistics.Win.UltraWinGrid.UltraGridColumn
            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Ragione Sociale 1"
            c1.Key = "CognomeRagioneSociale1"
            c1.Width = 250
            ' Row filtering is turned off on each visible column, here and in the other two
            ' procedures.
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Ragione Sociale 2 \ Agenzia"
            c1.Key = "NomeRagioneSociale2"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Indirizzo"
            c1.Key = "Indirizzo"
            c1.Width = 200
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Città"
            c1.Key = "Comune"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Stato"
            c1.Key = "Stato"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Codice Fiscale"
            c1.Key = "CodiceFiscale"
            c1.Width = 100
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' In this procedure alone the tax-code column is hidden, while PartitaIva stays
            ' visible; GestioneColonne2 and GestioneColonne3 show both.
            c1.Hidden = True

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Partita IVA"
            c1.Key = "PartitaIva"
            c1.Width = 100
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            ' IdNominativo is the last column in all three layouts, with width 0 and Hidden set,
            ' so the key stays in the band but is never displayed.
            c1 = Grid.DisplayLayout.Bands(0).Columns.Add
            c1.Header.Caption = ""
            c1.Key = "IdNominativo"
            c1.Width = 0
            c1.Hidden = True
        Catch ex1 As Exception
            Dim frmEr As New Errore
            frmEr.ex = ex1
            frmEr.ShowDialog()
        End Try

    End Sub
    ''' <summary>
    ''' Same keys, widths and order as GestioneColonne1, but the first two captions read Cognome and
    ''' Nome and no column besides IdNominativo is hidden.
    ''' </summary>
    Private Sub GestioneColonne2(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim c1 As Infragistics.Win.UltraWinGrid.UltraGridColumn
            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Cognome"
            c1.Key = "CognomeRagioneSociale1"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Nome"
            c1.Key = "NomeRagioneSociale2"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Indirizzo"
            c1.Key = "Indirizzo"
            c1.Width = 200
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Città"
            c1.Key = "Comune"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Stato"
            c1.Key = "Stato"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Codice Fiscale"
            c1.Key = "CodiceFiscale"
            c1.Width = 100
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Partita IVA"
            c1.Key = "PartitaIva"
            c1.Width = 100
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add
            c1.Header.Caption = ""
            c1.Key = "IdNominativo"
            c1.Width = 0
            c1.Hidden = True
        Catch ex1 As Exception
            Dim frmEr As New Errore
            frmEr.ex = ex1
            frmEr.ShowDialog()
        End Try

    End Sub
    ''' <summary>
    ''' Same person layout as GestioneColonne2, with a TipoLegame drop-down column placed first.
    ''' </summary>
    Private Sub GestioneColonne3(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim c1 As Infragistics.Win.UltraWinGrid.UltraGridColumn

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Tipo Legame"
            c1.Key = "TipoLegame"
            c1.Width = 205
            ' Group-by is turned off only on this column; the other columns keep the grid's
            ' default.
            c1.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' With DropDownList style the cell accepts only entries from its value list, so the
            ' value kept in the cell is a code such as "08", and the grid shows "Per mandato senza
            ' rappresentanza".
            c1.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
            Dim VL1 As Infragistics.Win.ValueList
            ' The value list is added to UltraGrid3's layout under the key "VL1", whichever grid
            ' was passed as Grid, and is then assigned to this column.
            VL1 = Me.UltraGrid3.DisplayLayout.ValueLists.Add("VL1")
            VL1.ValueListItems.Add("07", "Per mandato con rappresentanza")
            VL1.ValueListItems.Add("08", "Per mandato senza rappresentanza")
            VL1.ValueListItems.Add("09", "Per altro")
            ' Three codes are offered, 07, 08 and 09. The cell shows the paired text for each.
            c1.ValueList = VL1

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Cognome"
            c1.Key = "CognomeRagioneSociale1"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Nome"
            c1.Key = "NomeRagioneSociale2"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Indirizzo"
            c1.Key = "Indirizzo"
            c1.Width = 200
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Città"
            c1.Key = "Comune"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Stato"
            c1.Key = "Stato"
            c1.Width = 250
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Codice Fiscale"
            c1.Key = "CodiceFiscale"
            c1.Width = 100
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add()
            c1.Header.Caption = "Partita IVA"
            c1.Key = "PartitaIva"
            c1.Width = 100
            c1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            c1 = Grid.DisplayLayout.Bands(0).Columns.Add
            c1.Header.Caption = ""
            c1.Key = "IdNominativo"
            c1.Width = 0
            c1.Hidden = True
        Catch ex1 As Exception
            Dim frmEr As New Errore
            frmEr.ex = ex1
            frmEr.ShowDialog()
        End Try

    End Sub
End Class
