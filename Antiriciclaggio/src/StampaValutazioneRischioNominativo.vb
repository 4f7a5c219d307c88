' Prints a risk-evaluation sheet for a nominative, one PrintPage event at a time: a header page
' from Testata_Scheda_Nominativo, then a summary from
' Testata_Scheda_RiepilogoNominativiOperazione, with Piede_Scheda closing each page. The print
' engine calls EseguiStampaValutazioneRischioNominativo once per page, so module-level flags and
' totals carry progress between calls. The routine clears this state itself when the last page
' ends, and FineStampaStampaValutazioneRischioNominativo restores the layout defaults.
#Region "Imports"

Imports CometaClass.Funzioni
Imports CometaClass.Database
Imports CometaClass.Stampa
Imports System.Drawing.Printing
Imports System.Drawing
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports Antiriciclaggio.GestionePercorsi
Imports Antiriciclaggio.Module1
Imports Immagini
Imports Immagini.Img
Imports RALNEZO.Windows.Forms
Imports CometaClass

#End Region

Partial Module StampaValutazioneRischioNominativo

#Region " Variabili"

    Friend PD As New PrintDialog

    Private Stampa As New Stampa

    ''' <summary>
    ''' Layout measures use the same unit as AltezzaPagina: the page height in hundredths of an
    ''' inch, scaled by 14.4, which gives twips.
    ''' </summary>
    Private AltezzaRiga As Integer = 240
    Private AltezzaPiede As Integer = 720
    Private AltezzaPagina As Integer
    Private MargineBot As Integer = 600
    Private MargineTop As Integer = 200
    Private MargineLeft As Integer = 200
    Private FlagAnteprima As Boolean
    Private MargineAnteprima As String
    Private Provvisorio As Boolean
    Private Pagine As Integer = 1
    Private arrComodoTotali() As Long  ' 5 sono i tipi di operazione
    Private CompilataDa As Integer

    Dim rcNominativi As Recordset

    Private Indice1 As Short = 0
    ''' <summary>
    ''' Progress flags kept across PrintPage calls: Stampato marks the header as printed, Stampato1
    ''' False gives the header a page of its own, and Stampato2 False lets the summary print.
    ''' </summary>
    Private Stampato As Boolean = False
    Private Stampato1 As Boolean = False
    Private Stampato2 As Boolean = False

    Private Label2 As String = ""

    Private totaleNominativoOperazione As Integer = 0
    Private TotaleNominativo As Integer = 0
    Private Nome As String = ""
    Private Cognome As String = ""
    Private TipoNominativo As String = ""
    Private DesCompilataDa As String = ""

#End Region

    ''' <summary>
    ''' Restores start values for layout, page counter, flags and totals; assigning Nothing turns
    ''' the flags to False and the numbers to 0.
    ''' </summary>
    Public Sub FineStampaStampaValutazioneRischioNominativo()

        AltezzaRiga = 240
        AltezzaPiede = 720
        AltezzaPagina = Nothing
        MargineBot = 600
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = Nothing
        MargineAnteprima = Nothing
        Pagine = 1
        Indice1 = Nothing
        Stampato = Nothing
        Stampato1 = Nothing
        Stampato2 = Nothing
        Label2 = ""
        Nome = ""
        Cognome = ""
        TipoNominativo = ""
        TotaleNominativo = Nothing
        totaleNominativoOperazione = Nothing
        Provvisorio = Nothing
    End Sub

    Public Sub EseguiStampaValutazioneRischioNominativo(ByVal FlagProvvisorio As Boolean, ByVal Codice As Long, ByVal Progressivo As Long, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim c_Stampa As campo_stampa

        Try

            Dim X As Short, Y As Short

            MargineAnteprima = CStr(MargineLeft)
            Y = CShort(MargineTop)
            ' For example, an 11-inch page has a PageBounds.Height of 1100, which gives 15840.
            AltezzaPagina = e.PageBounds.Height * 14.4

            Provvisorio = FlagProvvisorio

            If Stampato = False Then

                TotaleNominativo = 0
                ' On the first call the header is drawn for Codice and Progressivo, starting from
                ' MargineTop.
                X = Testata_Scheda_Nominativo(FlagProvvisorio, Codice, Progressivo, TotaleNominativo, Y, e, Nome, Cognome, TipoNominativo)
                Stampato = True
                If Stampato1 = False Then
                    e.HasMorePages = True
                    ' Jumping past the fit check keeps the state as it is, so the next call goes
                    ' to the summary branch.
                    GoTo ControlloFinePagina
                End If
            ElseIf Stampato2 = False Then
                Testata_Scheda_RiepilogoNominativiOperazione(2, Y, e, Nome, Cognome, TipoNominativo, TotaleNominativo, totaleNominativoOperazione)
            End If

            ' The job ends only if 2720 units (bottom margin, footer and a 1400 reserve) fit below
            ' Y; that path clears all state for the next job.
            If AltezzaPagina >= Y + MargineBot + AltezzaPiede + 1400 Then
                e.HasMorePages = False
                Indice1 = 0
                Stampato = False
                Stampato1 = False
                Stampato2 = False

                Nome = ""
                Cognome = ""
                TipoNominativo = ""
                totaleNominativoOperazione = 0
                TotaleNominativo = 0

            Else : e.HasMorePages = True
            End If

ControlloFinePagina:

            ' The footer sits above the bottom margin, for example 15840 - 720 - 600 = 14520.
            Y = CShort(AltezzaPagina - AltezzaPiede - MargineBot)
            Piede_Scheda(Y, e)

            ' Pagine counts the pages of the current job and goes back to 1 after the last page.
            If e.HasMorePages = False Then Pagine = 1 Else Pagine += 1

            If Demo = True Then

                X = Stampa.pulisci(c_Stampa)
                c_Stampa.tipo = "VD"
                c_Stampa.valore = "Versione Dimostrativa"
                Stampa.scrivi(c_Stampa, e)

            End If


        Catch ex As Exception

            ' Any failure while drawing the page is shown in the Errore dialog instead of reaching
            ' the print engine.
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()

        End Try

    End Sub

End Module
