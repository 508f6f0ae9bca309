Partial Public Class MchSePotocols

    ''' <summary>
    ''' Charges through the terminal, with Compra_TarjetasN, every row of a card detail (the format
    ''' Tpay_CardsAll writes: Tipo*Monto*Referencia*Status*Respuesta*Moneda*MontoMoneda*IDBanco*Banco|)
    ''' that is still "Por Aprobar". ntipocard is 0 for debit and 1 for credit.
    ''' </summary>
    Function LeerCardsVposN(lxprot As Int16, ldetalle As Label, ntipocard As Int16, Ncedula As String, NmontoDonativo As Double, OrdenNumber As String) As Boolean
        Return AprobarDetalle(ldetalle, 9, Function(s) Compra_TarjetasN(lxprot, CDbl(s(1)), Ncedula, ntipocard, OrdenNumber, OperadorDiariodeTurno, NmontoDonativo))
    End Function

    ''' <summary>
    ''' Validates through the terminal, with Validar_PagoMovil, every row of a mobile-payment detail
    ''' (the format Tpay_pmovil writes, fourteen fields, the phone number in the tenth) that is
    ''' still "Por Aprobar".
    ''' </summary>
    Function LeerPagoMovil(lxprot As Int16, ldetalle As Label, Ncedula As String, OrdenNumber As String) As Boolean
        Return AprobarDetalle(ldetalle, 14, Function(s) Validar_PagoMovil(lxprot, CDbl(s(1)), Ncedula, OperadorDiariodeTurno, 0, "Pago Movil " & s(9), 0, "", OrdenNumber))
    End Function

    ''' <summary>
    ''' Runs cobro on each "|"-ended row of ldetalle whose status (field 3) is "Por Aprobar". A "201"
    ''' reply marks the row "Aprobado" and prints its receipt text (field 1 of the reply); any other
    ''' marks it "Rechazado". The rows go back into the label with nfields fields each. Returns
    ''' False when any row was rejected.
    ''' </summary>
    Private Function AprobarDetalle(ldetalle As Label, nfields As Integer, cobro As Func(Of String(), String)) As Boolean
        Dim Todobien As Boolean = True
        Dim linedeta As String = ""
        Dim s1() As String = Split(ldetalle.Text, "|")
        For i As Integer = 0 To UBound(s1) - 1
            Dim s() As String = Split(s1(i) & StrDup(nfields - 1, "*"), "*")
            If s(3) = "Por Aprobar" Then
                Dim resp() As String = Split(cobro(s) & "|", "|")
                If resp(0) = "201" Then
                    s(3) = "Aprobado"
                    If resp(1) <> "" Then ReciboAllPos("****" & resp(1) & "|")
                Else
                    s(3) = "Rechazado"
                    Todobien = False
                End If
            End If
            linedeta = linedeta & String.Join("*", s, 0, nfields) & "|"
        Next
        ldetalle.Text = linedeta
        Return Todobien
    End Function

End Class
