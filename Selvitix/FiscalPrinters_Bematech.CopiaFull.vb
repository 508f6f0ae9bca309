' Prints a copy of an invoice, credit note or debit note by sending it, one line at a time, to
' Bematech_FI_InformeGerencial and then closing the report with
' Bematech_FI_CierraInformeGerencial. The header comes from the customer and document arguments,
' the body from the rows of a DataGridView, and the footer from totals and tax bases the caller
' has already worked out. Every line must go out before the single close call. The close call is
' repeated in the Catch, so a failure partway through still ends the report. The function returns
' True only when the close status is 1.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Web
Imports System.Web.Script
Imports System.Security.Cryptography
Partial Public Class FiscalPrinters_Bematech
    '******************   RUTINAS O PROGRAMAS PARA BEMATECH

    Friend Function BM_CopiaFull(ByVal nrft As Integer, _
                               ByVal det_Pago As String, _
                               ByVal Obji As Object, _
                               ByVal SubTotal As Double, _
                               ByVal MontoApagar As Double, _
                               ByVal prdes As Double, _
                               ByVal Tot_Desc As Double, _
                               ByVal prRec As Double, _
                               ByVal Tot_Recargo As Double, _
                               ByVal Cond_pago As Boolean, _
                               ByVal clinti As String, _
                               ByVal cii As String, _
                               ByVal diri As String, _
                               ByVal tili As String, _
                               ByVal FechaEmite As String, _
                               ByVal FechaVence As String, _
                               ByVal vendedor As String, _
                               ByVal Transporte As String, _
                               ByVal CajasBul As String, _
                               ByVal MontosPagados() As Double, _
                               ByVal MontosPagadosDet() As String, _
                               ByVal Mipago As Double, _
                               ByVal mensajeNuevo As String, _
                               ByVal PedNum As Integer, _
                               ByVal b1 As Double, _
                               ByVal b2 As Double, _
                               ByVal b3 As Double, _
                               ByVal b4 As Double, _
                               ByVal b5 As Double, _
                               ByVal be As Double, _
                               ByVal i1 As Double, _
                               ByVal i2 As Double, _
                               ByVal i3 As Double, _
                               ByVal isizes As Int16, _
                               ByVal itipo As Int16, _
                               ByVal nota1 As String, _
                               ByVal nota2 As String, _
                               ByVal serialprt1 As String, _
                               ByVal NmontoIGTF As Double) As Boolean

        ' renglon holds a row's line total, colDesc its discount percent, and Pre_Desc its unit
        ' price after that discount.
        Dim renglon, colDesc, Pre_Desc As Double
        Dim dj As Integer
        Dim estado As Short
        Dim Mistring As String

        ' Obji is converted to a DataGridView before the Try, so an argument of any other type
        ' raises to the caller instead of reaching the Catch.
        Dim obj As DataGridView
        obj = Obji

        Try

            'INICIO DEL ENCABEZADO
            If clinti <> Nothing Then
                ' In VB, comparing a string with Nothing treats Nothing as empty, so an empty name
                ' is skipped too. The name is cut to 29 characters, so "CLIENTE: " (9) plus 29
                ' fills exactly 38 columns.
                Mistring = Microsoft.VisualBasic.Left("CLIENTE: " + Microsoft.VisualBasic.Left(clinti, 29), 38) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            ' A name longer than the 29 characters the first line holds continues on a second,
            ' upper-cased line starting at character 30.
            If clinti <> Nothing AndAlso clinti.Length > 29 Then
                ' For a 45-character name, this prints characters 30 to 45, upper-cased.
                ' Characters past 67 are never printed.
                Mistring = Microsoft.VisualBasic.Mid(UCase(clinti), 30, 38) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            If cii <> Nothing Then
                ' The tax-id line is capped at 30 characters, prefix included.
                Mistring = Microsoft.VisualBasic.Left("RIF: " + cii, 30) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If

            If diri <> Nothing Then
                Mistring = Microsoft.VisualBasic.Left(diri, 38) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            ' An address line holds 38 characters, and a second line carries characters 39 to 76.
            ' Anything beyond that is dropped.
            If diri <> Nothing AndAlso diri.Length > 38 Then
                Mistring = Microsoft.VisualBasic.Mid(diri, 39, 38) + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If


            If tili <> Nothing Then
                Mistring = Microsoft.VisualBasic.Left("Tlf: " + tili, 38) + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            ' A seller name of two characters or fewer prints no line.
            If vendedor.Length > 2 Then
                Mistring = Microsoft.VisualBasic.Left("Vendedor: " + vendedor, 38) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If

            If Transporte <> Nothing Then
                Mistring = Microsoft.VisualBasic.Left("Transporte: " + Transporte, 38) + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            If CajasBul <> Nothing Then
                Mistring = Microsoft.VisualBasic.Left("Bultos: " + CajasBul, 38) + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            ' A PedNum of zero means no order line.
            If PedNum <> 0 Then
                Mistring = Microsoft.VisualBasic.Left("Pedido: " & PedNum, 38) + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            ' Cond_pago True selects the credit wording with its due date; False prints the cash
            ' wording.
            If Cond_pago = True Then
                Mistring = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, 38) + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            Else
                Mistring = "CONTADO " + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If

            If itipo = 0 Then
                ' "FACTURA: " is 9 characters and the zero-padded number is 8, so Space(isizes -
                ' 17) right-aligns the number to width isizes. With isizes 40: 9 + 23 + 8 = 40. An
                ' isizes below 17 makes Space raise, and the Catch then returns False.
                Mistring = "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000") & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                Mistring = "FECHA: " + FechaEmite + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            ElseIf itipo = 1 Then
                ' "NOTA DE CREDITO " is 16 characters plus 8 digits, hence isizes - 24. An isizes
                ' below 24 raises and ends in the Catch.
                Mistring = "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000") & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                Mistring = "FECHA: " + FechaEmite + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                ' A width over 77 puts the affected invoice, its date and the printer serial on
                ' one truncated line. Narrower widths give each its own line, each cut to isizes.
                If isizes > 77 Then
                    Mistring = Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                Else
                    Mistring = Left("FACTURA AFECTADA: " & nota1, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                    Mistring = Left("DE FECHA: " & nota2, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                    Mistring = Left("SERIAL IMPRESORA: " & serialprt1, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                End If
            Else
                ' "NOTA DE DEBITO: " is also 16 characters, so the same 24-column offset applies
                ' as for credit notes.
                Mistring = "NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000") & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                Mistring = "FECHA: " + FechaEmite + vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                If isizes > 77 Then
                    Mistring = Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                Else
                    Mistring = Left("FACTURA AFECTADA: " & nota1, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                    Mistring = Left("DE FECHA: " & nota2, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                    Mistring = Left("SERIAL IMPRESORA: " & serialprt1, isizes) + vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                End If

            End If

            'FIN DEL ENCABE
            'INICIO IMPRESION DE REGISTROS
            For dj = 0 To obj.Rows.Count - 1
                ' Grid columns used: 0 quantity, 2 description, 3 unit price, 10 serials, 16
                ' discount percent. A non-numeric or empty discount cell counts as 0.
                If IsNumeric(obj.Item(16, dj).Value) = True Then colDesc = obj.Item(16, dj).Value Else colDesc = 0
                ' Example: price 100 with discount 10 gives Pre_Desc 90. With quantity 3, renglon
                ' is 270.
                Pre_Desc = CDbl(obj.Item(3, dj).Value) - ((CDbl(obj.Item(3, dj).Value) * colDesc) / 100)
                renglon = CDbl(Pre_Desc * CDbl(obj.Item(0, dj).Value))
                ' Each item is preceded by a 40-dash separator.
                Mistring = StrDup(40, "-") & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                ' A zero or negative quantity prints only the description, with no amount.
                If CDbl(obj.Item(0, dj).Value) <= 0 Then
                    Mistring = Microsoft.VisualBasic.Left(CStr(obj.Item(2, dj).Value), 35) & vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                ElseIf CDbl(obj.Item(0, dj).Value) = 1 Then
                    ' Quantity 1 fits on one line: 32 description characters, a space, and the
                    ' amount right-aligned in 9 columns, 42 in all.
                    Mistring = Microsoft.VisualBasic.Left(CStr(obj.Item(2, dj).Value.ToString.ToUpper), 32) & " " & Microsoft.VisualBasic.Right(Space(9) + My_Formati(renglon, 3, 0), 9) & vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                Else
                    ' Larger quantities first print "qty x" with Mone and the discounted unit
                    ' price, then the description with the line total right-aligned in up to 11
                    ' columns.
                    Mistring = My_Formati(CDbl(obj.Item(0, dj).Value), 3, 0) & " x " + Mone.ToString + CStr(Pre_Desc) & vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                    Mistring = Microsoft.VisualBasic.Left(CStr(obj.Item(2, dj).Value.ToString.ToUpper), 32) & " " & Microsoft.VisualBasic.Right(Space(9) + My_Formati(renglon, 3, 0), 11) & vbCrLf
                    Bematech_FI_InformeGerencial(Mistring)
                End If

                ' Serials are stored in column 10 separated by "#", and they print only while
                ' PREPARAsERIAL is False. "A1#B2" gives two lines, "S/N: A1" and "S/N: B2".
                If Microsoft.VisualBasic.Trim(CStr(obj.Item(10, dj).Value)) <> "" And PREPARAsERIAL = False Then
                    Dim contN As Integer
                    Dim SerialesX() As String
                    SerialesX = Split(obj.Item(10, dj).Value, "#")
                    For contN = LBound(SerialesX) To UBound(SerialesX)
                        Mistring = Microsoft.VisualBasic.Left("S/N: " + SerialesX(contN), 35) + vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Next
                End If
            Next

            Mistring = StrDup(40, "-") & vbCrLf
            Bematech_FI_InformeGerencial(Mistring)

            ' "SUBTTL   " (9) plus 20 spaces plus an 11-column amount makes a 40-column line,
            ' matching the separators. TOTAL below uses the same layout.
            Mistring = "SUBTTL   " & Space(20) & Microsoft.VisualBasic.Right(Space(9) + My_Formati(SubTotal, 3, 0), 11) & vbCrLf
            Bematech_FI_InformeGerencial(Mistring)

            Mistring = StrDup(40, "-") & vbCrLf
            Bematech_FI_InformeGerencial(Mistring)

            'LINEA DE DESCUENTO AL LONG ME
            If prdes > 0 Then
                Dim ndeg As String
                ' "00.00" pads the percent, so 5 becomes "05.00". "DESCUENTO " (10) plus 5 plus 14
                ' spaces plus 11 gives 40 columns.
                ndeg = Format(prdes, "00.00")
                Mistring = "DESCUENTO " & ndeg & Space(14) & Microsoft.VisualBasic.Right(Space(9) + My_Formati(Tot_Desc, 3, 0), 11) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            'LINEA DE RECARGOS
            If prRec > 0 Then
                Dim ndeg As String
                ndeg = Format(prRec, "00.00")
                ' The same 40-column layout as the discount line, with "RECARGO   " padded to the
                ' same 10 characters.
                Mistring = "RECARGO   " & ndeg & Space(14) & Microsoft.VisualBasic.Right(Space(9) + My_Formati(Tot_Recargo, 3, 0), 11) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If

            'imprimir la base exenta, luego las bases imponibles 
            If be > 0 Then
                ' Exempt and taxed amounts use "#,##0.00", so 1234.5 prints as "1,234.50",
                ' right-aligned in 13 columns. That gives 15 + 12 + 13 = 40.
                Mistring = "TOTAL EXENTO   " & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(be, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If

            If b1 > 0 Then
                ' Each rate that has a positive base prints a base line and a tax line. These are
                ' 38 columns when the rate is below 100. The pairs b1/i1, b2/i2 and b3/i3 go with
                ' Iva1, Iva2 and Iva3 in that order.
                Mistring = "BI G (" & Format(Iva1, "00.00") & "%)" & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(b1, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                Mistring = "IVA G (" & Format(Iva1, "00.00") & "%)" & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(i1, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            If b2 > 0 Then
                Mistring = "BI G (" & Format(Iva2, "00.00") & "%)" & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(b2, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                Mistring = "IVA G (" & Format(Iva2, "00.00") & "%)" & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(i2, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            If b3 > 0 Then
                Mistring = "BI G (" & Format(Iva3, "00.00") & "%)" & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(b3, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
                Mistring = "IVA G (" & Format(Iva3, "00.00") & "%)" & Space(12) & Microsoft.VisualBasic.Right(Space(9) + Format(i3, "#,##0.00"), 13) & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            End If
            Mistring = StrDup(40, "-") & vbCrLf
            Bematech_FI_InformeGerencial(Mistring)
            Mistring = "TOTAL    " & Space(20) & Microsoft.VisualBasic.Right(Space(9) + My_Formati(MontoApagar, 3, 0), 11) & vbCrLf
            Bematech_FI_InformeGerencial(Mistring)
            ' Every payment line carries the "800" prefix. A credit sale ignores det_Pago.
            If Cond_pago = True Then
                Mistring = "800VENTA CREDITO" & vbCrLf
                Bematech_FI_InformeGerencial(Mistring)
            Else
                Select Case det_Pago
                    Case "Efectivo"
                        Mistring = "800EFECTIVO" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Tarjeta 1"
                        Mistring = "800T.DEBITO" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Tarjeta 2"
                        Mistring = "800T.CREDITO" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Cheque"
                        Mistring = "800CHEQUE" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Nota de Credito"
                        Mistring = "800NOTA DE CREDITO" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    ' This Case value is built at run time, so it matches "Retencion " followed by
                    ' whatever IVApais renders as.
                    Case "Retencion " & IVApais.ToString
                        Mistring = "800RETENCION " & IVApais.ToString & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Retencion ISLR"
                        Mistring = "800RETENCION ISLR" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Cesta Tickets"
                        Mistring = "800TICKETS CUPON" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    Case "Credito"
                        Mistring = "800VENTA CREDITO" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                    ' Any det_Pago text not listed, an empty one included, prints as a multiple
                    ' payment.
                    Case Else
                        Mistring = "800PAGO MULTIPLE" & vbCrLf
                        Bematech_FI_InformeGerencial(Mistring)
                End Select
            End If


            ' Two blank lines follow the total; the second has no line break.
            Mistring = "   " & vbCrLf
            Bematech_FI_InformeGerencial(Mistring)
            Mistring = "   "
            Bematech_FI_InformeGerencial(Mistring)
            ' Bematech_FI_CierraInformeGerencial's result is read as a status, and only 1 counts
            ' as success. Any other value returns False.
            estado = CShort(Bematech_FI_CierraInformeGerencial())
            If estado = 1 Then
                Return True
            End If

            Return False

        Catch ex As Exception
            ' Closing here as well means that a cast error on a grid cell, or a negative Space,
            ' still ends the open report before False is returned.
            Bematech_FI_CierraInformeGerencial()
            Return False
        End Try

    End Function

End Class
