' Holds the form's fields, builds its designer controls in the constructor, and frees the
' designer's component container when the form is disposed.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Text
Imports System.Data.SqlClient
Imports System.ComponentModel


Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim dbtemp As New DataGridView
    Dim Nimagenfile As New System.Text.StringBuilder
    Dim ultimocosto As Double = 0
    Dim KeepLock As Boolean = False
    Friend NDatosRecibo As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and the base class still runs in
        ' every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
