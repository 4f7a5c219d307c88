' Form for one collaborator row in the Collaboratori table, used to insert, change or only view
' it. The caller sets EditMode, which puts a prefix on the caption, and then calls Edit or View.
' These load the row whose key is kept in IDCollaboratore and point the attachments control at
' that key with type "COL". Saving through the toolbar reuses that key, or in AddNew mode derives
' a new one from the highest Codice, and writes every field back. It then registers the
' attachments and refreshes the collaborator list form when it is open. Each handler shows its
' errors in an Errore dialog instead of letting them propagate.
Partial Public Class Collaboratore
    Public Chiusa As Boolean
    ''' <summary>
    ''' Key of the collaborator: set by Edit from its argument, or by a save in AddNew mode to the
    ''' next Codice.
    ''' </summary>
    Public IDCollaboratore As Long

    Public Sub New()
        InitializeComponent()
        ' The save button is subscribed here instead of through a Handles clause, unlike the close
        ' button and Load.
        AddHandler TSBRegistra.Click, AddressOf TSBRegistra_Click
    End Sub

    Private mEditMode As DataEditMode
    Public Property EditMode() As DataEditMode
        Get
            EditMode = mEditMode
        End Get
        Set(ByVal Value As DataEditMode)

            Dim Ris As DataEditMode
            mEditMode = Value
            ' Each assignment puts a word in front of the current caption, so the mode is set
            ' once, before the form is shown; setting it twice would give two words, e.g.
            ' "Variazione Inserimento".
            Select Case mEditMode
                Case DataEditMode.AddNew
                    Me.Text = "Inserimento" & Space(1) & Me.Text
                Case DataEditMode.Edit
                    Me.Text = "Variazione" & Space(1) & Me.Text
                Case DataEditMode.None
                    Me.Text = "Visualizzazione" & Space(1) & Me.Text
            End Select
        End Set
    End Property
    Enum DataEditMode
        None
        Edit
        AddNew
    End Enum
    Public Function Edit(ByVal ID As Long) As Boolean
        Dim oldcursor As Cursor = Cursor.Current
        Dim d As CometaClass.Tabella = Nothing
        Try

            oldcursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            IDCollaboratore = ID
            ' The attachments control gets the same key and the type "COL" before the row is read,
            ' so it and the fields refer to one record.
            Allegati1.IdNominativo = ID
            Allegati1.TipoGestione = "COL"
            d = DBMain.OpenTable("Collaboratori", "")
            d.Index = "Primarykey"
            d.Seek("=", IDCollaboratore, -1, -1, -1, -1, -1, -1, -1, -1, -1)
            ' Eof after the seek means no row has this key; the table is closed and the cursor
            ' restored before returning False.
            If d.Eof Then
                d.Close()
                d = Nothing
                Cursor.Current = oldcursor
                Return False
            End If
            ' Each text field goes through Convertnulls with "" as its fallback.
            Nome.Text = Convertnulls(d("Nome"), "")
            Cognome.Text = Convertnulls(d("Cognome"), "")
            Indirizzo.Text = Convertnulls(d("Indirizzo"), "")
            Mansione.Text = Convertnulls(d("Mansione"), "")
            Telefono1.Text = Convertnulls(d("Telefono1"), "")
            Telefono2.Text = Convertnulls(d("Telefono2"), "")
            Cellulare.Text = Convertnulls(d("Cellulare"), "")
            Fax.Text = Convertnulls(d("Fax"), "")
            EMAIL.Text = Convertnulls(d("Email"), "")
            IscrizioneAlbo.Text = Convertnulls(d("IscrizioneAlbo"), "")
            ' The box is checked only when the stored value equals True.
            If d("AbilitatoIdentificazione") = True Then
                AbilitatoIdentificazione.Checked = True
            Else
                AbilitatoIdentificazione.Checked = False
            End If
            Note.Text = Convertnulls(d("Note"), "")


            d.Close()
            d = Nothing

            Cursor.Current = oldcursor

            Return True

        Catch ex As Exception
            ' On failure the table is closed and the cursor restored, and the function ends with
            ' its default result, False.
            If d IsNot Nothing Then d.Close()
            Cursor.Current = oldcursor
            Dim dErr As New Errore
            dErr.ex = ex
            dErr.ShowDialog()
        End Try

    End Function
    ''' <summary>
    ''' Loads through Edit and stops with False if the row is missing. It then passes every control
    ''' of the form and of GBPrincipale to InitControl, hides the save button and its separator, and
    ''' switches the attachments to view mode.
    ''' </summary>
    Public Function View(ByVal ID As Long) As Boolean
        Try
            View = Edit(ID)
            If View = False Then Return False
            Dim C As Object
            For Each C In Me.Controls
                InitControl(C)
            Next
            For Each C In GBPrincipale.Controls
                InitControl(C)
            Next
            TSBRegistra.Visible = False
            ToolStripSeparator1.Visible = False
            Allegati1.Visualizzazione()
            View = True
        Catch ex As Exception
            Dim d As New Errore
            d.ex = ex
            d.ShowDialog()
        End Try
    End Function

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim d As New Errore
            d.ex = ex
            d.ShowDialog()
        End Try
    End Sub

    Private Sub Collaboratore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ScaleMe(Me)
            CenterObject(UltraTabControl1, Me.Bounds.Size)
            HelpProvider1.HelpNamespace = IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 1040)
            ' TopicId makes the help keyword be read as a topic id within the file built from
            ' DirHelp.
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            ' Only a new record starts with the focus on Nome.
            If EditMode = DataEditMode.AddNew Then Nome.Select()
            Allegati1.ScaleMe()

        Catch ex As Exception
            Dim d As New Errore
            d.ex = ex
            d.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the fields to Collaboratori: a new row numbered after the highest Codice, or the row
    ''' loaded by Edit. The attachments are then registered under the code, the open list is
    ''' refilled and the form closes.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim d As CometaClass.Tabella
            d = DBMain.OpenTable("Collaboratori", "")
            d.Index = "Primarykey"
            If EditMode = DataEditMode.AddNew Then
                Dim Ultimo As CometaClass.Recordset = DBMain.OpenRecordset("SELECT MAX(Codice) FROM Collaboratori", "")
                ' MAX(Codice) is null on an empty table and Convertnulls turns it into 0, so the
                ' first code is 1; with a highest code of 41 the new one is 42.
                IDCollaboratore = Convertnulls(Ultimo(0), 0) + 1
                Ultimo.Close()
                d.AddNew()
                d("Codice") = IDCollaboratore
            Else
                ' In Edit and None modes, the row loaded by Edit is found again by IDCollaboratore
                ' and changed in place.
                d.Seek("=", IDCollaboratore)
                d.Edit()
            End If
            d("Nome") = Nome.Text
            d("Cognome") = Cognome.Text
            d("Indirizzo") = Indirizzo.Text
            d("Mansione") = Mansione.Text
            d("Telefono1") = Telefono1.Text
            d("Telefono2") = Telefono2.Text
            d("Cellulare") = Cellulare.Text
            d("Fax") = Fax.Text
            d("Email") = EMAIL.Text
            d("IscrizioneAlbo") = IscrizioneAlbo.Text
            d("AbilitatoIdentificazione") = AbilitatoIdentificazione.Checked
            d("Note") = Note.Text
            d.Update()
            d.Close()
            d = Nothing
            ' Attachments are registered after Update, with the key just written, so in AddNew
            ' mode they use the newly derived Codice.
            Allegati1.Registra(IDCollaboratore, "COL")
            ' The list is refilled only when that form exists and its Chiusa flag is False.
            If Not frmCollaboratori Is Nothing AndAlso Not frmCollaboratori.Chiusa Then frmCollaboratori.RiempiGrid()
            Me.Close()
        Catch ex As Exception
            Dim d As New Errore
            d.ex = ex
            d.ShowDialog()
            d.Dispose()
        End Try
    End Sub

End Class
