' Prints a fiscal sale document (BM_Legal) or a credit note (Bm_LegNotaCr) on a Bematech fiscal
' printer from the rows of a DataGridView. Both drive the Bematech_FI_* calls in a fixed order:
' open the document, send each row as an item, apply any global percentage discount or surcharge,
' make the transaction-tax call, register payment, then close with a footer text. Results pass
' through local codes, where 1 means success, and through the shared PFNerror flag, which later
' checks read. A failure from item sending onward shows a message, calls BM_AnularCupon and
' returns False. Tax names, unit names and rounding come from ModMain, and the flags Fis1, Fis5
' and Fis8 switch optional output.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.IO.Ports


Imports VB = Microsoft.VisualBasic


Partial Public Class FiscalPrinters_Bematech

#Region "Bematech-Legales"

    ''' <summary>
    ''' Returns True only when the document is opened, every row is accepted, payment is registered
    ''' and the closing call returns 1. A non-empty cii opens a sale document for that customer, and
    ''' any other value opens a plain receipt. Obji must be a DataGridView, because the cast on
    ''' entry runs outside the Try and a wrong type throws to the caller.
    ''' </summary>
    Friend Function BM_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                            ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                            ByVal tili As String, _
                            ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                            ByVal Transporte As String, ByVal CajasBul As String,
                            ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                            Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "",
                            Optional ByVal NmontoIGTF As Double = 0) As Boolean

        Dim ii, Inc_prods As Integer
        Dim montoItem As Double
        Dim PagoForma, s1, s2, s3, s4 As String
        Dim PFNerr As Integer
        Dim Obj As DataGridView
        Dim My_Mensaje1 As New StringBuilder

        Obj = CType(Obji, DataGridView)
        Inc_prods = 0
        ' PFNerror is shared state that the later checks read, so it is cleared at the start of
        ' every call.
        PFNerror = False

        ' When BM_Papel returns True, any document left open is cancelled before starting. When it
        ' returns False, the method stops here with the not-responding message.
        If BM_Papel() Then
            BM_AnularCupon()
            PFNerror = False
        Else : PFNerror = True
        End If

        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            BM_Legal = False
            Exit Function
        End If

        Dim cliebema, dirbema As String

        ' Comparing a String with Nothing treats Nothing as an empty string, so both Nothing and
        ' "" for cii take the receipt branch.
        If cii <> Nothing Then
            'Factura
            cliebema = Microsoft.VisualBasic.Left(clinti, 40)
            ' Only the address is cut to 40 characters. tili is appended whole after a space, so
            ' the result can be longer than 40.
            dirbema = Microsoft.VisualBasic.Left(diri, 40) & " " & tili
            PFNerr = Bematech_FI_AbreComprobanteDeVentaEx(cii, cliebema, dirbema)
        Else
            'Punto
            dirbema = ""
            PFNerr = Bematech_FI_AbreCupon(dirbema)
        End If

        ' An opening failure returns False with no message and no call to BM_AnularCupon.
        If PFNerr <> 1 Then
            PFNerror = True
            BM_Legal = False
            Exit Function
        End If

        BM_NumeroFCT()

        Try
            Dim montoDescto As Double
            ' Columns read per row: 0 is sent as s4, 1 as the code, 2 as the description, 3 as the
            ' amount, 5 as the tax name, 6 as the unit and 16 as the row discount percent.
            For ii = 0 To Obj.Rows.Count - 1


                'Determina Codigo de la Alicuota a enviar
                If Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(0) Then
                    ' The tax code s1 comes from matching column 5 against DevTaxNameSTR indexes
                    ' 0, 1, 2, 3 and 5. Index 0 and any unmatched name, including index 4, send
                    ' "II". Indexes 1 to 3 send the rate, so Iva1 = 8 is sent as "08.00" under a
                    ' point-decimal culture. Index 5 sends "PP".
                    s1 = "II"
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(1) Then
                    s1 = Format(ModMain.Iva1, "00.00")
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(2) Then
                    s1 = Format(ModMain.Iva2, "00.00")
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(3) Then
                    s1 = Format(ModMain.Iva3, "00.00")
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(5) Then
                    s1 = "PP"
                Else
                    s1 = "II"
                End If

                Dim Prdescto As Double = 0
                ' A blank or non-numeric discount cell leaves Prdescto at 0, so the row is sent at
                ' its full amount.
                If IsNumeric(Obj.Item(16, ii).Value) Then Prdescto = Obj.Item(16, ii).Value

                ' Worked case with DecTot = 2: an amount of 80 and a discount of 12.5 give 10.00
                ' off. The price sent is 70.00, and the row counts toward Inc_prods.
                montoItem = Obj.Item(3, ii).Value
                'Calcula el descuento del renglon
                montoDescto = ModMain.My_Formati((montoItem * Prdescto) / 100, ModMain.DecTot, 0)

                'Resta el descuento al monto del renglon
                montoItem = montoItem - montoDescto
                'Redondea con los Decimales del Sistema
                montoItem = ModMain.My_Formati(montoItem, ModMain.DecTot, 0)
                Dim descrip, s5 As String
                descrip = Obj.Item(2, ii).Value
                ' Descriptions are cut to 29 characters after the discount marker is added. A
                ' 25-character name plus the 9-character " (-dcto) " gives 34, so only the first 4
                ' marker characters survive.
                Dim s6 As Integer = 29
                s2 = ""
                s3 = "I"
                s4 = ModMain.My_Formati(Obj.Item(0, ii).Value, 0, 0)
                ' The item code is sent only when Fis1 is set, cut to 13 characters. Otherwise an
                ' empty code is sent.
                If Fis1 = True Then s2 = Microsoft.VisualBasic.Left(Obj.Item(1, ii).Value, 13)

                ' s4 defaults to the column 0 value with 0 decimals and s3 "I". A unit other than
                ' DevUniMedidaStr(0) switches to 3 decimals and "F". Only the cell is upper-cased
                ' before the compare.
                If UCase(Obj.Item(6, ii).Value) <> ModMain.DevUniMedidaStr(0) Then
                    s3 = "F"
                    s4 = ModMain.My_Formati(Obj.Item(0, ii).Value, 3, 0)
                End If

                s5 = ""
                If Prdescto > 0 Then
                    s5 = " (-dcto) "
                    ' Inc_prods counts discounted rows for the footer line "Descuentos en N
                    ' Productos".
                    Inc_prods = Inc_prods + 1
                End If

                ' Any point in the 2-decimal price becomes a comma. The per-item discount is sent
                ' as "%" with a zero value, because the row discount is already taken off
                ' montoItem.
                PFNerr = 0
                descrip = Microsoft.VisualBasic.Left(descrip & s5, s6)

                'Call Impresion de items
                PFNerr = Bematech_FI_VendeArticulo(s2, descrip, s1, s3, s4, ModMain.DecTot,
                                                    Replace(ModMain.My_Formati(montoItem, 2, 0), ".", ","),
                                                    "%", Replace(Format(0, "00.00"), ",", ""))

                ' Only 1 is success. The codes -2, -3 and -4 get specific messages and every other
                ' code gets a generic one, and each of these cancels the document just below.
                If PFNerr = 1 Then
                    PFNerror = False
                ElseIf PFNerr = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf PFNerr = -3 Then
                    MsgBox("Error de valor en el campo IVA" & Chr(13) & Chr(10) & "El Impuesto agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                ElseIf PFNerr = -4 Then
                    MsgBox("Archivo de inicialización (Bemafi32.ini) No encontrado", MsgBoxStyle.Critical, "No se encuentra el archivo")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    BM_Legal = False
                    Exit Function
                End If

            Next


            ' The global discount (prdes) and surcharge (prRec) each go through IniciaCierreCupon
            ' with "D" or "A" and "%", and when both are set the call is made twice. Commas are
            ' stripped from the "00.00" text, so 5 becomes "05.00" under a point-decimal culture
            ' and "0500" under a comma-decimal one. A failure here only sets PFNerror, and the
            ' cancel waits for the check after payment.
            PFNerr = 0
            'Descuentos y Recargos por Rengalon

            If prdes > 0 Then
                s4 = Format(prdes, "00.00")
                s1 = "D"
                s3 = "%"
                s2 = Replace(s4, ",", "")
                PFNerr = Bematech_FI_IniciaCierreCupon(s1, s3, s2)
                If PFNerr <> 1 Then PFNerror = True
            End If

            If prRec > 0 Then
                s4 = Format(prRec, "00.00")
                s2 = "A"
                s3 = "%"
                s1 = Replace(s4, ",", "")
                PFNerr = Bematech_FI_IniciaCierreCupon(s2, s3, s1)
                If PFNerr <> 1 Then PFNerror = True
            End If

            ' The transaction tax call is always made, with 0 when there is none. When a tax is
            ' due, a failed result or exception sets PFNerror, and the receipt is cancelled at the
            ' check after payment.
            Try
                If NmontoIGTF > 0 Then
                    s1 = Format(NmontoIGTF, "0.00")
                    PFNerr = Bematech_FI_IniciaCierreCuponIGTF(s1)
                    If PFNerr <> 1 Then PFNerror = True

                Else
                    ' With Option Strict Off, the integer 0 converts to the string "0". The result
                    ' of this zero-amount call is not checked.
                    s1 = 0
                    PFNerr = Bematech_FI_IniciaCierreCuponIGTF(s1)
                End If
            Catch ex As Exception
                If NmontoIGTF > 0 Then PFNerror = True
            End Try

            PFNerr = 0

                PFNerr = 0
                ' A credit sale with a transaction tax goes through Bm_MediosdePagos, and so does
                ' every cash sale; a True result becomes code 1. A credit sale without the tax
                ' registers one "CREDITO" payment of Mipago1, formatted "0.00" and described as
                ' "Vence " plus FechaVence. A 50 ms pause follows each path.
                If Cond_pago Then
                    'Pago A Credito
                    If NmontoIGTF > 0 Then
                        If Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF) = True Then PFNerr = 1
                        Threading.Thread.Sleep(50)

                    Else


                        PagoForma = "CREDITO"
                        s1 = Format(Mipago1, "0.00")
                        s2 = "Vence " & FechaVence
                        PFNerr = Bematech_FI_EfectuaFormaPagoDescripcionForma(PagoForma, s1, s2)
                        Threading.Thread.Sleep(50)
                    End If
                Else
                    'Pago de Contado   
                    If Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF) = True Then PFNerr = 1
                    Threading.Thread.Sleep(50)
                End If

            ' A False from Bm_MediosdePagos leaves PFNerr at 0, so the dialog title reads "Error #
            ' 0". A PFNerror already set by the discount, surcharge or tax steps also cancels the
            ' document here.
            If PFNerr <> 1 Then PFNerror = True

            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & CStr(PFNerr))
                BM_AnularCupon()
                PFNerror = True
                BM_Legal = False
                Exit Function
            End If

            ' Each footer line is cut to 38 characters and ends with CR LF. The order is: discount
            ' count, exchange-rate line when Fis8 is set, order number when it is not 0,
            ' transport, packages, operator, then mensajeNuevo. Nothing and empty strings are both
            ' skipped for the string fields.
            My_Mensaje1.Length = 0

            If Inc_prods > 0 Then
                My_Mensaje1.Append(Microsoft.VisualBasic.Left("Descuentos en " & Inc_prods & " Productos", 38) & Chr(13) & Chr(10))
            End If

            If Fis8 Then My_Mensaje1.Append(Microsoft.VisualBasic.Left(ModMain.ColetillaTasaCambioFiscal(MontoApagar, 0#), 38) & Chr(13) & Chr(10))

            If PedNum <> 0 Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Pedido: " & CStr(PedNum), 38) & Chr(13) & Chr(10))
            If Transporte <> Nothing Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Transporte: " & Transporte, 38) & Chr(13) & Chr(10))
            If CajasBul <> Nothing Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 38) & Chr(13) & Chr(10))

            If OperadorDiariodeTurno <> "" Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Operador: " & (OperadorDiariodeTurno), 38) & Chr(13) & Chr(10))
            If mensajeNuevo <> Nothing Then My_Mensaje1.Append(Microsoft.VisualBasic.Left(mensajeNuevo, 38) & Chr(13) & Chr(10))
            ' The text from BM_ExtraDatosdePagos is appended as returned, with no 38-character cut
            ' and no added line break.
            PagoForma = BM_ExtraDatosdePagos(MontosPagadosDet)
            If PagoForma <> "" Then My_Mensaje1.Append(PagoForma)
            ' Printed only when longer than 2 characters, on at most two lines: characters 1 to
            ' 38, then 39 to 76 once the text passes 38 characters.
            If FisMsgDynamic.Length > 2 Then
                My_Mensaje1.Append(Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, 38) & Chr(13) & Chr(10))
                If FisMsgDynamic.Length > 38 Then My_Mensaje1.Append(Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, 39, 38) & Chr(13) & Chr(10))
            End If
            ' With Fis5 set, PedNum is passed to BM_CodigoBarra as text before closing, so order 0
            ' is sent as "0".
            If Fis5 Then BM_CodigoBarra(CStr(PedNum))

            PFNerr = 0
            ' This branch cancels only when the status check returns False and PFNerror is set at
            ' that moment. A False status with PFNerror clear goes on to the closing call.
            If BM_VerificaPrinterStatus() = False Then
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error al enviar pre-cierre el documento", MsgBoxStyle.Critical, "Error # " & CStr(PFNerr))
                    BM_AnularCupon()
                    PFNerror = True
                    BM_Legal = False
                    Exit Function
                End If
            End If

            ' The whole footer is passed in a single closing call, and any result other than 1
            ' cancels the document.
            PFNerr = Bematech_FI_FinalizarCierreCupon(My_Mensaje1.ToString)

            If PFNerr <> 1 Then PFNerror = True

            If PFNerror = True Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & CStr(PFNerr))
                BM_AnularCupon()
                PFNerror = True
                BM_Legal = False
                Exit Function
            End If

            If PFNerror = False Then
                BM_Legal = True
            Else
                BM_Legal = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            BM_Legal = False
            Exit Function
        End Try


    End Function

