Imports CometaClass

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the report back where Edit read it: the row (IDSegnalazione, ProgRettifica) of
    ''' Segnalazioni_QuadroABC, and the persons of the three grids as the rows of that version in
    ''' Segnalazioni_QuadroD, _QuadroE and _QuadroF. No code creates a report, so the row is only
    ''' changed: its number, version and Attivo stay, and so do the services that point at it
    ''' through IDSegnalazione. Everything is written in one transaction.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRegistra.Click
        Try
            Dim ID As Long = CLng(Me.IDSegnalazione.Text)
            Dim rsS As Tabella
            ' A link type still being edited in grid 3 is committed before the rows are read.
            UltraGrid3.UpdateData()

            DBMain.BeginTrans()
            rsS = DBMain.OpenTable("Segnalazioni_QuadroABC", "")
            rsS.Index = "Primarykey"
            rsS.Seek("=", ID, ProgRettifica, -1, -1, -1, -1, -1, -1, -1, -1)
            If rsS.NoMatch Then
                rsS.Close()
                DBMain.RollBackTrans()
                MsgBox("La segnalazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            rsS.Edit()

            rsS("QA-DATASEGNALAZIONE") = ValoreONull(Me.QADATASEGNALAZIONE.Value)
            rsS("QA-DATAINVIO") = ValoreONull(Me.QADATAINVIO.Value)

            rsS("QB-TELEFONO") = SetNull(Me.QBTELEFONO.Text)
            rsS("QB-FAX") = SetNull(Me.QBFAX.Text)
            rsS("QB-EMAIL") = SetNull(Me.QBEMAIL.Text)
            rsS("QB-TIPOOPERATORE") = ValoreONull(Me.QBTIPOOPERATORE.Value)
            rsS("QB-CODICEFISCALE") = SetNull(Me.QBCODICEFISCALE.Text)
            rsS("QB-IDENTIFICATIVO") = SetNull(Me.QBIDENTIFICATIVO.Text)
            rsS("QB-NOME") = SetNull(Me.QBNOME.Text)
            rsS("QB-COGNOME") = SetNull(Me.QBCOGNOME.Text)
            rsS("QB-TIPO") = Scelta(Me.QBTIPOSO, "SO", Me.QBTIPOPF, "PF", Me.QBTIPODI, "DI")
            rsS("QB-DATANASCITA") = ValoreONull(Me.QBDATANASCITA.Value)

            rsS("QB-STATONASCITA") = ValoreONull(Me.QBSTATONASCITA.Value)
            ScriviComune(rsS, Me.QBSTATONASCITA, Me.QBCOMUNENASCITA, "QB-COMUNENASCITA", "QB-COMUNEESTERONASCITA")
            rsS("QB-SESSO") = IIf(Me.QBSESSOM.Checked, "M", "F")

            rsS("QB-INDIRIZZOSEDELEGALE") = SetNull(Me.QBINDIRIZZOSEDELEGALE.Text)
            rsS("QB-STATOSEDELEGALE") = ValoreONull(Me.QBSTATOSEDELEGALE.Value)
            ScriviComune(rsS, Me.QBSTATOSEDELEGALE, Me.QBCOMUNESEDELEGALE, "QB-COMUNESEDELEGALE", "QB-COMUNESEDELEGALEESTERO")

            rsS("QB-NOMELEGALERAPPR") = SetNull(Me.QBNOMELEGALERAPPR.Text)
            rsS("QB-COGNOMELEGALERAPPR") = SetNull(Me.QBCOGNOMELEGALERAPPR.Text)
            rsS("QB-DATANASCITALEGALERAPPR") = ValoreONull(Me.QBDATANASCITALEGALERAPPR.Value)
            rsS("QB-STATONASCITALEGALERAPPR") = ValoreONull(Me.QBSTATONASCITALEGALERAPPR.Value)
            ScriviComune(rsS, Me.QBSTATONASCITALEGALERAPPR, Me.QBCOMUNENASCITALEGALERAPPR, "QB-COMUNENASCITALEGALERAPPR", "QB-COMUNEESTERONASCITALEGALERAPPR")
            rsS("QB-SESSOLEGALERAPPR") = IIf(Me.QBSESSOLEGALERAPPRM.Checked, "M", "F")
            rsS("QB-CODICEFISCALELEGALERAPPR") = SetNull(Me.QBCODICEFISCALELEGALERAPPR.Text)

            rsS("QB-INDIRIZZOLEGALERAPPR") = SetNull(Me.QBINDIRIZZOLEGALERAPPR.Text)
            rsS("QB-STATORESLEGALERAPPR") = ValoreONull(Me.QBSTATORESLEGALERAPPR.Value)
            ScriviComune(rsS, Me.QBSTATORESLEGALERAPPR, Me.QBCOMUNERESIDENZALEGALERAPPR, "QB-COMUNERESIDENZALEGALERAPPR", "QB-COMUNERESIDENZAESTEROLEGALERAPPR")

            rsS("QB-STATOUNITAOPERATIVA") = ValoreONull(Me.QBSTATOUNITAOPERATIVA.Value)
            ScriviComune(rsS, Me.QBSTATOUNITAOPERATIVA, Me.QBCOMUNEUNITAOPERATIVA, "QB-COMUNEUNITAOPERATIVA", "QB-COMUNEESTEROUNITAOPERATIVA")

            rsS("QC-STATO") = ValoreONull(Me.QCSTATO.Value)
            rsS("QC-DATA") = ValoreONull(Me.QCDATA.Value)
            rsS("QC-CAUSALE") = ValoreONull(Me.QCCAUSALE.Value)
            rsS("QC-IMPORTO") = Me.QCIMPORTO.Value
            rsS("QC-DIVISA") = ValoreONull(Me.QCDIVISA.Value)
            rsS("QC-DESCRIZIONEOPERAZIONE") = SetNull(Me.QCDESCRIZIONEOPERAZIONE.Text)
            rsS("QC-DESCRIZIONEMOTIVI") = SetNull(Me.QCDESCRIZIONEMOTIVI.Text)
            rsS.Update()
            rsS.Close()
            rsS = Nothing

            ' The persons of this version are written again from the grids: grid 1 is Quadro D,
            ' grid 2 Quadro E, grid 3 Quadro F with its link type.
            RegistraQuadro("Segnalazioni_QuadroD", UltraGrid1, ID)
            RegistraQuadro("Segnalazioni_QuadroE", UltraGrid2, ID)
            RegistraQuadro("Segnalazioni_QuadroF", UltraGrid3, ID)

            DBMain.CommitTrans()

            If Not frmSegnalazioni Is Nothing AndAlso Not frmSegnalazioni.Chiusa Then frmSegnalazioni.RiempiGrid()
            Me.Close()
        Catch ex As Exception
            If Not DBMain.Trans Is Nothing Then DBMain.RollBackTrans()
            Dim frmErr As New Errore : frmErr.ex = ex : frmErr.ShowDialog() : frmErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' As in Edit, the municipality combo holds a Comuni code when the state is Italia and the
    ''' free-text foreign town otherwise; the column of the other case is emptied.
    ''' </summary>
    Private Sub ScriviComune(ByVal rsS As Tabella, ByVal Stato As Object, ByVal Comune As Object, ByVal ColonnaComune As String, ByVal ColonnaEstero As String)
        If UCase(Stato.Text) = "ITALIA" Then
            rsS(ColonnaComune) = ValoreONull(Comune.Value)
            rsS(ColonnaEstero) = DBNull.Value
        Else
            rsS(ColonnaComune) = DBNull.Value
            rsS(ColonnaEstero) = SetNull(Comune.Text)
        End If
    End Sub

    ''' <summary>
    ''' The inverse of Edit's Convertnulls for dates and codes: an empty editor (Nothing), an empty
    ''' text or the blank code 0 of the lists becomes DBNull; any other value is kept.
    ''' </summary>
    Private Function ValoreONull(ByVal v As Object) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        If TypeOf v Is String Then Return SetNull(v)
        If IsNumeric(v) AndAlso v = 0 Then Return DBNull.Value
        Return v
    End Function

    ''' <summary>
    ''' Replaces the rows of this version in one Quadro table with the persons of its grid.
    ''' </summary>
    Private Sub RegistraQuadro(ByVal NomeTabella As String, ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal ID As Long)
        Dim t As Tabella
        t = DBMain.OpenTable(NomeTabella, "")
        t.Index = "Primarykey"
        For Each v As Object() In RigheVersione(NomeTabella, ID, ProgRettifica)
            t.Seek("=", v(0), v(1), v(2), -1, -1, -1, -1, -1, -1, -1)
            If Not t.NoMatch Then t.Delete()
        Next
        t.Close()

        t = DBMain.OpenTable(NomeTabella, "")
        t.Index = "Primarykey"
        For i As Integer = 0 To Grid.Rows.Count - 1
            t.AddNew()
            t("IDSegnalazione") = ID
            t("ProgRettifica") = ProgRettifica
            t("IDNominativo") = CLng(Grid.Rows(i).Cells("IdNominativo").Value)
            If NomeTabella = "Segnalazioni_QuadroF" Then t("QF-TIPOLEGAME") = ValoreONull(Grid.Rows(i).Cells("TipoLegame").Value)
            t.Update()
        Next
        t.Close()
    End Sub

    ''' <summary>
    ''' The values, in column order, of every row of version (ID, ProgRettifica) in one of the
    ''' Segnalazioni_Quadro tables, whose key begins with IDSegnalazione, ProgRettifica.
    ''' </summary>
    Friend Shared Function RigheVersione(ByVal NomeTabella As String, ByVal ID As Long, ByVal ProgRettifica As Long) As List(Of Object())
        Dim Righe As New List(Of Object())
        Dim t As Tabella = DBMain.OpenTable(NomeTabella, "")
        t.Index = "Primarykey"
        ' Seek ">=" stops on the first row at or after the version's key; the rows that follow
        ' belong to it while both key fields still match.
        t.Seek(">=", ID, ProgRettifica, 0, -1, -1, -1, -1, -1, -1, -1)
        Do While Not t.Eof
            If Convertnulls(t("IDSegnalazione"), 0) <> ID Or Convertnulls(t("ProgRettifica"), 0) <> ProgRettifica Then Exit Do
            Dim v(t.ncampi - 1) As Object
            For i As Integer = 0 To t.ncampi - 1
                v(i) = t(i)
            Next
            Righe.Add(v)
            t.MoveNext()
        Loop
        t.Close()
        Return Righe
    End Function

End Class
