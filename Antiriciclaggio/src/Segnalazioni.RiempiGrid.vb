' Lists the active rows of Segnalazioni_QuadroABC in an Infragistics grid and runs the toolbar
' actions that view, edit, delete and print them. RiempiGrid is the single reload path. It
' rebuilds the Testata table in DT from scratch, binds the grid to a view of it, then hands over
' to Storico or to Prestazioni, depending on which of the two mutually exclusive buttons
' TSBStorico and TSBNormale is checked. Load, refresh, delete and the mode switches all end by
' calling RiempiGrid. Every handler catches its exceptions and shows them in an Errore dialog.
Imports System.ComponentModel
Imports CometaClass
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class Segnalazioni
  Inherits System.Windows.Forms.Form
  Implements ISupportPrint

  ''' <summary>
  ''' Every call rebuilds DT from nothing, so repeated refreshes never duplicate rows. Storico and
  ''' the toolbar handlers rely on it leaving Testata as table 0, with IDSegnalazione and
  ''' ProgRettifica columns.
  ''' </summary>
  Public Sub RiempiGrid()
    Dim scrCursor As Cursor

    Try
      scrCursor = Cursor.Current
      Cursor.Current = Cursors.WaitCursor

      ' Relations are cleared before tables so that no relation still refers to a table being
      ' removed; this also drops the Storico relation from a previous load.
      DT.Relations.Clear()
      DT.Tables.Clear()
      DT.Tables.Add("Testata")
      DT.Tables(0).Columns.Add("IDSegnalazione", Type.GetType("System.Int32"))
      DT.Tables(0).Columns.Add("ProgRettifica", Type.GetType("System.Int32"))
      DT.Tables(0).Columns.Add("QA-DATASEGNALAZIONE", Type.GetType("System.DateTime"))

      ' The view is bound before any rows are added, and the rows appended below show through it.
      Dim DVM As New DataViewManager(DT)
      DV = DVM.CreateDataView(DT.Tables(0))
      UltraGrid1.DataSource = DV

      ' Only rows with Attivo true are read, and ordering by IDSegnalazione and then by date fixes
      ' the top-level order of the grid.
      Dim SQL As String = "" _
        & "SELECT * " _
        & "FROM Segnalazioni_QuadroABC " _
        & "WHERE Attivo " _
        & "ORDER BY IDSegnalazione, [QA-DATASEGNALAZIONE]"

      Dim RR As Recordset
      RR = DBMain.OpenRecordset(SQL, "")

      ' An empty result skips the loop and leaves the grid with no rows.
      If Not RR.Eof Then
        RR.MoveFirst()
        Do While Not RR.Eof
          ' Array positions follow the declared column order: ID, revision number, date. ID and
          ' revision go through Convertnulls with 0 as the second argument, while the date is
          ' copied as read.
          Dim row(2) As Object
          row(0) = Convertnulls(RR.Campi("IDSegnalazione"), 0)
          row(1) = Convertnulls(RR.Campi("ProgRettifica"), 0)
          row(2) = RR.Campi("QA-DATASEGNALAZIONE")
          DT.Tables(0).Rows.Add(row)

          RR.MoveNext()
        Loop
      End If

      RR.Close()
      RR = Nothing

      ' The branch follows the toggle state that TSBNormale_Click and TSBStorico_Click keep in
      ' step.
      If TSBStorico.Checked Then
        Storico()
      Else
        Prestazioni()
      End If

      Cursor.Current = scrCursor

    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' Must run after RiempiGrid has filled Testata, because it adds Dettaglio as table 1 and relates
  ''' it to table 0.
  ''' </summary>
  Private Sub Storico()
    Try
      DT.Tables.Add("Dettaglio")
      DT.Tables(1).Columns.Add("QA-DATAINVIO", Type.GetType("System.DateTime"))
      DT.Tables(1).Columns.Add("IDSegnalazione", Type.GetType("System.Int32"))
      DT.Tables(1).Columns.Add("ProgRettifica", Type.GetType("System.Int32"))
      DT.Tables(1).Columns.Add("QA-DATASEGNALAZIONE", Type.GetType("System.DateTime"))

      ' Reads the inactive rows with the newest revision first within each ID. For example,
      ' inactive revisions 0 and 1 of ID 5 are listed as 1 and then 0, and equal revisions are
      ' ordered by latest send date.
      Dim SQL As String = "" _
        & "SELECT * " _
        & "FROM Segnalazioni_QuadroABC " _
        & "WHERE NOT Attivo " _
        & "ORDER BY IDSegnalazione, ProgRettifica DESC, [QA-DATAINVIO] DESC"

      Dim RR As Recordset
      RR = DBMain.OpenRecordset(SQL, "")

      If Not RR.Eof Then
        RR.MoveFirst()
        Do While Not RR.Eof
          Dim row(3) As Object
          row(0) = RR.Campi("QA-DATAINVIO")
          row(1) = Convertnulls(RR.Campi("IDSegnalazione"), 0)
          row(2) = Convertnulls(RR.Campi("ProgRettifica"), 0)
          row(3) = RR.Campi("QA-DATASEGNALAZIONE")
          DT.Tables(1).Rows.Add(row)

          RR.MoveNext()
        Loop
      End If

      RR.Close()
      RR = Nothing

      Dim colP As DataColumn = DT.Tables(0).Columns("IDSegnalazione")
      Dim colF As DataColumn = DT.Tables(1).Columns("IDSegnalazione")
      ' With createConstraints False, no unique or foreign-key constraint is added. Testata may
      ' therefore hold several rows with the same ID, and Dettaglio rows without an active parent
      ' are accepted. A child row appears under every parent row that shares its ID.
      Dim rlC As New DataRelation("Storico", colP, colF, False)
      DT.Relations.Add(rlC)

      GestioneColonneStorico(UltraGrid1)
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub Segnalazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' The help file is looked up under DirHelp, and the form opens help by topic ID.
      HelpProvider1.HelpNamespace = IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
      HelpProvider1.SetHelpKeyword(Me, CStr(1090))
      HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

      ' The saved layout is loaded before GestioneColonne runs, and band 0 is made read-only
      ' before any data is bound.
      UltraGrid1.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))
      UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.False

      GestioneColonne(UltraGrid1)

      RiempiGrid()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
    Try
      ' Double-clicks on a row with index -1 or without cells are ignored.
      If e.Row.Index = -1 Then Exit Sub
      If e.Row.Cells Is Nothing Then Exit Sub

      ' And binds tighter than Or. Band 0 rows therefore always open a report, while band 1 rows
      ' open one only in history mode, where they are Dettaglio revisions. The ID and revision are
      ' read from the active row.
      If UltraGrid1.ActiveRow.Band.Index = 0 Or _
        (UltraGrid1.ActiveRow.Band.Index = 1 And TSBStorico.Checked) Then
        Dim c As Infragistics.Win.UltraWinGrid.CellsCollection
        c = e.Row.Cells

        ' Any earlier report form is replaced. If it is not marked Chiusa it is closed first, and
        ' in every case a new Segnalazione is created.
        If frmSegnalazione Is Nothing Then
          frmSegnalazione = New Segnalazione
        Else
          If frmSegnalazione.Chiusa Then
            frmSegnalazione = New Segnalazione
          Else
            frmSegnalazione.Close()
            frmSegnalazione = New Segnalazione
          End If
        End If

        'apertura maschera
        frmSegnalazione.MdiParent = Me.MdiParent
        frmSegnalazione.EditMode = Segnalazione.DataEditMode.None
        ' View runs in EditMode None with the ID and revision. A False result is reported as not
        ' found, and the new form is closed without being shown.
        If Not frmSegnalazione.View(CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value), CLng(UltraGrid1.ActiveRow.Cells("ProgRettifica").Value)) Then
          MsgBox("La segnalazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
          frmSegnalazione.Close()
          Exit Sub
        End If
        frmSegnalazione.Show()
        frmSegnalazione.Focus()
      ElseIf TSBNormale.Checked Then
        Dim c As Infragistics.Win.UltraWinGrid.CellsCollection
        c = e.Row.Cells

        If frmPrestazione Is Nothing Then
          frmPrestazione = New Prestazione
        Else
          'controlla se ha memorizzato una chiusura totale del programma
          If frmPrestazione.Chiusa Then
            frmPrestazione = New Prestazione
          Else
            frmPrestazione.Close()
            frmPrestazione = New Prestazione
          End If
        End If

        'se la data è vuota è provvisoria,nel record è DbNull
        Dim Provvisorio As Boolean
        ' Provvisorio is passed to View together with the status text converted by CStr.
        Provvisorio = IIf(c("Definitivo").Value Is DBNull.Value, True, False)

        'apertura maschera
        frmPrestazione.MdiParent = Me.MdiParent
        frmPrestazione.EditMode = Prestazione.DataEditMode.None
        If Not frmPrestazione.View(CLng(c("NumRegistrazione").Value), CLng(c("Progressivo").Value), Provvisorio, CStr(c("StatoDellaPrestazione").Value)) Then
          MsgBox("La prestazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
          frmPrestazione.Close()
          Exit Sub
        End If
        frmPrestazione.Show()
        frmPrestazione.Focus()
      End If
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
    Try
      ' Cancelling edit mode on every data row keeps child bands read-only as well, which the
      ' AllowUpdate setting on band 0 does not cover.
      If UltraGrid1.ActiveRow.IsDataRow Then
        e.Cancel = True
      End If
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
    Try
      DT = Nothing
      DV = Nothing
      Me.Close()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' A refresh reruns the full rebuild and keeps the current normal or history mode.
  ''' </summary>
  Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
    Try
      RiempiGrid()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBVariazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBVariazione.Click
    Try
      ' Only a single top-level row passes. No active row, an empty grid, a multiple selection,
      ' index -1 or a child-band row each end the handler silently.
      If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
      If UltraGrid1.Rows.Count = 0 Then Exit Sub
      If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
      If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
      If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
      If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

      ApriInVariazione(CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value), CLng(UltraGrid1.ActiveRow.Cells("ProgRettifica").Value))
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
      f.Dispose()
    End Try
  End Sub

  ''' <summary>Opens one version of a report for editing, in a new report form.</summary>
  Private Sub ApriInVariazione(ByVal ID As Long, ByVal ProgRettifica As Long)
    ' Uses the same replacement rule as the double-click handler: an open form not marked Chiusa
    ' is closed, and a new instance always takes its place.
    Try
      If frmSegnalazione Is Nothing Then
        frmSegnalazione = New Segnalazione
      Else
        If frmSegnalazione.Chiusa Then
          frmSegnalazione = New Segnalazione
        Else
          frmSegnalazione.Close()
          frmSegnalazione = New Segnalazione
        End If
      End If

      frmSegnalazione.MdiParent = Me.MdiParent
      frmSegnalazione.EditMode = Segnalazione.DataEditMode.Edit
      ' A False result from Edit is treated as a missing record, and the new form is closed
      ' without being shown.
      If Not frmSegnalazione.Edit(ID, ProgRettifica) Then
        MsgBox("La segnalazione non è stata trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
        frmSegnalazione.Close()
        Exit Sub
      End If

      frmSegnalazione.Show()
      frmSegnalazione.Focus()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' inTrans records whether a transaction is open, so the Catch block rolls back only between
  ''' BeginTrans and CommitTrans, not after a guard exit or a refused confirmation.
  ''' </summary>
  Private Sub TSBElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBElimina.Click
    Dim inTrans As Boolean = False
    Try
      If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
      If UltraGrid1.Rows.Count = 0 Then Exit Sub
      If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
      If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
      If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
      If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

      Dim R As MsgBoxResult
      ' DefaultButton2 makes No the default button, so pressing Enter cancels the delete.
      R = MsgBox("Sei sicuro di volere eliminare la segnalazione selezionata ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, Me.Text)
      If R = MsgBoxResult.No Then Exit Sub

      DBMain.BeginTrans()
      inTrans = True

      Dim sSQL As String

      ' Each statement filters on IDSegnalazione alone, so every revision goes. For ID 7 with
      ' ProgRettifica 0, 1 and 2, all three rows of each quadro table are removed in one
      ' transaction.
      sSQL = "DELETE * FROM Segnalazioni_QuadroABC WHERE IDSegnalazione = " & CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      DBMain.Execute(sSQL)

      sSQL = "DELETE * FROM Segnalazioni_QuadroD WHERE IDSegnalazione = " & CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      DBMain.Execute(sSQL)

      sSQL = "DELETE * FROM Segnalazioni_QuadroE WHERE IDSegnalazione = " & CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      DBMain.Execute(sSQL)

      sSQL = "DELETE * FROM Segnalazioni_QuadroF WHERE IDSegnalazione = " & CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      DBMain.Execute(sSQL)

      ' Linked rows in PrestazioniProvvisorie and Prestazioni are kept but detached by setting
      ' their IDSegnalazione to 0.
      sSQL = "UPDATE PrestazioniProvvisorie SET IDSegnalazione = 0 WHERE IDSegnalazione = " & CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      DBMain.Execute(sSQL)

      sSQL = "UPDATE Prestazioni SET IDSegnalazione = 0 WHERE IDSegnalazione = " & CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      DBMain.Execute(sSQL)

      DBMain.CommitTrans()
      inTrans = False

      ' The grid is reloaded only after the commit, so the list no longer shows the deleted
      ' report.
      RiempiGrid()
    Catch ex As Exception
      If inTrans Then
        inTrans = False
        DBMain.RollbackTrans()
      End If
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBStampa.Click
    Try
      If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
      If UltraGrid1.Rows.Count = 0 Then Exit Sub
      If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
      If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
      If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
      ' Applies the same single top-level row guards as editing and deleting before
      ' StampaSegnalazione runs.
      If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

      StampaSegnalazione()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBNormale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBNormale.Click
    Try
      ' Clicking the mode that is already active does nothing and avoids a reload. Otherwise both
      ' buttons are set as a pair, so exactly one is checked when RiempiGrid reads TSBStorico.
      If TSBNormale.Checked Then Exit Sub
      TSBNormale.Checked = True
      TSBStorico.Checked = False
      RiempiGrid()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub

  Private Sub TSBStorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBStorico.Click
    Try
      ' Mirror of TSBNormale_Click: switching to history makes RiempiGrid call Storico.
      If TSBStorico.Checked Then Exit Sub
      TSBNormale.Checked = False
      TSBStorico.Checked = True
      RiempiGrid()
    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Sub
End Class