#End Region

#Region "Bematech NC"

    ''' <summary>
    ''' Runs the same sequence as BM_Legal but opens a credit note and numbers it with BM_NumeroNC.
    ''' It adds serial-number lines under items. Its footer ends at mensajeNuevo, with no payment
    ''' extras, dynamic message or barcode. Obji must be a DataGridView.
    ''' </summary>
    Friend Function Bm_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                            ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                            ByVal tili As String, _
                            ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                            ByVal Transporte As String, ByVal CajasBul As String,
                            ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                            ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String,
                            ByVal NmontoIGTF As Double) As Boolean
        Dim ii, Inc_prods As Integer
        Dim montoItem As Double
        Dim PagoForma, s1, s2, s3, s4 As String
        Dim PFNerr As Integer
        Dim Obj As DataGridView
        Dim My_Mensaje1 As New StringBuilder

        Obj = CType(Obji, DataGridView)

        ' Inc_prods is not set explicitly here, but as a new Integer local it starts at 0.
        PFNerror = False

        If BM_Papel() Then
            BM_AnularCupon()
            PFNerror = False
        Else : PFNerror = True
        End If

        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Bm_LegNotaCr = False
            Exit Function
        End If

        Dim cliebema As String
        Dim msgcomp As Boolean

        msgcomp = False
        PFNerr = 0

        cliebema = Microsoft.VisualBasic.Left(clinti, 40)
        Dim dia1, mes1, ano1 As String
        ' Date parts are cut from FechaVence by position, so "25/03/2024" gives day "25", month
        ' "03" and year "24". The day must be at characters 1 to 2 and the month at 4 to 5.
        dia1 = Microsoft.VisualBasic.Left(FechaVence.ToString, 2)
        mes1 = Microsoft.VisualBasic.Mid(FechaVence.ToString, 4, 2)
        ano1 = Microsoft.VisualBasic.Right(Trim(FechaVence.ToString), 2)
        ' The second date triple is fixed text; only the first triple comes from the input.
        Dim dayemi As String = "12"
        Dim monyemi As String = "00"
        Dim yearemi As String = "00"
        ' The customer name is cut to 40 characters, and serialprt1, cii and nota1 go through
        ' unchanged. An opening failure returns False with no message and no cancel.
        PFNerr = Bematech_FI_AbreNotaDeCredito(cliebema, serialprt1, cii, dia1, mes1, ano1, dayemi, monyemi, yearemi, nota1)
        If PFNerr <> 1 Then
            PFNerror = True
            Bm_LegNotaCr = False
            Exit Function
        End If
        BM_NumeroNC()
        Try
            Dim montoDescto As Double

            For ii = 0 To Obj.Rows.Count - 1
                'Determina Codigo de la Alicuota a enviar
                If Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(0) Then
                    s1 = "II"
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(1) Then
                    s1 = Format(ModMain.Iva1, "00.00")
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(2) Then
                    s1 = Format(ModMain.Iva2, "00.00")
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(3) Then
                    s1 = Format(ModMain.Iva3, "00.00")
                ElseIf Obj.Item(5, ii).Value = ModMain.DevTaxNameSTR(5) Then
                    s1 = "PP"
                Else
                    s1 = "II"
                End If

                'calcula montoItem
                Dim Prdescto As Double = 0
                If IsNumeric(Obj.Item(16, ii).Value) Then Prdescto = Obj.Item(16, ii).Value

                montoItem = Obj.Item(3, ii).Value
                'Calcula el descuento del renglon
                montoDescto = ModMain.My_Formati((montoItem * Prdescto) / 100, ModMain.DecTot, 0)

                'Resta el descuento al monto del renglon
                montoItem = montoItem - montoDescto
                'Redondea con los Decimales del Sistema
                montoItem = ModMain.My_Formati(montoItem, ModMain.DecTot, 0)
                Dim descrip, s5 As String
                descrip = Obj.Item(2, ii).Value
                Dim s6 As Integer = 29
                s2 = ""
                s3 = "I"
                s4 = ModMain.My_Formati(Obj.Item(0, ii).Value, 0, 0)
                If Fis1 = True Then s2 = Microsoft.VisualBasic.Left(Obj.Item(1, ii).Value, 13)

                If UCase(Obj.Item(6, ii).Value) <> ModMain.DevUniMedidaStr(0) Then
                    s3 = "F"
                    s4 = ModMain.My_Formati(Obj.Item(0, ii).Value, 3, 0)
                End If

                s5 = ""

                If Prdescto > 0 Then
                    s5 = " (-dcto) "
                    Inc_prods = Inc_prods + 1
                End If

                PFNerr = 0
                descrip = Microsoft.VisualBasic.Left(descrip & s5, s6)

                PFNerr = Bematech_FI_VendeArticulo(s2, descrip, s1, s3, s4, ModMain.DecTot,
                                                    Replace(ModMain.My_Formati(montoItem, 2, 0), ".", ","),
                                                    "%", Replace(Format(0, "00.00"), ",", ""))

                If PFNerr = 1 Then
                    PFNerror = False
                ElseIf PFNerr = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf PFNerr = -3 Then
                    MsgBox("Error de valor en el campo IVA" & Chr(13) & Chr(10) & "El Impuesto agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                ElseIf PFNerr = -4 Then
                    MsgBox("Archivo de inicialización (Bemafi32.ini) No encontrado", MsgBoxStyle.Critical, "No se encuentra el archivo")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Bm_LegNotaCr = False
                    Exit Function
                End If
                ' When column 10 holds text and PREPARAsERIAL is False, its "#"-separated values
                ' are each added under the item as "S/N: value", so "A1#B2" gives two lines. These
                ' calls do not affect PFNerror.
                If Trim(Obj.Item(10, ii).Value) <> "" And PREPARAsERIAL = False Then
                    Dim s9() As String
                    s9 = Microsoft.VisualBasic.Strings.Split(Obj.Item(10, ii).Value, "#")
                    PFNerr = 0
                    Dim seri As Integer
                    For seri = LBound(s9) To UBound(s9)
                        s5 = "S/N: " & s9(seri)
                        PFNerr = Bematech_FI_ExtenderDescripcionArticulo(s5)
                    Next
                End If

            Next

            PFNerr = 0
            'Descuentos y Recargos por Rengalon

            Dim s7 As String

            ' s7 carries the type or value text. Otherwise these steps match the discount and
            ' surcharge steps of BM_Legal.
            If prdes > 0 Then
                s4 = Format(prdes, "00.00")
                s7 = "D"
                s3 = "%"
                s2 = Replace(s4, ",", "")
                PFNerr = Bematech_FI_IniciaCierreCupon(s7, s3, s2)
                If PFNerr <> 1 Then PFNerror = True
            End If

            If prRec > 0 Then
                s4 = Format(prRec, "00.00")
                s2 = "A"
                s3 = "%"
                s7 = Replace(s4, ",", "")
                PFNerr = Bematech_FI_IniciaCierreCupon(s2, s3, s7)
                If PFNerr <> 1 Then PFNerror = True
            End If

            Try
                ' The transaction-tax call works as in BM_Legal: only a positive amount can set
                ' PFNerror.
                If NmontoIGTF > 0 Then
                    s7 = Format(NmontoIGTF, "0.00")
                    PFNerr = Bematech_FI_IniciaCierreCuponIGTF(s7)
                    If PFNerr <> 1 Then PFNerror = True

                Else
                    s7 = 0
                    PFNerr = Bematech_FI_IniciaCierreCuponIGTF(s7)
                End If
            Catch ex As Exception
                If NmontoIGTF > 0 Then PFNerror = True
            End Try

            PFNerr = 0

            PFNerr = 0
            'Pago de Contado   
            PFNerr = 0
            ' The payment paths match BM_Legal, except that the Bm_MediosdePagos result is kept in
            ' msgcomp before it becomes code 1.
            If Cond_pago Then
                'Pago A Credito
                If NmontoIGTF > 0 Then
                    msgcomp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                    If msgcomp = True Then PFNerr = 1

                Else


                    PagoForma = "CREDITO"
                    s1 = Format(Mipago1, "0.00")
                    s2 = "Vence " & FechaVence
                    PFNerr = Bematech_FI_EfectuaFormaPagoDescripcionForma(PagoForma, s1, s2)
                    Threading.Thread.Sleep(50)
                End If
            Else
                'Pago de Contado   
                msgcomp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
                If msgcomp = True Then PFNerr = 1
            End If

            If PFNerr <> 1 Then PFNerror = True

            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & CStr(PFNerr))
                BM_AnularCupon()
                PFNerror = True
                Bm_LegNotaCr = False
                Exit Function
            End If

            My_Mensaje1.Length = 0

            ' These footer lines follow the same 38-character rule as BM_Legal, up to the operator
            ' line.
            If Inc_prods > 0 Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Descuentos en " & Inc_prods & " Productos", 38) & Chr(13) & Chr(10))
            If Fis8 Then My_Mensaje1.Append(Microsoft.VisualBasic.Left(ModMain.ColetillaTasaCambioFiscal(MontoApagar, 0#), 38) & Chr(13) & Chr(10))

            If PedNum <> 0 Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Pedido: " & CStr(PedNum), 38) & Chr(13) & Chr(10))
            If Transporte <> Nothing Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Transporte: " & Transporte, 38) & Chr(13) & Chr(10))
            If CajasBul <> Nothing Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 38) & Chr(13) & Chr(10))

            If OperadorDiariodeTurno <> "" Then My_Mensaje1.Append(Microsoft.VisualBasic.Left("Operador: " & (OperadorDiariodeTurno), 38) & Chr(13) & Chr(10))
            ' mensajeNuevo is the last footer text here and gets no trailing CR LF.
            If mensajeNuevo <> Nothing Then My_Mensaje1.Append(Microsoft.VisualBasic.Left(mensajeNuevo, 38))
            PFNerr = 0
            If BM_VerificaPrinterStatus() = False Then
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error al enviar pre-cierre el documento", MsgBoxStyle.Critical, "Error # " & CStr(PFNerr))
                    BM_AnularCupon()
                    PFNerror = True
                    Bm_LegNotaCr = False
                    Exit Function
                End If
            End If
            ' The closing result must be 1; otherwise the credit note is cancelled.
            PFNerr = Bematech_FI_FinalizarCierreCupon(My_Mensaje1.ToString)

            If PFNerr <> 1 Then PFNerror = True

            If PFNerror = True Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & CStr(PFNerr))
                BM_AnularCupon()
                PFNerror = True
                Bm_LegNotaCr = False
                Exit Function
            End If

            If PFNerror = False Then
                Bm_LegNotaCr = True
            Else
                Bm_LegNotaCr = False
            End If

        Catch ex As Exception
            ' Any exception after the credit note is opened cancels it and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Bm_LegNotaCr = False
            Exit Function
        Finally

        End Try

    End Function


#End Region

End Class
