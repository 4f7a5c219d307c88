Imports CometaClass

Partial Public Class Segnalazioni
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Crea Rettifica: the selected report gets its next ProgRettifica, a copy of its current rows
  ''' in Segnalazioni_QuadroABC/D/E/F that becomes the Attivo one, while the copied version is no
  ''' longer Attivo and moves to the Storico view. IDSegnalazione stays, so the linked services
  ''' stay linked. The new version then opens for editing, as with Variazione.
  ''' </summary>
  Private Sub TSBRettifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRettifica.Click
    Try
      If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
      If UltraGrid1.Rows.Count = 0 Then Exit Sub
      If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
      If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
      If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
      If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

      Dim ID As Long = CLng(UltraGrid1.ActiveRow.Cells("IDSegnalazione").Value)
      Dim Prog As Long = CLng(UltraGrid1.ActiveRow.Cells("ProgRettifica").Value)

      If MsgBox("Vuoi creare una rettifica della segnalazione selezionata ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

      DBMain.BeginTrans()

      ' The next number follows the highest version stored for the report.
      Dim Nuovo As Long = 0
      Dim rsS As Tabella = DBMain.OpenTable("Segnalazioni_QuadroABC", "")
      rsS.Index = "Primarykey"
      rsS.Seek(">=", ID, 0, -1, -1, -1, -1, -1, -1, -1, -1)
      Do While Not rsS.Eof
        If Convertnulls(rsS("IDSegnalazione"), 0) <> ID Then Exit Do
        If Convertnulls(rsS("ProgRettifica"), 0) > Nuovo Then Nuovo = Convertnulls(rsS("ProgRettifica"), 0)
        rsS.MoveNext()
      Loop
      Nuovo = Nuovo + 1

      rsS.Seek("=", ID, Prog, -1, -1, -1, -1, -1, -1, -1, -1)
      If rsS.NoMatch Then
        rsS.Close()
        DBMain.RollBackTrans()
        MsgBox("La segnalazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
        Exit Sub
      End If
      rsS.Edit()
      rsS("Attivo") = False
      rsS.Update()
      rsS.Close()
      rsS = Nothing

      ' Each row of the copied version, header and persons, is added again under the new number.
      For Each NomeTabella As String In New String() {"Segnalazioni_QuadroABC", "Segnalazioni_QuadroD", "Segnalazioni_QuadroE", "Segnalazioni_QuadroF"}
        Dim Righe As List(Of Object()) = Segnalazione.RigheVersione(NomeTabella, ID, Prog)
        Dim t As Tabella = DBMain.OpenTable(NomeTabella, "")
        t.Index = "Primarykey"
        For Each v As Object() In Righe
          t.AddNew()
          For i As Integer = 0 To v.Length - 1
            t(i) = v(i)
          Next
          t("ProgRettifica") = Nuovo
          If NomeTabella = "Segnalazioni_QuadroABC" Then t("Attivo") = True
          t.Update()
        Next
        t.Close()
      Next

      DBMain.CommitTrans()

      RiempiGrid()

      ApriInVariazione(ID, Nuovo)
    Catch ex As Exception
      If Not DBMain.Trans Is Nothing Then DBMain.RollBackTrans()
      Dim frmErr As New Errore : frmErr.ex = ex : frmErr.ShowDialog() : frmErr.Dispose()
    End Try
  End Sub

End Class
