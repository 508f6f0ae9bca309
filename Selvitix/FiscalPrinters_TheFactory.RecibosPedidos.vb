' Prints non-fiscal documents on a serial point-of-sale printer: customer receipts read from a
' text file, payment receipts, order tickets built from a grid, a single free-text line and raffle
' coupons. Each function follows the same order. BIO_Iniciopts runs first, then BIO_CancelTR if
' BIO_GetReadStatus returns True. An opening command must succeed, then "800" lines are sent
' through SendCmdToLast, and a closing "810" command decides the returned value before
' BIO_Closeport. Text is cut to isizes characters with Left, and values shared across the class
' such as IDpais, Mone, NombreEmpresa and RifEmpresa are printed directly.
Imports System.IO.Ports
Imports System.Threading
Imports System.Text
Imports System.Web
Imports Selvitix.CFac
Imports Selvitix.clsCFacEnum

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' detmon is the path of a text file whose lines are printed one per printer line, each cut to
    ''' isizes characters; the result is True only when the closing command succeeds.
    ''' </summary>
    Friend Function BIO_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean

        ' BIO_ReciboPOS
        ' Función que permite imprimir recibo de cliente de facturación en impresoras BIO Point Of Sale
        ' por el puerto serial con prints fiscales genericos.
        ' --------------------------------------------------------------------------------------------
        ' Return True si fue impresa la factura

        Dim Resp As Boolean = False, ContenidoPrintFile As String, ItemPrint As String, Array_Imp() As String
        Dim y As Integer
        ' Verificar puertos abiertos y abrir
        BIO_Iniciopts()

        ' Cerrar Puertos y abrilos a la impresora
        If BIO_GetReadStatus() Then
            ' When BIO_GetReadStatus returns True, BIO_CancelTR runs before any command is sent,
            ' so each document starts only after that call.
            BIO_CancelTR()
        End If

        ' Validando si existe el archivo a imprimir
        If detmon = Nothing Then
            ' VB treats an empty string as equal to Nothing, so a Nothing or empty path closes the
            ' port and Exit Function returns the default False.
            BIO_Closeport()
            Exit Function
        Else

            Try

                Dim FirstSearchFile As String = detmon

                If Not My.Computer.FileSystem.FileExists(FirstSearchFile) Then
                    BIO_Closeport()
                    Return False
                End If

                '        Obteniendo Datos
                Dim strLine As String = ""
                Dim ContentFile As New StringBuilder
                ContentFile.Length = 0
                Try
                    Dim StrItemPrint() As String
                    ' The file is read with legacy file number 1 and every line gets a trailing
                    ' "|". An exception while reading is swallowed, and whatever was appended
                    ' before it is still printed.
                    FileOpen(1, FirstSearchFile, OpenMode.Input)
                    Dim FieldsPrnt(6) As String
                    While Not EOF(1)
                        strLine = LineInput(1)
                        ContentFile.Append(strLine & "|")
                    End While
                    FileClose(1)
                Catch ex As Exception
                Finally
                    FileClose(1)
                End Try

                ' The = comparison with Nothing is also True for an empty string, so an empty file
                ' closes the port and returns False without printing.
                If ContentFile.ToString = Nothing Then
                    BIO_Closeport()
                    Exit Function
                End If


                ' Verificando si existe texto
                ' Print Text
                Array_Imp = Split(ContentFile.ToString & "|", "|")

                ' Only the opening command is checked before the body; if it fails, nothing else
                ' is sent.
                Resp = SendCmdToLast("80$" & "   ", 50)

                If Not Resp Then
                    BIO_Closeport()
                    Return False
                End If


                ' The content already ends in "|" and another is added, so the last two elements
                ' are empty and the loop stops one short. Lines "A","B" give "A|B||", which splits
                ' into 4 elements, and x = 0..2 prints "A", "B" and one blank line.
                For x = 0 To UBound(Array_Imp) - 1
                    ' Texts Print
                    Resp = SendCmdToLast("800" & Left(Array_Imp(x), isizes), 50)
                    If Not Resp Then
                        y = y + 1
                    End If
                Next

                SendCmdToLast("800" & "     ", 50)
                ' Resp is overwritten here, so failed text lines do not affect the result; only
                ' the closing command does.
                Resp = SendCmdToLast("810   ", 50)

                Dim Resp2 As Boolean
                Resp2 = False
