Partial Public Class Setup

    ''' <summary>
    ''' Límite de crédito (hinv8, IlimiteCredit): 0 sin límite; 1, 2 y 3 con límite en la moneda
    ''' principal, A o B (Clientes y PagoNew convierten el límite con la moneda que marca).
    ''' </summary>
    Function DevLimitCreditSTR(ByVal nloc As Integer) As String
        If nloc = 1 Then
            Return "Límite en Moneda Principal"
        ElseIf nloc = 2 Then
            Return "Límite en Moneda A"
        ElseIf nloc = 3 Then
            Return "Límite en Moneda B"
        End If
        Return "Sin Límite de Crédito"
    End Function
    Function DevLimitCreditINT(ByVal nloc As String) As Integer
        For i As Integer = 1 To 3
            If nloc = DevLimitCreditSTR(i) Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Sucursales y filiales (hinv14 SucurYes, hinv34 FilialEYes): 0 sin vincular; 1 vinculadas,
    ''' con la sincronización de los datos; 2 vinculadas, solo el menú.
    ''' </summary>
    Function DevAfiliatedySucursalesSTR(ByVal nloc As Integer) As String
        If nloc = 1 Then
            Return "Vinculadas con Sincronización"
        ElseIf nloc = 2 Then
            Return "Vinculadas sin Sincronización"
        End If
        Return "No Vinculadas"
    End Function
    Function DevAfiliatedySucursalesINT(ByVal nloc As String) As Integer
        For i As Integer = 1 To 2
            If nloc = DevAfiliatedySucursalesSTR(i) Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Contraseña para modificar o devolver items del pedido (hse1, DevItemsYes): 0 no se pide,
    ''' 1 cada vez, 2 una sola vez por pedido (Ventas).
    ''' </summary>
    Function DevContrasenaDevItemSTR(ByVal nloc As Integer) As String
        If nloc = 1 Then
            Return "Solicitar Contraseña Siempre"
        ElseIf nloc = 2 Then
            Return "Solicitar Contraseña una vez por Pedido"
        End If
        Return "No Solicitar Contraseña"
    End Function
    Function DevContrasenaDevItemINT(ByVal nloc As String) As Integer
        For i As Integer = 1 To 2
            If nloc = DevContrasenaDevItemSTR(i) Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Marca las opciones de reportes por correo desde la cadena hmil, en el orden en que Setup.8
    ''' la arma (posición 5 es chksend7 y 7 es chksend5); "1" marca la casilla.
    ''' </summary>
    Private Sub LLenarMailOPTSend(ByVal cadena As String)
        Dim casillas() As CheckBox = {chksend1, chksend2, chksend3, chksend4, chksend7, chksend6, chksend5, chksend8, chksend9, chksend10}
        For i As Integer = 0 To casillas.Length - 1
            casillas(i).Checked = (Mid(cadena, i + 1, 1) = "1")
        Next
    End Sub

End Class
