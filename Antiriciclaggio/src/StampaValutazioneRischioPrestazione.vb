' Holds the shared state for printing this risk assessment (a print dialog, one Stampa helper, a
' recordset, layout measures and running counters) and sends field cleaning and writing through
' that single Stampa instance.
Partial Module StampaValutazioneRischioPrestazione
#Region " Variabili "
    Private PD As New PrintDialog
    Private Stampa As New Stampa
    Private rcNominativi As CometaClass.Recordset


    Private AltezzaRiga As Integer = 240
    Private AltezzaPiede As Integer = 720, MargineBot As Integer = 600, MargineTop As Integer = 200, MargineLeft As Integer = 200
    ''' <summary>
    ''' Page count starts at 1, so the first page counts before any page is printed.
    ''' </summary>
    Private Pagine As Integer = 1
    Private Indice1 As Short = 0
    Private Stampato As Boolean = False
    Private Stampato2 As Boolean = False
    Private totalePrestazione As Integer = 0
    Private TotaleNominativi As Integer = 0, arrComodoTotali() As Long, Label2 As String = "", strClienti As String = "", strVenditori As String = "", DataPrestazione As Object = "", _AcquirenteLocatore As Boolean
    Private PrimoGiro As Boolean = True


#End Region


    ''' <summary>
    ''' The .2 and .5 parts call these unqualified; they are the module's Stampa instance at work.
    ''' </summary>
    Private Function pulisci(ByRef c As campo_stampa)
        Return Stampa.pulisci(c)
    End Function

    ''' <summary>
    ''' No return type is declared, so whatever Stampa.scrivi returns comes back as Object.
    ''' </summary>
    Private Function scrivi(ByVal c As campo_stampa, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Return Stampa.scrivi(c, e)
    End Function

End Module
