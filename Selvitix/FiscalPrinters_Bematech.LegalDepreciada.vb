' Prints a fiscal sales document on a Bematech printer from the rows of a grid. It checks for
' paper and cancels any document left open, then opens either an invoice with customer data or a
' plain coupon. It sends each row as an item, with its tax code and a net price that already
' includes the line discount, global discount and surcharge. It then starts the closing, records
' the payment and finishes with a footer text. PFNerror is shared state that each failing step
' sets, and once a document is open every failure cancels it through BM_AnularCupon and returns
' False.
Imports System.IO.Ports
Imports System.Text
Partial Public Class FiscalPrinters_Bematech


#Region "Bematech de uso Legal Depreciada"

    ''' <summary>
    ''' Obji must hold a DataGridView whose columns are read by index: 0 quantity, 1 code, 2
    ''' description, 3 amount, 5 tax name, 6 unit, 16 line discount percent. Returns True only after
    ''' the footer is accepted by the printer.
    ''' </summary>
    Friend Function BM_LegalDepreciada(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean

        Dim Taxa As String
        ' The conversion runs before any Try, so an object that is not a grid raises an exception
        ' to the caller instead of being handled here.
        Dim objs As DataGridView = Obji
        Dim MontoProd1 As Double
        Dim tp As String
        Dim MontosINDIVI As Double
        Dim DesCmple As Double
        Dim explica1 As String
        Dim explica2 As String
        Dim detalle As New StringBuilder
        ' Counts the items that carry a line discount; the count is printed in the footer.
        Dim pplin As Integer = 0
        Dim descitem As Double

        PFNerror = False 'acumula los errores del pago

        ' With paper present, any document still open is cancelled first and the flag reset;
        ' without paper nothing is sent and the call fails.
        Dim pape As Boolean = BM_Papel()
        If pape = True Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If

        If PFNerror = True Then

            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If


        Dim cod As Integer

        ' VB treats Nothing and "" as equal here, so an empty ID also selects the plain coupon.
        ' Name and address are cut to 40 characters each, and the address is followed by tili.
        If cii <> Nothing Then
            explica1 = Left(clinti, 40)
            explica2 = Left(diri, 40) & " " & tili
            cod = Bematech_FI_AbreComprobanteDeVentaEx(cii, explica1, explica2)
        Else
            explica2 = ""
            cod = Bematech_FI_AbreCupon(explica2)
        End If

        ' Nothing was opened, so there is nothing to cancel.
        If cod <> 1 Then
            PFNerror = True
            Return False
        End If

        BM_NumeroFCT()


        Try
            'Establece la cantidad de items detallados en la factura
            For i As Integer = 0 To objs.Rows.Count - 1
                'Establece el Tipo de impuesto
                If objs(5, i).Value = DevTaxNameSTR(0) Then
                    Taxa = "II"
                ElseIf objs(5, i).Value = DevTaxNameSTR(1) Then
                    Taxa = Format(Iva1, "00.00")
                ElseIf objs(5, i).Value = DevTaxNameSTR(2) Then
                    Taxa = Format(Iva2, "00.00")
                ElseIf objs(5, i).Value = DevTaxNameSTR(3) Then
                    Taxa = Format(Iva3, "00.00")
                ElseIf objs(5, i).Value = DevTaxNameSTR(5) Then 'E
                    Taxa = "PP"
                Else
                    Taxa = "II"
                End If

                'Establece el porcentaje de descuento
                descitem = 0
                ' A blank or non-numeric discount cell leaves the line discount at zero.
                If IsNumeric(objs(16, i).Value) = True Then
                    descitem = objs(16, i).Value
                End If

                'Carga el monto con iva 
                MontoProd1 = objs(3, i).Value
                MontosINDIVI = My_Formati((MontoProd1 * descitem / 100), DecTot, 0)
                MontoProd1 = MontoProd1 - MontosINDIVI
                DesCmple = My_Formati(MontoProd1 * prdes / 100, DecTot, 0)
                MontoProd1 = MontoProd1 - DesCmple
                Dim MontosINDIREC As Double = My_Formati((MontoProd1 * prRec) / 100, DecTot, 0)
                MontoProd1 = MontoProd1 + MontosINDIREC
                MontoProd1 = My_Formati(MontoProd1, DecTot, 0)

                Dim Desc As String
                Desc = objs(2, i).Value
                Dim canLarg As Integer = 29
                Dim canti As String = My_Formati(objs(0, i).Value, 0, 0)

                ' Fis1 decides whether the first 13 characters of the item code are sent or an
                ' empty code.
                If Fis1 Then
                    tp = Left(objs(1, i).Value, 13)
                Else
                    tp = ""
                End If

                Dim TipoCantx As String = "I"
                ' Only the unit matching DevUniMedidaStr(0), compared in upper case, is sent as an
                ' integer quantity; every other unit is sent as fractional ("F") with 3 decimals.
                If UCase(objs(6, i).Value) <> DevUniMedidaStr(0) Then
                    TipoCantx = "F"
                    canti = My_Formati(objs(0, i).Value, 3, 0)
                End If

                explica1 = ""
                If descitem > 0 Then
                    explica1 = " (-dcto) "
                    pplin = pplin + 1
                End If

                cod = 0
                ' The 29-character cut applies after the " (-dcto) " suffix is added, so a long
                ' description loses the marker.
                explica2 = Left(Desc & explica1, canLarg)
                ' The price goes with 2 decimals and a comma separator, e.g. 87.21 becomes
                ' "87,21". The item discount is sent as zero because all discounts are already in
                ' the price.
                cod = Bematech_FI_VendeArticulo(tp, explica2, Taxa, TipoCantx, canti, DecTot, Replace(My_Formati(MontoProd1, 2, 0), ".", ","), "%", Replace(Format(0, "00.00"), ",", ""))

                ' Code 1 is success, and -2, -3 and -4 get specific messages. A failed item
                ' cancels the whole document, not just that line.
                If cod = 1 Then
                    PFNerror = False
                ElseIf cod = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf cod = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf & "El Impuesto agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                ElseIf cod = -4 Then
                    MsgBox("Archivo de inicialización (Bemafi32.ini) No encontrado", MsgBoxStyle.Critical, "No se encuentra el archivo")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If

            Next 'Next para los items

            Try

                ' Val turns a non-numeric firmware string into 0, which takes the older closing
                ' path without IGTF.
                Dim firmo As Integer = Val(BM_Firmware)
                If firmo < 10022 Then
                    cod = 0
                    cod = Bematech_FI_IniciaCierreCupon("D", "%", "00.00")
                    ' A failed closing start only sets the flag here; the payment step still runs,
                    ' and the check after it cancels the document.
                    If cod <> 1 Then
                        PFNerror = True
                    End If
                Else
                    ' Newer firmware always receives an IGTF amount, formatted "0.00" when
                    ' positive and 0 otherwise.
                    If NmontoIGTF > 0 Then
                        Dim NmontoIGTF0 As String = Format(NmontoIGTF, "0.00")
                        cod = Bematech_FI_IniciaCierreCuponIGTF(NmontoIGTF0)
                    Else
                        Dim NmontoIGTF0 As String = 0
                        cod = Bematech_FI_IniciaCierreCuponIGTF(NmontoIGTF0)
                    End If
                    If cod <> 1 Then
                        PFNerror = True
                    End If

                End If

            Catch ex As Exception
                MsgBox("Ocurrió un Error el cerrar el documento, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                BM_AnularCupon()
                PFNerror = True
                Return False
            End Try

            'Ejecutar el medio de pagos
            cod = 0
            cod = 0
            ' On credit without IGTF, a single "CREDITO" payment of Mipago1 is recorded with the
            ' due date as its description. Every other case goes through BM_MediosdePagos.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    Dim forpag As Boolean
                    forpag = BM_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                    If forpag = True Then
                        cod = 1
                    End If
                Else
                    Dim forpag As String = "CREDITO"
                    Dim cantpag As String = Format(Mipago1, "0.00")
                    Dim despag As String = "Vence " & FechaVence
                    cod = Bematech_FI_EfectuaFormaPagoDescripcionForma(forpag, cantpag, despag)
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                Dim forpag As Boolean
                forpag = BM_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
                If forpag = True Then
                    cod = 1
                End If
            End If
            ' cod becomes 1 only when BM_MediosdePagos returns True or the printer accepts the
            ' credit payment.
            If cod <> 1 Then
                PFNerror = True
            End If
            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & cod)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            ' Each footer line is cut to 38 characters and ends with vbCrLf. The free message,
            ' payment details and dynamic message are appended without a line break.
            detalle.Length = 0

            If pplin > 0 Then
                detalle.Append(Left("Descuentos en " & pplin & " Productos", 38) & vbCrLf)
            End If

            If prdes > 0 Then
                Dim MiDes As String = Format(prdes, "00.00")
                ' Tot_Desc and Tot_Recargo are appended with default number conversion, not a
                ' fixed format, and the 38-character cut can shorten them.
                detalle.Append(Left("Descuento Global: % " & MiDes & " - " & Tot_Desc, 38) & vbCrLf)
            End If

            If prRec > 0 Then
                Dim MiRec As String = Format(prRec, "00.00")
                detalle.Append(Left("Recargo Global: % " & MiRec & " - " & Tot_Recargo, 38) & vbCrLf)
            End If


            'Imprime nota tasa de cambio
            If Fis8 = True Then
                detalle.Append(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 38) & vbCrLf)
            End If


            'Imprimir numero de pedido
            If PedNum <> 0 Then
                detalle.Append(Left("Pedido: " & PedNum, 38) & vbCrLf)
            End If

            'Imprimir datos logisticos
            If Transporte <> Nothing Then
                detalle.Append(Left("Transporte: " & Transporte, 38) & vbCrLf)
            End If

            'Imprimir Cantidad de Bultos
            If CajasBul <> Nothing Then
                detalle.Append(Left("Bultos: " & CajasBul, 38) & vbCrLf)
            End If

            'Imprime el nombre del Operador
            If OperadorDiariodeTurno <> "" Then
                detalle.Append(Left("Operador: " & OperadorDiariodeTurno, 38) & vbCrLf)
            End If


            If mensajeNuevo <> Nothing Then
                detalle.Append(Left(mensajeNuevo, 38))
            End If

            ' Extra payment detail text is appended only when the helper returns a non-empty
            ' string.
            Dim pagosMuestrDeta As String = BM_ExtraDatosdePagos(MontosPagadosDet)
            If pagosMuestrDeta <> "" Then
                detalle.Append(pagosMuestrDeta)
            End If


            ' Messages of 2 characters or fewer are skipped. Longer ones print up to two
            ' 38-character pieces, e.g. 50 characters print as 38 + 12; anything past character 76
            ' is dropped.
            If FisMsgDynamic.Length > 2 Then
                detalle.Append(Left(FisMsgDynamic.ToString, 38))
                If FisMsgDynamic.Length > 38 Then
                    detalle.Append(Mid(FisMsgDynamic.ToString, 39, 38))
                End If
            End If


            cod = 0

            Dim vstatus As Boolean = BM_VerificaPrinterStatus()

            ' A bad status alone does not stop the print; the document is cancelled only if an
            ' earlier step has also set the flag.
            If vstatus = False Then
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error al enviar pre-cierre el documento", MsgBoxStyle.Critical, "Error # " & cod)
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            End If


            ' The whole footer is sent in one call, and this call completes the document.
            cod = Bematech_FI_FinalizarCierreCupon(detalle.ToString)

            If cod <> 1 Then
                PFNerror = True
            End If
            If PFNerror Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & cod)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            If Not PFNerror Then Return True

            Return False

        Catch ex As Exception

            ' Any exception after the document is opened, such as a non-numeric amount cell, is
            ' shown to the user and the document is cancelled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, " & "¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        End Try

    End Function

#End Region


End Class
