''' <summary>
''' Payment through an intermediary credit app: the same amount, reference and date as a bank
''' payment.
''' </summary>
Public Class Tpay_Apps
    Inherits Tpay_Bancos
End Class
