' Windows Forms form whose disposal sets the public Chiusa flag, so code holding a reference to
' the form can tell that it has been disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

    Public Chiusa As Boolean

    Private components As System.ComponentModel.IContainer

    Private DT As New DataSet
    Private DV As New DataView

    Private r As ServizioAttivazione.Risposta

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Set whether or not disposing is True, and before the base form releases its resources.
        Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

End Class
