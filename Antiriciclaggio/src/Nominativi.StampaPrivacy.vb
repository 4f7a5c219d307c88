' Fills a privacy-notice RTF template with details of the owning firm and of one contact record,
' then opens a maximized print preview. StampaPrivacy loads the template into RichTextBox1, takes
' its RTF text and replaces each placeholder of the form %,%NAME%,% by passing the value, the
' token and the current text to SostituisciStringa, keeping the returned text each time. Owner
' fields come from the Anadit table and contact fields from the Tabella passed in. Municipality
' codes are resolved through Comuni and Provincie, and countries through PaesiEsteri. The merged
' RTF is written back into the box, and the form's print range fields and PrintDocument are set
' before the preview is shown.
Option Strict Off
Option Explicit On

Imports CometaClass
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms.DialogResult

Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form

    Private Sub StampaPrivacy(ByVal tbNominativi As Tabella)
        Dim tb As Tabella = Nothing
        Try
            Dim NomeCliente As String

            ' A missing template ends the method silently with no message; tb is still Nothing, so
            ' the Finally block has nothing to close.
            If Not IO.File.Exists(IO.Path.Combine(DirMasterRTF, "Privacy.rtf")) Then Exit Sub

            RichTextBox1.LoadFile(IO.Path.Combine(DirMasterRTF, "Privacy.rtf"))
            Dim oldcontent As String = RichTextBox1.Rtf

            ' Only the first Anadit row in Primarykey order supplies the owner's data; any other
            ' rows are ignored.
            tb = DBMain.OpenTable("Anadit", "")
            tb.Index = "Primarykey"
            tb.MoveFirst()

            NomeCliente = ""

            ' Tipo chooses which columns form the owner's name. A Tipo other than SO, PF or DI
            ' leaves NomeCliente empty, so the token is replaced by an empty string. For example,
            ' PF with CognomeDitta "X" and Nome "Y" gives "X Y".
            Select Case UCase(Convertnulls(tb.Campi("Tipo"), ""))
                Case "SO"
                    NomeCliente = Convertnulls(tb.Campi("CognomeLegaleRappresentante"), "") & " " & _
                                    Convertnulls(tb.Campi("NomeLegaleRappresentante"), "")
                Case "PF"
                    NomeCliente = Convertnulls(tb.Campi("CognomeDitta"), "") & " " & _
                                    Convertnulls(tb.Campi("Nome"), "")
                Case "DI"
                    NomeCliente = Convertnulls(tb.Campi("CognomeLegaleRappresentante"), "") & " " & _
                                    Convertnulls(tb.Campi("Nome"), "")
            End Select
            oldcontent = SostituisciStringa(NomeCliente, "%,%NOMETITOLARE%,%", oldcontent)

            ' The second owner name uses only CognomeDitta for SO and DI, but adds Nome for PF.
            NomeCliente = ""
            Select Case UCase(Convertnulls(tb.Campi("Tipo"), ""))
                Case "SO"
                    NomeCliente = Convertnulls(tb.Campi("CognomeDitta"), "")
                Case "PF"
                    NomeCliente = Convertnulls(tb.Campi("CognomeDitta"), "") & " " & _
                                    Convertnulls(tb.Campi("Nome"), "")
                Case "DI"
                    NomeCliente = Convertnulls(tb.Campi("CognomeDitta"), "")
            End Select
            oldcontent = SostituisciStringa(NomeCliente, "%,%RAGSOCTITOLARE%,%", oldcontent)

            NomeCliente = Convertnulls(tb.Campi("IndirizzoSedeLegale"), "")
            oldcontent = SostituisciStringa(NomeCliente, "%,%INDIRIZZOTITOLARE%,%", oldcontent)

            ' Comune estero
            If Convertnulls(tb.Campi("ComuneSedeLegale"), 0) > 0 Then
                ' A positive ComuneSedeLegale code is treated as a domestic municipality and
                ' becomes "Descrizione (Sigla) " with a trailing space. Because of the LEFT JOIN,
                ' a municipality without a matching province still shows, with empty parentheses.
                ' If no Comuni row matches, the city is empty. A zero or negative code takes the
                ' foreign branch.
                Dim tbComuni As Recordset
                tbComuni = DBMain.OpenRecordset("SELECT Comuni.Descrizione, Provincie.Sigla " & _
                                                "FROM Comuni LEFT JOIN Provincie ON Comuni.Provincia = Provincie.Codice " & _
                                                "WHERE Comuni.Codice = " & CLng(Convertnulls(tb.Campi("ComuneSedeLegale"), 0)), "")
                If Not tbComuni.Eof Then
                    NomeCliente = Convertnulls(tbComuni.Campi("Descrizione"), "") & " (" & _
                                        Convertnulls(tbComuni.Campi("Sigla"), "") & ") "
                Else
                    NomeCliente = ""
                End If
                tbComuni.Close()
                tbComuni = Nothing
            Else
                ' The foreign city is the free-text municipality followed by the country
                ' description, looked up by StatoSedeLegale in CodiceUIC. If no country row is
                ' found, only the text is used.
                NomeCliente = Convertnulls(tb.Campi("ComuneSedeLegaleEstero"), "")
                Dim tbPaesiEsteri As Recordset
                tbPaesiEsteri = DBMain.OpenRecordset("SELECT * FROM PaesiEsteri " & _
                                                "WHERE CodiceUIC = " & CLng(Convertnulls(tb.Campi("StatoSedeLegale"), 0)), "")
                If Not tbPaesiEsteri.Eof Then
                    NomeCliente = NomeCliente & Space(1) & Convertnulls(tbPaesiEsteri.Campi("Descrizione"), "")
                End If
                tbPaesiEsteri.Close()
                tbPaesiEsteri = Nothing
            End If
            oldcontent = SostituisciStringa(NomeCliente, "%,%CITTATITOLARE%,%", oldcontent)

            ' Data
            NomeCliente = IIf(IsDate(tbNominativi.Campi("DataStampatoPrivacy")), Strings.Format(tbNominativi.Campi("DataStampatoPrivacy"), "dd/MM/yyyy"), "")
            ' The date is filled only when IsDate accepts DataStampatoPrivacy, formatted as
            ' dd/MM/yyyy; otherwise the token is cleared.
            oldcontent = SostituisciStringa(NomeCliente, "%,%DATA%,%", oldcontent)

            ' A contact Tipo of "P" fills RAGSOC1 and RAGSOC2 with Cognome and Nome. Any other
            ' value uses RagioneSociale1 and RagioneSociale2.
            NomeCliente = IIf(UCase(Convertnulls(tbNominativi.Campi("Tipo"), "")) = "P", Convertnulls(tbNominativi.Campi("Cognome"), ""), Convertnulls(tbNominativi.Campi("RagioneSociale1"), ""))
            oldcontent = SostituisciStringa(NomeCliente, "%,%RAGSOC1%,%", oldcontent)

            NomeCliente = IIf(UCase(Convertnulls(tbNominativi.Campi("Tipo"), "")) = "P", Convertnulls(tbNominativi.Campi("Nome"), ""), Convertnulls(tbNominativi.Campi("RagioneSociale2"), ""))
            oldcontent = SostituisciStringa(NomeCliente, "%,%RAGSOC2%,%", oldcontent)

            NomeCliente = Convertnulls(tbNominativi.Campi("Indirizzo"), "")
            oldcontent = SostituisciStringa(NomeCliente, "%,%INDIRIZZO%,%", oldcontent)

            ' Comune estero
            If Convertnulls(tbNominativi.Campi("Comune"), 0) <> 0 Then
                ' Unlike the owner branch, only a code of exactly zero counts as foreign here, so
                ' a negative Comune code is still looked up in Comuni.
                Dim tbComuni As Recordset
                tbComuni = DBMain.OpenRecordset("SELECT Comuni.Descrizione, Provincie.Sigla " & _
                                                "FROM Comuni LEFT JOIN Provincie ON Comuni.Provincia = Provincie.Codice " & _
                                                "WHERE Comuni.Codice = " & CLng(Convertnulls(tbNominativi.Campi("Comune"), 0)), "")

                If Not tbComuni.Eof Then
                    NomeCliente = Convertnulls(tbComuni.Campi("Descrizione"), "") & " (" & _
                                       Convertnulls(tbComuni.Campi("Sigla"), "") & ") "
                Else
                    NomeCliente = ""
                End If
                tbComuni.Close()
                tbComuni = Nothing
            Else
                NomeCliente = Convertnulls(tbNominativi.Campi("ComuneEstero"), "")
                Dim tbPaesiEsteri As Recordset
                tbPaesiEsteri = DBMain.OpenRecordset("SELECT * FROM PaesiEsteri " & _
                                                "WHERE CodiceUIC = " & CLng(Convertnulls(tbNominativi.Campi("Stato"), 0)), "")
                If Not tbPaesiEsteri.Eof Then
                    NomeCliente = NomeCliente & Space(1) & Convertnulls(tbPaesiEsteri.Campi("Descrizione"), "")
                End If
                tbPaesiEsteri.Close()
                tbPaesiEsteri = Nothing
            End If
            oldcontent = SostituisciStringa(NomeCliente, "%,%CITTA%,%", oldcontent)

            ' The email comes from the owner's Anadit row, so tb must stay open until this point.
            NomeCliente = Convertnulls(tb.Campi("Emailprivacy"), "")
            oldcontent = SostituisciStringa(NomeCliente, "%,%EMAIL%,%", oldcontent)

            tb.Close()
            ' Clearing tb stops the Finally block from closing the table a second time.
            tb = Nothing

            RichTextBox1.Rtf = oldcontent

            StartPosInRTFBox = 0
            ' The print range spans the whole merged text, from 0 to TextLength.
            StopPosInRTFBox = RichTextBox1.TextLength

            ' A new preview dialog is created on each call. It shares PrintDocument with
            ' PrintDialog, so both use the same document.
            UltraPrintPreviewDialog1 = New UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument
            PrintDialog.Document = PrintDocument

            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)

            ' Once the preview closes, the document is detached from the dialog.
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            ' Any failure is shown in the Errore form. The Finally block then closes tb if the
            ' error came before it was closed.
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        Finally
            If tb IsNot Nothing Then
                tb.Close()
                tb = Nothing
            End If
        End Try
    End Sub

End Class
