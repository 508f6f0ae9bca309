' Keeps the form open while cmdsalvar is enabled, which it treats as unfinished edits; closing is
' allowed only after that button is disabled.
Option Strict Off
Option Explicit On
Imports System.Drawing.Color

Imports Microsoft.VisualBasic
Imports Selvitix.Utility.Utilitys

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    Private Sub iServicios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If cmdsalvar.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", MsgBoxStyle.Critical, "Finalizar Inventario")
            ' The close reason is not checked, so every close attempt is refused while the button
            ' stays enabled.
            e.Cancel = True
        End If
    End Sub


End Class
