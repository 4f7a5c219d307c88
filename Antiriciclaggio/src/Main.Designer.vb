<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
        If Not Logout Then Application.Exit()
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel4 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar5 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Menù")
        Dim PopupMenuTool11 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File")
        Dim PopupMenuTool19 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Nominativi")
        Dim PopupMenuTool20 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Prestazioni")
        Dim PopupMenuTool21 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tabelle")
        Dim PopupMenuTool22 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Segnalazioni")
        Dim PopupMenuTool23 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Salvataggi")
        Dim PopupMenuTool24 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("BlackList")
        Dim PopupMenuTool25 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Finestra")
        Dim PopupMenuTool26 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("?")
        Dim UltraToolbar6 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Menù Rapido")
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNNominativiGestione")
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNNominativiRegistro")
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNPrestazioniGestione")
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNPrestazioniRegistro")
        Dim ButtonTool62 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNSegnalazioniGestione")
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ControlloBlackList")
        Dim PopupMenuTool27 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File")
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Anagrafica")
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Avvisi")
        Dim ButtonTool66 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CambiaPassword")
        Dim ButtonTool67 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CambiaUtente")
        Dim ButtonTool68 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Esci")
        Dim PopupMenuTool28 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Finestra")
        Dim MDIWindowListTool1 As Infragistics.Win.UltraWinToolbars.MdiWindowListTool = New Infragistics.Win.UltraWinToolbars.MdiWindowListTool("MDIWindowListTool1")
        Dim MDIWindowListTool2 As Infragistics.Win.UltraWinToolbars.MdiWindowListTool = New Infragistics.Win.UltraWinToolbars.MdiWindowListTool("MDIWindowListTool1")
        Dim ButtonTool69 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NominativiGestione")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool70 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Utenti")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool71 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Esci")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool29 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Nominativi")
        Dim ButtonTool72 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NominativiGestione")
        Dim ButtonTool73 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NominativiRegistro")
        Dim ButtonTool74 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NominativiRegistro")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool30 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tabelle")
        Dim ButtonTool75 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Collaboratori")
        Dim ButtonTool76 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Utenti")
        Dim ButtonTool77 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Anagrafica")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool31 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Prestazioni")
        Dim ButtonTool78 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrestazioniGestione")
        Dim ButtonTool79 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrestazioniRegistro")
        Dim ButtonTool80 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrestazioniRegistro")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool81 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrestazioniGestione")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool82 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Collaboratori")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool83 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNNominativiGestione")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool84 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNNominativiRegistro")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool85 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNPrestazioniGestione")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool86 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNPrestazioniRegistro")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool87 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CambiaUtente")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool88 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CambiaPassword")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool32 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("?")
        Dim ButtonTool89 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Guida")
        Dim ButtonTool90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GuidaRapida")
        Dim ButtonTool91 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DomandeFrequenti")
        Dim ButtonTool92 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("UltimiAggiornamenti")
        Dim ButtonTool93 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Guida")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool33 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Salvataggi")
        Dim ButtonTool94 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Salvataggio")
        Dim ButtonTool95 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Ripristino")
        Dim ButtonTool96 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Salvataggio")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool97 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Ripristino")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool98 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GuidaRapida")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool34 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Segnalazioni")
        Dim ButtonTool99 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SegnalazioniGestione")
        Dim ButtonTool100 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SegnalazioniGestione")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool101 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BTNSegnalazioniGestione")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool102 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Avvisi")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool103 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DomandeFrequenti")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool104 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("UltimiAggiornamenti")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool35 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("BlackList")
        Dim ButtonTool105 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ControlloBlackList")
        Dim ButtonTool106 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ControlloBlackList")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraStatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._Main_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Main_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Main_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Main_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.VersioneLiveUpdateOnLine = New System.Windows.Forms.TextBox
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraStatusBar1
        '
        Me.UltraStatusBar1.Location = New System.Drawing.Point(0, 401)
        Me.UltraStatusBar1.Name = "UltraStatusBar1"
        Appearance1.Image = CType(ResourceManager.GetObject("Appearance1.Image"), Object)
        UltraStatusPanel1.Appearance = Appearance1
        UltraStatusPanel1.Key = "Loggato"
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        Appearance2.Image = CType(ResourceManager.GetObject("Appearance2.Image"), Object)
        UltraStatusPanel2.Appearance = Appearance2
        UltraStatusPanel2.Key = "LiveUpdate"
        UltraStatusPanel2.Text = " "
        UltraStatusPanel2.Width = 23
        UltraStatusPanel3.Key = "Data"
        UltraStatusPanel3.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Date
        UltraStatusPanel3.Width = 80
        Appearance3.Image = CType(ResourceManager.GetObject("Appearance3.Image"), Object)
        UltraStatusPanel4.Appearance = Appearance3
        UltraStatusPanel4.Key = "Ora"
        UltraStatusPanel4.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Time
        UltraStatusPanel4.Width = 70
        Me.UltraStatusBar1.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2, UltraStatusPanel3, UltraStatusPanel4})
        Me.UltraStatusBar1.Size = New System.Drawing.Size(780, 23)
        Me.UltraStatusBar1.TabIndex = 1
        Me.UltraStatusBar1.Text = "UltraStatusBar1"
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DesignerFlags = 1
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
        Me.UltraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2003
        UltraToolbar5.DockedColumn = 0
        UltraToolbar5.DockedRow = 0
        UltraToolbar5.IsMainMenuBar = True
        UltraToolbar5.Text = "Menù"
        UltraToolbar5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool11, PopupMenuTool19, PopupMenuTool20, PopupMenuTool21, PopupMenuTool22, PopupMenuTool23, PopupMenuTool24, PopupMenuTool25, PopupMenuTool26})
        UltraToolbar6.DockedColumn = 0
        UltraToolbar6.DockedRow = 1
        UltraToolbar6.Text = "Menù Rapido"
        ButtonTool60.InstanceProps.IsFirstInGroup = True
        ButtonTool62.InstanceProps.IsFirstInGroup = True
        ButtonTool63.InstanceProps.IsFirstInGroup = True
        UltraToolbar6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61, ButtonTool62, ButtonTool63})
        Me.UltraToolbarsManager1.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar5, UltraToolbar6})
        PopupMenuTool27.SharedProps.Caption = "&File"
        PopupMenuTool27.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool64, ButtonTool65, ButtonTool66, ButtonTool67, ButtonTool68})
        PopupMenuTool28.SharedProps.Caption = "Fi&nestra"
        PopupMenuTool28.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MDIWindowListTool1})
        MDIWindowListTool2.SharedProps.Caption = "MDIWindowListTool1"
        Appearance4.Image = CType(ResourceManager.GetObject("Appearance4.Image"), Object)
        ButtonTool69.SharedProps.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = CType(ResourceManager.GetObject("Appearance5.Image"), Object)
        ButtonTool69.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool69.SharedProps.Caption = "&Gestione"
        Appearance6.Image = CType(ResourceManager.GetObject("Appearance6.Image"), Object)
        ButtonTool70.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool70.SharedProps.Caption = "&Utenti"
        Appearance7.Image = CType(ResourceManager.GetObject("Appearance7.Image"), Object)
        ButtonTool71.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool71.SharedProps.Caption = "&Esci"
        PopupMenuTool29.SharedProps.Caption = "&Nominativi"
        PopupMenuTool29.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool72, ButtonTool73})
        Appearance8.Image = CType(ResourceManager.GetObject("Appearance8.Image"), Object)
        ButtonTool74.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool74.SharedProps.Caption = "&Inserisci nel registro"
        PopupMenuTool30.SharedProps.Caption = "&Tabelle"
        PopupMenuTool30.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool75, ButtonTool76})
        Appearance9.Image = CType(ResourceManager.GetObject("Appearance9.Image"), Object)
        ButtonTool77.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool77.SharedProps.Caption = "Anagrafica &Ditta (Segnalante)"
        PopupMenuTool31.SharedProps.Caption = "&Prestazioni"
        PopupMenuTool31.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool78, ButtonTool79})
        Appearance10.Image = CType(ResourceManager.GetObject("Appearance10.Image"), Object)
        ButtonTool80.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool80.SharedProps.Caption = "&Inserisci nel registro"
        Appearance11.Image = CType(ResourceManager.GetObject("Appearance11.Image"), Object)
        ButtonTool81.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool81.SharedProps.Caption = "&Gestione"
        Appearance12.Image = CType(ResourceManager.GetObject("Appearance12.Image"), Object)
        ButtonTool82.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool82.SharedProps.Caption = "&Collaboratori"
        Appearance13.Image = CType(ResourceManager.GetObject("Appearance13.Image"), Object)
        ButtonTool83.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool83.SharedProps.Caption = "Gestione nominativi"
        Appearance14.Image = CType(ResourceManager.GetObject("Appearance14.Image"), Object)
        ButtonTool84.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool84.SharedProps.Caption = "Inserisci nominativi nel registro"
        Appearance15.Image = CType(ResourceManager.GetObject("Appearance15.Image"), Object)
        ButtonTool85.SharedProps.AppearancesSmall.Appearance = Appearance15
        ButtonTool85.SharedProps.Caption = "Gestione prestazioni"
        Appearance16.Image = CType(ResourceManager.GetObject("Appearance16.Image"), Object)
        ButtonTool86.SharedProps.AppearancesSmall.Appearance = Appearance16
        ButtonTool86.SharedProps.Caption = "Inserisci prestazione nel registro"
        Appearance17.Image = CType(ResourceManager.GetObject("Appearance17.Image"), Object)
        ButtonTool87.SharedProps.AppearancesSmall.Appearance = Appearance17
        ButtonTool87.SharedProps.Caption = "Cam&bia utente"
        Appearance18.Image = CType(ResourceManager.GetObject("Appearance18.Image"), Object)
        ButtonTool88.SharedProps.AppearancesSmall.Appearance = Appearance18
        ButtonTool88.SharedProps.Caption = "&Cambia password"
        PopupMenuTool32.SharedProps.Caption = "?"
        PopupMenuTool32.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool89, ButtonTool90, ButtonTool91, ButtonTool92})
        Appearance19.Image = CType(ResourceManager.GetObject("Appearance19.Image"), Object)
        ButtonTool93.SharedProps.AppearancesSmall.Appearance = Appearance19
        ButtonTool93.SharedProps.Caption = "&Guida"
        PopupMenuTool33.SharedProps.Caption = "S&alvataggi"
        PopupMenuTool33.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool94, ButtonTool95})
        Appearance20.Image = CType(ResourceManager.GetObject("Appearance20.Image"), Object)
        ButtonTool96.SharedProps.AppearancesSmall.Appearance = Appearance20
        ButtonTool96.SharedProps.Caption = "Sa&lvataggio"
        Appearance21.Image = CType(ResourceManager.GetObject("Appearance21.Image"), Object)
        ButtonTool97.SharedProps.AppearancesSmall.Appearance = Appearance21
        ButtonTool97.SharedProps.Caption = "&Ripristino"
        Appearance22.Image = CType(ResourceManager.GetObject("Appearance22.Image"), Object)
        ButtonTool98.SharedProps.AppearancesSmall.Appearance = Appearance22
        ButtonTool98.SharedProps.Caption = "Guida rapida"
        PopupMenuTool34.SharedProps.Caption = "&Segnalazioni"
        PopupMenuTool34.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool99})
        Appearance23.Image = CType(ResourceManager.GetObject("Appearance23.Image"), Object)
        ButtonTool100.SharedProps.AppearancesSmall.Appearance = Appearance23
        ButtonTool100.SharedProps.Caption = "&Gestione"
        Appearance24.Image = CType(ResourceManager.GetObject("Appearance24.Image"), Object)
        ButtonTool101.SharedProps.AppearancesSmall.Appearance = Appearance24
        ButtonTool101.SharedProps.Caption = "Gestione segnalazioni"
        Appearance25.Image = CType(ResourceManager.GetObject("Appearance25.Image"), Object)
        ButtonTool102.SharedProps.AppearancesSmall.Appearance = Appearance25
        ButtonTool102.SharedProps.Caption = "Avvisi"
        Appearance26.Image = CType(ResourceManager.GetObject("Appearance26.Image"), Object)
        ButtonTool103.SharedProps.AppearancesSmall.Appearance = Appearance26
        ButtonTool103.SharedProps.Caption = "Domande frequenti"
        ButtonTool103.SharedProps.Visible = False
        Appearance27.Image = CType(ResourceManager.GetObject("Appearance27.Image"), Object)
        ButtonTool104.SharedProps.AppearancesSmall.Appearance = Appearance27
        ButtonTool104.SharedProps.Caption = "Ultimi aggiornamenti"
        PopupMenuTool35.SharedProps.Caption = "Black List"
        PopupMenuTool35.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool105})
        Appearance28.Image = CType(ResourceManager.GetObject("Appearance28.Image"), Object)
        ButtonTool106.SharedProps.AppearancesSmall.Appearance = Appearance28
        ButtonTool106.SharedProps.Caption = "Controllo Black List"
        ButtonTool106.SharedProps.ToolTipText = "Controllo Black List"
        Me.UltraToolbarsManager1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool27, PopupMenuTool28, MDIWindowListTool2, ButtonTool69, ButtonTool70, ButtonTool71, PopupMenuTool29, ButtonTool74, PopupMenuTool30, ButtonTool77, PopupMenuTool31, ButtonTool80, ButtonTool81, ButtonTool82, ButtonTool83, ButtonTool84, ButtonTool85, ButtonTool86, ButtonTool87, ButtonTool88, PopupMenuTool32, ButtonTool93, PopupMenuTool33, ButtonTool96, ButtonTool97, ButtonTool98, PopupMenuTool34, ButtonTool100, ButtonTool101, ButtonTool102, ButtonTool103, ButtonTool104, PopupMenuTool35, ButtonTool106})
        '
        '_Main_Toolbars_Dock_Area_Left
        '
        Me._Main_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Main_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._Main_Toolbars_Dock_Area_Left.Name = "_Main_Toolbars_Dock_Area_Left"
        Me._Main_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 351)
        Me._Main_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_Main_Toolbars_Dock_Area_Right
        '
        Me._Main_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Main_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(780, 50)
        Me._Main_Toolbars_Dock_Area_Right.Name = "_Main_Toolbars_Dock_Area_Right"
        Me._Main_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 351)
        Me._Main_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_Main_Toolbars_Dock_Area_Top
        '
        Me._Main_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Main_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Main_Toolbars_Dock_Area_Top.Name = "_Main_Toolbars_Dock_Area_Top"
        Me._Main_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(780, 50)
        Me._Main_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_Main_Toolbars_Dock_Area_Bottom
        '
        Me._Main_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Main_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 401)
        Me._Main_Toolbars_Dock_Area_Bottom.Name = "_Main_Toolbars_Dock_Area_Bottom"
        Me._Main_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(780, 0)
        Me._Main_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 700
        '
        'VersioneLiveUpdateOnLine
        '
        Me.VersioneLiveUpdateOnLine.Location = New System.Drawing.Point(4, 54)
        Me.VersioneLiveUpdateOnLine.Name = "VersioneLiveUpdateOnLine"
        Me.VersioneLiveUpdateOnLine.Size = New System.Drawing.Size(48, 20)
        Me.VersioneLiveUpdateOnLine.TabIndex = 0
        Me.VersioneLiveUpdateOnLine.Visible = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.VersioneLiveUpdateOnLine)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.UltraStatusBar1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Index)
        Me.IsMdiContainer = True
        Me.Name = "Main"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Software Antiriciclaggio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _Main_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Main_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Main_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Main_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents UltraStatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Public WithEvents VersioneLiveUpdateOnLine As System.Windows.Forms.TextBox
End Class
