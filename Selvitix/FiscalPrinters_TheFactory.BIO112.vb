Imports Selvitix.ModMain
Imports Selvitix.FiscalPrinters_TheFactory
Imports System.Threading.Thread
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

Partial Public Class FiscalPrinters_TheFactory

    '**********************************************************************************
    '********* FUNCIONES DE IMPRESORAS FISCALES THE FACTORY *********
    '**********************************************************************************

    '************************************************************************************
    '                     Impresora Factory HKA 112 BO
    '************************************************************************************


    Friend Function BIO_112Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                            ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, _
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "") As Boolean

        'Descripcion de las variables usadas en esta Funcion
        'conta = se usa para contar el numero de veces que ejecuta un while
        'Inicializa los parametros de impresion

        Dim i As Integer, o As Double, p As Char, al As Short, s As Boolean, by As Short
        ' Prints a sales invoice and returns True only when every step succeeds; on any failure it
        ' cancels the receipt and returns False. u = 116 is the longest description or comment
        ' text sent per item line.
        Dim a As Boolean, u As Integer = 116, t As String = ""
        Dim g As System.Windows.Forms.DataGridView
        ' Grid columns read below: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, 7
        ' warranty, 10 serials, 16 line discount, 18 and 19 lot and lot date.
        g = Obji
        'Inicio de las Propiedades de la clase
        BIO_Iniciopts()
        ' A True result from the status read is treated as an error, so a printer that is already
        ' in a bad state cancels before anything is sent.
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Sleep(10)

        If PFNerror Then
            BIO_CancelTR()
            BIO_112Legal = False
            Exit Function
        End If

        Try

            Dim spaceP As Integer = 50

            ' In VB a string compared with Nothing is compared as "", so an empty name or ID also
            ' skips the whole customer block.
            If clinti <> Nothing And cii <> Nothing Then

                al = al + 1
                ' Header lines are "i" plus a two-digit line number from al plus the text.
                ' Example: the first line is "i01" followed by the country ID and document number,
                ' cut to 30 characters.
                s = SendCmdToLast("i" & Format(al, "00") & Left(IDpais.ToString() & " " & cii, 30), spaceP)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112Legal = False
                    Exit Function
                End If
                al = al + 1
                ' "CLIENTE: " takes 9 characters, so the name is cut to 41 and the line fits the
                ' 50-character width.
                s = SendCmdToLast("i" & Format(al, "00") & Left("CLIENTE: " & Left(Microsoft.VisualBasic.UCase(clinti), spaceP - 9), spaceP), spaceP)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112Legal = False
                    Exit Function
                End If
                ' The rest of a long name goes on the next numbered line, starting at character
                ' 42. Example: a 60-character name sends characters 1-41, then 42-60.
                If clinti.Length > spaceP - 9 Then
                    al = al + 1
                    s = SendCmdToLast("i" & Format(al, "00") & Mid(Microsoft.VisualBasic.UCase(clinti), (spaceP - 9) + 1, spaceP), spaceP)
                End If
                If diri <> Nothing Then
                    al = al + 1
                    s = SendCmdToLast("i" & Format(al, "00") & Left(diri, spaceP), spaceP)
                    ' A long address continues on the next numbered line, starting at character
                    ' 51.
                    If diri.Length > spaceP Then
                        al = al + 1
                        s = SendCmdToLast("i" & Format(al, "00") & Mid(diri, spaceP + 1, spaceP), spaceP)
                    End If
                End If

                If tili <> Nothing Then
                    al = al + 1
                    s = SendCmdToLast("i" & Format(al, "00") & Left("Tlf: " & tili, spaceP), spaceP)
                End If
            End If

            Dim linea As String = ""
            linea = Left("Pedido: " & PedNum, 19) & "  "
            ' Vendor names of two characters or fewer are left off the line.
            If vendedor.Length > 2 Then
                linea = linea & Left("Vend: " & vendedor, spaceP - 19)
            End If
            al = al + 1
            s = SendCmdToLast("i" & Format(al, "00") & Left(linea, spaceP), spaceP)
            linea = ""
            If CajasBul <> Nothing Then
                linea = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                linea = linea & Left("Transp: " & Transporte, spaceP - 16)
            End If

            ' This line is sent only when the bultos or transport text was added.
            If linea.Length > 1 Then
                al = al + 1
                s = SendCmdToLast("i" & Format(al, "00") & Left(linea, spaceP), spaceP)
            End If

            ' The credit or cash line is added only while fewer than 9 header lines have been
            ' numbered.
            If al < 9 Then
                al = al + 1
                s = SendCmdToLast("i" & Format(al, "00") & Left(linea, spaceP), spaceP)
                If Cond_pago = True Then
                    s = SendCmdToLast("i" & Format(al, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, spaceP), spaceP)
                Else
                    s = SendCmdToLast("i" & Format(al, "00") & Left("VENTA DE CONTADO", spaceP), spaceP)
                End If
            End If

            'recoleccion de datos
            Sleep(50)
            ' Checked again before the first item, so any error flag raised while the header was
            ' sent cancels before an item is printed.
            If PFNerror Then
                BIO_CancelTR()
                BIO_112Legal = False
                Exit Function
            End If

            For i = 0 To g.Rows.Count - 1

                'creamos variables para datos de los productos
                Dim det_prod, det_codPr As String
                Dim det_precio As Double, Det_tasaimp As Double, det_deslinea As Double = 0
                Dim det_iva, det_cant As Double
                'definimos la tasa para facturacion venezolana

                If g(5, i).Value = Selvitix.DevTaxNameSTR(0) Then
                    p = " "
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(1) Then
                    p = "!"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(2) Then
                    p = """"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(3) Then
                    p = "#"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(4) Then
                    p = "#"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(5) Then
                    p = " "
                Else
                    p = " "
                End If

                If IsNumeric(g(16, i).Value) Then
                    det_deslinea = g(16, i).Value
                End If

                det_precio = g(3, i).Value
                ' This is price times quantity, the line subtotal. It is used only to fill
                ' TotalWorkBs when an item fails.
                det_cant = det_precio * CDbl(g(0, i).Value)
                det_prod = g(2, i).Value

                If Fis1 = True Then
                    det_prod = g(1, i).Value.ToString & "-" & g(2, i).Value
                End If
                ' #################  GENERAMOS LA TRAMA PARA ITEMS ###############
                If CDbl(g(0, i).Value) <= 0 Then
                    s = SendCmdToLast("@" & Left(det_prod, u), spaceP)
                Else
                    ' ########  PREPARAMOS EL FORMATO PARA PRECIOS UNITARIOS, CANTIDADES Y SUBTOTALES   ####### 
                    Dim precio As String = Replace(Replace(Format(det_precio, IdBsFormat), ",", ""), ".", "")
                    ' ########  FIN DE PREPARACION DE FORMATOS    #########################################

                    Dim cant As String = Replace(Replace(Format(CDbl(g(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' The item frame is the tax character, then the price digits, then the
                    ' quantity digits, then the description cut to 116 characters.
                    Dim datoEnv As String = p & precio & cant & Left(ReemP(det_prod), u)

                    Dim coND As Integer = 0

                    s = SendCmdToLast(datoEnv, spaceP)
                    'Revisamos el cumplimiento de la orden
                    Do
                        Sleep(20)
                        coND = coND + 1
                        If s = False Then s = SendCmdToLast(datoEnv, spaceP)
                    Loop Until s = True Or coND = 30

                    'Si la orden no fue cumplida regresamos y liberamos el puerto
                    If coND >= 30 And s = False Then
                        ' Keeps the subtotal of the line that failed.
                        TotalWorkBs = det_cant
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        BIO_112Legal = False
                        Exit Function
                    End If
                End If

                'Procedemos a imprimir el descuento asociado al item
                If det_deslinea > 0.0 And CDbl(g(0, i).Value) > 0 Then
                    ' Both separators are removed. Example: 12.5 formats as "12,50" or "12.50"
                    ' and is sent as "p-1250".
                    Dim precioDs As String = Format(det_deslinea, "00.00")
                    s = SendCmdToLast("p-" & Replace(Replace(precioDs, ",", ""), ".", ""), spaceP)
                    Sleep(150)
                    If s = False Then
                        BIO_CancelTR()
                        BIO_112Legal = False
                        Exit Function
                    End If
                End If


                ' ############## FIN TRAMA DE ITEMS      #########################

                'RECOLECTAMOS LOS SERIALES PARA SU IMPRESION 

                If Fis3 = True And det_prod.Length > u Then
                    s = SendCmdToLast("@" & Mid(det_prod, u + 1, u), spaceP)
                End If
                'Usa si hay lote buscamos el lote y la fecha de vencimiento
                If Fis7 = True And (CStr(g(18, i).Value) <> "" And CStr(g(19, i).Value) <> "") Then
                    Dim nuLote As String = "Lote # " & g(18, i).Value & "-" & g(19, i).Value
                    s = SendCmdToLast("@" & Left(nuLote, u), spaceP)
                End If

                'Si el producto requeire garantia lo imprimimos
                If Fis2 And g(7, i).Value <> Nothing Then
                    s = SendCmdToLast("@ Garantia: " & Left(g(7, i).Value, (u - 11)), spaceP)
                End If

                'IMPRIMIMOS SI POSEE SERIAL 
                Dim SN As String
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                '*    Validamos si existen varios seriales en un producto    *
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                If Trim(g(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim valuesSN() As String = Split(g(10, i).Value, "#")
                    For v As Integer = LBound(valuesSN) To UBound(valuesSN) - 1
                        s = SendCmdToLast("@" & Left("S/N: " & valuesSN(v), u), spaceP)
                        Sleep(150)
                    Next
                End If


            Next

            ' The coupon is pipe-separated, and fields 1 and 2 are printed. With fewer than three
            ' fields the index throws, and the Catch cancels the receipt.
            If CuponDesc <> "" Then
                Dim vecDesc() As String = Split(CuponDesc, "|")
                s = SendCmdToLast("@" & Left("*** DCTO " & vecDesc(1) & " - " & vecDesc(2) & " ***", u), spaceP)
            End If

            ' The global discount, surcharge, footer and payments are sent only after this command
            ' succeeds.
            s = SendCmdToLast("3", spaceP)

            Dim conta As Integer
            Do
                ' s is not read again here. A False result waits 50 × 50 ms (2.5 s) before
                ' cancelling.
                Sleep(50)
                conta = conta + 1
            Loop Until conta = 50 Or s = True
            'Si la orden no fue cumplida regresamos y liberamos el puerto
            If conta = 50 And s = False Then
                BIO_CancelTR()
                BIO_112Legal = False
                Exit Function
            End If

            '' ########  PROCEDEMOS A IMPRIMIR EL CODIGO DE BARRA AL FINAL (OPCIONAL) ###########
            If Fis5 Then
                If SIcodigobarra Then
                    Dim code_P As String = BIO_CodigoBarra(PedNum, "y")
                    If code_P <> "" Then
                        s = SendCmdToLast(code_P, spaceP)
                    End If
                End If
            End If

            'Procedemos a imprimir el descuento global de la factura
            If prdes > 0.0 Then
                ' Same format as the line discount: the value is formatted as "00.00" and the
                ' separator is dropped.
                Dim precioDs As String = Format(prdes, "00.00")
                s = SendCmdToLast("p-" & Replace(Replace(precioDs, ",", ""), ".", ""), spaceP)
                Sleep(150)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112Legal = False
                    Exit Function
                End If
            End If

            If prRec > 0.0 Then
                Dim precioDs As String = Format(prRec, "00.00")
                s = SendCmdToLast("p+" & Replace(Replace(precioDs, ",", ""), ".", ""), spaceP)
                Sleep(150)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112Legal = False
                    Exit Function
                End If
            End If


            ' Footer lines have their own counter, by, so their numbering starts again at 01 and
            ' does not follow the header's al.
            If mensajeNuevo.Length > 2 Then
                by = by + 1
                s = SendCmdToLast("i" & Format(by, "00") & Left(mensajeNuevo, spaceP), spaceP)
            End If

            '' ########  PROCEDEMOS A IMPRIMIR EL MENSAJE AL PIE DE PAGINA SI LO HAY ###########
            If FisMsgDynamic.Length > 2 Then
                by = by + 1
                s = SendCmdToLast("i" & Format(by, "00") & Left(FisMsgDynamic.ToString, spaceP), spaceP)
                ' A long footer message continues on the next numbered line from character 51.
                If FisMsgDynamic.Length > spaceP Then
                    by = by + 1
                    s = SendCmdToLast("i" & Format(by, "00") & Mid(FisMsgDynamic.ToString, spaceP + 1, spaceP), spaceP)
                End If
            End If

            'Imprimimos la tasa de cambio en moneda fiscal en caso que este habilitada
            If Fis8 Then
                by = by + 1
                s = SendCmdToLast("i" & Format(by, "00") & Left(Selvitix.ColetillaTasaCambioFiscal(MontoApagar, 0), spaceP), spaceP)
            End If

            ' A credit sale sends "109" instead of payment lines. Either one failing cancels the
            ' receipt; after that, success is decided by PFNerror.
            If Cond_pago Then
                s = SendCmdToLast("109", spaceP)
                Sleep(200)
            Else
                s = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Sleep(200)
            End If
            If s = False Then
                BIO_CancelTR()
                BIO_112Legal = False
                Exit Function
            End If

            ' The port is closed only on success. On an error flag, the receipt is cancelled only
            ' when the status read reports True.
            If Not PFNerror Then
                BIO_Closeport()
                BIO_112Legal = True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                BIO_112Legal = False
                Exit Function

            End If

        Catch ex As Exception
            ' Any exception shows the message, cancels the receipt and sets PFNerror, so callers
            ' that check the flag also see the failure.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            BIO_112Legal = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Prints a credit note. It differs from BIO_112Legal in four ways. Item commands start with
    ''' "d" and use digit tax codes. The header adds the affected invoice and the printer serial.
    ''' Rows with zero or negative quantity send no item command or discount, but their lot,
    ''' warranty and serial lines are still sent. It waits longer after the "109" command.
    ''' </summary>
    Friend Function BIO_112LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                            ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, _
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        'Descripcion de las variables usadas en esta Funcion
        'conta = se usa para contar el numero de veces que ejecuta un while
        'Inicializa los parametros de impresion

        Dim i As Integer, o As Double, p As Char, al As Short, s As Boolean, be As Short, det_deslinea As Double
        ' x = "d" is the prefix of every credit note item command.
        Dim a As Boolean, u As Integer = 116, t As String = "", x As String = "d"
        Dim g As System.Windows.Forms.DataGridView
        g = Obji
        'Inicio de las Propiedades de la clase
        BIO_Iniciopts()
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Sleep(10)

        If PFNerror Then
            BIO_CancelTR()
            BIO_112LegNotaCr = False
            Exit Function
        End If

        Try


            Dim spaceP As Integer = 50

            If clinti <> Nothing And cii <> Nothing Then

                al = al + 1
                s = SendCmdToLast("i" & Format(al, "00") & Left(IDpais.ToString() & " " & cii, 30), spaceP)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112LegNotaCr = False
                    Exit Function
                End If
                al = al + 1
                s = SendCmdToLast("i" & Format(al, "00") & Left("CLIENTE: " & Left(Microsoft.VisualBasic.UCase(clinti), spaceP - 9), spaceP), spaceP)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112LegNotaCr = False
                    Exit Function
                End If
                If clinti.Length > spaceP - 9 Then
                    al = al + 1
                    s = SendCmdToLast("i" & Format(al, "00") & Mid(Microsoft.VisualBasic.UCase(clinti), (spaceP - 9) + 1, spaceP), spaceP)
                End If
                If diri <> Nothing Then
                    al = al + 1
                    s = SendCmdToLast("i" & Format(al, "00") & Left(diri, spaceP), spaceP)
                    If diri.Length > spaceP Then
                        al = al + 1
                        s = SendCmdToLast("i" & Format(al, "00") & Mid(diri, spaceP + 1, spaceP), spaceP)
                    End If
                End If

                If tili <> Nothing Then
                    al = al + 1
                    s = SendCmdToLast("i" & Format(al, "00") & Left("Tlf: " & tili, spaceP), spaceP)
                End If

            End If

            al = al + 1
            ' Affected invoice number and its date (nota1 and nota2), cut to the 50-character
            ' width.
            s = SendCmdToLast("i" & Format(al, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, spaceP), spaceP)

            al = al + 1
            s = SendCmdToLast("i" & Format(al, "00") & Left("Impresora: " & serialprt1, spaceP), spaceP)

            'recoleccion de datos
            Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                BIO_112LegNotaCr = False
                Exit Function
            End If

            For i = 0 To g.Rows.Count - 1
                'creamos variables para datos de los productos
                Dim det_prod, det_codPr As String
                Dim det_precio As Double, Det_tasaimp As Double
                Dim det_iva, det_cant As Double
                'definimos la tasa para facturacion venezolana
                If g(5, i).Value = Selvitix.DevTaxNameSTR(0) Then
                    p = "0"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(1) Then
                    p = "1"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(2) Then
                    p = "2"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(3) Then
                    p = "3"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(4) Then
                    p = "3"
                ElseIf g(5, i).Value = Selvitix.DevTaxNameSTR(5) Then
                    p = "0"
                Else
                    p = "0"
                End If

                If IsNumeric(g(16, i).Value) Then
                    det_deslinea = g(16, i).Value
                Else
                    det_deslinea = 0
                End If
                det_precio = g(3, i).Value
                det_cant = det_precio * CDbl(g(0, i).Value)
                det_prod = g(2, i).Value

                If Fis1 = True Then
                    det_prod = g(1, i).Value.ToString & "-" & g(2, i).Value
                End If
                ' #################  GENERAMOS LA TRAMA PARA ITEMS ###############
                If CDbl(g(0, i).Value) <= 0 Then

                Else
                    ' ########  PREPARAMOS EL FORMATO PARA PRECIOS UNITARIOS, CANTIDADES Y SUBTOTALES   ####### 
                    Dim precio As String = Replace(Replace(Format(det_precio, IdBsFormat), ",", ""), ".", "")
                    ' ########  FIN DE PREPARACION DE FORMATOS    #########################################

                    Dim cant As String = Replace(Replace(Format(CDbl(g(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' The item frame is "d", then the tax digit, then the price digits, then the
                    ' quantity digits, then the description.
                    Dim datoEnv As String = x & p & precio & cant & Left(ReemP(det_prod), u)

                    Dim coND As Integer = 0

                    s = SendCmdToLast(datoEnv, spaceP)
                    'Revisamos el cumplimiento de la orden
                    Do
                        Sleep(20)
                        coND = coND + 1
                        If s = False Then s = SendCmdToLast(datoEnv, spaceP)
                    Loop Until s = True Or coND = 30

                    'Si la orden no fue cumplida regresamos y liberamos el puerto
                    If coND >= 30 And s = False Then
                        TotalWorkBs = det_cant
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        BIO_112LegNotaCr = False
                        Exit Function
                    End If
                End If

                'Procedemos a imprimir el descuento asociado al item
                If det_deslinea > 0.0 And CDbl(g(0, i).Value) > 0 Then
                    Dim precioDs As String = Format(det_deslinea, "00.00")
                    s = SendCmdToLast("p-" & Replace(Replace(precioDs, ",", ""), ".", ""), spaceP)
                    Sleep(50)
                    If s = False Then
                        BIO_CancelTR()
                        BIO_112LegNotaCr = False
                        Exit Function
                    End If
                End If

                ' ############## FIN TRAMA DE ITEMS      #########################       

                'RECOLECTAMOS LOS SERIALES PARA SU IMPRESION 

                If Fis3 = True And det_prod.Length > u Then
                    s = SendCmdToLast("@" & Mid(det_prod, u + 1, u), spaceP)
                End If
                'Usa si hay lote buscamos el lote y la fecha de vencimiento
                If Fis7 = True And (CStr(g(18, i).Value) <> "" And CStr(g(19, i).Value) <> "") Then
                    Dim nuLote As String = "Lote # " & g(18, i).Value & "-" & g(19, i).Value
                    s = SendCmdToLast("@" & Left(nuLote, u), spaceP)
                End If

                'Si el producto requeire garantia lo imprimimos
                If Fis2 And g(7, i).Value <> Nothing Then
                    s = SendCmdToLast("@ Garantia: " & Left(g(7, i).Value, (u - 11)), spaceP)
                End If

                'IMPRIMIMOS SI POSEE SERIAL 
                Dim SN As String
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                '*    Validamos si existen varios seriales en un producto    *
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                If Trim(g(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim valuesSN() As String = Split(g(10, i).Value, "#")
                    For v As Integer = LBound(valuesSN) To UBound(valuesSN) - 1
                        s = SendCmdToLast("@" & Left("S/N: " & valuesSN(v), (u)), spaceP)
                        Sleep(20)
                    Next
                End If
            Next

            s = SendCmdToLast("3", spaceP)

            Dim conta As Integer
            Do
                Sleep(50)
                conta = conta + 1
            Loop Until conta = 50 Or s = True
            'Si la orden no fue cumplida regresamos y liberamos el puerto
            If conta = 50 And s = False Then
                BIO_CancelTR()
                BIO_112LegNotaCr = False
                Exit Function
            End If

            '' ########  PROCEDEMOS A IMPRIMIR EL CODIGO DE BARRA AL FINAL (OPCIONAL) ###########
            If Fis5 Then
                If SIcodigobarra Then
                    Dim code_P As String = BIO_CodigoBarra(PedNum, "y")
                    If code_P <> "" Then
                        s = SendCmdToLast(code_P, spaceP)
                    End If
                End If
            End If

            'Procedemos a imprimir el descuento global de la factura
            If prdes > 0.0 Then
                Dim precioDs As String = Format(prdes, "00.00")
                s = SendCmdToLast("p-" & Replace(Replace(precioDs, ",", ""), ".", ""), spaceP)
                Sleep(150)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112LegNotaCr = False
                    Exit Function
                End If
            End If

            If prRec > 0.0 Then
                Dim precioDs As String = Format(prRec, "00.00")
                s = SendCmdToLast("p+" & Replace(Replace(precioDs, ",", ""), ".", ""), spaceP)
                Sleep(150)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112LegNotaCr = False
                    Exit Function
                End If
            End If


            ' The footer counter be starts at 01, separate from the header numbering.
            If mensajeNuevo.Length > 2 Then
                be = be + 1
                s = SendCmdToLast("i" & Format(be, "00") & Left(mensajeNuevo, spaceP), spaceP)

            End If

            If Cond_pago Then
                s = SendCmdToLast("109", spaceP)
                ' Waits 500 ms, longer than the 200 ms the invoice waits, and a failed send here
                ' cancels the credit note.
                Sleep(500)
                If s = False Then
                    BIO_CancelTR()
                    BIO_112LegNotaCr = False
                    Exit Function
                End If
            Else
                ' As in the invoice, a payment failure cancels the credit note immediately.
                If BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0) Then
                Else
                    BIO_CancelTR()
                    BIO_112LegNotaCr = False
                    Exit Function

                End If
            End If

            If Not PFNerror Then
                BIO_Closeport()
                BIO_112LegNotaCr = True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                BIO_112LegNotaCr = False
                Exit Function

            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            BIO_112LegNotaCr = False
            Exit Function
        End Try
    End Function


End Class
