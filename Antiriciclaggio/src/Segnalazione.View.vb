' Adds the viewing, loading and lookup-filling behaviour of the Segnalazione form. View loads a
' record through Edit, passes every control on the form and in the listed group boxes to
' Module1.InitControl, and hides the add, remove and TSBRegistra buttons. The Load handler sets
' the help file and the money mask on QCIMPORTO. Two editor buttons build a CodiceFiscale from
' birth data, using the CodCatastale read from the Comuni table. The Fill routines reload combo
' lists from the database and keep the selection they had before. Every handler catches its own
' exceptions and shows them in an Errore dialog, so none reach the caller.
Imports System.IO
Imports CometaClass.UnitaImmobiliare
Imports Chilkat
Imports CometaClass.Produttori
Imports System.ComponentModel

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form


#Region "INTERFACE METHODS"

    Public Function View(ByVal ID As Long, ByVal ProgRettifica As Long) As Boolean
        Try
            ' The result of Edit is the result of View. If Edit or a later step throws, View keeps
            ' the value assigned so far: False if Edit itself failed, True if the failure came
            ' after it.
            View = Me.Edit(ID, ProgRettifica)
            If View = False Then Exit Function
            ' Me.Controls holds only the top-level controls, so each group box is walked
            ' separately below to reach its children.
            For Each obj In Me.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQA1.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB1.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB2.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB3.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB4.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB5.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB6.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB7.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB8.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQB9.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQC1.Controls
                Module1.InitControl(obj)
            Next
            For Each obj In GroupBoxQC2.Controls
                Module1.InitControl(obj)
            Next
            ' Once the controls are set up, the buttons that add, remove or register rows are
            ' hidden, so the form can only show the record.
            BTNAggiungi1.Visible = False
            BTNAggiungi2.Visible = False
            BTNAggiungi3.Visible = False
            BTNRimuovi1.Visible = False
            BTNRimuovi2.Visible = False
            BTNRimuovi3.Visible = False
            TSBRegistra.Visible = False
            ToolStripSeparator1.Visible = False

        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()

        End Try

    End Function

  
#End Region