' On failure the status is read again before closing the port, and False is returned; on success
' True is returned.
esNO:           If Not Resp Then
                    BIO_GetReadStatus()
                    Resp2 = False
                Else
                    Resp2 = True
                End If

                BIO_Closeport()

                Return Resp2
            Catch ex As Exception
                ' Any exception shows a message box and ends with BIO_CancelTR instead of
                ' BIO_Closeport, returning False.
                MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
                BIO_CancelTR()
                Return False
            End Try
        End If

    End Function
    ''' <summary>
    ''' Prints a payment receipt. The captions come from a new ReciboDatos, and the values come from
    ''' alldata, which must be a ReciboDatosInlude or the cast throws and the catch returns False.
    ''' </summary>
    Friend Function BIO_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean

        Dim Resp As Boolean = False
        Dim y As Integer

        ' Verificar puertos abiertos y abrir
        BIO_Iniciopts()

        ' Cerrar Puertos y abrilos a la impresora
        If BIO_GetReadStatus() Then
            BIO_CancelTR()
        End If

        Try

            Dim e As New ReciboDatos
            ' On shared lines the e field is printed first, then a space and the matching i field,
            ' all cut to isizes characters.
            Dim i As ReciboDatosInlude = alldata
            ' DATOS

            ' Numero de Recibo
            Resp = SendCmdToLast("80*" & Left(e.reciboNro & Format(NroRecibo, "000000"), isizes), 50)
            ' The first line appends NroRecibo padded to six digits (42 becomes "000042") and is
            ' the only body line whose failure stops the receipt.
            If Not Resp Then
                BIO_Closeport()
                Return False
            End If
            ' These lines are sent without checking their results.
            SendCmdToLast("800" & Left(e.nombre, isizes), 50)
            SendCmdToLast("80*" & Left(i.nombre, isizes), 50)
            SendCmdToLast("800" & Left(e.rifCedula & " " & i.rifCedula, isizes), 50)
            SendCmdToLast("800" & Left(e.concepto, isizes), 50)
            SendCmdToLast("800" & Left(i.concepto, isizes), 50)

            ' Facturado
            SendCmdToLast("800" & Left(e.fechaEmite & " " & i.fechaEmite, isizes), 50) ' DDMMYY
            SendCmdToLast("800" & Left(e.horaEmite & " " & i.horaEmite, isizes), 50) ' HHMMSS
            SendCmdToLast("800" & Left(e.ambitoDocumento, isizes), 50)
            SendCmdToLast("800" & Left(i.ambitoDocumentos, isizes), 50) ' MONEDA DE CURSO LEGAL 


            SendCmdToLast("800" & Left(e.numeroDocumento, isizes), 50)
            SendCmdToLast("800" & Left(i.numeroDocumento, isizes), 50) ' NUMERO DEL DOC
            SendCmdToLast("800" & Left(e.monedaDoc & " " & i.monedaDoc, isizes), 50) ' MONEDA
            SendCmdToLast("800" & Left(e.tasaCambioMoneda & " " & i.tasaCambioMoneda, isizes), 50) ' TASA DE CAMBIO

            ' Start date, initial debt, previous payments, receipt total and remaining debt each
            ' print only when the i value is non-empty; the caption is skipped with it.
            If i.fechaInicio <> "" Then
                SendCmdToLast("800" & Left(e.fechaInicio & " " & i.fechaInicio, isizes), 50) ' FEHCA INICIO
            End If

            If i.totalDeudaInicial <> "" Then
                SendCmdToLast("800" & Left(e.totalDeudaInicial & " " & i.totalDeudaInicial, isizes), 50) ' DEUDA INICIAL
            End If

            If i.totalPagosPrevios <> "" Then
                SendCmdToLast("800" & Left(e.totalPagosPrevios & " " & i.totalPagosPrevios, isizes), 50) ' MONTO PAGADO
            End If

            If i.totalRecibo <> "" Then
                SendCmdToLast("800" & Left(e.totalRecibo & " " & i.totalRecibo, isizes), 50) ' MONTO PAGADO
            End If

            If i.totalDeuda <> "" Then
                SendCmdToLast("800" & Left(e.totalDeuda & " " & i.totalDeuda, isizes), 50) ' MONTO PENDIENTE
            End If


            ' Medios de pago

            Dim yi As Integer = 0
            ' The payment section, with its title, prints only when listadoPagosCodif is
            ' non-empty.
            If i.listadoPagosCodif <> "" Then ' Estos son textos opcionales si el desarrollador desea incluir en el Recibo
                SendCmdToLast("800" & Left(e.titulodeMediosPagosCobros, isizes), 50)
                Dim Array_ImpItms() As String

                ' Entries are separated by the four-character marker " -!>", including its leading
                ' space.
                Array_ImpItms = Split(i.listadoPagosCodif, " -!>")

                For x = 0 To UBound(Array_ImpItms)

                    Dim ArraySetTYpe As String() = Split(Array_ImpItms(x), "|")
                    Dim ItemDocEdit As String = ""

                    ' Each entry's "|" fields are rejoined with a "-" after each one, so
                    ' "EFECTIVO|100" becomes "EFECTIVO-100-".
                    For j = 0 To UBound(ArraySetTYpe)
                        ItemDocEdit = ItemDocEdit & ArraySetTYpe(j) & "-"
                    Next

                    If ItemDocEdit <> "" Then
                        ' Textos Extendidons y Facturación. Cada Cliente y software puede crear los suyos y desarrollarlos
                        SendCmdToLast("800" & Left(ItemDocEdit, isizes), 50)

                        ' Detalles de los medios de pago, el proceso a continuación sirve para dividir los detalles de consulta y monto
                        ' si el texto excede el ancho del papel.

                        If ItemDocEdit.Length > isizes Then

                            ' The first isizes characters were already printed, so wrapping starts
                            ' at isizes + 1 and sends further slices of at most isizes characters.
                            Dim inicio As Integer = isizes + 1
                            For j = isizes + 1 To ItemDocEdit.Length
                                y = y + 1
                                ' y counts characters since the last slice, and a slice is sent
                                ' when it reaches isizes or at the last character. With isizes 10
                                ' and 25 characters, slices 11–20 and 21–25 are sent. Because y
                                ' resets at the end, each entry starts counting from zero.
                                If y = isizes Or j = ItemDocEdit.Length Then
                                    yi = 1
                                    y = 0
                                End If

                                If yi = 1 Then
                                    SendCmdToLast("800" & Mid(ItemDocEdit, inicio, isizes), 50)
                                    inicio = inicio + isizes
                                    yi = 0
                                End If
                            Next

                        End If

                    End If
                Next

            End If

            ' Apartado de deudas pagas y pendientes
            SendCmdToLast("800" & Left(e.totalRecibo, isizes), 50) ' MONTO PAGADO
            ' The receipt total caption and value are printed again as separate lines, followed by
            ' the company name and RIF.
            SendCmdToLast("800" & Left(i.totalRecibo, isizes), 50) ' MONTO PAGADO
            SendCmdToLast("800" & Left(NombreEmpresa.ToString() & " - " & RifEmpresa.ToString(), isizes), 50)

            ' As in the other functions, only this closing command decides the returned value.
            Resp = SendCmdToLast("810   ", 50)

            Dim Resp2 As Boolean
            Resp2 = False
