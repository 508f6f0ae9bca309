' Prints an order document on the printer from the rows of a DataGridView passed in as Obji. It
' prepares the port and cancels any pending transaction if a read status is reported. It then
' opens the document and writes a header, one or two lines per grid row, a subtotal, an optional
' discount and a total, and closes the document. Line width comes from isizes unless
' Quo_AnchoCarro returns a positive width. It returns True only when the closing call returns zero
' or less.
Partial Public Class FiscalPrinters_IICorpEcrs
    ''' <summary>
    ''' SubTotal, TotalDoc and Tot_Desc are printed as given and are not recomputed from the rows.
    ''' </summary>
    Friend Function QUO_Pedidos(npedido As String, Obji As Object, n2 As String, n3 As String, n4 As String, n5 As String, n6 As String, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, SubTotal As Double, TotalDoc As Double, b1 As Double, b2 As Double, b3 As Double, be As Double, i1 As Double, i2 As Double, i3 As Double, isizes As Short) As Boolean
        Dim prodes2 As Double
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then
            QUO_CancelTR()
        End If
        Dim Dgr As DataGridView = Obji
        Dim Ct As Integer
        Try
            Dim stuns As Integer
            ' A positive width overrides the caller's isizes, and every padding calculation below
            ' depends on it.
            stuns = Quo_AnchoCarro()
            If stuns > 0 Then
                isizes = stuns
            End If
            Dim st0 As Integer = DTPDfiscal.AbrirDNF()
            ' When QUO_StatusErroRCMD accepts the opening status, the document is closed, but the
            ' header is still printed.
            If st0 > 0 Then
                If QUO_StatusErroRCMD(st0) Then
                    DTPDfiscal.CerrarDNF()
                End If
            End If
            HeaderDocsPrint(isizes)
            ' This is the only line whose status is checked. On failure the document and port are
            ' closed and no further lines are sent.
            st0 = DTPDfiscal.LineaDNF("PEDIDO #: " & npedido, 0, 0, 0)
            If st0 > 0 Then
                DTPDfiscal.CerrarDNF()
                QUO_CerrarPuerto()
                Return False
            End If

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(CStr(IDpais.ToString & ": " & n2), isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left("CLIENTE: " & n3, isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF("EQUIPO: " & YoSoy, 0, 0, 0)
            If OperadorDiariodeTurno <> Nothing Then
                DTPDfiscal.LineaDNF("OPERADOR DE CAJA: " & OperadorDiariodeTurno, 0, 0, 0)
            End If

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' "Descrip..." fills 10 columns and "Precio" is right-aligned in the remaining isizes
            ' - 10.
            DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10), 0, 0, 0)

            For Ct = 0 To Dgr.Rows.Count - 1
                Dim Stri As String

                ' Column 5 holds the tax name, which is matched against DevTaxNameSTR indexes 0 to
                ' 4. Unknown names print as exempt.
                If Dgr.Item(5, Ct).Value = DevTaxNameSTR(0) Then 'Asigna Iva al Item
                    Stri = "(E)"
                ElseIf Dgr.Item(5, Ct).Value = DevTaxNameSTR(1) Then
                    Stri = Iva1 & "%"
                ElseIf Dgr.Item(5, Ct).Value = DevTaxNameSTR(2) Then
                    Stri = Iva2 & "%"
                ElseIf Dgr.Item(5, Ct).Value = DevTaxNameSTR(3) Then
                    Stri = Iva3 & "%"
                ElseIf Dgr.Item(5, Ct).Value = DevTaxNameSTR(4) Then
                    Stri = "0%"
                Else
                    Stri = "(E)"
                End If

                ' Column 16 is a per-item discount percentage. Non-numeric values count as zero.
                If IsNumeric(Dgr.Item(16, Ct).Value) Then
                    prodes2 = CDbl(Dgr.Item(16, Ct).Value)
                Else
                    prodes2 = 0
                End If

                ' Example: price 50 in column 3, discount 10 and quantity 3 in column 0 give TPre
                ' 45 and TTot3 135.
                Dim TPre As Double = CDbl(Dgr.Item(3, Ct).Value) - ((CDbl(Dgr.Item(3, Ct).Value) * prodes2) / 100)
                Dim TTot3 As Double = CDbl(TPre * CDbl(Dgr.Item(0, Ct).Value))
                Dim Detalle As String
                Detalle = CStr(Dgr.Item(2, Ct).Value)
                If Fis1 = True Then Detalle = Dgr.Item(1, Ct).Value.ToString & "-" & Dgr.Item(2, Ct).Value
                Dim coddgst As String = "(G)"
                ' Only exempt items get (E). Every rate label, including 0%, prints (G).
                If Stri = "(E)" Then
                    coddgst = "(E)"
                End If
                ' A quantity of zero or less prints only the description, with no amounts.
                If CDbl(Dgr.Item(0, Ct).Value) <= 0 Then
                    DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(Detalle, isizes), 0, 0, 0)
                Else
                    ' Above 77 columns, one line holds a 9-column quantity, the description in
                    ' isizes - 44 columns, the tax code and two 14-column amounts. With a width of
                    ' 80, that leaves 36 columns for the description.
                    If isizes > 77 Then
                        DTPDfiscal.LineaDNF(Right(Space(9) & My_Formati(CDbl(Dgr.Item(0, Ct).Value), 3, 0), 9) & Space(1) & Microsoft.VisualBasic.Left(Detalle.ToUpper & Space(isizes - 44), isizes - 44) & Space(1) & coddgst & Space(1) & Right(Space(14) & Format(TPre, "#,##0.00"), 14) & Space(1) & Right(Space(14) & Format(TTot3, "#,##0.00"), 14), 0, 0, 0)
                    ElseIf CDbl(Dgr.Item(0, Ct).Value) = 1 Then
                        DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(Detalle & Space(isizes), isizes - 22) & Space(1) & coddgst & " " & Right(Space(17) & Mone.ToString & Format(TPre, "#,##0.00"), 17), 0, 0, 0)
                    Else
                        DTPDfiscal.LineaDNF(My_Formati(CDbl(Dgr.Item(0, Ct).Value), 3, 0) & " x " & Mone.ToString & Format(TPre, "#,##0.00"), 0, 0, 0)
                        DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(Detalle & Space(isizes), isizes - 22) & Space(1) & coddgst & " " & Right(Space(17) & Mone.ToString & Format(TTot3, "#,##0.00"), 17), 0, 0, 0)
                    End If
                End If
                If prodes2 > 0D Then
                    DTPDfiscal.LineaDNF("Descuento en Producto " & prodes2 & "% ", 0, 0, 0)
                End If
            Next

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' The label is padded to isizes - 18 and the currency and amount are right-aligned in
            ' 17 columns, so one space completes the width.
            DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17), 0, 0, 0)


            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            '**************DESCUENTOS
            If prdes > 0D Then
                ' The discount line appears only for a positive prdes, shown in 00.00 form.
                Dim sup As String = Format(prdes, "00.00")
                DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left("DESCUENTO " & sup & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17), 0, 0, 0)
            End If
            '****************FIN
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            Dim tOTAL As String = ""
            DTPDfiscal.LineaDNF(tOTAL & Microsoft.VisualBasic.Left("TOT** " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(TotalDoc, "#,##0.00"), 17), 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)

            st0 = DTPDfiscal.CerrarDNF()
            Dim resp As Boolean = False
            ' A positive closing status triggers QUO_GetReadStatus and reports failure. The port
            ' is closed either way.
            If st0 > 0 Then
                QUO_GetReadStatus()
                resp = False
            Else
                resp = True
            End If
            QUO_CerrarPuerto()
            Return resp
        Catch ex As Exception
            ' Any exception lands here, including CDbl on a non-numeric price or quantity cell.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function

End Class