#Region "Form's Methods"
    Private Sub Segnalazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ScaleMe(Me)
            CenterObject(UltraTabControl1, Me.Bounds.Size)

            ' F1 opens topic id 2000 of Antiriciclaggio.chm, which is looked for in
            ' Module1.DirHelp.
            HelpProvider1.HelpNamespace = System.IO.Path.Combine(Module1.DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 2000)
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            ' The mask takes up to nine integer digits in groups of three and two decimals. Raw
            ' data mode keeps the separators out of Value, while the clipboard and the display
            ' keep them in.
            QCIMPORTO.MaskInput = "nnn,nnn,nnn.nn"
            QCIMPORTO.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
            QCIMPORTO.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
            QCIMPORTO.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
            QCIMPORTO.PromptChar = "_"

        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()

        End Try
    End Sub
  
    Private Sub UltraGrid3_BeforeEnterEditMode(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid3.BeforeEnterEditMode
        Try
            ' In any edit mode other than None, only the column at index 8 can enter edit mode.
            ' Every other cell is cancelled. With None, nothing is blocked here.
            If EditMode <> DataEditMode.None Then
                If UltraGrid3.ActiveCell.Column.Index <> 8 Then
                    e.Cancel = True
                End If
            End If
        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub QBCODICEFISCALE_EditorButtonClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles QBCODICEFISCALE.EditorButtonClick
        Try
            Dim CodCat As String = ""


            Dim tb As CometaClass.Tabella = Module1.DBMain.OpenTable("Comuni")
            tb.Index = "Primarykey"
            ' An empty birthplace combo seeks key 0. If no row matches, CodCat stays an empty
            ' string.
            tb.Seek("=", IIf(QBCOMUNENASCITA.Value Is Nothing, 0, QBCOMUNENASCITA.Value))
            If tb.Eof = False Then
                CodCat = tb.Campi("CodCatastale")
            End If
            tb.Close()
            tb = Nothing

            ' The sex is "F" only when QBSESSOF is checked. Any other state gives "M".
            Dim CF As CodiceFiscale = New CodiceFiscale(QBCOGNOME.Text, QBNOME.Text, QBDATANASCITA.Value, CodCat, QBCOMUNENASCITA.Text, IIf(QBSESSOF.Checked, "F", "M"))
            CF.VisualizzaCF()
            ' The field is overwritten only when RiportaCF returns a value, so the current text is
            ' kept otherwise.
            If CF.RiportaCF IsNot Nothing Then Me.QBCODICEFISCALE.Text = CF.RiportaCF

        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    Private Sub QBCODICEFISCALELEGALERAPPR_EditorButtonClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles QBCODICEFISCALELEGALERAPPR.EditorButtonClick
        Try
            Dim CodCat As String = ""

            Dim tb As CometaClass.Tabella = Module1.DBMain.OpenTable("Comuni")
            tb.Index = "Primarykey"
            ' Same lookup as the main subject, but it reads the legal-representative fields.
            tb.Seek("=", IIf(QBCOMUNENASCITALEGALERAPPR.Value Is Nothing, 0, QBCOMUNENASCITALEGALERAPPR.Value))
            If tb.Eof = False Then
                CodCat = tb.Campi("CodCatastale")
            End If
            tb.Close()
            tb = Nothing

            Dim CF As CodiceFiscale = New CodiceFiscale(QBCOGNOMELEGALERAPPR.Text, QBNOMELEGALERAPPR.Text, QBDATANASCITALEGALERAPPR.Value, CodCat, QBCOMUNENASCITALEGALERAPPR.Text, IIf(QBSESSOLEGALERAPPRF.Checked, "F", "M"))
            CF.VisualizzaCF()
            If CF.RiportaCF IsNot Nothing Then Me.QBCODICEFISCALELEGALERAPPR.Text = CF.RiportaCF
        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub

    Private Sub FillValuta()
        Dim Cursor As Cursor
        Dim rs As CometaClass.Recordset
        Dim SQL As String

        Try
            ' The current selection is parked in Tag before Items.Clear wipes it, and is restored
            ' after the reload.
            Me.QCDIVISA.Tag = Me.QCDIVISA.Value
            ' The cursor in use is saved, shown as a wait cursor during the query, and put back
            ' after the recordset is closed.
            Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.QCDIVISA.Items.Clear()
            SQL = "SELECT * FROM Valute ORDER BY Descrizione"
            rs = DBMain.OpenRecordset(SQL)
            While rs.Eof = False
                ' Each item is keyed by CodiceUIC and shows its Descrizione, with nulls passed
                ' through Convertnulls.
                Me.QCDIVISA.Items.Add(rs.Campi("CodiceUIC"), Convertnulls(rs.Campi("Descrizione")))
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
            Cursor.Current = Cursor
            ' Only a positive saved value is put back into the combo.
            If Me.QCDIVISA.Tag > 0 Then
                Me.QCDIVISA.Value = Me.QCDIVISA.Tag
            End If
        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    Private Sub FillCausale()
        Dim Cursor As Cursor
        Dim rs As CometaClass.Recordset
        Dim SQL As String

        Try
            Me.QCCAUSALE.Tag = Me.QCCAUSALE.Value
            Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.QCCAUSALE.Items.Clear()
            ' The list depends on QBTIPOOPERATORE, which counts as 0 when empty. For example, a
            ' value of 3 gives "SELECT * FROM Causali WHERE CodiceOperatore = 3 ORDER BY
            ' Descrizione".
            SQL = "SELECT * FROM Causali WHERE CodiceOperatore = " & IIf(QBTIPOOPERATORE.Value Is Nothing, 0, QBTIPOOPERATORE.Value) & " ORDER BY Descrizione"
            rs = DBMain.OpenRecordset(SQL)
            While rs.Eof = False
                Me.QCCAUSALE.Items.Add(rs.Campi("Codice"), Convertnulls(rs.Campi("Descrizione")))
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
            Cursor.Current = Cursor
            If Me.QCCAUSALE.Tag > 0 Then
                Me.QCCAUSALE.Value = Me.QCCAUSALE.Tag
            End If
        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Cmb is late-bound. It must expose Tag, value and an Items.Add(key, text) method, like the
    ''' other combos filled here.
    ''' </summary>
    Private Sub FillComune(ByVal Cmb As Object, Optional ByVal Provincia As Int16 = 0)
        Dim Cursor As Cursor
        Dim rs As CometaClass.Recordset
        Dim SQL As String

        Try
            Cmb.Tag = Cmb.value
            Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Cmb.Items.Clear()
            ' A blank entry keyed 0 always comes first, so the combo can be left without a comune.
            Cmb.Items.Add(0, Space(1))

            ' With the default Provincia of 0, no query is run and the list holds only the blank
            ' entry. Provincia 12 gives "SELECT * FROM Comuni WHERE Provincia = 12 ORDER BY
            ' Descrizione".
            If Provincia > 0 Then
                SQL = "SELECT * FROM Comuni"
                If Provincia > 0 Then
                    SQL = SQL & " WHERE Provincia = " & Provincia
                End If
                SQL = SQL & " ORDER BY Descrizione"
                rs = DBMain.OpenRecordset(SQL)
                While rs.Eof = False
                    Cmb.Items.Add(rs.Campi("Codice"), Convertnulls(rs.Campi("Descrizione")))
                    rs.MoveNext()
                End While
                rs.Close()
                rs = Nothing
            End If
            Cursor.Current = Cursor
            ' The earlier selection is restored only when it was positive, so the blank entry
            ' keyed 0 is never reselected here.
            If Cmb.Tag > 0 Then
                Cmb.value = cmb.tag
            End If
        Catch ex As System.Exception
            Dim frm As New Errore()
            frm.ex = ex
            frm.ShowDialog()
        End Try
    End Sub
#End Region

End Class