esNO:       If Not Resp Then
                BIO_GetReadStatus()
                Resp2 = False
            Else
                Resp2 = True
            End If

            BIO_Closeport()

            Return Resp2

        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints an order ticket from the rows of a DataGridView passed as Obji. The header uses
    ''' npedido, n2 and n3, and the footer uses TotalDoc.
    ''' </summary>
    Friend Function BIO_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String,
                                ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double,
                                ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean

        Dim Resp As Boolean = False

        ' Verificar puertos abiertos y abrir
        BIO_Iniciopts()
        Dim Precioi As Double

        ' Cerrar Puertos y abrilos a la impresora
        If BIO_GetReadStatus() Then BIO_CancelTR()
        ' The cast runs before the Try, so an Obji that is not a DataGridView throws outside the
        ' handler.
        Dim VGrid As DataGridView = Obji

        Try

            ' Numero y Concepto de Factura
            Resp = SendCmdToLast("80$PEDIDO #: " & npedido, 50)
            ' If the header fails, Exit Function returns the default False after closing the port.
            If Not Resp Then
                BIO_Closeport()
                Exit Function
            End If


            ' Numero y Concepto de Factura
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            ' The customer identifier is labelled with IDpais followed by n2.
            SendCmdToLast("800" & Left(ModMain.IDpais.ToString() & ": " & n2, isizes), 50)


            SendCmdToLast("800" & Left("CLIENTE: " & n3, isizes), 50)


            SendCmdToLast("800EQUIPO: " & YoSoy, 50)
            ' The cash operator line is added only when OperadorDiariodeTurno is set; the
            ' equipment line always prints YoSoy uncut.
            If OperadorDiariodeTurno <> Nothing Then
                SendCmdToLast("800OPERADOR DE CAJA: " & OperadorDiariodeTurno, 50)
            End If

            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            ' Descripción de Items
            SendCmdToLast("800" & Left("Descripción de Items", isizes), 50)


            Dim ptot As Double ' Precio Total
            Dim Yvalo As String ' Valoración Iva {1=E,2=G,3=R,4=A,5=E}
            Dim TextopItem As String ' Textos Titulos
            Dim siz As Double
            ' Columns read per row: 0 quantity, 1 code, 2 description, 3 price, 5 tax name and 16
            ' discount percent.
            For x = 0 To VGrid.Rows.Count - 1
                ' Discriminación del IVA en DEV

                If VGrid.Item(5, x).Value = DevTaxNameSTR(0) Then
                    Yvalo = "(E)"
                ElseIf VGrid.Item(5, x).Value = DevTaxNameSTR(1) Then
                    Yvalo = Iva1 & "%"
                ElseIf VGrid.Item(5, x).Value = DevTaxNameSTR(2) Then
                    Yvalo = Iva2 & "%"
                ElseIf VGrid.Item(5, x).Value = DevTaxNameSTR(3) Then
                    Yvalo = Iva3 & "%"
                ElseIf VGrid.Item(5, x).Value = DevTaxNameSTR(4) Then
                    Yvalo = 0 & "%"
                Else
                    Yvalo = "(E)"
                End If


                ' Cantidad
                'Textos Items
                siz = 0
                ' A non-numeric or empty discount cell leaves siz at 0, so no discount line is
                ' printed for that row.
                If IsNumeric(VGrid.Item(16, x).Value) Then siz = VGrid.Item(16, x).Value
                Precioi = VGrid.Item(3, x).Value - (VGrid.Item(3, x).Value * siz) / 100
                ptot = Precioi * VGrid.Item(0, x).Value

                TextopItem = VGrid.Item(2, x).Value

                ' When Fis1 is set, the item text is prefixed with column 1 and a hyphen.
                If Fis1 Then
                    TextopItem = VGrid.Item(1, x).Value.ToString() & "-" & VGrid.Item(2, x).Value
                End If


                Dim IvaTxt As String = "(G)" ' CONFIGURAR SEGUN ALICUOTA PRECIO

                If (Yvalo = "(E)") Then
                    IvaTxt = "(E)"
                End If

                ' Rows with a quantity of zero or less print only the description; otherwise the
                ' quantity is formatted with My_Formati and placed in front.
                If VGrid.Item(0, x).Value <= 0 Then
                    SendCmdToLast("800" & Left(TextopItem, isizes), 50)
                Else
                    SendCmdToLast("800" & Left(My_Formati(VGrid.Item(0, x).Value, 3, 0) & " " & TextopItem, isizes), 50)
                End If


                If siz > 0 Then
                    SendCmdToLast("800" & "Descuento en Producto " & siz & "% ", 50)
                End If


            Next


            ' Apartado de deudas pagas y pendientes
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)


            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            Dim x23 As String = "800"
            ' The label is padded to isizes − 19 characters, then two spaces, then currency plus
            ' amount right-aligned in 17, giving a line exactly isizes wide. With isizes 40: 21 +
            ' 2 + 17. TotalDoc 1234.5 prints as "1,234.50". An isizes below 19 makes Left throw,
            ' and the catch reports it.
            SendCmdToLast(x23 & Left("TOT** " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & ModMain.Mone.ToString() & Format(TotalDoc, "#,##0.00"), 17), 50)

            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            Resp = SendCmdToLast("810   ", 50)

            Dim Resp2 As Boolean
            Resp2 = False

