' Declares part of a Windows Forms window: its fields, a constructor that builds its controls, and
' a Dispose override that releases designer components before the base form.
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Partial Public Class CajaInfp
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim localticket As Integer = 0
    Dim simovialgo As Integer = 0
    Dim Ydondestoy As Short = 0
    Dim slrow1 As Integer = 0
    Dim Slrow2 As Integer = 0
    Dim Slrow3 As Integer = 0
    Dim AUTORIZADO_DESBLOQUE As Boolean = False
    Dim Amor As New Prod_listados

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
