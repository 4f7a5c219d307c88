' Draws single print fields onto a page during a PrintPage event. pulisci resets a campo_stampa to
' its defaults before the field is filled in. scrivi then renders the field according to its tipo
' code: a line, a box, a text label with an optional border and shading, an image fitted to its
' box, or a large fixed-font caption near the page centre. Positions and sizes are stored in twips
' and divided by 14.4 to reach the hundredths of an inch used for drawing.
Imports Infragistics.Win
Imports System.Drawing.Imaging
Imports Infragistics.Win.UltraWinGrid
Public Class Stampa
    ''' <summary>
    ''' Resets every member through the reference. The shading colour defaults to light grey (192,
    ''' 192, 192), while the drawing colour defaults to black.
    ''' </summary>
    Public Function pulisci(ByRef c As campo_stampa)
        c.tipo = ""
        c.fontn = ""
        c.fonts = 0
        c.fontb = ""
        c.fonti = ""
        c.fontu = ""
        c.cont = ""
        c.spessc = 0
        c.alli = ""
        c.posx = 0
        c.posy = 0
        c.alt = 0
        c.lar = 0
        c.editc = ""
        c.valore = ""
        c.formato = ""
        c.rosso = 0
        c.verde = 0
        c.blue = 0
        c.rosso_retino = 192
        c.verde_retino = 192
        c.blue_retino = 192
        c.retino = "N"
    End Function
    Public Function scrivi(ByVal c As campo_stampa, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim quadro As System.Drawing.Pen
        Dim f As System.Drawing.Font
        Dim sfo As New StringFormat
        Dim sty As FontStyle
        'caso testo senza inizio definizione di gruppo e fine definizione di gruppo
        If c.tipo = "TE" Or c.tipo = "ME" Then
            c.tipo = "LA"
        End If
        Select Case c.tipo
            Case "LI"
                Dim x, y, alt, lar As Integer
                ' Converts twips to hundredths of an inch, so 1440 twips (one inch) becomes 100.
                ' The result is rounded when it is stored in the Integer.
                x = c.posx / 14.4
                y = c.posy / 14.4
                alt = c.alt / 14.4
                lar = c.lar / 14.4
                quadro = New Pen(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                Dim pb As New SolidBrush(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                quadro.Brush = pb
                quadro.Width = c.spessc
                ' alt and lar are offsets from the start point, so the line runs from (x, y) to (x
                ' + lar, y + alt). A zero alt gives a horizontal line.
                e.Graphics.DrawLine(quadro, x, y, x + lar, y + alt)
                pb.Dispose()
                quadro.Dispose()
            Case "PO"
            ' PO, NP and ED draw nothing.
            Case "NP"
            Case "ED"
            Case "BO"
                Dim x, y, alt, lar As Integer
                x = c.posx / 14.4
                y = c.posy / 14.4
                alt = c.alt / 14.4
                lar = c.lar / 14.4
                quadro = New Pen(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                Dim pb As New SolidBrush(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                quadro.Brush = pb
                quadro.Width = c.spessc

                e.Graphics.DrawRectangle(quadro, x, y, lar, alt)
                pb.Dispose()
                quadro.Dispose()

            Case "LA"
                Dim x, y, alt, lar As Integer
                ' The outline is drawn whenever a frame or shading is requested, so shaded labels
                ' are also outlined. The fill comes first, so the outline stays on top of it.
                If c.cont = "S" Or c.retino = "S" Then
                    x = c.posx / 14.4
                    y = c.posy / 14.4
                    alt = c.alt / 14.4
                    lar = c.lar / 14.4
                    If c.retino = "S" Then
                        Dim rb As New SolidBrush(Color.FromArgb(255, c.rosso_retino, c.verde_retino, c.blue_retino))
                        e.Graphics.FillRectangle(rb, x, y, lar, alt)
                        rb.Dispose()
                    End If
                    quadro = New Pen(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                    Dim pb As New SolidBrush(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                    quadro.Brush = pb
                    quadro.Width = c.spessc
                    e.Graphics.DrawRectangle(quadro, x, y, lar, alt)
                    pb.Dispose()
                    quadro.Dispose()
                End If
                ' Bold, underline and italic are combined independently, and each is switched on
                ' by the value "S".
                sty = FontStyle.Regular
                If c.fontb = "S" Then
                    sty = sty Or FontStyle.Bold
                End If
                If c.fontu = "S" Then
                    sty = sty Or FontStyle.Underline
                End If
                If c.fonti = "S" Then
                    sty = sty Or FontStyle.Italic
                End If
                Dim ii As Int16
                ii = 0
riprova:
                Try
                    ' The font is created one point smaller than the stored size. The same
                    ' arguments are tried at most 11 times; if every attempt fails, f is still
                    ' Nothing and the text is not drawn.
                    f = New System.Drawing.Font(RTrim(c.fontn), c.fonts - 1, sty)
                Catch ex As Exception
                    ii = ii + 1
                    If ii <= 10 Then
                        GoTo riprova
                    End If
                End Try
                ' Any other alli value keeps the default near alignment of StringFormat.
                Select Case c.alli
                    Case "S"
                        sfo.Alignment = StringAlignment.Near
                    Case "C"
                        sfo.Alignment = StringAlignment.Center
                    Case "D"
                        sfo.Alignment = StringAlignment.Far
                End Select
                Dim rf As RectangleF
                Dim brush As System.Drawing.SolidBrush
                ' The text is laid out in an unrounded float rectangle, so it wraps inside the
                ' field's box and is clipped at its edges.
                rf = New RectangleF(c.posx / 14.4, c.posy / 14.4, c.lar / 14.4, c.alt / 14.4)
                brush = New SolidBrush(Color.FromArgb(255, c.rosso, c.verde, c.blue))
                If Not f Is Nothing Then
                    e.Graphics.DrawString(c.valore, f, brush, rf, sfo)
                    f.Dispose()
                End If
                brush.Dispose()

            Case "IM"
                Dim x, y, alt, lar As Integer
                x = c.posx / 14.4
                y = c.posy / 14.4
                alt = c.alt / 14.4
                lar = c.lar / 14.4
                Dim img As Image
                Dim La, Wi As Integer
                Dim rap, rap1, rap2 As Double
                ' An Image already held in valore is drawn as it is and is not disposed
                ' afterwards. Any other value is treated as a file path, and a failed load leaves
                ' img Nothing, so nothing is drawn.
                If TypeOf c.valore Is Image Then
                    img = CType(c.valore, Image)
                Else
                    Try
                        img = Image.FromFile(c.valore)
                    Catch
                    End Try

                End If
                If Not img Is Nothing Then
                    La = img.Height
                    Wi = img.Width

                    ' The image is fitted to its box with its aspect ratio kept and is centred
                    ' along the spare dimension. Example: with a 200 by 100 box and a 400 by 400
                    ' image, rap1 = 4, rap2 = 2 and rap = 1, so lar becomes 100 and x moves right
                    ' by (200 - 100) / 2 = 50.
                    rap1 = La / alt
                    rap2 = Wi / lar
                    rap = La / Wi
                    If rap1 > rap2 Then
                        lar = alt / rap
                        x = x + (((c.lar / 14.4) - lar) / 2)
                    Else
                        alt = lar * rap
                        y = y + (((c.alt / 14.4) - alt) / 2)
                    End If
                    Dim rec As System.Drawing.Rectangle
                    rec = New System.Drawing.Rectangle(x, y, lar, alt)
                    e.Graphics.DrawImage(img, rec)
                    ' Only images loaded from a file here are disposed.
                    If Not TypeOf c.valore Is Image Then img.Dispose()
                End If
            Case "VD"
                Dim sty1 As System.Drawing.FontStyle
                Dim f1 As System.Drawing.Font
                sty1 = FontStyle.Regular
                sty1 = sty1 Or FontStyle.Bold
                f1 = New System.Drawing.Font("Arial", 25, sty1)
                sfo.Alignment = StringAlignment.Near
                Dim rf As RectangleF
                Dim brush As System.Drawing.SolidBrush
                ' The caption box starts 250 units left of the page centre and 20 units above it,
                ' and measures 1000 by 100 units. It ignores the field's own position and size.
                rf = New RectangleF(e.PageBounds.Width / 2 - 250, e.PageBounds.Height / 2 - 20, 1000, 100)
                brush = New SolidBrush(Color.FromArgb(255, 0, 0, 0))
                e.Graphics.DrawString(c.valore, f1, brush, rf, sfo)
                brush.Dispose()
                f1.Dispose()
            Case Else

        End Select
    End Function


End Class
