Imports System.Runtime.InteropServices
Imports CometaClass

Public Class GuidaRapida
    Implements ISupportPrint

    Private Declare Ansi Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

    Public Sub New()
        InitializeComponent()
        rtfPrintDocument = New RichTextPrintDocument(components)
        ' This is the document exposed through ISupportPrint.PrintDocument and used by both the
        ' preview and print dialogs.
        rtfPrintDocument.RichTextBox = RichTextBox1
    End Sub

    ''' <summary>
    ''' Activated fires every time the window regains focus, so focus returns to Chiudi each time.
    ''' </summary>
    Private Sub GuidaRapida_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            Application.DoEvents()
            Comparire(Me, 1)
            Me.BTNChiudi.Focus()
        Catch ex As Exception
            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()
        End Try
    End Sub

    Private Sub GuidaRapida_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ''Aggiorno la tabella utenti
            If NoAvvio.Checked = True Then
                Dim Utenti As Tabella
                Utenti = DBMain.OpenTable("Utenti", "")
                Utenti.Index = "Primarykey"
                ' If no user row matches IDLoggato, nothing is saved, but the table is still
                ' closed.
                Utenti.Seek("=", IDLoggato)
                If Not Utenti.NoMatch Then
                    Utenti.Edit()
                    Utenti("GuidaRapida") = EnumMostraGuida.No
                    Utenti.Update()
                End If
                Utenti.Close()
                Utenti = Nothing
            End If

        Catch ex As Exception

            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()

        End Try
    End Sub

    Private Sub GuidaRapida_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Documento = System.IO.Path.Combine(Application.StartupPath, "ManualeUso.rtf")

            ' A missing manual leaves the window empty without any message. StampaGuidaRapida
            ' repeats this check and then prints nothing.
            If Not System.IO.File.Exists(Documento) Then
                Exit Sub
            End If


            Me.RichTextBox1.LoadFile(Documento, RichTextBoxStreamType.RichText)

        Catch ex As Exception
            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()
        End Try

    End Sub

    Private Sub BTNStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNStampa.Click
        Try

            StampaGuidaRapida()

        Catch ex As Exception
            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()
        End Try
    End Sub

    Private Sub BTNChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNChiudi.Click
        Try

            Me.Close()

        Catch ex As Exception
            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()
        End Try
    End Sub

    Private Sub StampaGuidaRapida()
        Try
            If Not System.IO.File.Exists(Documento) Then
                Exit Sub
            End If


            ' The position is reset on every print, so each preview starts again from the first
            ' character.
            StartPosInRTFBox = 0
            StopPosInRTFBox = Me.RichTextBox1.TextLength

            UltraPrintPreviewDialog1.Document = Me.PrintDocument
            PrintDialog.Document = Me.PrintDocument
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            ' The document is detached after the preview closes so that the dialog no longer holds
            ' it.
            UltraPrintPreviewDialog1.Document = Nothing

        Catch ex As Exception
            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()
        End Try
    End Sub
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            StartPosInRTFBox = Print(StartPosInRTFBox, StopPosInRTFBox, e)

            ' Pages keep coming while unprinted text remains. With an empty box, 0 < 0 is False
            ' and a single page is produced.
            If StartPosInRTFBox < StopPosInRTFBox Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If

        Catch ex As Exception

            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()

        End Try
    End Sub
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure CHARRANGE
        Public cpMin As Integer         'Min = primo carattere.
        Public cpMax As Integer         'Max = ultimo carattere.
    End Structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure FORMATRANGE
        Public hdc As IntPtr            'hdc = DC del dispositivo su cui si verificherà l'output
        Public hdcTarget As IntPtr      'hdcTarget = DC obiettivo (dispositivo) usato per determinare il rendering dell'output.
        Public rc As RECT               'rc = area su cui il testo verrà formattato e visualizzato. 
        Public rcPage As RECT           'rcPage = area che definisce i margini della pagina. il testo non potrà essere formattato all'esterno di quest'area.
        Public chrg As CHARRANGE        'chrg = intervallo di caratteri che indica quale parte del richtextbox verrà utilizzata per il testo
    End Structure
    Private WithEvents rtfPrintDocument As RichTextPrintDocument
    ''' <summary>
    ''' MarginBounds is in hundredths of an inch, while EM_FORMATRANGE wants twips (1440 per inch),
    ''' so 1440 / 100 = 14.4. For example, a 1-inch top margin of 100 becomes 1440.
    ''' </summary>
    Const AnInch As Single = 14.4
    Private PrintDialog As New PrintDialog
    Private Documento As String
    Private StartPosInRTFBox As Integer
    Private StopPosInRTFBox As Integer
    Private SomePagesActive As Boolean = False
    Private PageCounter As Integer = 1
    Private Loopmore As Boolean = False
    Private FromPage As Integer = 0
    Private ToPage As Integer = 0

    ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument _
    Implements ISupportPrint.PrintDocument
        Get
            Return rtfPrintDocument
        End Get
    End Property
    Public Function Print(ByVal charFrom As Integer, _
    ByVal charTo As Integer, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    As Integer

        Try
            Dim chrg As CHARRANGE               'Intervallo dei caratteri da renderizzare per la pagina corrente
            Dim rc As RECT                      'Rettangolo che contiene la parte rettangolare da renderizzare per la pagina corrente

            Do
                'Seleziona l'intervallo di testo da renderizzare per lo spool e il rendering.:
                chrg.cpMin = StartPosInRTFBox
                chrg.cpMax = StopPosInRTFBox

                'Definisce la rettangolo da renderizzare. Usiamo margini uniformi..
                'Le coordinate per le varie API sono dierenziare dai normali coordinate del 
                'System.Drawing.Graphics. 1440. L'API prende blocchi di pixel (1440 per pollice). 
                'Quindi un normale inch = 1440 pixels. Noiamo quindi che utilizziamo la composta costante
                'AnInch= 14.4
                rc.Top = CType((e.MarginBounds.Top * AnInch), Integer)
                rc.Bottom = CType((e.MarginBounds.Bottom * AnInch), Integer)
                rc.Left = CType((e.MarginBounds.Left * AnInch), Integer)
                rc.Right = CType((e.MarginBounds.Right * AnInch), Integer)

                'Seleziona L'handle di input del contesto della stampante dai parametri display
                Dim hdc As IntPtr = e.Graphics.GetHdc
                Dim fmtRange As FORMATRANGE
                fmtRange.chrg = chrg                    'Definisce le proprietà dell'intervallo
                fmtRange.hdc = hdc                      'Contesto della stampante/dispositivo
                fmtRange.hdcTarget = hdc                'Contesto della stampante
                fmtRange.rc = rc                        'Dimensioni del rettangolo
                fmtRange.rcPage = rc                    'dimensioni del rettangolo della pagina


                'Determina dove termina l'ultimo carattere (nella corrente pagina)
                Dim res As IntPtr = IntPtr.Zero
                Dim wpar As New IntPtr(1) 'Messaggio che viene inviato 
                Dim lpar As New IntPtr(0)  'Puntatore a una struttura FORMATRANGE

                'IMPOSTA IL FLAG PER STAMPARE SOLTANTO LE PAGINE SELEZIONATE

                'Leggi il valore di SomePagAct
                If (SomePagesActive = True) Then
                    If (PageCounter < FromPage) Then
                        'se la PageCounter ha ancora un valore minore della pagina iniziale...
                        wpar = 0
                        ' While Loopmore stays True, the Do loop formats further pages inside the
                        ' same PrintPage event. This lets the skipped pages take no sheet.
                        Loopmore = True
                    Else
                        wpar = 1
                        Loopmore = False
                    End If

                    ' Setta EM_FORMATRANGE messaggio per determinare la parte da stampare
                    'e stampa l'ultimo carattere 
                    If PageCounter = FromPage Then
                        ' Message 1081 is EM_FORMATRANGE. With lParam 0 it only frees the
                        ' formatting data the control has cached, and this happens once, when the
                        ' first requested page is reached.
                        res = SendMessage(Me.RichTextBox1.Handle, 1081, 0, 0)
                    End If
                End If

                'Scrive informazioni nel formattatore di struttura
                lpar = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(fmtRange))
                ' False is correct here because the block was just allocated and holds no earlier
                ' structure to free.
                System.Runtime.InteropServices.Marshal.StructureToPtr(fmtRange, lpar, False)

                ' A nonzero wpar draws the range on hdc. A zero wpar only measures it, so the
                ' pages before FromPage move the character position without printing anything.
                res = SendMessage(Me.RichTextBox1.Handle, 1081, wpar, lpar)

                'Dealloca la memoria
                System.Runtime.InteropServices.Marshal.FreeCoTaskMem(lpar)

                'Rilascio dell'handle del dispositivo grafico
                e.Graphics.ReleaseHdc(hdc)

                ' The result is the index of the first character that did not fit, which becomes
                ' the starting point of the next page.
                charFrom = CType(res.ToInt32, Integer)

                'Aggiorna il Caracter Pointer con l'ultimo carattere mostrato
                StartPosInRTFBox = charFrom

                'CONTROLLA SE NON CI SIANO PIÙ PAGINE DA STAMPARE
                If SomePagesActive = True Then
                    If PageCounter = ToPage Then
                        ' Setting the stop to the current position makes PrintDoc_PrintPage see
                        ' Start >= Stop and end the job after ToPage.
                        StopPosInRTFBox = charFrom
                    End If
                End If


                PageCounter = PageCounter + 1
            Loop While Loopmore = True

            Return charFrom

        Catch ex As Exception
            Dim myerr As New Errore
            myerr.ex = ex
            myerr.ShowDialog()
        End Try

    End Function


End Class
