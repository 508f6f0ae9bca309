' Form constructor and Dispose override: Dispose releases the component container, and the finally
' block makes sure the base Form cleanup still runs.
Imports System.Data.SqlClient
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Drawing2D

Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim configuracionGuardada As New Dictionary(Of String, CheckBoxData)

    Dim ndondeestoyHoy As Byte = 0
    Dim isDragging As Boolean = False
    Dim isResizing As Boolean = False
    Dim resizeDirection As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only when disposing is True; when it is False, managed
            ' objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base Form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
