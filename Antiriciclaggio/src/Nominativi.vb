' Sets up a form whose printing goes through a rich-text print document bound to RichTextBox1. The
' constructor first builds the designer controls and then wires that document to the text box. The
' PrintDocument property returns the same object to any caller using the ISupportPrint interface.
' Dispose releases the component container and raises the Chiusa flag.
Imports CometaClass.SchedaInfo
Imports CometaUtility
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    ''' <summary>
    ''' Set to True inside Dispose, so code holding a reference can tell the form was disposed;
    ''' nothing shown here resets it.
    ''' </summary>
    Public Chiusa As Boolean


    Private WithEvents rtfPrintDocument As RichTextPrintDocument

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListaNominativiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument7 As System.Drawing.Printing.PrintDocument

    Private DT As New DataSet
    Private DV As New DataView

    Private arrRappresentanti() As Long
    Private arrTitolariEffettivi() As String
    Private PrintDialog As New PrintDialog()
    Private rcStampaNominativi As CometaClass.Recordset

    Private FlagProvvisorio As Boolean

    'Variabili per la stampa
    Private StartPosInRTFBox As Integer
    Private StopPosInRTFBox As Integer
    Private SomePagesActive As Boolean = False
    Private PageCounter As Integer = 1
    Private Loopmore As Boolean = False
    Private FromPage As Integer = 0
    Private ToPage As Integer = 0

    Private Const AnInch As Single = 14.4

    Private Declare Ansi Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument Implements ISupportPrint.PrintDocument
        Get
            ' Typed as a plain PrintDocument for the interface, so callers print the text box
            ' content without knowing the derived type.
            Return rtfPrintDocument
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ' InitializeComponent must run first, because it creates components and RichTextBox1,
        ' which this line and the next use.
        rtfPrintDocument = New RichTextPrintDocument(components)
        rtfPrintDocument.RichTextBox = RichTextBox1
        ' In demo mode the footer's center text is set to a demo notice.
        If Module1.Demo Then rtfPrintDocument.Footer.TextCenter = "Versione Dimostrativa"
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Set after the container is released, whether disposing is True or False.
        Chiusa = True
        MyBase.Dispose(disposing)
    End Sub
End Class
