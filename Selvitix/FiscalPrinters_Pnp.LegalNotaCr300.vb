' Prints a credit note on a PNP-format fiscal printer from the rows of a DataGridView. The method
' first checks the printer, then opens the note with customer data. It prints one fiscal item per
' row, applies a partial close and adds non-fiscal text lines, then applies a total close. After a
' total close that reports success, it makes sure NCreditoGeneral holds a document number. It
' shares PFNerror, SerialesAdd, NCreditoGeneral and NControlft with the rest of the class, and
' each step that reports False or throws cancels the open fiscal document before returning False.
Imports System.Text
Partial Public Class FiscalPrinters_Pnp

#Region "PNP Format METHOD"
    ''' <summary>
    ''' Grid columns read per row are: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name
    ''' and 16 line discount percent.
    ''' </summary>
    Friend Function PNPLegalNotaCr300(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
                                   ByVal prdes As Double, ByVal Tot_Desc As Double,
                                   ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                   ByVal Cond_pago As Boolean, ByVal clinti As String,
                                   ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                   ByVal FechaEmite As String, ByVal FechaVence As String,
                                   ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                   ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                                   ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                                   ByVal nota1 As String, ByVal nota2 As String, ByVal serialMaquina As String,
                                   ByVal NmontoIGTF As Double) As Boolean

        ' The implicit conversion runs outside the Try, so an Obji that is not a DataGridView
        ' throws to the caller instead of cancelling anything.
        Dim Mygride As DataGridView = Obji
        Dim PrecioUN As Double
        Dim MyTasaIva As String
        ' The customer name sent when opening the note is cut to this many characters.
        Dim CmAx As Integer = 38

        ' Resets SerialesAdd so nothing left over from an earlier document carries into this one.
        SerialesAdd.Length = 0
        PFNerror = False

        ' Nothing has been opened yet, so a failed check returns without cancelling.
        If PNPCheckPrinter() = False Then Return False

        PFNerror = False

        ' Keeps characters 1–2, 4–5 and the last two, joined by slashes, so it assumes separators
        ' sit at positions 3 and 6.
        nota2 = Microsoft.VisualBasic.Left(nota2, 2) & "/" & Mid$(nota2, 4, 2) & "/" & Microsoft.VisualBasic.Right(nota2, 2)

        ' A blank name or a blank id both switch to the generic customer with id "0".
        If clinti = "" Or cii = "" Then
            clinti = "NO CONTRIBUYENTE"
            cii = "0"
        End If
        cii = ToFixRiCustomer(cii)

        ' If opening fails, the partly started document is cancelled and PFNerror is raised.
        If AbrirNotadeCredito(ReemP(Microsoft.VisualBasic.Left(clinti, CmAx)), ReemP(cii), nota1, serialMaquina, nota2, "1200") = False Then
            PNPCancelDocFiscal()
            PFNerror = True
            Return False
        End If

        Try

            For r = 0 To Mygride.Rows.Count - 1

                ' The tax name in column 5 is matched against DevTaxNameSTR entries, and unmatched
                ' names fall back to "0000"; for example, an Iva1 of 16 formats as "16.00".
                If Mygride.Item(5, r).Value = DevTaxNameSTR(0) Then
                    MyTasaIva = "0000"
                ElseIf Mygride.Item(5, r).Value = DevTaxNameSTR(1) Then
                    MyTasaIva = Format$(Iva1, "00.00")
                ElseIf Mygride.Item(5, r).Value = DevTaxNameSTR(2) Then
                    MyTasaIva = Format$(Iva2, "00.00")
                ElseIf Mygride.Item(5, r).Value = DevTaxNameSTR(3) Then
                    MyTasaIva = Format$(Iva3, "00.00")
                ElseIf Mygride.Item(5, r).Value = DevTaxNameSTR(5) Then
                    MyTasaIva = Format$("0001", "00.00")
                Else
                    MyTasaIva = "0000"
                End If

                Dim MyDesctoN As Double = 0
                ' An empty or non-numeric discount cell counts as no discount.
                If IsNumeric(Mygride.Item(16, r).Value) Then MyDesctoN = CDbl(Mygride.Item(16, r).Value)
                PrecioUN = Mygride.Item(3, r).Value

                ' The line discount from column 16 is applied first, then prRec on the already
                ' discounted price. For example, 100 with 10% gives 90, and prRec 5 then gives
                ' 94.5.
                Dim MontoDes As Double = PrecioUN * MyDesctoN / 100
                PrecioUN = PrecioUN - MontoDes

                Dim MontoRec As Double = PrecioUN * prRec / 100
                PrecioUN = PrecioUN + MontoRec

                Dim MyDesc As String = Mygride.Item(2, r).Value

                ' When Fis1 is True, the description is prefixed with the column 1 code and a
                ' hyphen.
                If Fis1 = True Then
                    MyDesc = Mygride.Item(1, r).Value.ToString & "-" & Mygride.Item(2, r).Value
                End If

                Dim CmALine As Integer = 40

                ' The discount note is printed as text just before its item.
                If MyDesctoN > 0 Then
                    PNP_LineaEXFiscal(ReemP("Descuento en Producto (" & MyDesctoN & "%) Por " & MontoDes))
                End If

                ' Rows with zero or negative quantity print only their description as a text line,
                ' not as a fiscal item.
                If CDbl(Mygride.Item(0, r).Value) <= 0 Then
                    PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(ReemP(MyDesc), CmALine))
                Else
                    Dim MyCant1, MyPrice As String
                    ' The quantity becomes five integer and three decimal digits, e.g. 2.5 gives
                    ' "00002.500"; under a culture with a comma decimal separator, removing commas
                    ' drops that separator.
                    MyCant1 = Replace(Format$(CDbl(Mygride.Item(0, r).Value), "00000.000"), ",", "")
                    MyPrice = Replace(My_Formati(PrecioUN, 2, 0), ",", "")

                    If PNP_ItemProd(Microsoft.VisualBasic.Left(ReemP(MyDesc), CmALine), MyCant1, MyPrice, MyTasaIva) = False Then
                        PNPCancelDocFiscal()
                        PFNerror = True
                        Return False
                    End If

                End If


                ' A barcode is printed only when SIcodigobarra and Fis6 are True and CodPartfis is
                ' above zero.
                If SIcodigobarra = True Then
                    If Fis6 = True And CodPartfis > 0 Then
                        PNPCodigoBarra(PrepareCodeClic(Mygride.Item(1, r).Value, Mygride.Item(0, r).Value, PedNum, r))
                    End If
                End If
            Next


            PFNerror = False

            'CIERRE PARCIAL
            Dim ResulPar As Boolean
            ' A positive IGTF amount selects the IGTF variant here and again at the total close.
            If NmontoIGTF > 0 Then
                ResulPar = PNP_CierreParcialIGTF(NmontoIGTF)
            Else
                ResulPar = PNP_CierreParcial()
            End If
            If ResulPar = False Then
                PNPCancelDocFiscal()
                PFNerror = True
                Return False
            End If

            ' The address is printed in chunks of at most 40 characters after a heading line.
            If diri.Length > 1 Then
                PNP_LineaEXFiscal("Direccion Fiscal:")
                PNP_LineaEXFiscal(ReemP(Microsoft.VisualBasic.Left(diri, 40)))
                If diri.Length > 28 Then
                    PNP_LineaEXFiscal(Mid(ReemP(diri), 41, 40))
                End If
                If tili.Length > 1 Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("Telefono: " & tili, 40))
            End If

            ' DESCUENTOS Y RECARGOS
            If prdes > 0 Then
                PNP_LineaEXFiscal(ReemP("Descuento Global por  " & prdes & "% "))
            End If

            Dim MyPagos As String = "DEVOLUCION: " & ReemP(det_Pago)

            Dim Vendedor1, MyTransport As String
            ' The order number and the return detail share one line cut to 40 characters.
            Vendedor1 = "Pedido: " & PedNum & " " & MyPagos
            PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(Vendedor1, 40))

            If vendedor.Length > 2 Then
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("Vendedor: " & ReemP(vendedor), 40))
            End If

            ' In VB, comparing a string with Nothing treats Nothing as empty, so both Nothing and
            ' "" skip this line.
            If Transporte <> Nothing Then
                MyTransport = "Transporte: " & ReemP(Transporte.ToUpper())
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(MyTransport, 40))
            End If

            If mensajeNuevo <> Nothing Then
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(mensajeNuevo, 40))
            End If

            If MensajeEnFacturayNotas.ToString() <> Nothing Then
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(MensajeEnFacturayNotas.ToString(), 40))
            End If

            ' The customer type line is added only for non-contributors.
            If IsContribuyente = False Then PNP_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

            ' TOTAL

            Dim ResulTotal As Boolean
            If NmontoIGTF > 0 Then
                ResulTotal = PNP_CierreTotalIGTF(DevCalculoTotalIGTF(NmontoIGTF))
            Else
                ResulTotal = PNP_CierreTotal()
            End If
            If ResulTotal = False Then
                PNPCancelDocFiscal()
                PFNerror = True
                Return False
            End If


            If PFNerror = False Then
                ' When no note number came back ("0" or empty), the user is asked to type it. Up
                ' to 20 characters go into both NCreditoGeneral and NControlft, while an empty
                ' answer leaves them unchanged and the method still returns True.
                If NCreditoGeneral = "0" Or NCreditoGeneral = "" Then
                    MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", MsgBoxStyle.Exclamation, "Error de comunicación")
                    Dim numDefault1 As String = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento")
                    If numDefault1 <> "" Then
                        NCreditoGeneral = Microsoft.VisualBasic.Left(numDefault1, 20)
                        NControlft = NCreditoGeneral
                    Else
                        MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" & vbNewLine & "Se le colocará el Numero (1)", MsgBoxStyle.Exclamation, "Numero de Nota de credito")
                    End If
                End If

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception from the item loop or the closings is shown to the user, and the
            ' fiscal document is cancelled.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            PNPCancelDocFiscal()
            PFNerror = True
            Return False
        End Try

    End Function

#End Region

End Class
