' Designer-side part of a Windows form that declares its shared state fields and overrides Dispose
' so that disposing the form also sets the public Chiusa flag.
Imports infragistics.win
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Imaging
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True in Dispose, so code holding a reference to the form can tell it has been
    ''' disposed.
    ''' </summary>
    Public Chiusa As Boolean

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public NumRegistrazione, Progressivo As Long, PrestazioneProvvisoria As Boolean
    Private DT As New DataSet 'segnalazione
    Private DT2 As New DataSet 'fornito
    Private DT3 As New DataSet 'controparte
    Private DT5 As New DataSet 'Rapporto Estero
    Private DT6 As New DataSet 'ClientiEsteri
    Private DV As New DataView

    Dim vocicheck() As String
    Dim BloccaTree As Boolean
    Dim StatoDellaPrestazione As String
    Private IDSegnalazione As Long = 0
    Private frmFrazionamenti As Frazionamenti
    Private mEditMode As DataEditMode

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing, so it is disposed only on managed disposal and
        ' when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Chiusa is set whether disposing is True or False, before the base class disposes the
        ' form.
        Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

End Class
