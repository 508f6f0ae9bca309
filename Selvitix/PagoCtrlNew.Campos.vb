' Holds this form's per-instance state, most of it starting at False, zero or empty, along with
' the constructor that builds the designer controls and the disposal that releases them.
Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    Dim NotificarVenta As Boolean = False
    Dim Nlimit As Integer = 0
    Private ReadOnly Esther As New Prod_listados
    Dim Sipalivvoscobro As Boolean = False
    Dim LaTipoMone As Integer = 0
    Dim Sieditar As Boolean = False
    Friend AlertadePagoPrevio As Byte = 0

    Dim slrow As Integer = 0
    ''' <summary>
    ''' The upper bound is 14, so the array has indices 0 to 14, which is 15 slots, one fewer than
    ''' the 16-string array below.
    ''' </summary>
    Dim ElValorMontosDBL(14) As Double
    Dim ElValorPagoDetallesSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Dim BloqueoClienteCambiar As Boolean = False

    Dim RetencionTipo As Boolean = False
    Dim MetValCredit As Boolean = False
    Dim LocalTasaCambio As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal still runs if disposing the
        ' component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
