' Prints the summary page of the risk-assessment form for a set of clients, drawing every text
' item through Stampa.pulisci and Stampa.scrivi onto the page of the supplied PrintPageEventArgs.
' The page title depends on _AcquirenteLocatore, and the agency name and office town come from the
' Anadit and Comuni tables. The compiler's name comes from the logged-in row in Utenti. Each
' client gets a row with its score, then the scores are averaged and the average is marked against
' the low, medium and high bands. The vertical cursor salvay is passed ByRef and advanced as rows
' are added, so the caller can continue printing below this block.
Option Strict Off
Option Explicit On
Imports CometaClass
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Partial Module StampaValutazioneRischioPrestazione


    ''' <summary>
    ''' Draws the whole summary block for the clients in arrCliente, whose scores are read from
    ''' arrTotali at the same index, so arrTotali must be at least as long as arrCliente or the
    ''' exception handler below takes over. Every position is a fixed offset added to salvay, and on
    ''' return salvay holds the final position written by the closing item. As a side effect, the
    ''' sum of all scores is stored in TotaleNominativi.
    ''' </summary>
    Public Function Testata_Scheda_RiassuntivoMediaNominativi(ByVal FlagProvvisorio As Boolean, ByVal arrCliente() As Long, ByVal arrTotali() As Long, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim rsAnagrafica As Tabella = Nothing
        Dim rsUtente As Tabella = Nothing
        Dim rsComune As Tabella = Nothing
        Try
            Dim c As Object
            Dim campo_stampa As campo_stampa

            ' The cleared item is only given a type and font field before it is written, so it is
            ' emitted before any data is read, even when the function then exits early.
            c = Stampa.pulisci(campo_stampa)

            campo_stampa.tipo = "IP"
            campo_stampa.fontn = "1"

            Stampa.scrivi(campo_stampa, e)

            ' An empty Anadit table ends the function here, before anything else is drawn. The
            ' agency name and office town printed near the bottom are read from its first row.
            rsAnagrafica = New Tabella
            rsAnagrafica = dbmain.OpenTable("Anadit", "")
            rsAnagrafica.MoveFirst()
            If rsAnagrafica.Eof Then
                rsAnagrafica.Close()
                rsAnagrafica = Nothing
                Exit Function
            End If

            ' The Utenti row for Module1.IDLoggato supplies the compiler's name. If no row
            ' matches, both tables are closed and nothing more is printed.
            rsUtente = New Tabella
            rsUtente = dbmain.OpenTable("Utenti", "")
            rsUtente.Index = "Primarykey"
            rsUtente.Seek("=", Module1.IDLoggato, 1, -1, -1, -1, -1, -1, -1, -1, -1)
            If rsUtente.NoMatch Then
                rsUtente.Close()
                rsUtente = Nothing
                rsAnagrafica.Close()
                rsAnagrafica = Nothing
                Exit Function
            End If


            ' Each item follows the same pattern: clear the shared campo_stampa, set its position,
            ' size, font and text, then write it. Fields that are not set in that pass keep
            ' whatever value pulisci left in them.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 60 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "S"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "C"
            campo_stampa.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
            ' The title suffix is the only part of the heading that changes. It names the
            ' buyer/tenant side when _AcquirenteLocatore is True and the seller/landlord side
            ' otherwise.
            If _AcquirenteLocatore = True Then
                campo_stampa.valore = campo_stampa.valore & " (Acquirente / Conduttore)"
            Else
                campo_stampa.valore = campo_stampa.valore & " (Venditore / Locatore)"
            End If
            campo_stampa.retino = "S"

            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 540 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "S"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "C"
            campo_stampa.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO DEL NOMINATIVO"
            campo_stampa.retino = "N"
            Stampa.scrivi(campo_stampa, e)


            ' totale sums every score, and totalenomin counts only the non-zero ones. This lets
            ' clients with a zero score be left out of the average.
            Dim totale As Integer
            Dim totalenomin As Integer
            Dim media As Integer
            Dim i As Integer
            Dim rsCliente As Tabella
            totalenomin = 0
            totale = 0
            media = 0
            ' Each pass prints one client row at y = 1020 + salvay, then moves salvay down 240.
            ' For example, with two clients and salvay starting at 0, the rows land at 1020 and
            ' 1260 and salvay leaves the loop at 480.
            For i = 0 To arrCliente.Length - 1
                ' TrovaCliente returns an open table for the client id. It is closed right after
                ' its name fields are read, so only one client table is open at a time.
                rsCliente = TrovaCliente(arrCliente(i))

                c = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "LA"
                campo_stampa.posx = 0 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 5000
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "N"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 0
                campo_stampa.alt = 240
                ' A Tipo of "P", compared after upper-casing and with null treated as empty,
                ' prints the person's surname and first name. Any other value, including null,
                ' prints the two company-name fields instead.
                If UCase(Convertnulls(rsCliente.Campi("Tipo"), "")) = "P" Then
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "Totale valutazione rischio nominativo " & Convertnulls(rsCliente.Campi("Cognome"), "") & " " & Convertnulls(rsCliente.Campi("Nome"), "")
                Else
                    campo_stampa.alli = "S"
                    campo_stampa.valore = "Totale valutazione rischio società " & Convertnulls(rsCliente.Campi("RagioneSociale1"), "") & " " & Convertnulls(rsCliente.Campi("RagioneSociale2"), "")
                End If
                Stampa.scrivi(campo_stampa, e)

                rsCliente.Close()
                rsCliente = Nothing

                ' The score is printed at x = 6300, on the same line as the name, which is limited
                ' to a width of 5000.
                c = Stampa.pulisci(campo_stampa)
                campo_stampa.tipo = "TE"
                campo_stampa.posx = 6300 + MargineAnteprima
                campo_stampa.posy = 1020 + salvay
                campo_stampa.lar = 400
                campo_stampa.fontn = "Tahoma"
                campo_stampa.fonts = 10
                campo_stampa.fontb = "S"
                campo_stampa.fonti = "N"
                campo_stampa.fontu = "N"
                campo_stampa.cont = "N"
                campo_stampa.spessc = 1
                campo_stampa.alt = 240
                campo_stampa.alli = "S"
                campo_stampa.valore = Convertnulls(arrTotali(i), 0)
                Stampa.scrivi(campo_stampa, e)
                ' Only non-zero scores count toward the divisor of the average. They are still
                ' printed, and they still add to totale.
                If Convertnulls(arrTotali(i), 0) <> 0 Then
                    totalenomin += 1
                End If
                totale += Convertnulls(arrTotali(i), 0)


                ' The 240 step equals the row height, so consecutive client rows stack with no
                ' gap.
                salvay = salvay + 240
            Next
            ' If totale is zero, the division is skipped and media stays 0. When totale is not
            ' zero, at least one score was non-zero, so totalenomin is greater than zero.
            If totale = 0 Then
                media = 0
            Else
                ' With Option Strict Off, "/" gives a Double, and assigning it to an Integer
                ' rounds it to the nearest whole number, with ties going to the even value. For
                ' example, 25 / 3 = 8.33 becomes 8, and 17 / 2 = 8.5 also becomes 8.
                media = totale / totalenomin
            End If
            ' The module-level TotaleNominativi receives the raw sum of the scores, not the
            ' average.
            TotaleNominativi = totale

            Dim intSkip As Short = 900

            ' After the client rows, salvay jumps a further 900. The average line therefore sits
            ' at 540 + salvay, which is 1920 in the two-client example.
            salvay = salvay + intSkip


            ' The average's label and its value share a y position, with the value placed at x =
            ' 2100.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 540 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "T O T A L E (media)"
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 2100 + MargineAnteprima
            campo_stampa.posy = 540 + salvay
            campo_stampa.lar = 2500
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = media
            Stampa.scrivi(campo_stampa, e)


            ' The legend lines are printed at fixed offsets of 1500, 1740, 2040 and 2340 from the
            ' same salvay. The bands they state (4–7, 8–10, 11–12) match the thresholds used later
            ' to place the "X".
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 1500 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Nota:"
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 1740 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "da 4 a 7 rischio basso"
            Stampa.scrivi(campo_stampa, e)


            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 2040 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "da 8 a 10 rischio medio"
            Stampa.scrivi(campo_stampa, e)


            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 2340 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "da 11 a 12 rischio alto"
            Stampa.scrivi(campo_stampa, e)

            ' This 960 step shifts the whole rating box below the legend. Continuing the
            ' two-client example, salvay goes from 1380 to 2340, so the box heading lands at 2410
            ' + 2340 = 4750.
            salvay = salvay + 960

            ' The heading box is 600 tall and its second line is drawn at offset 2640, so that
            ' line falls inside the box drawn at 2410.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 2410 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "S"
            campo_stampa.spessc = 1
            campo_stampa.alt = 600
            campo_stampa.alli = "C"
            campo_stampa.valore = "VALUTAZIONE DEL RISCHIO"
            campo_stampa.retino = "N"
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 2640 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 1
            campo_stampa.alt = 240
            campo_stampa.alli = "C"
            campo_stampa.valore = "DI RICICLAGGIO / FINANZIAMENTO AL TERRORISMO"
            Stampa.scrivi(campo_stampa, e)

            ' The three band labels sit 300 apart, at offsets 3460, 3760 and 4060. The "X" below
            ' reuses exactly these offsets, so it lines up beside the matching label.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 3460 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "BASSO"
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 3760 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "MEDIO"
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 4060 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "ALTO"
            Stampa.scrivi(campo_stampa, e)

            ' The mark is placed at x = 2100, beside the band labels. Its y position is the only
            ' field chosen from data.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 2100 + MargineAnteprima
            ' Because media is an Integer, the three branches cover every value with no gap. Any
            ' value up to 7, including the 0 used when all scores are zero, marks BASSO; 8 to 10
            ' marks MEDIO; and 11 or more marks ALTO, even above 12.
            If media <= 7 Then
                campo_stampa.posy = 3460 + salvay
            ElseIf media > 7 And media <= 10 Then
                campo_stampa.posy = 3760 + salvay
            ElseIf media >= 11 Then
                campo_stampa.posy = 4060 + salvay
            End If
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "X"
            Stampa.scrivi(campo_stampa, e)


            ' The compiler's name comes from the Nome field of the Utenti row found at the start.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 5460 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Scheda compilata da "
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 2100 + MargineAnteprima
            campo_stampa.posy = 5460 + salvay
            campo_stampa.lar = 2000
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = rsUtente.Campi("Nome")
            Stampa.scrivi(campo_stampa, e)

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 5760 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "[ ]     Titolare o legale rappresentante "
            Stampa.scrivi(campo_stampa, e)

            ' The office town is looked up by the ComuneUnitàOperativa of the Anadit row, with
            ' null treated as 0. If no Comuni row matches, the town stays empty and the line ends
            ' after "con sede in".
            Dim desComuneSede As String = ""
            rsComune = New Tabella
            rsComune = dbmain.OpenTable("Comuni", "")
            rsComune.Index = "Primarykey"
            rsComune.Seek("=", Convertnulls(rsAnagrafica.Campi("ComuneUnitàOperativa"), 0), -1, -1, -1, -1, -1, -1, -1, -1, -1)
            If Not rsComune.NoMatch Then
                desComuneSede = rsComune.Campi("Descrizione")
            End If
            rsComune.Close()
            rsComune = Nothing


            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 6060 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            ' This concatenates the agency name from the first Anadit row with the town found
            ' above. The lookup must therefore finish before this item is built.
            campo_stampa.valore = "[ ]     Dipendente o collaboratore dell'Agenzia " & rsAnagrafica.Campi("CognomeDitta") & " con sede in " & desComuneSede
            Stampa.scrivi(campo_stampa, e)

            ' The 2000 step leaves space above the date and signature line. In the example, salvay
            ' goes from 2340 to 4340, so that line prints at 6660 + 4340 = 11000.
            salvay = salvay + 2000

            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 6660 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "Data"
            Stampa.scrivi(campo_stampa, e)

            ' The date blank is an underscored line placed at x = 800, next to the "Data" label.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "TE"
            campo_stampa.posx = 800 + MargineAnteprima
            campo_stampa.posy = 6660 + salvay
            campo_stampa.lar = 2200
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "S"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "S"
            campo_stampa.valore = "_____________________"
            Stampa.scrivi(campo_stampa, e)

            ' This item spans the full 10650 width at the same y as "Data". It uses alli "D"
            ' instead of the "S" used elsewhere, which lets the signature label share the line.
            c = Stampa.pulisci(campo_stampa)
            campo_stampa.tipo = "LA"
            campo_stampa.posx = 0 + MargineAnteprima
            campo_stampa.posy = 6660 + salvay
            campo_stampa.lar = 10650
            campo_stampa.fontn = "Tahoma"
            campo_stampa.fonts = 10
            campo_stampa.fontb = "N"
            campo_stampa.fonti = "N"
            campo_stampa.fontu = "N"
            campo_stampa.cont = "N"
            campo_stampa.spessc = 0
            campo_stampa.alt = 240
            campo_stampa.alli = "D"
            campo_stampa.valore = "Firma  _____________________"
            Stampa.scrivi(campo_stampa, e)


            ' The user and agency tables stay open until every field they supply has been printed,
            ' and are closed only here.
            rsUtente.Close()
            rsUtente = Nothing

            rsAnagrafica.Close()
            rsAnagrafica = Nothing


            ' A final item of tipo "PO" is written at 2640 + salvay, and that same y becomes the
            ' new salvay returned to the caller. In the example, this is 2640 + 4340 = 6980.
            c = Stampa.pulisci(campo_stampa)

            campo_stampa.posy = 2640 + salvay
            campo_stampa.tipo = "PO"
            Stampa.scrivi(campo_stampa, e)

            salvay = campo_stampa.posy

        Catch eX As Exception

            ' Any exception in the block is shown to the user in the Errore dialog instead of
            ' being rethrown. The caller then gets salvay as it stood when the error occurred.
            Dim ERR As New Errore
            ERR.ex = eX
            ERR.ShowDialog()

            ' Each table variable that was assigned is closed here. This covers a failure partway
            ' through, after some tables were opened.
            If rsComune IsNot Nothing Then rsComune.Close()
            If rsUtente IsNot Nothing Then rsUtente.Close()
            If rsAnagrafica IsNot Nothing Then rsAnagrafica.Close()

        End Try
    End Function


End Module
