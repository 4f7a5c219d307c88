' Fills the company registry form from the first record of the Anadit table when the form loads,
' then loads the grid of operating units from AnaditDipendenze. The record's Tipo code ("SO", "PF"
' or "DI") decides which group boxes and identity fields are shown and which columns go into the
' natural-person fields and which into the legal-representative fields. Each state, province and
' comune combo is filled before its Value is set. Comune lists are filtered by province, and an
' Italian comune is stored as a code while a foreign one is stored as text. Province, comune and
' country lookups are read once into recordsets and searched for each operating-unit row.
Imports CometaClass
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports Immagini
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

    Private Sub Anadit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Scales the form's controls and centres the tab control within the form's current
            ' size before anything is filled.
            ScaleMe(Me)
            CenterObject(UltraTabControl1, Me.Bounds.Size)
            ' The help file is looked up in DirHelp, and F1 on the form opens topic id 1060,
            ' because the navigator is set to TopicId.
            Me.HelpProvider1.HelpNamespace = IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            Me.HelpProvider1.SetHelpKeyword(Me, 1060)
            Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

            Stili.SelectedIndex = 0
            InitDipendenze()
            ' Both birth dates start empty so that a date is shown only when the record supplies
            ' one.
            Me.DataNascitaLegaleRappresentante.Value = Nothing

            Me.DataNascita.Value = Nothing

            Dim Rec As Tabella
            Dim RecComuni As Recordset
            Dim RecProvince As Recordset
            Dim RecPaesiEsteri As Recordset

            ' Only one row of Anadit is read. The table is opened on its "Primarykey" index and
            ' then positioned with MoveFirst.
            Rec = DBMain.OpenTable("Anadit")
            Rec.Index = "Primarykey"

            ' With no saved registry, each country combo gets a single item, key 86 with text
            ' "ITALIA", and selects it. The method then returns, so the operating-units grid stays
            ' empty and the later combo fills never run.
            If Rec.Eof Then
                Stato.Items.Add(86, "ITALIA")
                Stato.SelectedIndex = 0
                StatoSedeLegale.Items.Add(86, "ITALIA")
                StatoSedeLegale.SelectedIndex = 0
                StatoNascitaLegaleRappresentante.Items.Add(86, "ITALIA")
                StatoNascitaLegaleRappresentante.SelectedIndex = 0
                StatoResidenzaLegaleRappresentante.Items.Add(86, "ITALIA")
                StatoResidenzaLegaleRappresentante.SelectedIndex = 0
                StatoUnitàOperativa.Items.Add(86, "ITALIA")
                StatoUnitàOperativa.SelectedIndex = 0
                Ditta.Select()
                Rec.Close()
                Rec = Nothing
                Exit Sub
            End If

            EmailPrivacy.Text = Convertnulls(Rec("EmailPrivacy"), "")

            ' This combo belongs to the operating-unit entry fields and gets the same single
            ' 86/"ITALIA" item used in the empty-table case.
            StatoUnitàOperativaDipendenze.Items.Add(86, "ITALIA")
            StatoUnitàOperativaDipendenze.SelectedIndex = 0


            Rec.MoveFirst()
            FillTipo()

            ' The three Tipo checks are independent. A code other than "SO", "PF" or "DI" changes
            ' no visibility here, but it still takes the company branch further down, because that
            ' branch is the Else of the "DI"/"PF" test.
            If Convertnulls(Rec("Tipo"), "") = "SO" Then
                GBPersonaFisica.Visible = False
                GBsocietà.Visible = True
                Ditta.Visible = True
                UltraLabel15.Visible = True
                GroupBox10.Text = "Sede legale"
                Società.Checked = True

                Ditta.Select()
                Lab_PartitaIva.Visible = True
                PartitaIva.Visible = True
                Lab_CodiceFiscale.Visible = False
                Me.CodiceFiscale.Visible = False


                Ditta.Text = Convertnulls(Rec("CognomeDitta"), "")

                Lab_CodiceFiscaleSocietà.Visible = True
                CodiceFiscaleSocietà.Visible = True
            End If

            ' A natural person shows no company name and no VAT field, and the address box is
            ' relabelled "Domicilio professionale".
            If Convertnulls(Rec("Tipo"), "") = "PF" Then
                GBPersonaFisica.Visible = True
                GBsocietà.Visible = False
                Ditta.Visible = False
                UltraLabel15.Visible = False
                GroupBox10.Text = "Domicilio professionale"
                GBPersonaFisica.Text = "Persona fisica"
                Personafisica.Checked = True

                TipoOperatore.Select()



                Lab_PartitaIva.Visible = False
                PartitaIva.Visible = False
                Lab_CodiceFiscale.Visible = True
                Me.CodiceFiscale.Visible = True

                Ditta.Text = ""

                Lab_CodiceFiscaleSocietà.Visible = False
                CodiceFiscaleSocietà.Visible = False
            End If

            ' An individual firm shows the person group, relabelled "Legale Rappresentante",
            ' together with the company name, VAT number and personal fiscal code.
            If Convertnulls(Rec("Tipo"), "") = "DI" Then
                GBPersonaFisica.Visible = True
                GBsocietà.Visible = False
                Ditta.Visible = True
                UltraLabel15.Visible = True
                GroupBox10.Text = "Sede legale"
                GBPersonaFisica.Text = "Legale Rappresentante"
                DittaIndividuale.Checked = True

                TipoOperatore.Select()

                Lab_PartitaIva.Visible = True
                PartitaIva.Visible = True
                Lab_CodiceFiscale.Visible = True
                Me.CodiceFiscale.Visible = True


                Ditta.Text = Convertnulls(Rec("CognomeDitta"), "")

                Lab_CodiceFiscaleSocietà.Visible = False
                CodiceFiscaleSocietà.Visible = False
            End If


            TipoOperatore.Value = Rec("CodiceTipoOperatore")
            CodiceIdentificativo.Text = Convertnulls(Rec("CodiceIdentificativo"), "")
            IndirizzoSedeLegale.Text = Convertnulls(Rec("IndirizzoSedeLegale"), "")
            ' The list is filled before Value is assigned so that the stored code can match an
            ' item. A null code becomes 0.
            FillStato(StatoSedeLegale)
            StatoSedeLegale.Value = Convertnulls(Rec("StatoSedeLegale"), 0)

            FillProvincia(ProvinciaSedeLegale)
            ProvinciaSedeLegale.Value = Convertnulls(Rec("ProvinciaSedeLegale"), 0)

            ' Comuni are loaded only for the stored province. A foreign seat has no comune code,
            ' so its name is written into the combo's text from ComuneSedeLegaleEstero.
            FillComune(ComuneSedeLegale, Convertnulls(Rec("ProvinciaSedeLegale"), 0))
            If UCase(StatoSedeLegale.Text) = "ITALIA" Then
                ComuneSedeLegale.Value = Convertnulls(Rec("ComuneSedeLegale"), 0)
            Else
                ComuneSedeLegale.Text = Convertnulls(Rec("ComuneSedeLegaleEstero"), "")
            End If


            FillProvincia(ProvinciaNascitaLegaleRappresentante)
            FillProvincia(ProvinciaResidenzaLegaleRappresentante)

            FillProvincia(ProvinciaNascita)

            ' Stato also drives the choice between coded and foreign birth comune further down, so
            ' it must be set before that test.
            FillStato(Stato)
            Stato.Value = Rec("Stato")

            FillStato(StatoNascitaLegaleRappresentante)
            StatoNascitaLegaleRappresentante.Value = Convertnulls(Rec("StatoNascitaLegaleRappresentante"), 0)

            FillStato(StatoResidenzaLegaleRappresentante)
            StatoResidenzaLegaleRappresentante.Value = Convertnulls(Rec("StatoResidenzaLegaleRappresentante"), 0)

            ' "DI" and "PF" store the person's own data in the main fields. For "DI",
            ' CodiceFiscalePartitaIva holds the VAT number and the fiscal code comes from
            ' CodiceFiscaleLegaleRappresentante. For "PF", CodiceFiscalePartitaIva is shown as the
            ' fiscal code and CognomeDitta as the surname.
            If Convertnulls(Rec("Tipo"), "") = "DI" Or Convertnulls(Rec("Tipo"), "") = "PF" Then
                CodiceFiscaleSocietà.Text = ""
                If Convertnulls(Rec("Tipo"), "") = "DI" Then
                    CodiceFiscale.Text = Convertnulls(Rec("CodiceFiscaleLegaleRappresentante"), "")
                    PartitaIva.Text = Convertnulls(Rec("CodiceFiscalePartitaIva"), "")
                    Cognome.Text = Convertnulls(Rec("CognomeLegaleRappresentante"), "")
                Else
                    CodiceFiscale.Text = Convertnulls(Rec("CodiceFiscalePartitaIva"), "")
                    Cognome.Text = Convertnulls(Rec("CognomeDitta"), "")
                End If
                Nome.Text = Convertnulls(Rec("Nome"), "")
                DataNascita.Value = Convertnulls(Rec("DataNascita"), Nothing)
                ProvinciaNascita.Value = Convertnulls(Rec("ProvinciaNascita"), 0)
                FillComune(ComuneNascita, Convertnulls(Rec("ProvinciaNascita"), 0))
                ' The birth comune is treated as Italian or foreign according to the Stato combo's
                ' text, compared in upper case.
                If UCase(Stato.Text) = "ITALIA" Then
                    ComuneNascita.Value = Convertnulls(Rec("ComuneNascita"), 0)
                Else
                    ComuneNascita.Text = Convertnulls(Rec("ComuneNascitaEstero"), "")
                End If

                ' Any value other than "M", including a null, leaves the male option unchecked.
                If Convertnulls(Rec("Sesso"), "") = "M" Then SessoM.Checked = True Else SessoM.Checked = False
                ' The legal-representative fields are not used for these types, so they are reset
                ' to blanks, province 0, country 86 and the female option.
                NomeLegaleRappresentante.Text = ""
                CognomeLegaleRappresentante.Text = ""
                DataNascitaLegaleRappresentante.Value = Nothing
                ProvinciaNascitaLegaleRappresentante.Value = 0
                ComuneNascitaLegaleRappresentante.Value = ""
                StatoNascitaLegaleRappresentante.Value = 86
                SessoFLegaleRapp.Checked = True
                CodiceFiscaleLegaleRappresentante.Text = ""
                IndirizzoResidenzaLegaleRappresentante.Text = ""
                StatoResidenzaLegaleRappresentante.Value = 86
                ProvinciaResidenzaLegaleRappresentante.Value = 0
                ComuneResidenzaLegaleRappresentante.Value = 0
            Else
                PartitaIva.Text = Convertnulls(Rec("CodiceFiscalePartitaIva"), "")
                CodiceFiscaleSocietà.Text = Convertnulls(Rec("CodiceFiscaleSocietà"), "")
                Nome.Text = ""
                Cognome.Text = ""
                DataNascita.Value = Nothing
                ProvinciaNascita.Value = 0
                ComuneNascita.Value = 0
                Stato.Value = 86

                NomeLegaleRappresentante.Text = Convertnulls(Rec("NomeLegaleRappresentante"), "")
                CognomeLegaleRappresentante.Text = Convertnulls(Rec("CognomeLegaleRappresentante"), "")
                DataNascitaLegaleRappresentante.Value = Convertnulls(Rec("DataNascitaLegaleRappresentante"), Nothing)
                ProvinciaNascitaLegaleRappresentante.Value = Convertnulls(Rec("ProvinciaNascitaLegaleRappresentante"), 0)
                FillComune(ComuneNascitaLegaleRappresentante, Convertnulls(Rec("ProvinciaNascitaLegaleRappresentante"), 0))
                ' The same Italian or foreign rule is applied, this time keyed on the
                ' representative's birth country.
                If UCase(StatoNascitaLegaleRappresentante.Text) = "ITALIA" Then
                    ComuneNascitaLegaleRappresentante.Value = Convertnulls(Rec("ComuneNascitaLegaleRappresentante"), 0)
                Else
                    ComuneNascitaLegaleRappresentante.Text = Convertnulls(Rec("ComuneNascitaLegaleRappresentanteEstero"), "")
                End If

                If Convertnulls(Rec("SessoLegaleRappresentante"), "") = "M" Then SessoMLegaleRapp.Checked = True Else SessoMLegaleRapp.Checked = False

                CodiceFiscaleLegaleRappresentante.Text = Convertnulls(Rec("CodiceFiscaleLegaleRappresentante"), "")
                IndirizzoResidenzaLegaleRappresentante.Text = Convertnulls(Rec("IndirizzoResidenzaLegaleRappresentante"), "")


                ProvinciaResidenzaLegaleRappresentante.Value = Convertnulls(Rec("ProvinciaResidenzaLegaleRappresentante"), 0)
                FillComune(ComuneResidenzaLegaleRappresentante, Convertnulls(Rec("ProvinciaResidenzaLegaleRappresentante"), 0))
                If UCase(StatoResidenzaLegaleRappresentante.Text) = "ITALIA" Then
                    ComuneResidenzaLegaleRappresentante.Value = Convertnulls(Rec("ComuneResidenzaLegaleRappresentante"), 0)
                Else
                    ComuneResidenzaLegaleRappresentante.Text = Convertnulls(Rec("ComuneResidenzaLegaleRappresentanteEstero"), "")
                End If

            End If


            ' The operating-unit fields are loaded for every type, following the same fill, set,
            ' then Italian-or-foreign pattern as the legal seat.
            FillStato(StatoUnitàOperativa)
            StatoUnitàOperativa.Value = Convertnulls(Rec("StatoUnitàOperativa"), 0)

            FillProvincia(ProvinciaUnitàOperativa)
            ProvinciaUnitàOperativa.Value = Convertnulls(Rec("ProvinciaUnitàOperativa"), 0)
            FillComune(ComuneUnitàOperativa, Convertnulls(Rec("ProvinciaUnitàOperativa"), 0))
            If UCase(StatoUnitàOperativa.Text) = "ITALIA" Then
                ComuneUnitàOperativa.Value = Convertnulls(Rec("ComuneUnitàOperativa"), 0)
            Else
                ComuneUnitàOperativa.Text = Convertnulls(Rec("ComuneUnitàOperativaEstero"), "")
            End If

            ProgrammaFirmaDigitale.Text = Convertnulls(Rec("ProgrammaFirmaDigitale"), "")

            AvvisiAvvioPgm.Checked = Rec("AvvisiAvvioPgm")
            ' A null in either number field is shown as 0.
            AvvisoScadenze.Value = Convertnulls(Rec("AvvisoScadenze"), 0)
            PeriodoSalvataggi.Value = Convertnulls(Rec("PeriodoSalvataggi"), 0)

            ' The style list is refilled and its first entry selected. The layout XML held in that
            ' entry's value is applied to UltraGrid2, which is then made read-only for band 0.
            FillStili()
            Stili.SelectedIndex = 0
            UltraGrid2.Visible = True
            UltraGrid2.DisplayLayout.LoadFromXml(Stili.Value)
            UltraGrid2.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False

            GestioneColonneStili(UltraGrid2)

            ' The Anadit record is closed before the other recordsets are opened.
            Rec.Close()
            Rec = Nothing

            ' The three lookup tables are read whole once, so each operating-unit row is resolved
            ' in memory with FindRow rather than by another query.
            RecComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni")
            RecProvince = DBMain.OpenRecordset("SELECT Codice, Sigla FROM Provincie")
            RecPaesiEsteri = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri")


            ' Rows are read in Progressivo order, and they appear in the grid in that order.
            Dim Sql As String = "SELECT * FROM AnaditDipendenze ORDER BY Progressivo"
            Dim RecDip As Recordset

            RecDip = DBMain.OpenRecordset(Sql)
            Dim Rec1 As DataRow

            If Not RecDip.Eof Then

                RecDip.MoveFirst()
                Do While Not RecDip.Eof
                    ' The nine slots are positional. Rows.Add(object[]) maps them in order onto
                    ' the columns of DT's first table, so the array layout and that table's column
                    ' order must agree.
                    Dim Col(8) As Object
                    Col(0) = Convertnulls(RecDip("IndirizzoUnitàOperativa"), "")

                    ' For example, a province code of 12 becomes the filter "Codice = 12". A null
                    ' province becomes "Codice = 0". If no row matches, the slot stays Nothing.
                    Rec1 = RecProvince.FindRow("Codice = " & Convertnulls(RecDip("ProvinciaUnitàOperativa"), 0))
                    If Rec1 IsNot Nothing Then
                        Col(1) = Convertnulls(Rec1("Sigla"), "")
                    End If

                    ' A comune code of 0 or null marks a foreign location, and its name is taken
                    ' as text from ComuneUnitàOperativaEstero.
                    If Convertnulls(RecDip("ComuneUnitàOperativa"), 0) = 0 Then
                        Col(2) = Convertnulls(RecDip("ComuneUnitàOperativaEstero"), "")
                    Else
                        Rec1 = RecComuni.FindRow("Codice = " & Convertnulls(RecDip("ComuneUnitàOperativa"), 0))
                        If Rec1 IsNot Nothing Then
                            Col(2) = Convertnulls(Rec1("Descrizione"), "")
                        End If
                    End If

                    Rec1 = RecPaesiEsteri.FindRow("CodiceUIC = " & Convertnulls(RecDip("StatoUnitàOperativa"), 0))
                    If Rec1 IsNot Nothing Then
                        Col(3) = Convertnulls(Rec1("Descrizione"), "")
                    End If

                    ' Besides the readable sigla, name and country in slots 1 to 3, the raw codes
                    ' are kept in slots 4 to 6, along with the Progressivo key and the Predefinita
                    ' flag.
                    Col(4) = Convertnulls(RecDip("ProvinciaUnitàOperativa"), 0)
                    Col(5) = Convertnulls(RecDip("ComuneUnitàOperativa"), 0)
                    Col(6) = Convertnulls(RecDip("StatoUnitàOperativa"), 0)
                    Col(7) = Convertnulls(RecDip("Progressivo"), 0)
                    Col(8) = RecDip("Predefinita")



                    DT.Tables(0).Rows.Add(Col)

                    RecDip.MoveNext()
                Loop
            End If
            RecComuni.Close()
            RecComuni = Nothing
            RecProvince.Close()
            RecProvince = Nothing
            RecPaesiEsteri.Close()
            RecPaesiEsteri = Nothing
            RecDip.Close()
            RecDip = Nothing

            ' These two toolbar items appear only when Demo is false.
            TSBRinnovo.Visible = Not Demo
            ToolStripSeparator3.Visible = Not Demo

            Nome.Select()

            ' Focus is moved to Nome, and the first tab is disabled after loading.
            UltraTabControl1.Tabs(0).Enabled = False
        Catch ex As Exception
            Dim Messaggio As New Errore
            Messaggio.ex = ex
            Messaggio.ShowDialog()
        End Try

    End Sub
End Class