esNO:       If Not Resp Then
                BIO_GetReadStatus()
                Resp2 = False
            Else
                Resp2 = True
            End If
            BIO_Closeport()


            Return Resp2

        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends textTest as one uncut line plus a blank line. Any exception returns False silently,
    ''' without a message box.
    ''' </summary>
    Friend Function BIO_PrintText(ByVal textTest As String) As Boolean

        Dim Resp As Boolean = False

        ' Verificar puertos abiertos y abrir
        BIO_Iniciopts()

        ' Cerrar Puertos y abrilos a la impresora
        If BIO_GetReadStatus() Then BIO_CancelTR()

        Try

            Resp = SendCmdToLast("80$" & "   ", 50)

            If Not Resp Then
                BIO_Closeport()
                Return False
            End If

            ' Texts Print 
            Resp = SendCmdToLast("800" & textTest, 50)
            SendCmdToLast("800" & "     ", 50)
            Resp = SendCmdToLast("810   ", 50)

            Dim Resp2 As Boolean
            Resp2 = False
esNO:       If Not Resp Then
                BIO_GetReadStatus()
                Resp2 = False
            Else
                Resp2 = True
            End If

            BIO_Closeport()

            Return Resp2

        Catch ex As Exception
            BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Detmon is a "|"-separated record with at least eight fields; fewer fields raise an index
    ''' error that the catch reports.
    ''' </summary>
    Friend Function BIO_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean

        Dim Resp As Boolean = False
        Dim Array_Imp() As String

        ' Verificar puertos abiertos y abrir
        BIO_Iniciopts()

        ' Cerrar Puertos y abrilos a la impresora
        If BIO_GetReadStatus() Then BIO_CancelTR()

        ' Validando si existe el archivo a imprimir
        If Detmon = Nothing Then
            BIO_Closeport()
            Exit Function
        Else
            Try

                ' Verificando si existe texto
                ' Print Text

                Array_Imp = Split(Detmon, "|".ToString)
                Resp = SendCmdToLast("80$" & "   ", 50)
                If Not Resp Then
                    BIO_Closeport()
                    Return False
                End If

                SendCmdToLast("800" & "CUPON", 50)
                ' Field positions: 0 invoice, 1 amount, 2 client, 3 identifier, 4 address, 5
                ' phone, 6 date, 7 printer serial.
                SendCmdToLast("800" & Left("CLIENTE: " & Array_Imp(2), isizes), 50)
                SendCmdToLast("800" & Left(IDpais.ToString() & ": " & Array_Imp(3), isizes), 50)
                SendCmdToLast("800" & Left("Dirección: " & Array_Imp(4), isizes), 50)
                SendCmdToLast("800" & Left("Teléfono: " & Array_Imp(5), isizes), 50)

                SendCmdToLast("800" & Left("FACTURA: " & Array_Imp(0) & " de Fecha: " & Array_Imp(6), isizes), 50)

                ' The printer serial line is added only when field 7 is non-empty.
                If Array_Imp(7) <> "" Then
                    SendCmdToLast("800" & Left("SERIAL IMPRESORA FISCAL: " & Array_Imp(7), isizes), 50)
                End If

                ' The purchase amount is formatted with My_Formati using DecTot and prefixed with
                ' the Mone currency.
                SendCmdToLast("800" & Left("Monto de la Compra: " & Mone.ToString() & " " & My_Formati(Array_Imp(1), DecTot, 1), isizes), 50)

                SendCmdToLast("800" & "     ", 50)
                Resp = SendCmdToLast("810   ", 50)

esNO:           Dim Resp2 As Boolean = False

                If Not Resp Then
                    BIO_GetReadStatus()
                    Resp2 = False
                Else
                    Resp2 = True
                End If

                ' A 30 ms pause comes after the closing command and before the port is closed.
                Thread.Sleep(30)
                BIO_Closeport()

                Return Resp2
            Catch ex As Exception
                MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")

                BIO_CancelTR()
                Return False
            End Try
        End If
    End Function

End Class
