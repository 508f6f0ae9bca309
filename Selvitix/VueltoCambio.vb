''' <summary>
''' Vuelto o cambio de un pago. Egresosmultip (caso 19, vuelto por Pago Movil) marca Panel4.Tag con
''' "FallaSaldo" cuando no hay saldo en bancos para devolverlo.
''' </summary>
Public Class VueltoCambio
End Class
