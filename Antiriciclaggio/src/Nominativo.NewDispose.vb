Imports CometaClass.Utility
Imports ChilkatDotNet2.Global
Imports System
Imports System.ComponentModel
Imports System.Web.Mail
Imports System.Data.OleDb
Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private DT As New DataSet
    Private DV As New DataView
    Private DVTitolari As New DataView

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing if the designer adds none; they are freed only when disposing
        ' is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Set even when disposing is False, so Chiusa reads True after any Dispose call, finalizer
        ' included.
        Me.Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

End Class
