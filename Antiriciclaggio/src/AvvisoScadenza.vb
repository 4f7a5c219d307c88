''' <summary>
''' Warns the user that the annual licence for the Archivio Unico Informatico is about to expire or
''' has expired. On load it counts the days left until DataScadenza, builds an Italian sentence for
''' that count, puts it in place of the "TESTO" placeholder in the Avviso label, and starts a timer
''' that makes a picture blink. When the form is activated it fades in through Comparire. The link
''' opens a renewal page that carries NumeroSerie. Errors go to an Errore dialog.
''' </summary>
Public Class AvvisoScadenza

    Private Sub AvvisoScadenza_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            'Comparire effetto sfuma il form
            Application.DoEvents()
            ' The pending messages are processed first, so the form is drawn before the fade
            ' starts.
            Call Comparire(Me, 1)

        Catch ex As Exception
            Dim msgErrore As New Errore
            msgErrore.ex = ex
            msgErrore.ShowDialog()
        End Try
    End Sub

    Private Sub AvvisoScadenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim giorni As Long
            ' Adding one day to DataScadenza raises the count by one, so the expiry day itself
            ' falls in the zero case.
            giorni = (DateDiff(DateInterval.Day, Now, DataScadenza.AddDays(1)))

            Dim scadenza As String

            Select Case giorni
                Case 0
                    '--> Giorno di scadenza
                    If Year(Now) = Year(DataScadenza) Then
                        scadenza = "Oggi scade la"
                    Else
                        '---> SOVRAPPOSIZIONE D'ANNO !!!
                        scadenza = "E' scaduta la"
                    End If
                Case 1
                    ' With a count of 1, the singular wording reads "Manca 1 giorno".
                    scadenza = "Manca " & giorni & " giorno alla scadenza della"
                Case Is > 1
                    ' With a count of 5, the plural wording reads "Mancano 5 giorni".
                    scadenza = "Mancano " & giorni & " giorni alla scadenza della"
                Case Is < 0
                    scadenza = "E' scaduta la"
            End Select

            scadenza &= " licenza annuale dell'Archivio Unico Informatico."
            ' If the label text has no "TESTO", the label is left unchanged.
            Avviso.Text = Avviso.Text.Replace("TESTO", scadenza)
            Timer1.Enabled = True
        Catch ex As Exception
            Dim msgErrore As New Errore
            msgErrore.ex = ex
            msgErrore.ShowDialog()
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Each tick flips the visibility, so the picture blinks for as long as the timer runs.
            PictureBoxAvviso.Visible = Not PictureBoxAvviso.Visible
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lnkRinnovo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRinnovo.LinkClicked
        Try
            ' The serial number goes into the query string of the page opened in the default
            ' browser. Failures are ignored.
            System.Diagnostics.Process.Start("http://www.fornitore.example/rinnovo.asp?nserie=" & NumeroSerie)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Try
            Me.Close()
            'Svanire effetto sfuma il form
            Call Scomparire(Me, 1)

        Catch ex As Exception
            Dim msgErrore As New Errore
            msgErrore.ex = ex
            msgErrore.ShowDialog()
        End Try
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
