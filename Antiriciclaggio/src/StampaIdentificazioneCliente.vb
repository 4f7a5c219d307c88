''' <summary>
''' Prints the client identification sheet one page at a time from a `PrintPage` handler. The layout
''' uses twips, and the margins and preview offset are kept in module-level fields that persist
''' between calls. `FineStampaStampaIdentificazioneCliente` restores those fields to their starting
''' values after a job. For each page, `EseguiStampaIdentificazioneCliente` converts the page height
''' and calls `Testata_IdentificazioneCliente`. That function draws the form's identification image
''' over the whole page, then prints the firm's name, address and tax code from the first `Anadit`
''' record in a column on the right. In demo mode a "VD" field is added on top. Errors are shown in
''' the Errore dialog.
''' </summary>
Friend Module StampaIdentificazioneCliente


#Region "Stampa Cedolino"

    Dim PD As New System.Windows.Forms.PrintDialog
    Dim Stampa As New Stampa

    ''' <summary>
    ''' Line height is 240 twips, and the footer takes three lines (720).
    ''' </summary>
    Dim AltezzaRiga As Integer = 240
    Dim AltezzaPiede As Integer = 3 * 240
    Dim AltezzaPagina As Integer
    Dim MargineBot As Integer = 600
    Dim MargineTop As Integer = 200
    Dim MargineLeft As Integer = 200
    Dim FlagAnteprima As Boolean
    ''' <summary>
    ''' Holds the left margin as a string; later it is added to integer x positions and converted
    ''' back with `CInt`.
    ''' </summary>
    Dim MargineAnteprima As String

    ''' <summary>
    ''' Restores every layout field to its starting value; `Nothing` turns the height into 0, the
    ''' flag into False and the string into empty.
    ''' </summary>
    Public Sub FineStampaStampaIdentificazioneCliente()
        AltezzaRiga = 240
        AltezzaPiede = 3 * 240
        AltezzaPagina = Nothing
        MargineBot = 600
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = Nothing
        MargineAnteprima = Nothing
    End Sub

    Public Sub EseguiStampaIdentificazioneCliente(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal id As Long)
        Dim y As Short
        Dim x As Short
        Try


            ' The left margin becomes the offset for the text column: 6400 + "200" gives x = 6600.
            MargineAnteprima = MargineLeft

            x = MargineTop

            ' `PageBounds` is in hundredths of an inch, and multiplying by 14.4 gives twips; for
            ' example, a height of 1100 becomes 15840.
            AltezzaPagina = CInt(e.PageBounds.Height * 14.4)

            ' `x` is passed by reference and comes back holding the vertical origin of the drawn
            ' content.
            y = Testata_IdentificazioneCliente(x, e, id)

            If Demo Then
                Dim campo As campo_stampa
                y = Stampa.pulisci(campo)
                campo.tipo = "VD"
                campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo, e)
            End If


        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()


        End Try
    End Sub


    ''' <summary>
    ''' Draws the page background image and then the firm's data block. `salvay` returns the y
    ''' origin, which is 0 because the image starts at the top.
    ''' </summary>
    Private Function Testata_IdentificazioneCliente(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal id As Long)
        Try
            Dim Anadit As New CometaClass.Tabella
            Dim y As Object

            Dim campo As campo_stampa

            y = Stampa.pulisci(campo)

            campo.tipo = "IP"
            campo.fontn = "1"

            Stampa.scrivi(campo, e)

            'CONTENUTO
            y = Stampa.pulisci(campo)
            campo.posy = 0
            campo.posx = 0
            campo.tipo = "IM"
            ' Stretches the form image to the full page size in twips, starting at 0,0, so the
            ' text fields below are placed over it.
            campo.alt = CInt(e.PageBounds.Height * 14.4)
            campo.lar = CInt(e.PageBounds.Width * 14.4)
            campo.valore = Nominativi.picSchedaIdentificazioneCliente.Image


            Stampa.scrivi(campo, e)

            salvay = campo.posy

            Anadit = DBMain.OpenTable("Anadit", "")
            ' Only the first firm record is printed; when the table is empty, only the image is
            ' printed.
            Anadit.MoveFirst()

            If Not Anadit.Eof Then
                campo.tipo = "TE"
                campo.posx = CInt(6400 + MargineAnteprima)
                campo.posy = CInt(salvay + (240 * 3))
                campo.lar = 4500
                campo.fontn = "Tahoma"
                campo.fonts = 11
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 3 * 80
                campo.alli = "S"
                campo.valore = Convertnulls(Anadit("CognomeDitta"), "")
                Stampa.scrivi(campo, e)

                campo.tipo = "TE"
                campo.posx = CInt(6400 + MargineAnteprima)
                campo.posy = CInt(salvay + (240 * 4))
                campo.lar = 4500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 3 * 80
                campo.alli = "S"
                campo.valore = Convertnulls(Anadit("Nome"), "")
                Stampa.scrivi(campo, e)

                campo.tipo = "TE"
                campo.posx = CInt(6400 + MargineAnteprima)
                campo.posy = CInt(salvay + (240 * 5))
                campo.lar = 4500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 480
                Dim indirizzo As String = Convertnulls(Anadit("IndirizzoSedeLegale"), "")

                Dim ComuniREC As New CometaClass.Tabella
                Dim ProvincieREC As New CometaClass.Tabella
                

                ComuniREC = DBMain.OpenTable("Comuni", "")
                ComuniREC.Index = "Primarykey"

                ' Looks up the town by its primary key; when no town is found, the " - town" part
                ' is left out.
                ComuniREC.Seek("=", Anadit.Campi("ComuneSedeLegale"))

                If Not ComuniREC.Eof Then
                    indirizzo += " - " & ComuniREC("Descrizione")
                End If
                ' Each lookup table is closed once it has been read, before the next one is
                ' opened.
                ComuniREC.Close()
                ComuniREC = Nothing

                ProvincieREC = DBMain.OpenTable("Provincie", "")
                ProvincieREC.Index = "Primarykey"

                ' Adds the province code in parentheses, giving "address - town (code)", and
                ' leaves it out when the province is not found.
                ProvincieREC.Seek("=", Anadit.Campi("ProvinciaSedeLegale"))
                If Not ProvincieREC.Eof Then
                    indirizzo += " (" & ProvincieREC("Sigla") & ")"
                End If
                ProvincieREC.Close()
                ProvincieREC = Nothing

                campo.alli = "S"
                campo.valore = indirizzo

                Stampa.scrivi(campo, e)

                campo.tipo = "TE"
                campo.posx = CInt(6400 + MargineAnteprima)
                campo.posy = CInt(salvay + (240 * 7))
                campo.lar = 4500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 3 * 80
                campo.alli = "S"
                campo.valore = "Cod.Fisc./Part.Iva: " & Convertnulls(Anadit("CodiceFiscalePartitaIva"), "")

                ' A blank tax code prints an empty row instead of a bare "Cod.Fisc./Part.Iva: "
                ' label.
                If Convertnulls(Anadit("CodiceFiscalePartitaIva"), "") = "" Then
                    campo.valore = ""
                End If

                Stampa.scrivi(campo, e)

            End If
            ' The firm table is closed only when no error has been raised above.
            Anadit.Close()

        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try

    End Function

#End Region

End Module
