' Fills the country, province and operator-type combo boxes of the Segnalazione form from database
' tables, and switches each address block between an Italian and a foreign layout. Each country
' and province combo reloads its list when its drop-down is about to open, through the shared
' FillStato or FillProvincia. These save the current Value in the control's Tag and put it back
' after the reload. Committing a province passes its Value to FillComune for the paired
' municipality combo. Each country's ValueChanged handler uses the displayed text to decide
' whether the province combo is visible and whether the municipality combo accepts typed text.
Imports CometaClass
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

#Region " Funzioni riempimento controlli "

#Region "Procedure Generiche"

    ''' <summary>
    ''' Serves every province combo on the form. Cmb is typed Object, so Tag, Value and Items are
    ''' resolved by late binding at run time, and any control passed in must expose them.
    ''' </summary>
    Private Sub FillProvincia(ByVal Cmb As Object)
        Dim adoRs As Recordset
        Dim strSQL As String
        Dim oldCursor As Cursor

        Try
            'Impostazione delle variabili
            Cmb.Tag = Cmb.Value

            'imposto il cursore
            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Clearing the items drops the current selection, which is why Value was copied into
            ' Tag first. For example, a combo holding province key 15 gets Tag 15, and the test at
            ' the end sets Value back to 15.
            Cmb.Items.Clear()
            ' Key 0 with a single space is a blank entry so the province can be left empty.
            ' Because 0 fails the Tag > 0 test at the end, a blank choice is never written back.
            Cmb.Items.Add(0, Space(1))
            strSQL = "SELECT * FROM Provincie ORDER BY Descrizione"

            ' Rows come back ordered by Descrizione while the visible text is Sigla. The list is
            ' therefore sorted by the full name, not by the abbreviation the user sees.
            adoRs = DBMain.OpenRecordset(strSQL, "")
            ' Do Until Eof walks every row. An empty Provincie table leaves only the blank entry.
            Do Until adoRs.Eof
                ' Codice becomes the item key that Value returns and that FillComune later
                ' receives. A null Sigla is shown as an empty string.
                Cmb.Items.Add(adoRs("Codice"), Convertnulls(adoRs("Sigla"), ""))
                adoRs.MoveNext()
            Loop

            adoRs.Close()

            adoRs = Nothing

            ' The wait cursor is put back here, before the saved selection is restored.
            Cursor.Current = oldCursor

            ' Restoring happens only after the list is complete, so the saved key can match one of
            ' the freshly added items.
            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            End If
        Catch ex As Exception
            ' Errors are shown in the Errore form and not rethrown, so the calling handler carries
            ' on as if the fill had finished.
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the FillProvincia pattern for country combos, but adds no blank entry. Items are
    ''' keyed by CodiceUIC and show Descrizione, and that Descrizione text is what the ValueChanged
    ''' handlers compare with ITALIA.
    ''' </summary>
    Private Sub FillStato(ByVal Cmb As Object)
        Dim adoRs As Recordset
        Dim strSQL As String
        Dim oldCursor As Cursor

        Try
            'Impostazione delle variabili
            Cmb.Tag = Cmb.Value

            'imposto il cursore
            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor


            Cmb.Items.Clear()
            strSQL = "SELECT * FROM PaesiEsteri ORDER BY Descrizione"

            adoRs = DBMain.OpenRecordset(strSQL, "")
            ' An empty PaesiEsteri table leaves the combo with no items at all.
            Do Until adoRs.Eof
                Cmb.Items.Add(adoRs("CodiceUIC"), Convertnulls(adoRs("Descrizione"), ""))
                adoRs.MoveNext()
            Loop

            adoRs.Close()

            adoRs = Nothing

            Cursor.Current = oldCursor

            ' The Tag > 0 comparison treats the saved CodiceUIC as a number. A saved key of 0 or
            ' less is not put back.
            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            End If
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

#End Region

#Region "Procedure Segnalazione"

    ''' <summary>
    ''' Loads the operator-type combo from TipiOperatori, keyed by Codice and showing Descrizione.
    ''' It keeps and restores the current selection through Tag in the same way as the shared fills.
    ''' </summary>
    Private Sub FillTipo()
        Dim adoRs As Recordset
        Dim strSQL As String
        Dim oldCursor As Cursor

        Try
            'Impostazione delle variabili
            QBTIPOOPERATORE.Tag = QBTIPOOPERATORE.Value

            'imposto il cursore
            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            QBTIPOOPERATORE.Items.Clear()
            strSQL = "SELECT * FROM TipiOperatori ORDER BY Descrizione"

            adoRs = DBMain.OpenRecordset(strSQL, "")
            Do Until adoRs.Eof
                QBTIPOOPERATORE.Items.Add(adoRs("Codice"), Convertnulls(adoRs("Descrizione"), ""))
                adoRs.MoveNext()
            Loop

            adoRs.Close()

            adoRs = Nothing

            Cursor.Current = oldCursor

            ' Only a positive saved Codice is restored. With nothing chosen beforehand, the combo
            ' is left without a selection after the reload.
            If QBTIPOOPERATORE.Tag > 0 Then
                QBTIPOOPERATORE.Value = QBTIPOOPERATORE.Tag
            End If
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires for a choice the user commits in the list. FillCausale
    ''' therefore runs then, not when Value is assigned from code, such as the restore in FillTipo.
    ''' </summary>
    Private Sub QBTIPOOPERATORE_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBTIPOOPERATORE.SelectionChangeCommitted
        Try
            FillCausale()
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

#Region "Procedure Segnalato"

#Region "Procedure Sede Legale"

    ''' <summary>
    ''' The country list is rebuilt each time the drop-down opens, so it reflects the current
    ''' PaesiEsteri table. FillStato shows its own errors, so this catch only sees failures raised
    ''' outside it.
    ''' </summary>
    Private Sub QBSTATOSEDELEGALE_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBSTATOSEDELEGALE.BeforeDropDown
        Try
            FillStato(QBSTATOSEDELEGALE)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Matching is case-insensitive because of UCase, but it depends on the Descrizione text stored
    ''' for Italy. For Italy the province combo is shown and the municipality combo becomes a
    ''' list-only drop-down. For any other country both lists are emptied, the province is hidden,
    ''' and the municipality combo accepts a typed city name.
    ''' </summary>
    Private Sub QBSTATOSEDELEGALE_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBSTATOSEDELEGALE.ValueChanged
        Try
            If UCase(QBSTATOSEDELEGALE.Text) = "ITALIA" Then
                lblQBPROVINCIACOMUNESEDELEGALE.Text = "Provincia/Comune"
                QBPROVINCIASEDELEGALE.Visible = True
                QBCOMUNESEDELEGALE.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                QBCOMUNESEDELEGALE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
            Else
                lblQBPROVINCIACOMUNESEDELEGALE.Text = "Città"
                ' Emptying both lists means no Italian province or municipality stays in the
                ' combos once a foreign country is chosen.
                QBPROVINCIASEDELEGALE.Items.Clear()
                QBPROVINCIASEDELEGALE.Visible = False
                QBCOMUNESEDELEGALE.Items.Clear()
                QBCOMUNESEDELEGALE.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                QBCOMUNESEDELEGALE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            End If
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the provinces each time the list opens, keeping the current province through the Tag
    ''' round trip in FillProvincia.
    ''' </summary>
    Private Sub QBPROVINCIASEDELEGALE_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBPROVINCIASEDELEGALE.BeforeDropDown
        Try
            FillProvincia(QBPROVINCIASEDELEGALE)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Refilling on commit keeps the municipality list in step with the province just chosen. The
    ''' value passed is the Codice key loaded by FillProvincia.
    ''' </summary>
    Private Sub QBPROVINCIASEDELEGALE_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBPROVINCIASEDELEGALE.SelectionChangeCommitted
        Try
            FillComune(QBCOMUNESEDELEGALE, QBPROVINCIASEDELEGALE.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Reloads again when the list opens, using the province currently selected. This covers a
    ''' province set from code, which raises no commit event.
    ''' </summary>
    Private Sub QBCOMUNESEDELEGALE_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBCOMUNESEDELEGALE.BeforeDropDown
        Try
            FillComune(QBCOMUNESEDELEGALE, QBPROVINCIASEDELEGALE.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

#End Region

#Region "Procedure Legale Rappresentante"

#Region "Nascita"

    ''' <summary>
    ''' The legal representative's birth block uses the same country, province and municipality
    ''' chain as the registered office.
    ''' </summary>
    Private Sub QBSTATONASCITALEGALERAPPR_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBSTATONASCITALEGALERAPPR.BeforeDropDown
        Try
            FillStato(QBSTATONASCITALEGALERAPPR)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBSTATONASCITALEGALERAPPR_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBSTATONASCITALEGALERAPPR.ValueChanged
        Try
            If UCase(QBSTATONASCITALEGALERAPPR.Text) = "ITALIA" Then
                lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Text = "Provincia/Comune di nascita"
                QBPROVINCIANASCITALEGALERAPPR.Visible = True
                QBCOMUNENASCITALEGALERAPPR.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                QBCOMUNENASCITALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
                ' The first right-hand button of the tax-code field is visible only when the birth
                ' country is Italy, and it is hidden in the foreign branch below.
                QBCODICEFISCALELEGALERAPPR.ButtonsRight.Item(0).Visible = True
            Else
                lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Text = "Città di nascita"
                QBPROVINCIANASCITALEGALERAPPR.Items.Clear()
                QBPROVINCIANASCITALEGALERAPPR.Visible = False
                QBCOMUNENASCITALEGALERAPPR.Items.Clear()
                QBCOMUNENASCITALEGALERAPPR.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                QBCOMUNENASCITALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
                QBCODICEFISCALELEGALERAPPR.ButtonsRight.Item(0).Visible = False
            End If
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBPROVINCIANASCITALEGALERAPPR_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBPROVINCIANASCITALEGALERAPPR.BeforeDropDown
        Try
            FillProvincia(QBPROVINCIANASCITALEGALERAPPR)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Ties the birth municipality list to the birth province, in the same way as the
    ''' registered-office pair.
    ''' </summary>
    Private Sub QBPROVINCIANASCITALEGALERAPPR_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBPROVINCIANASCITALEGALERAPPR.SelectionChangeCommitted
        Try
            FillComune(QBCOMUNENASCITALEGALERAPPR, QBPROVINCIANASCITALEGALERAPPR.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBCOMUNENASCITALEGALERAPPR_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBCOMUNENASCITALEGALERAPPR.BeforeDropDown
        Try
            FillComune(QBCOMUNENASCITALEGALERAPPR, QBPROVINCIANASCITALEGALERAPPR.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

#End Region

#Region "Residenza"

    ''' <summary>
    ''' The legal representative's residence block repeats the registered-office chain with its own
    ''' controls.
    ''' </summary>
    Private Sub QBSTATORESLEGALERAPPR_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBSTATORESLEGALERAPPR.BeforeDropDown
        Try
            FillStato(QBSTATORESLEGALERAPPR)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBSTATORESLEGALERAPPR_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBSTATORESLEGALERAPPR.ValueChanged
        Try
            If UCase(QBSTATORESLEGALERAPPR.Text) = "ITALIA" Then
                lblQBPROVINCIACOMUNERESLEGALERAPPR.Text = "Provincia/Comune"
                QBPROVINCIARESLEGALERAPPR.Visible = True
                QBCOMUNERESIDENZALEGALERAPPR.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                QBCOMUNERESIDENZALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
            Else
                lblQBPROVINCIACOMUNERESLEGALERAPPR.Text = "Città"
                QBPROVINCIARESLEGALERAPPR.Items.Clear()
                QBPROVINCIARESLEGALERAPPR.Visible = False
                QBCOMUNERESIDENZALEGALERAPPR.Items.Clear()
                QBCOMUNERESIDENZALEGALERAPPR.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                QBCOMUNERESIDENZALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            End If
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBPROVINCIARESLEGALERAPPR_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBPROVINCIARESLEGALERAPPR.BeforeDropDown
        Try
            FillProvincia(QBPROVINCIARESLEGALERAPPR)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBPROVINCIARESLEGALERAPPR_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBPROVINCIARESLEGALERAPPR.SelectionChangeCommitted
        Try
            FillComune(QBCOMUNERESIDENZALEGALERAPPR, QBPROVINCIARESLEGALERAPPR.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Here the municipality combo's name stem (RESIDENZA) differs from its province combo's (RES).
    ''' The pairing of the two controls has to be kept by hand when either is renamed.
    ''' </summary>
    Private Sub QBCOMUNERESIDENZALEGALERAPPR_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBCOMUNERESIDENZALEGALERAPPR.BeforeDropDown
        Try
            FillComune(QBCOMUNERESIDENZALEGALERAPPR, QBPROVINCIARESLEGALERAPPR.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

#End Region

#End Region

#Region "Procedure Unita' Operativa"

    ''' <summary>
    ''' The operating-unit block repeats the same chain for its own country, province and
    ''' municipality combos.
    ''' </summary>
    Private Sub QBSTATOUNITAOPERATIVA_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBSTATOUNITAOPERATIVA.BeforeDropDown
        Try
            FillStato(QBSTATOUNITAOPERATIVA)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBSTATOUNITAOPERATIVA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBSTATOUNITAOPERATIVA.ValueChanged
        Try
            If UCase(QBSTATOUNITAOPERATIVA.Text) = "ITALIA" Then
                lblQBPROVINCIACOMUNEUNITAOPERATIVA.Text = "Provincia/Comune"
                QBPROVINCIAUNITAOPERATIVA.Visible = True
                QBCOMUNEUNITAOPERATIVA.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                QBCOMUNEUNITAOPERATIVA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
            Else
                lblQBPROVINCIACOMUNEUNITAOPERATIVA.Text = "Città"
                QBPROVINCIAUNITAOPERATIVA.Items.Clear()
                QBPROVINCIAUNITAOPERATIVA.Visible = False
                QBCOMUNEUNITAOPERATIVA.Items.Clear()
                QBCOMUNEUNITAOPERATIVA.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                QBCOMUNEUNITAOPERATIVA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            End If
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the operating-unit provinces on opening through the shared FillProvincia, with its
    ''' blank entry and Tag restore.
    ''' </summary>
    Private Sub QBPROVINCIAUNITAOPERATIVA_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBPROVINCIAUNITAOPERATIVA.BeforeDropDown
        Try
            FillProvincia(QBPROVINCIAUNITAOPERATIVA)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    Private Sub QBPROVINCIAUNITAOPERATIVA_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBPROVINCIAUNITAOPERATIVA.SelectionChangeCommitted
        Try
            FillComune(QBCOMUNEUNITAOPERATIVA, QBPROVINCIAUNITAOPERATIVA.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the operating-unit province's current Value, so its municipality list follows that
    ''' province only.
    ''' </summary>
    Private Sub QBCOMUNEUNITAOPERATIVA_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBCOMUNEUNITAOPERATIVA.BeforeDropDown
        Try
            FillComune(QBCOMUNEUNITAOPERATIVA, QBPROVINCIAUNITAOPERATIVA.Value)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex
            objErr.ShowDialog()
        End Try
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region " Funzioni di controllo input "

    ''' <summary>
    ''' Reloads the birth-country list through FillStato each time it opens, restoring the chosen
    ''' country through Tag afterwards.
    ''' </summary>
    Private Sub QBSTATONASCITA_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBSTATONASCITA.BeforeDropDown
        Try
            FillStato(QBSTATONASCITA)
        Catch ex As Exception
            Dim objErr As New Errore
            objErr.ex = ex

            objErr.ShowDialog()
        End Try
    End Sub

#End Region

End Class
