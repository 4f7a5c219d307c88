' Prepares the Prestazione form when it opens and handles a few of its controls. On load it scales
' and centres the form, sets the help file and gives the four amount fields the same numeric mask.
' Only for a new record whose StatoDellaPrestazione is not "E" does it initialise clients, clear
' dates, fill the lookups and read the operator type from Anadit; that type then switches the
' layout between a contract view and a financing view. FillAnomalie builds the anomaly tree from
' three tables and collects the keys of its checkable nodes in vocicheck, while the split-payment
' checkbox and the Frazionamenti dialog drive the date and amount fields. Each method catches any
' exception and shows it in an Errore dialog instead of letting it propagate.
Imports CometaClass.DataAccess
Imports CometaClass.StringResources
Imports CometaClass.DBTables
Imports System.IO
Imports Microsoft.Win32
Imports RALNEZO.Windows.Forms
Imports RALNEZO.Windows.Forms.Thumbnail.Controls
Imports CometaClass
Imports ChilkatDotNet2

Partial Public Class Prestazione
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Mi gestisce la griglia a destra
  ''' </summary>
  Private Sub GestioneColonne3(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
    ' Adds unbound columns to band 0 of the given grid in display order. The checkbox column is
    ' added first, so it has index 0; when the grid is UltraGrid3, its BeforeEnterEditMode handler
    ' lets only index 0 be edited, so changing this order changes which column is editable.
    Try
      Dim c As Infragistics.Win.UltraWinGrid.UltraGridColumn
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Che opera per conto di"
      c.Key = "Acquirentecheoperapercontodi"
      c.Width = 115
      c.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
      ' Outside view mode a click puts the checkbox straight into edit; with EditMode None the
      ' default click action is left in place.
      If Me.EditMode <> DataEditMode.None Then
        c.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
      End If
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Cognome \ Ragione Sociale 1"
      c.Key = "CognomeRagioneSociale1"
      c.Width = 200
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia"
      c.Key = "NomeRagioneSociale2"
      c.Width = 210
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Indirizzo"
      c.Key = "Indirizzo"
      c.Width = 200
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Città"
      c.Key = "Comune"
      c.Width = 250
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Stato"
      c.Key = "Stato"
      c.Width = 250
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Codice Fiscale"
      c.Key = "CodiceFiscale"
      c.Width = 100
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = "Partita IVA"
      c.Key = "PartitaIva"
      c.Width = 100
      c.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
      ' Hidden column with zero width, so IdNominativo travels with each row without being shown.
      c = Grid.DisplayLayout.Bands(0).Columns.Add()
      c.Header.Caption = ""
      c.Key = "IdNominativo"
      c.Width = 0
      c.Hidden = True
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub Prestazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' CenterObject is passed the form size as it stands after ScaleMe has run.
      Module1.ScaleMe(Me)
      Module1.CenterObject(UltraTabControl1, Me.Bounds.Size)
      Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")

      ' The mask allows up to nine integer digits and two decimals with group separators. Raw data
      ' mode keeps literals and prompt characters out of Value, while copy and display include
      ' them. The same four settings are repeated for each amount field below.
      Me.ImportoVersato.MaskInput = "nnn,nnn,nnn.nn"
      Me.ImportoVersato.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
      Me.ImportoVersato.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.ImportoVersato.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.ImportoVersato.PromptChar = "_"c

      Me.DiCuiInContanti.MaskInput = "nnn,nnn,nnn.nn"
      Me.DiCuiInContanti.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
      Me.DiCuiInContanti.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.DiCuiInContanti.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.DiCuiInContanti.PromptChar = "_"c

      Me.ValoreImmobile.MaskInput = "nnn,nnn,nnn.nn"
      Me.ValoreImmobile.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
      Me.ValoreImmobile.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.ValoreImmobile.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.ValoreImmobile.PromptChar = "_"c

      Me.DiCuiAltriTitoli.MaskInput = "nnn,nnn,nnn.nn"
      Me.DiCuiAltriTitoli.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
      Me.DiCuiAltriTitoli.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.DiCuiAltriTitoli.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
      Me.DiCuiAltriTitoli.PromptChar = "_"c

      ' UCase makes the check case-insensitive, so "e" is also excluded. Existing records and
      ' state "E" skip all of this, getting only scaling, masks and Allegati1.ScaleMe.
      If Me.EditMode = DataEditMode.AddNew And UCase(StatoDellaPrestazione) <> "E" Then

        Me.InitClienti()

        ' Dates are cleared so that a new record starts without any prefilled date.
        Me.DataRegistrazione.Value = Nothing
        Me.DataConclusionecontratto.Value = Nothing
        Me.DataFinanziamento.Value = Nothing
        Me.TipoOperatore.Select()
        Me.FillTipo()
        ' Reads the first Anadit record in Primarykey order. If the table is empty, TipoOperatore
        ' keeps whatever FillTipo left, and a value other than 33 falls into the financing layout
        ' below.
        With DBMain.OpenTable("Anadit")
          .Index = "Primarykey"
          If Not .Eof Then
            Me.TipoOperatore.Value = .Campi("CodiceTipoOperatore")
          End If
          .Close()
        End With

        '34	Notaio						
        '13	Mediazione creditizia
        '15	Studio Legale
        '14	Agenzie/Studio di affari in mediazione mobiliare	
        '33	Agenti di affari in mediazione immobiliare


        If Me.TipoOperatore.Value = 33 Then
          ' Code 33 shows the contract group, the "Importo versato" label, seller and buyer
          ' captions and help topic 1010.
          GBContratto.Visible = True
          GBFinanziamento.Visible = False
          lblImporto.Text = "Importo versato"
          GroupBoxCliente.Text = "Venditore / Locatore"
          GroupBoxControparte.Text = "Acquirente / Conduttore"
          Me.HelpProvider1.SetHelpKeyword(Me, 1010)
          Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
        Else
          ' Every other code shows the financing group, the "Importo erogato" label, borrower and
          ' bank captions and help topic 2070.
          GBFinanziamento.Visible = True
          GBContratto.Visible = False
          lblImporto.Text = "Importo erogato"
          GroupBoxCliente.Text = "Persone che richiedono il finanziamento"
          GroupBoxControparte.Text = "Istituto di credito"
          Me.HelpProvider1.SetHelpKeyword(Me, 2070)
          Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
        End If
        Me.FillAnomalie()

        Me.FillCausale()
        Me.FillValuta()
        Me.FillCausale()
        Me.FillCollaboratore()

        Me.FillDipendenze()

        Dim sSql As String

        ' Preselects the dependency flagged Predefinita. If several are flagged, the first record
        ' returned wins; if none is, Dipendenza keeps what FillDipendenze set.
        sSql = "SELECT * FROM AnaditDipendenze WHERE Predefinita"
        With DBMain.OpenRecordset(sSql)
          If Not .Eof Then
            Me.Dipendenza.Value = .Campi("Progressivo")
          End If
          .Close()
        End With

        ' Set only on this new-record path.
        PrestazioneProvvisoria = True
        Me.Divisa.Value = 242 'EURO

      End If

      ' Runs for every record, new or existing.
      Me.Allegati1.ScaleMe()

    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub
  Private Sub FillAnomalie()
    ' Builds the tree: root "Categorie", then one node per category, a "Descrizioni" group and the
    ' description nodes. A description with details gets a "Dettagli" group of checkbox nodes;
    ' otherwise the description itself is the checkbox. For category 2, description 5 and detail 3
    ' the detail key is "2-5-3"; a description without details uses "2-5-0".
    Try
      'Prima prendo tutte le categorie 
      Dim sKey As String
      Dim sDescr As String
      Dim stmp As String
      Dim NodeCat As Infragistics.Win.UltraWinTree.UltraTreeNode
      Dim NodeDescr As Infragistics.Win.UltraWinTree.UltraTreeNode
      Dim NodeDett As Infragistics.Win.UltraWinTree.UltraTreeNode
      Dim NewNode As Infragistics.Win.UltraWinTree.UltraTreeNode
      Dim NodeDetDett As Infragistics.Win.UltraWinTree.UltraTreeNode
      ' Starts vocicheck as an empty array of length 0, not Nothing, so each addition below goes
      ' through ReDim Preserve.
      ReDim vocicheck(-1)

      'Ricarico prima tutto il tree
      With DBMain.OpenTable("AnomalieCategorie")
        .Index = "Primarykey"
        ' With no categories no root node is added and vocicheck stays empty.
        If Not .Eof Then

          sKey = "Categorie"
          sDescr = "Categorie"
          NodeCat = Me.UltraTree1.Nodes.Add(sKey, sDescr)
          NodeCat.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.ParentText
          NodeCat.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

          .MoveFirst()
          While Not .Eof

            sKey = .Campi("CodiceCategoria")
            sDescr = Convertnulls(.Campi("Descrizione"))
            NodeDescr = NodeCat.Nodes.Add(sKey, sDescr)
            NodeDescr.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.ParentText

            ' The text prefixes keep group-node keys apart from the numeric category and item
            ' keys.
            sKey = "Descrizioni" & .Campi("CodiceCategoria")
            sDescr = "Descrizioni"
            NodeDett = NodeDescr.Nodes.Add(sKey, sDescr) 'Aggiungo il livello delle descrizoni 
            NodeDett.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.ParentText
            NodeDett.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            'Prendo tutte le Descrizioni
            stmp = "SELECT * FROM AnomalieDescrizione WHERE CodiceCategoria = " & .Campi("CodiceCategoria")
            ' Inside each nested With the leading dot refers to the innermost recordset, so .Campi
            ' here reads AnomalieDescrizione fields. The category code is concatenated unquoted,
            ' so it is compared as a number.
            With DBMain.OpenRecordset(stmp)
              If Not .Eof Then
                .MoveFirst()
                While Not .Eof

                  sKey = .Campi("CodiceCategoria") & "-" & _
                  .Campi("CodiceDescrizione") & _
                          "-0" '<= questo 0 indica il dettaglio

                  sDescr = Convertnulls(.Campi("Descrizione"))
                  NewNode = NodeDett.Nodes.Add(sKey, sDescr)  'Questo è  il Nodo Descrizione

                  'Mi aggancio al dettaglio
                  stmp = "SELECT * FROM AnomalieDettaglio WHERE CodiceCategoria = " & .Campi("CodiceCategoria") & _
                        " AND CodiceDescrizione = " & .Campi("CodiceDescrizione")

                  ' Reusing stmp is harmless because the outer recordset is already open.
                  With DBMain.OpenRecordset(stmp)
                    If Not .Eof Then

                      '1? Livello Detteglio
                      sKey = "Dettagli" & .Campi("CodiceCategoria") & "-" & _
                            .Campi("CodiceDescrizione")
                      sDescr = "Dettagli"
                      NodeDetDett = NewNode.Nodes.Add(sKey, sDescr)
                      NodeDetDett.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.ParentText
                      NodeDetDett.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                      ' When details exist, the description becomes a plain parent, so only its
                      ' details can be checked.
                      NewNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.ParentText

                      .MoveFirst()
                      While Not .Eof
                        sKey = .Campi("CodiceCategoria") & "-" & _
                                .Campi("CodiceDescrizione") & _
                                 "-" & _
                                .Campi("CodiceDettaglio")

                        sDescr = Convertnulls(.Campi("Descrizione"))
                        Dim NodeDett2 As Infragistics.Win.UltraWinTree.UltraTreeNode
                        NodeDett2 = NodeDetDett.Nodes.Add(sKey, sDescr)
                        NodeDett2.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox   'Cosi glielo faccio inserire
                        NodeDett2.CheckedState = CheckState.Unchecked

                        '<<<<<<<< Imposto le voci utili alla tracciatura 
                        If vocicheck Is Nothing Then
                          ReDim vocicheck(0)
                        Else
                          ' Grows the array by one while keeping its contents: length 0 becomes 1
                          ' and the key goes to index 0, then 1 becomes 2 with the key at index 1.
                          ReDim Preserve vocicheck(vocicheck.Length)
                        End If
                        vocicheck(vocicheck.Length - 1) = sKey


                        .MoveNext()
                      End While
                    Else
                      ' sKey still holds the "-0" description key built above, because this branch
                      ' never overwrites it; that key is what gets recorded.
                      NewNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox   'Cosi glielo faccio inserire
                      NewNode.CheckedState = CheckState.Unchecked
                      '<<<<<<<< Imposto le voci utili alla tracciatura 
                      If vocicheck Is Nothing Then
                        ReDim vocicheck(0)
                      Else
                        ReDim Preserve vocicheck(vocicheck.Length)
                      End If
                      vocicheck(vocicheck.Length - 1) = sKey
                    End If
                    ' Each recordset is closed before the enclosing one moves to its next record.
                    .Close()
                  End With


                  .MoveNext()
                End While
              End If
              .Close()
            End With

            .MoveNext()
          End While
        End If
        .Close()
      End With


    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try

  End Sub
  Private Sub UltraTree1_BeforeCheck(ByVal sender As Object, _
                                     ByVal e As Infragistics.Win.UltraWinTree.BeforeCheckEventArgs) Handles UltraTree1.BeforeCheck
    Try
      ' While BloccaTree is set, any attempt to check or uncheck a node is cancelled, which makes
      ' the tree read-only.
      If BloccaTree Then
        e.Cancel = True
      End If
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try

  End Sub
  Private Sub UltraGrid3_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid3.BeforeEnterEditMode
    Try
      ' In an edit mode every column except index 0 is kept out of edit. With EditMode None
      ' nothing is cancelled here.
      If Me.EditMode <> DataEditMode.None Then
        If Me.UltraGrid3.ActiveCell.Column.Index <> 0 Then
          e.Cancel = True
        End If
      End If
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub
  Private Sub OpenFrazionamenti()

    Try
      ' The dialog is created once and then reused, so rows entered earlier are still there when
      ' it reopens. VideataPrestazione is set before InitLoad runs.
      If frmFrazionamenti Is Nothing Then

        frmFrazionamenti = New Frazionamenti
        frmFrazionamenti.VideataPrestazione = Me
        frmFrazionamenti.InitLoad()

      End If
      frmFrazionamenti.ShowDialog()
      ' Totals are copied back only when the form is editable.
      If mEditMode <> DataEditMode.None Then
        If frmFrazionamenti.UltraGrid1.Rows.Count > 0 Then 'ci sono delle date inserite
          Dim i As Short
          Dim LaData As Date = Nothing
          Dim LoImporto As Double = 0
          Dim LoImporto2 As Double = 0
          Dim LoImporto3 As Double = 0
          Dim DataPiuRecente As Boolean = False
          For i = 0 To frmFrazionamenti.UltraGrid1.Rows.Count - 1
            ' The grid's add row holds no data and is skipped.
            If frmFrazionamenti.UltraGrid1.Rows(i).IsAddRow = False Then
              DataPiuRecente = True
              ' Row 0 seeds LaData, and later rows replace it only with a later date: rows dated
              ' 10/03 and 25/03 give 25/03.
              If i <> 0 Then
                If frmFrazionamenti.UltraGrid1.Rows(i).Cells("DataRegistrazione").Value > LaData Then
                  LaData = frmFrazionamenti.UltraGrid1.Rows(i).Cells("DataRegistrazione").Value
                End If
              Else
                LaData = frmFrazionamenti.UltraGrid1.Rows(i).Cells("DataRegistrazione").Value
              End If
              ' DBNull cells are skipped, so amounts of 1000, empty and 500 add up to 1500.
              If frmFrazionamenti.UltraGrid1.Rows(i).Cells("ImportoVersato").Value IsNot DBNull.Value Then
                LoImporto += frmFrazionamenti.UltraGrid1.Rows(i).Cells("ImportoVersato").Value
              End If
              If frmFrazionamenti.UltraGrid1.Rows(i).Cells("DiCuiInContanti").Value IsNot DBNull.Value Then
                LoImporto2 += frmFrazionamenti.UltraGrid1.Rows(i).Cells("DiCuiInContanti").Value
              End If
              If frmFrazionamenti.UltraGrid1.Rows(i).Cells("DiCuiAltriTitoli").Value IsNot DBNull.Value Then
                LoImporto3 += frmFrazionamenti.UltraGrid1.Rows(i).Cells("DiCuiAltriTitoli").Value
              End If
            End If
          Next i
          ' If only the add row exists, the form fields are left unchanged.
          If Not DataPiuRecente Then
            Exit Sub
          End If
          ' The latest date is written back as a "dd/MM/yyyy" string.
          Me.DataRegistrazione.Value = Format(LaData, "dd/MM/yyyy")
          Me.ImportoVersato.Value = LoImporto
          Me.DiCuiInContanti.Value = LoImporto2
          Me.DiCuiAltriTitoli.Value = LoImporto3
        End If
      End If
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub Frazionata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frazionata.CheckedChanged
    Try
      ' A split payment disables direct entry of the date and amounts, which then come from the
      ' Frazionamenti totals, and shows the toolbar button and separator that open that dialog.
      Dim st As Boolean = Frazionata.Checked
      DataRegistrazione.Enabled = Not st
      ImportoVersato.Enabled = Not st
      DiCuiInContanti.Enabled = Not st
      DiCuiAltriTitoli.Enabled = Not st
      TSBFrazionamenti.Visible = st
      ToolStripSeparator3.Visible = st
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
    Try
      Me.Close()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBFrazionamenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBFrazionamenti.Click
    Try
      ' The button is visible only while Frazionata is checked.
      OpenFrazionamenti()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

End Class
