' Builds three grids of people and companies, each bound to a view over a freshly rebuilt
' single-table DataSet with the same columns, the third also carrying a relationship type.
' InitClienti creates DT3's table and columns, so it must run before ScriviRigaClienti3, which
' appends rows to that table. ScriviRigaClienti3 reads one record, looks up municipality and
' country descriptions from two lookup tables, and adds one row to the third grid's data. Each
' method catches its own exceptions and shows them in an Errore dialog instead of passing them to
' the caller.
Imports System.IO
Imports CometaClass
Imports Ini.NET
Imports Microsoft.Win32
Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form
    'MODALITA EDITING
    Enum DataEditMode
        ''' <summary>
        ''' None leaves the third grid at its loaded layout; any other value makes InitClienti turn
        ''' on updates for it.
        ''' </summary>
        None
        Edit
    End Enum

#Region " Codice gestione Clienti "

    ''' <summary>
    ''' Nominativi is read by field name, so any object indexable by these column names works; a
    ''' Nothing argument adds no row.
    ''' </summary>
    Private Sub ScriviRigaClienti3(ByVal Nominativi As Object, Optional ByVal TipoLegame As String = "09")
        Try
            If Nominativi Is Nothing Then Exit Sub
            Dim CmdPrinc As Recordset
            Dim CmdPrinc2 As Recordset
            ' Both lookup tables are loaded in full on every call and searched in memory with
            ' FindRow.
            CmdPrinc = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            CmdPrinc2 = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            Dim RG As System.Data.DataRow
            Dim x(8) As Object
            ' Tipo "P" fills surname and first name, "S" fills the two company-name lines; any
            ' other value leaves x(0) and x(1) unset.
            If UCase(Convertnulls(Nominativi("Tipo"), String.Empty)) = "P" Then
                x(0) = Convertnulls(Nominativi("Cognome"), String.Empty)
                x(1) = Convertnulls(Nominativi("Nome"), String.Empty)
            End If
            If UCase(Convertnulls(Nominativi("Tipo"), String.Empty)) = "S" Then
                x(0) = Convertnulls(Nominativi("RagioneSociale1"), String.Empty)
                x(1) = Convertnulls(Nominativi("RagioneSociale2"), String.Empty)
            End If
            x(2) = Convertnulls(Nominativi("Indirizzo"), String.Empty)

            ' A missing code becomes 0, so the filter reads "Codice = 0"; with code 1234 it reads
            ' "Codice = 1234". If no row matches, the Comune value stays unset.
            RG = CmdPrinc.FindRow("Codice = " & Convertnulls(Nominativi("Comune"), 0))
            If Not RG Is Nothing Then
                x(3) = Convertnulls(RG("Descrizione"), String.Empty)
            End If

            ' Country is resolved the same way, matching Stato against CodiceUIC in PaesiEsteri.
            RG = CmdPrinc2.FindRow("CodiceUIC = " & Convertnulls(Nominativi("Stato"), 0))
            If Not RG Is Nothing Then
                x(4) = Convertnulls(RG("Descrizione"), String.Empty)
            End If

            x(5) = Convertnulls(Nominativi("CodiceFiscale"), String.Empty)
            x(6) = Convertnulls(Nominativi("PartitaIva"), String.Empty)
            x(7) = Convertnulls(Nominativi("Codice"), 0)
            x(8) = TipoLegame

            ' The nine values are added by position, in the column order InitClienti gives DT3, so
            ' changing either order puts data in the wrong columns.
            DT3.Tables(0).Rows.Add(x)

            CmdPrinc.Close()
            CmdPrinc = Nothing
            CmdPrinc2.Close()
            CmdPrinc2 = Nothing
        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Each grid gets the same layout file, a hidden group-by box and filter icons in its headers,
    ''' then its own column setup routine, and is bound to a new table.
    ''' </summary>
    Private Sub InitClienti()
        Try
            UltraGrid1.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons
            GestioneColonne2(UltraGrid1)

            ' Clearing first means a repeated call rebuilds the table instead of adding a second
            ' one.
            DT.Tables.Clear()
            DT.Tables.Add("Comodo")
            DT.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("IdNominativo", Type.GetType("System.Int32"))


            Dim DVM As New DataViewManager(DT)
            ' DV is reassigned in each block, so when the method ends it holds the third grid's
            ' view.
            DV = DVM.CreateDataView(DT.Tables(0))
            UltraGrid1.DataSource = DV




            UltraGrid2.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons

            GestioneColonne1(UltraGrid2)

            DT2.Tables.Clear()
            DT2.Tables.Add("Comodo")
            DT2.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT2.Tables(0).Columns.Add("IdNominativo", Type.GetType("System.Int32"))


            Dim DVM2 As New DataViewManager(DT2)
            DV = DVM2.CreateDataView(DT2.Tables(0))
            UltraGrid2.DataSource = DV




            UltraGrid3.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))
            UltraGrid3.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid3.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons

            ' Updates are enabled only here, on the third grid, so only that grid's rows can be
            ' edited.
            If EditMode <> DataEditMode.None Then UltraGrid3.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

            GestioneColonne3(UltraGrid3)

            DT3.Tables.Clear()
            DT3.Tables.Add("Comodo")
            DT3.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("IdNominativo", Type.GetType("System.Int32"))
            DT3.Tables(0).Columns.Add("TipoLegame", Type.GetType("System.String")) '01 CONIUGE, O3 FIGLIO

            Dim DVM3 As New DataViewManager(DT3)
            DV = DVM3.CreateDataView(DT3.Tables(0))
            UltraGrid3.DataSource = DV

        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

#End Region

    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            ' Closing the form ends the whole window, including all three grids and their data.
            Me.Close()
        Catch ex As Exception
            Dim e1 As New Errore
            e1.ex = ex
            e1.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Only trailing whitespace is trimmed for the test, so "  " gives DBNull.Value while " a "
    ''' comes back unchanged, leading space included. A Nothing argument throws, which shows the
    ''' error dialog and leaves the function returning Nothing.
    ''' </summary>
    Private Function SetNull(ByVal v As String) As Object
        Try
            If v.TrimEnd().Length > 0 Then
                SetNull = v
            Else
                SetNull = DBNull.Value
            End If
        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Function

End Class
