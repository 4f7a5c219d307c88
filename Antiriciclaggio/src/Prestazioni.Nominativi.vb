' Builds a detail table of the people tied to each registration and links it to the registrations
' table in the shared DataSet DT, so the grid can show them nested under each registration.
' Nominativi adds the "Dettaglio" table and reads active definitive and all provisional
' registrations. For each nonzero Cliente, PerContoDi or Controparte code it calls
' ScriviRigaNominativo, which looks the person up and appends one row. It then relates the two
' tables on NumRegistrazione. DT must already hold a first table with a NumRegistrazione column,
' and "Dettaglio" must become Tables(1), since the code uses both by index.
Imports System.IO


Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by both methods: Tables(0) is the registration table and Tables(1) the "Dettaglio"
    ''' table built here.
    ''' </summary>
    Private DT As DataSet


#Region " Codice generato da Progettazione Windows Form "

	
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
        
#End Region

    ''' <summary>
    ''' riempie i nominativi eleggibili per la registrazione
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Nominativi()
        Try

            '*CREO UNA NUOVA TABELLA*
            DT.Tables.Add("Dettaglio")

            ' The column order must match the positions in the array that ScriviRigaNominativo
            ' passes to Rows.Add: index 0 is Definitivo and index 12 is NumRegistrazione. Any
            ' added or reordered column needs the same change there. Definitivo and Privacy are
            ' Object so they can hold either an image or DBNull.
            DT.Tables(1).Columns.Add("Definitivo", Type.GetType("System.Object"))
            DT.Tables(1).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Comune", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Stato", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Privacy", Type.GetType("System.Object"))
            DT.Tables(1).Columns.Add("Codice", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("StatoDelNominativo", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("NumRegistrazione", Type.GetType("System.Int32"))

            Dim sSQL As String
            ' Both halves of the UNION ALL list the same columns in the same order, as the union
            ' requires. Rows come newest first, so detail rows are appended in that order.
            sSQL = "SELECT DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo FROM Prestazioni WHERE Attivo"
            sSQL &= " UNION ALL "
            sSQL &= " SELECT DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo FROM PrestazioniProvvisorie"
            sSQL &= " ORDER BY DataRegistrazione DESC, NumRegistrazione, Progressivo"

            Dim RcPrestazioni As CometaClass.Recordset
            RcPrestazioni = DBMain.OpenRecordset(sSQL)

            If Not RcPrestazioni.Eof Then
                RcPrestazioni.MoveFirst()
                While Not RcPrestazioni.Eof

                    ' One registration can add up to three detail rows. A null code becomes 0
                    ' through Convertnulls and is skipped. A person who fills two roles is added
                    ' twice.
                    If Convertnulls(RcPrestazioni.Campi("Cliente"), 0) > 0 Then ScriviRigaNominativo(RcPrestazioni.Campi("Cliente"), RcPrestazioni)
                    If Convertnulls(RcPrestazioni.Campi("PerContoDi"), 0) > 0 Then ScriviRigaNominativo(RcPrestazioni.Campi("PerContoDi"), RcPrestazioni)
                    If Convertnulls(RcPrestazioni.Campi("Controparte"), 0) > 0 Then ScriviRigaNominativo(RcPrestazioni.Campi("Controparte"), RcPrestazioni)

                    RcPrestazioni.MoveNext()
                End While
            End If
            RcPrestazioni.Close()
            RcPrestazioni = Nothing

            Dim dtRel As DataRelation
            Dim parentCol, childCol As DataColumn

            parentCol = DT.Tables(0).Columns("NumRegistrazione")
            childCol = DT.Tables(1).Columns("NumRegistrazione")
            'creazione relazione
            dtRel = New DataRelation("Nominativi", parentCol, childCol, False)
            DT.Relations.Add(dtRel)

            GestioneColonneNominativi(UltraGrid1)

        Catch ex As Exception
            ' Any failure ends the method here and shows the exception in the Errore dialog. This
            ' includes Tables.Add when a "Dettaglio" table already exists in DT.
            Dim Er As New Errore
            Er.ex = ex
            Er.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' aggiunge i nominativi della prestazione selezionati nella griglia dei movimenti
    ''' </summary>
    ''' <param name="Cliente">nominativo</param>
    ''' <param name="rcPrestazioni">recordset con la prestazione selezionata</param>
    ''' <remarks></remarks>
    Private Sub ScriviRigaNominativo(ByVal Cliente As Integer, ByVal rcPrestazioni As CometaClass.Recordset)

        Dim rc, rcProvinciaTarga, rcStato As CometaClass.Recordset

        Dim s As String
        ' Provisional rows are flagged 'P' with state '0', and definitive rows are flagged 'D' and
        ' carry StatoRegistrazione. Only the first returned row is used.
        s = "SELECT 'P' AS Flag, '0' AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo FROM NominativiProvvisori where codice = " & Cliente
        s &= " UNION ALL"
        s &= " SELECT 'D'AS Flag, StatoRegistrazione AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo FROM Nominativi WHERE Attivo and codice = " & Cliente

        rc = DBMain.OpenRecordset(s)

        If Not rc.Eof Then

            Dim aCliente() As Object
            ReDim aCliente(12)

            ' A definitive person with state "2" gets image 2 and code "E", and any other
            ' definitive state gets image 0 and "D". A provisional person gets no image and "P".
            ' For example, StatoRegistrazione "2" gives "E".
            If UCase(rc.Campi("Flag")) = "D" Then
                If Convertnulls(rc.Campi("StatoDelNominativo"), "") <> "2" Then
                    aCliente(0) = ImageList1.Images(0)
                    aCliente(11) = "D"
                Else
                    aCliente(0) = ImageList1.Images(2)
                    aCliente(11) = "E"
                End If
            Else
                aCliente(0) = DBNull.Value
                aCliente(11) = "P"
            End If

            ' Cognome is used when present; otherwise RagioneSociale1 is used as the name of a
            ' company. Nome and RagioneSociale2 work the same way below.
            If Convertnulls(rc.Campi("Cognome"), "") <> "" Then
                aCliente(1) = Convertnulls(rc.Campi("Cognome"), "")
            Else
                aCliente(1) = Convertnulls(rc.Campi("RagioneSociale1"), "")
            End If

            If Convertnulls(rc.Campi("Nome"), "") <> "" Then
                aCliente(2) = Convertnulls(rc.Campi("Nome"), "")
            Else
                aCliente(2) = Convertnulls(rc.Campi("RagioneSociale2"), "")
            End If


            aCliente(3) = Convertnulls(rc.Campi("Indirizzo"), "")

            ' A null Comune code is looked up as 0. When no description is found, the cell is left
            ' unset. The Stato lookup below behaves the same way.
            rcProvinciaTarga = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni where Codice = " & Convertnulls(rc.Campi("Comune"), 0))
            If Not rcProvinciaTarga.Eof Then aCliente(4) = Convertnulls(rcProvinciaTarga.Campi("Descrizione"), "")

            rcStato = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri where CodiceUIC = " & Convertnulls(rc.Campi("Stato"), 0))
            If Not rcStato.Eof Then aCliente(5) = Convertnulls(rcStato.Campi("Descrizione"), "")

            aCliente(6) = Convertnulls(rc.Campi("CodiceFiscale"), "")
            aCliente(7) = Convertnulls(rc.Campi("PartitaIva"), "")
            ' When the privacy form has been printed, the cell shows image 1; otherwise it is
            ' empty.
            If CType(rc.Campi("StampatoPrivacy"), Boolean) = True Then
                aCliente(8) = ImageList1.Images(1)
            Else
                aCliente(8) = DBNull.Value
            End If

            aCliente(9) = Convertnulls(rc.Campi("Codice"), 0)
            aCliente(10) = Convertnulls(rc.Campi("Progressivo"), 0)
            ' NumRegistrazione comes from the registration record, not the person. It is the key
            ' the DataRelation uses to place this row under its parent.
            aCliente(12) = Convertnulls(rcPrestazioni.Campi("NumRegistrazione"), 0)
            DT.Tables(1).Rows.Add(aCliente)

        End If
        ' The two lookup recordsets are opened only when rc had a row, hence these checks; rc is
        ' always opened, so it is closed unconditionally.
        If rcProvinciaTarga IsNot Nothing Then
            rcProvinciaTarga.Close()
            rcProvinciaTarga = Nothing
        End If

        If rcStato IsNot Nothing Then
            rcStato.Close()
            rcStato = Nothing
        End If
        rc.Close()
        rc = Nothing

    End Sub

    Private Sub Prestazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Visualizzazione help in linea
            HelpProvider1.HelpNamespace = Path.Combine(Antiriciclaggio.DirHelp, "Antiriciclaggio.chm")
            ' The form opens help topic 1000 of Antiriciclaggio.chm by topic id.
            HelpProvider1.SetHelpKeyword(Me, 1000)
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

            UltraGrid1.DisplayLayout.LoadFromXml(Path.Combine(DirLayout, "Default.xml"))
            ' Setting AllowUpdate after LoadFromXml keeps the saved layout from turning editing
            ' back on for the top band.
            UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False

            GestioneColonne(UltraGrid1)

            'DataSet per riempire la griglia
            RiempiGrid()

        Catch ex As Exception
            Dim Er As New Errore
            Er.ex = ex
            Er.ShowDialog()

        End Try
    End Sub
End Class
