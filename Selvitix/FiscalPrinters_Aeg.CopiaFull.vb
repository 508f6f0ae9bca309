' Prints a copy of a sales invoice, credit note or debit note as a non-fiscal document on an AEG
' printer, laid out to a line width given by the caller. One function opens the document and then
' sends one text line at a time through AEG_SendItemDocNofiscal. The order is customer data, order
' and shipping details, the document type block, item rows taken from a DataGridView, then
' subtotal, discount, surcharge, tax bases and total, and finally payment text. The calls must run
' in the order header, open, items, close, with the port closed on every return except the
' exception path.
Imports System
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports Selvitix.ModMain
Imports Selvitix.ModData
Imports Selvitix.Fiscal

Partial Public Class FiscalPrinters_Aeg
    ''' <summary>
    ''' Returns True only when AEG_CloseDocNofiscal succeeds. It returns False if the header or open
    ''' step fails, if the close fails, or if any exception is thrown. isizes is the printable width
    ''' in characters and drives every padding calculation below. itipo 0 prints an invoice, 1 a
    ''' credit note, and any other value a debit note.
    ''' </summary>
    Friend Function AEG_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, _
                        ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                        ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                        ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, _
                        ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                        ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal B5 As Double, ByVal be As Double, _
                        ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
                        ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim ff As Double
        Dim DESCP As Double

        ' AEG_Iniciopts runs first, before the status check and before any document command.
        AEG_Iniciopts()

        Dim DAT As System.Windows.Forms.DataGridView
        ' Obji must be a DataGridView. Each row is one item line, read by column index: 0
        ' quantity, 2 description, 3 unit price, 5 tax name, 16 discount percent.
        DAT = Obji
        Dim POS As Integer
        Dim M1 As Double

        Dim rc1 As Boolean
        rc1 = False

        ' When AEG_GetReadStatus reports True, the pending transaction is cancelled before the
        ' header is sent.
        If AEG_GetReadStatus() = True Then
            AEG_CancelTR()
        End If

        Try


            ' If the header or open step fails, the port is closed and False is returned without
            ' printing anything else.
            rc1 = AEG_HeaderDocNofiscal()
            If rc1 = False Then
                AEG_Closeport()
                Return False
            End If

            rc1 = AEG_OpenDocNofiscal("COPIA")
            If rc1 = False Then
                AEG_Closeport()
                Return False
            End If
            If clinti <> Nothing Then
                ' "CLIENTE: " is 9 characters, so the name is cut to isizes-9 to fit one line.
                AEG_SendItemDocNofiscal("", "CLIENTE: " & Left(clinti, isizes - 9))
            End If

            ' The overflow line starts at character isizes-9+1. With isizes 40, characters 1-31 go
            ' on the first line and the rest, uppercased, on the second.
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then
                AEG_SendItemDocNofiscal("", Mid(UCase(clinti), isizes - 9 + 1, isizes))

            End If


            If cii <> Nothing Then

                AEG_SendItemDocNofiscal("", Left(IDpais.ToString & ": " & cii, isizes))
            End If

            If diri <> Nothing Then
                AEG_SendItemDocNofiscal("", Left(diri, isizes))
            End If

            ' The address is split over at most two lines. Text beyond character 2*isizes is not
            ' printed.
            If diri <> Nothing AndAlso diri.Length > isizes Then
                AEG_SendItemDocNofiscal("", Mid(diri, isizes + 1, isizes))
            End If


            If tili <> Nothing Then
                AEG_SendItemDocNofiscal("", Left("Tlf: " & tili, isizes))
            End If

            Dim text As String = ""
            ' The order part is held to 19 characters plus two spaces (21 in all), so the seller
            ' part gets isizes-21. The seller is added only when its name is longer than 2
            ' characters.
            text = Left("Pedido: " & PedNum, 19) + "  "
            If vendedor.Length > 2 Then text = text + Left("Vend: " & vendedor, isizes - 21)
            AEG_SendItemDocNofiscal("", text)
            text = ""
            ' The package part takes up to 15 characters plus two spaces, leaving isizes-17 for
            ' transport. The line is sent only if either part was filled in.
            If CajasBul <> Nothing Then text = Left("Bultos: " & CajasBul, 15) + "  "
            If Transporte <> "" Then text = text + Left("Transp: " & Transporte, isizes - 17)
            If text.Length > 1 Then AEG_SendItemDocNofiscal("", text)

            If Cond_pago = True Then
                AEG_SendItemDocNofiscal("", Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                AEG_SendItemDocNofiscal("", "VENTA DE CONTADO")
            End If


            If itipo = 0 Then
                ' "FACTURA: " (9) plus isizes-17 spaces plus the 8-digit number totals isizes, so
                ' the number is right-aligned. For nrft 125 it prints 00000125.
                AEG_SendItemDocNofiscal("", "FACTURA: " + Space(isizes - 17) & Format(nrft, "00000000"))
                AEG_SendItemDocNofiscal("", "FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                ' "NOTA DE CREDITO " is 16 characters, so 16 + (isizes-24) + 8 again fills the
                ' line.
                AEG_SendItemDocNofiscal("", "NOTA DE CREDITO " + Space(isizes - 24) & Format(nrft, "00000000"))
                AEG_SendItemDocNofiscal("", "FECHA: " & FechaEmite)
                ' Paper wider than 77 characters fits the affected invoice, its date and the
                ' printer serial on one line. Narrower paper uses three lines.
                If isizes > 77 Then

                    AEG_SendItemDocNofiscal("", Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else

                    AEG_SendItemDocNofiscal("", Left("FACTURA AFECTADA: " & nota1, isizes))
                    AEG_SendItemDocNofiscal("", Left("DE FECHA: " & nota2, isizes))

                    AEG_SendItemDocNofiscal("", Left("SERIAL IMPRESORA: " & serialprt1, isizes))

                End If
            Else
                AEG_SendItemDocNofiscal("", "NOTA DE DEBITO: " + Space(isizes - 24) & Format(nrft, "00000000"))
                AEG_SendItemDocNofiscal("", "FECHA: " & FechaEmite)
                If isizes > 77 Then
                    AEG_SendItemDocNofiscal("", Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes)) 'No valida para Panamá
                Else
                    AEG_SendItemDocNofiscal("", Left("FACTURA AFECTADA: " & nota1, isizes))
                    AEG_SendItemDocNofiscal("", Left("DE FECHA: " & nota2, isizes))
                    AEG_SendItemDocNofiscal("", Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If

            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))




            ' Each row prints its item lines, then optional lot, warranty, discount and
            ' serial-number lines.
            For POS = 0 To DAT.Rows.Count - 1
                Dim TAX1 As String
                ' Column 5 is compared against DevTaxNameSTR entries 0-5, and an unmatched name
                ' falls back to "(E)". Only the "(E)" result matters later, because exe marks
                ' every other rate as "(G)", including the "0%" case.
                If DAT.Item(5, POS).Value = DevTaxNameSTR(0) Then
                    TAX1 = "(E)"

                ElseIf DAT.Item(5, POS).Value = DevTaxNameSTR(1) Then
                    TAX1 = Iva1 & "%"
                ElseIf DAT.Item(5, POS).Value = DevTaxNameSTR(2) Then
                    TAX1 = Iva2 & "%"
                ElseIf DAT.Item(5, POS).Value = DevTaxNameSTR(3) Then
                    TAX1 = Iva3 & "%"
                ElseIf DAT.Item(5, POS).Value = DevTaxNameSTR(4) Then
                    TAX1 = 0 & "%"
                ElseIf DAT.Item(5, POS).Value = DevTaxNameSTR(5) Then
                    TAX1 = "P"
                Else
                    TAX1 = "(E)"
                End If
                DESCP = 0
                If IsNumeric(DAT.Item(16, POS).Value) Then
                    DESCP = DAT.Item(16, POS).Value
                End If

                ' The line discount comes off the unit price before the line total is worked out.
                ' Price 100, DESCP 10 and quantity 3 give ff = 90 and M1 = 270.
                ff = CDbl(DAT.Item(3, POS).Value) - (CDbl(DAT.Item(3, POS).Value) * DESCP / 100)
                M1 = ff * CDbl(DAT.Item(0, POS).Value)

                Dim dd1 As String = DAT.Item(2, POS).Value

                ' When Fis1 is set, the column 1 value and a hyphen are prefixed to the
                ' description.
                If Fis1 = True Then dd1 = DAT.Item(1, POS).Value.ToString & "-" & DAT.Item(2, POS).Value

                Dim exe As String = "(G)"
                If TAX1 = "(E)" Then exe = "(E)"

                ' A row with quantity zero or less prints only its description, with no amounts.
                If CDbl(DAT.Item(0, POS).Value) <= 0 Then
                    AEG_SendItemDocNofiscal("", Left(dd1, isizes))
                Else
                    If isizes > 77 Then
                        ' Widths 9 + 1 + (isizes-44) + 1 + 3 + 1 + 14 + 1 + 14 sum to isizes. With
                        ' isizes 80 the description gets 36 characters.
                        AEG_SendItemDocNofiscal("", Right(Space(9) & My_Formati(DAT.Item(0, POS).Value, 3, 0), 9) & " " & Left(dd1.ToUpper & Space(isizes - 44), isizes - 44) & " " & exe & " " & Right(Space(14) & Format(ff, "#,##0.00"), 14) & " " & Right(Space(14) & Format(M1, "#,##0.00"), 14))
                    Else
                        ' A single unit prints on one line with the unit price. Larger quantities
                        ' print a "qty x price" line first, then the description with the line
                        ' total.
                        If CDbl(DAT.Item(0, POS).Value) = 1 Then


                            ' The description gets isizes-22 characters, then space, flag (3),
                            ' space and a 17-character amount, exactly isizes.
                            AEG_SendItemDocNofiscal("", Left(dd1 & Space(isizes), isizes - 22) & " " & exe & " " & Right(Space(17) & Mone.ToString & Format(ff, "#,##0.00"), 17))
                        Else
                            AEG_SendItemDocNofiscal("", My_Formati(DAT.Item(0, POS).Value, 3, 0) & " x " + Mone.ToString + Format(ff, "#,##0.00"))
                            AEG_SendItemDocNofiscal("", Left(dd1 & Space(isizes), isizes - 22) & " " & exe & " " & Right(Space(17) & Mone.ToString & Format(M1, "#,##0.00"), 17))
                        End If
                    End If

                End If


                ' The lot line is printed only when Fis7 is set and both column 18 and column 19
                ' are non-empty.
                If Fis7 = True And CStr(DAT.Item(18, POS).Value) <> "" And CStr(DAT.Item(19, POS).Value) <> "" Then

                    Dim Lote As String = "Lote # " & DAT.Item(18, POS).Value & "-" & DAT.Item(19, POS).Value
                    AEG_SendItemDocNofiscal("", Left(Lote, isizes))
                End If
                If Fis2 = True And DAT.Item(7, POS).Value <> Nothing Then
                    AEG_SendItemDocNofiscal("", "Garantia: " & Left(DAT.Item(7, POS).Value, isizes - 10))
                End If
                If DESCP > 0 Then
                    AEG_SendItemDocNofiscal("", "Descuento en Producto " & DESCP & "% ")
                End If


                ' Column 10 holds serial numbers separated by "#", each printed on its own line.
                ' "A1#B2" gives two S/N lines.
                If Trim(DAT.Item(10, POS).Value) <> "" And PREPARAsERIAL = False Then
                    Dim SERIALES() As String
                    Dim CS As Integer
                    SERIALES = Split(DAT.Item(10, POS).Value, "#")
                    For CS = LBound(SERIALES) To UBound(SERIALES)
                        AEG_SendItemDocNofiscal("", Left("S/N: " & SERIALES(CS), isizes))
                    Next CS

                End If
            Next POS

            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))


            ' The label cut to isizes-18, one space and a 17-character amount fill the width. All
            ' summary lines below share this layout.
            AEG_SendItemDocNofiscal("", Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            If prdes > 0 Then
                ' The percentage always shows two integer digits, so 5 prints as "05.00".
                Dim porc As String = Format(prdes, "00.00")
                AEG_SendItemDocNofiscal("", Left("DESCUENTO " & porc & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim porc2 As String = Format(prRec, "00.00")
                AEG_SendItemDocNofiscal("", Left("RECARGO " & porc2 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If be > 0 Then
                AEG_SendItemDocNofiscal("", Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))

            End If

            ' Each non-zero taxable base prints with its own tax amount, using the rate in Iva1,
            ' Iva2 or Iva3 as the label.
            If b1 > 0 Then
                AEG_SendItemDocNofiscal("", Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                AEG_SendItemDocNofiscal("", Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                AEG_SendItemDocNofiscal("", Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                AEG_SendItemDocNofiscal("", Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                AEG_SendItemDocNofiscal("", Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                AEG_SendItemDocNofiscal("", Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If
            If B5 > 0 Then
                AEG_SendItemDocNofiscal("", Left("BI " & DevTaxNameSTR(5) & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(B5, "#,##0.00"), 17))
            End If
            ' The base is printed as passed in. The tax amount is computed from it by
            ' DevCalculoTotalIGTF.
            If NmontoIGTF > 0 Then
                AEG_SendItemDocNofiscal("", Left("BI IGTF 3%" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(NmontoIGTF, "#,##0.00"), 17))
                AEG_SendItemDocNofiscal("", Left("IGTF 03%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(DevCalculoTotalIGTF(NmontoIGTF), "#,##0.00"), 17))
            End If


            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            Dim comando As String
            comando = ""
            ' The label of isizes-19, two spaces and the 17-character amount fill exactly isizes.
            AEG_SendItemDocNofiscal("", comando & Left("T*TAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            ' Credit sales print a fixed line. Cash sales print the caller's payment detail in
            ' uppercase.
            If Cond_pago = True Then
                AEG_SendItemDocNofiscal("", "VENTA CREDITO")
            Else
                AEG_SendItemDocNofiscal("", det_Pago.ToUpper)
            End If

            AEG_SendItemDocNofiscal("", mensajeNuevo)

            ' The result of closing the document decides the return value.
            rc1 = AEG_CloseDocNofiscal("   ")

            Dim valIMPFis As Boolean = False


            If rc1 = False Then
                ' On a failed close, the printer status is read again before returning False. The
                ' port is closed on both outcomes.
                AEG_GetReadStatus()
                valIMPFis = False
            Else
                valIMPFis = True
            End If
            AEG_Closeport()
            Return valIMPFis

        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            AEG_CancelTR()
            Return False
        End Try
    End Function

End Class
