' Prints the detail of the latest black-list search one PrintPage event at a time, with the caller
' passing the form, the detail rows and the event arguments to EseguiStampaDettaglioBlackList for
' every page. That routine draws the header block only on a job's first page. It then draws one
' Dettaglio_Scheda row per record until the page is full, or a single negative-result line when no
' rows were supplied, and finally draws the footer. The module-level fields Indice1, Stampato and
' Pagine carry the next record, the header state and the page number from one event to the next,
' and are reset once HasMorePages is left False. Each printed element is described in a
' campo_stampa record and handed to Stampa.scrivi, while vertical placement flows through the Y
' value that each helper receives ByRef and advances.
Imports System
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms

Imports Infragistics.Win.UltraWinEditors

Module StampaDettaglioBlackList

    Private PD As New PrintDialog
    ''' <summary>
    ''' Shared drawing helper: each element below is passed to pulisci, filled in and then passed to
    ''' scrivi together with the page's event arguments.
    ''' </summary>
    Private Stampa As New Stampa
    ''' <summary>
    ''' Recomputed on every page from PageBounds, in the same units as Y and the layout constants
    ''' below.
    ''' </summary>
    Private AltezzaPagina As Integer

    ''' <summary>
    ''' A 240 row slot, a 720 footer band and a 600 bottom margin together form the space that must
    ''' stay free below Y before another record is allowed on the page.
    ''' </summary>
    Private AltezzaRiga As Integer = 240
    Private AltezzaPiede As Integer = 720
    Private MargineBot As Integer = 600
    ''' <summary>
    ''' MargineTop is where Y starts on every page; MargineLeft shifts every x-position through
    ''' MargineAnteprima.
    ''' </summary>
    Private MargineTop As Integer = 200
    Private MargineLeft As Integer = 200
    ''' <summary>
    ''' Page number printed in the footer; it is increased after each page that has a successor and
    ''' set back to 1 after the last page.
    ''' </summary>
    Private Pagine As Integer = 1
    ''' <summary>
    ''' True once the header has been drawn in the current job, so the pages after the first start
    ''' straight with records.
    ''' </summary>
    Private Stampato As Boolean = False
    Private FlagAnteprima As Boolean
    ''' <summary>
    ''' Holds MargineLeft as the text "200"; sums such as 1900d + MargineAnteprima convert it back
    ''' to a number, so every x-position is shifted right by 200.
    ''' </summary>
    Private MargineAnteprima As String

    ''' <summary>
    ''' Overwritten on every page from the caller's arguments; the header reads the form, and
    ''' arrDati being Nothing selects the negative-result layout.
    ''' </summary>
    Private frmBlackList As BlackList
    Private arrDati() As ServizioBlackList.Struttura_Dettaglio
    ''' <summary>
    ''' Index of the first record not yet printed; being module-level, it lets each page resume
    ''' where the previous one stopped.
    ''' </summary>
    Private Indice1 As Int16 = 0

    ''' <summary>
    ''' Handles one page of the job. It must receive the same form and data on every page, because
    ''' the position reached in Dati is kept in Indice1 and not passed in.
    ''' </summary>
    Sub EseguiStampaDettaglioBlackList(ByVal BlackList As BlackList, ByVal Dati() As ServizioBlackList.Struttura_Dettaglio, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim c As Int16
        Dim riga As Int16

        Try
            frmBlackList = BlackList
            arrDati = Dati
            MargineAnteprima = MargineLeft
            ' Y is Int16 but the helpers take it ByRef as Int64, so VB copies it in and writes the
            ' result back after each call; positions must therefore stay within 32767.
            Dim Y As Int16 = MargineTop

            ' PageBounds is in hundredths of an inch, and times 14.4 gives 1/1440 inch: a height
            ' of 1100 (11 inches) becomes 15840.
            AltezzaPagina = e.PageBounds.Height * 14.4

            If Stampato = False Then
                ' The header moves Y below its block: from Y = 200 with data it comes back as 2 ×
                ' 200 + 1440 = 1840.
                c = Testata_Scheda(Y, e)
                Stampato = True
            End If

            If arrDati IsNot Nothing Then
                ' Each record adds 420 to Y. On a 15840 page the stop test fires once Y exceeds
                ' 15840 − 600 − 720 − 240 = 14280, so starting from 1840 it fires after 30
                ' records, at Y = 14440.
                For riga = Indice1 To arrDati.Length - 1
                    Dettaglio_Scheda(Y, e, arrDati(riga))

                    ' Tested after drawing, so the next record is started only if its slot, the
                    ' footer band and the bottom margin still fit below Y.
                    If AltezzaPagina < Y + MargineBot + AltezzaPiede + AltezzaRiga Then
                        Indice1 = riga + 1
                        e.HasMorePages = True
                        Exit For
                    End If

                Next

                ' After Exit For this repeats the value set inside the loop. After a full pass,
                ' riga is one past the last index, so Indice1 becomes Length + 1 and the test
                ' below treats the data as finished. If the stop test fired on the very last
                ' record, Indice1 equals Length and the test below turns HasMorePages back to
                ' False.
                Indice1 = riga + 1

            Else
                ' Nothing means no matches were returned, so one explanatory line replaces the
                ' records.
                Dettaglio_Scheda_Vuoto(Y, e)

            End If

            ' The same limit as in the loop, while rows remain, decides whether another page follows.
            ' On the last page the job state is reset so the next print starts from row 0 with a header.
            If (arrDati Is Nothing OrElse Indice1 < arrDati.Length) AndAlso AltezzaPagina < Y + MargineBot + AltezzaPiede + AltezzaRiga Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                Indice1 = 0
                Stampato = False
            End If

            ' The footer is anchored to the page bottom, not to where the records ended: 15840 −
            ' 720 − 600 = 14520, with its rule drawn at 14880 and its text at 15000.
            Y = AltezzaPagina - AltezzaPiede - MargineBot

            Piede_Scheda(Y, e)

            ' Pagine changes only after Piede_Scheda has printed it, so each footer shows the
            ' number of the page being drawn.
            If e.HasMorePages = False Then
                Pagine = 1
            Else
                Pagine = Pagine + 1
            End If

            ' INSERITO PER LA DEMO *********************************
            If Demo Then
                ' When the global Demo flag is set, every page also gets a VD field carrying the
                ' demonstration notice.
                Dim campo As campo_stampa
                c = Stampa.pulisci(campo)

                campo.tipo = "VD"
                campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo, e)
            End If
            ' ****************************************************

        Catch ex1 As Exception
            ' The error is shown modally in the Errore form and not rethrown, so the handler
            ' returns with the HasMorePages value and module state set before the failure.
            Dim f As New Errore
            f.ex = ex1
            f.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Draws the header block starting at salvay and moves salvay below it. With results it shows
    ''' the list of the selected row and that list's update date; without results it shows all three
    ''' lists with their dates. Callers rely only on the ByRef salvay, since no value is returned.
    ''' </summary>
    Private Function Testata_Scheda(ByRef salvay As Int64, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim a As Object
        Dim campo As campo_stampa
        Dim DataAggiornamento As Date

        Try
            a = Stampa.pulisci(campo)

            campo.tipo = "IP"
            campo.fontn = "1"
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0d + MargineAnteprima
            campo.posy = 60 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "C"

            ' The title carries the stored time of the last search; the selected row's ID is
            ' appended only when it is not blank after trailing spaces are trimmed.
            campo.valore = "ESITO RICERCA DEL " & Format(frmBlackList.DataOraUltimaRicerca, "dd/MM/yyyy HH:mm:ss")
            If frmBlackList.RigaSelezionata("ID").Value.ToString.TrimEnd.Length > 0 Then
                campo.valore = campo.valore & " - ID: " & frmBlackList.RigaSelezionata("ID").Value
            End If

            campo.retino = "S"

            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0d + MargineAnteprima
            campo.posy = 600 + salvay
            campo.lar = 1800
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Parametro di ricerca:"
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            ' The value column starts 1900 right of the margin, just past the 1800-wide label.
            campo.posx = 1900d + MargineAnteprima
            campo.posy = 600 + salvay
            campo.lar = 8500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' When ParametroUltimaRicerca is exactly "NO", the text of TSTNominativo is printed;
            ' any other value prints TSTNDoc. Both have trailing spaces removed.
            If frmBlackList.ParametroUltimaRicerca = "NO" Then
                campo.valore = frmBlackList.TSTNominativo.Text.TrimEnd
            Else
                campo.valore = frmBlackList.TSTNDoc.Text.TrimEnd
            End If
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0d + MargineAnteprima
            campo.posy = 960 + salvay
            campo.lar = 600
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Lista:"
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            ' With results, one line shows the list of the selected grid row. Without them, the
            ' three lists fill rows 960, 1200 and 1440 below salvay.
            If Not (arrDati Is Nothing) Then
                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 700d + MargineAnteprima
                campo.posy = 960 + salvay
                campo.lar = 3600
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                ' Compared as stored, unlike the upper-cased date lookup below, so any code other
                ' than exactly UE, USA or TALEB sets no list name.
                Select Case frmBlackList.RigaSelezionata("Lista").Value
                    Case "UE"
                        campo.valore = "UNIONE EUROPEA"
                    Case "USA"
                        campo.valore = "DIPARTIMENTO DEL TESORO USA"
                    Case "TALEB"
                        campo.valore = "TALEBANI ALQAIDA"
                End Select
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 4500d + MargineAnteprima
                campo.posy = 960 + salvay
                campo.lar = 2000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Ultimo aggiornamento:"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 6600d + MargineAnteprima
                campo.posy = 960 + salvay
                campo.lar = 1500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                ' Upper-cased before matching; an unmatched code leaves DataAggiornamento at the
                ' default Date, which prints as 01/01/0001.
                Dim Lista As String = frmBlackList.RigaSelezionata("Lista").Value.ToString.ToUpper
                Select Case Lista
                    Case "UE"
                        DataAggiornamento = frmBlackList.UltimoAggiornamentoEU
                    Case "USA"
                        DataAggiornamento = frmBlackList.UltimoAggiornamentoUSA
                    Case "TALEB"
                        DataAggiornamento = frmBlackList.UltimoAggiornamentoTALEB
                End Select
                campo.valore = Format(DataAggiornamento, "dd/MM/yyyy")
                campo.retino = "N"
                Stampa.scrivi(campo, e)
            Else
                ' Without results every list is shown with its own update date, in the fixed order
                ' EU, USA, TALEB.
                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 700d + MargineAnteprima
                campo.posy = 960 + salvay
                campo.lar = 3600
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "UNIONE EUROPEA"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 4500d + MargineAnteprima
                campo.posy = 960 + salvay
                campo.lar = 2000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Ultimo aggiornamento:"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 6600d + MargineAnteprima
                campo.posy = 960 + salvay
                campo.lar = 1500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = Format(frmBlackList.UltimoAggiornamentoEU, "dd/MM/yyyy")
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 700d + MargineAnteprima
                campo.posy = 1200 + salvay
                campo.lar = 3600
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "DIPARTIMENTO DEL TESORO USA"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 4500d + MargineAnteprima
                campo.posy = 1200 + salvay
                campo.lar = 2000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Ultimo aggiornamento:"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 6600d + MargineAnteprima
                campo.posy = 1200 + salvay
                campo.lar = 1500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = Format(frmBlackList.UltimoAggiornamentoUSA, "dd/MM/yyyy")
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 700d + MargineAnteprima
                campo.posy = 1440 + salvay
                campo.lar = 3600
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "TALEBANI ALQAIDA"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 4500d + MargineAnteprima
                campo.posy = 1440 + salvay
                campo.lar = 2000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Ultimo aggiornamento:"
                campo.retino = "N"
                Stampa.scrivi(campo, e)

                a = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 6600d + MargineAnteprima
                campo.posy = 1440 + salvay
                campo.lar = 1500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = Format(frmBlackList.UltimoAggiornamentoTALEB, "dd/MM/yyyy")
                campo.retino = "N"
                Stampa.scrivi(campo, e)

            End If

            ' The PO record marks the bottom of the block: 1440 below salvay, or 1920 when the
            ' three-list layout was drawn.
            a = Stampa.pulisci(campo)
            campo.posy = 1440 + salvay
            If arrDati Is Nothing Then
                campo.posy += 480
            End If
            campo.tipo = "PO"
            Stampa.scrivi(campo, e)

            ' campo.posy already includes salvay, so the new value is 2 × salvay + 1440 (or +
            ' 1920). Starting from 200, that gives 1840 with results and 2320 without.
            salvay = salvay + campo.posy

        Catch ex1 As Exception
            Dim f As New Errore
            f.ex = ex1
            f.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Draws one record as a title/value line with a rule beneath it, then advances salvay by 420.
    ''' The 1500-wide title column and the 9150-wide value column together fill the same 10650 width
    ''' as the rule and the header bar.
    ''' </summary>
    Private Function Dettaglio_Scheda(ByRef salvay As Int64, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal Dato As ServizioBlackList.Struttura_Dettaglio)
        Dim a As Object
        Dim campo As campo_stampa

        Try

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0d + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' The title is printed upper-cased; the value is printed as supplied, in bold.
            campo.valore = Dato.Titolo.ToUpper
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 1500d + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 9150
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Dato.Valore
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            ' A zero-height LI record: a horizontal rule 300 below the text line, across the full
            ' 10650 width.
            campo.tipo = "LI"
            campo.posx = 0d + MargineAnteprima
            campo.posy = 300 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.posy = 420 + salvay
            campo.tipo = "PO"
            Stampa.scrivi(campo, e)

            ' Unlike the header, the new Y is the PO position itself, 420 below the old salvay,
            ' which is the per-record step that the caller's page-fit test counts on.
            salvay = campo.posy

        Catch ex1 As Exception
            Dim f As New Errore
            f.ex = ex1
            f.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Prints the negative-result message in the value column, 1500 right of the margin, and
    ''' advances salvay by 420 like one record, so the caller's page-fit test behaves the same way.
    ''' </summary>
    Private Function Dettaglio_Scheda_Vuoto(ByRef salvay As Int64, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim a As Object
        Dim campo As campo_stampa

        Try


            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 1500d + MargineAnteprima
            campo.posy = 0 + salvay
            campo.lar = 9150
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "LA RICERCA HA AVUTO ESITO NEGATIVO IN TUTTE LE LISTE ANTITERRORISMO"
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)

            campo.posy = 420 + salvay
            campo.tipo = "PO"
            Stampa.scrivi(campo, e)

            salvay = campo.posy

        Catch ex1 As Exception
            Dim f As New Errore
            f.ex = ex1
            f.ShowDialog()
        End Try

    End Function


    ''' <summary>
    ''' Draws the footer relative to the salvay passed in, which the caller sets to the page bottom
    ''' minus footer and margin. It puts a rule at +360, then the text of Login.Società, the current
    ''' date, the short time and "Pagina n" on one line at +480.
    ''' </summary>
    Private Function Piede_Scheda(ByRef salvay As Int64, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim a As Object
        Dim campo As campo_stampa

        Try
            a = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0d + MargineAnteprima
            campo.posy = 360 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 113d + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 7000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "S"
            campo.valore = Login.Società.Text
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 6000d + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 1300
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "S"
            campo.valore = Format(Now, "dd/MM/yyyy")
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 8000d + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 900
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "S"
            campo.valore = Format(Now, "Short Time")
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9550d + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 1080
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "D"
            campo.valore = "Pagina " & Pagine
            Stampa.scrivi(campo, e)

            a = Stampa.pulisci(campo)
            ' Writes 0 back into the caller's Y through the ByRef copy-back; the caller does not
            ' read Y again on this page.
            salvay = 0

        Catch ex1 As Exception
            Dim f As New Errore
            f.ex = ex1
            f.ShowDialog()
        End Try

    End Function

End Module
