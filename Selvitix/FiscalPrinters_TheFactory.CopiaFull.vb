' Prints a non-fiscal copy of an invoice, credit note or debit note on a fiscal printer, one text
' command per printed line. BIO_CopiaFull opens the copy with "80¡COPIA", then sends the header,
' item, totals and payment lines, each prefixed "800" and fitted to isizes columns, and ends it
' with "810". Item data come from a DataGridView passed as Object and read by column index.
' PrepareCodeClic builds a code string from a product code according to the CodPartfis mode.
Imports System.IO.Ports

Partial Public Class FiscalPrinters_TheFactory
	''' <summary>
	''' Returns True only when both the opening and the closing commands are accepted; the results
	''' of the "800" lines in between are not checked. Any exception shows a message box, cancels
	''' the transaction and returns False.
	''' </summary>
	Friend Function BIO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double,
							 ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
							 ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
							 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
							 ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double,
							 ByVal b2 As Double, ByVal b3 As Double, ByVal B5 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double,
							 ByVal isizes As Int16, ByVal itipo As Int16, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
		BIO_Iniciopts()

		Dim xgrid As DataGridView = Obji

		Dim PrecioUnitBI As Double

		Dim resp As Boolean = False

		' A True status from the printer causes the pending transaction to be cancelled before
		' this copy starts.
		If BIO_GetReadStatus() Then
			BIO_CancelTR()
		End If

		Try
			' If the printer rejects the opening command, the method returns False at once and
			' sends nothing else.
			resp = SendCmdToLast("80¡COPIA", 50)

			If Not resp Then
				Return False
			End If

			' Comparing a String with Nothing in VB treats Nothing as "", so empty fields are
			' skipped too. The name is split because "CLIENTE: " takes 9 columns; with isizes =
			' 40, the first 31 characters go on this line and the rest, from character 32, goes on
			' the next.
			If clinti <> Nothing Then SendCmdToLast("800" & "CLIENTE: " & Left(clinti, isizes - 9), 50)
			If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then SendCmdToLast("800" & Mid(UCase(clinti), isizes - 9 + 1, isizes), 50)
			If cii <> Nothing Then SendCmdToLast("800" & Left(IDpais.ToString + ": " & cii, isizes), 50)
			If diri <> Nothing Then SendCmdToLast("800" & Left(diri, isizes), 50)
			If diri <> Nothing AndAlso diri.Length > isizes Then SendCmdToLast("800" & Mid(diri, isizes + 1, isizes), 50)
			If tili <> Nothing Then SendCmdToLast("800" & Left("Tlf: " & tili, isizes), 50)

			Dim linetercera As String = ""
			' Order number truncated to 19 plus two spaces uses 21 columns, which leaves isizes -
			' 21 for the seller; the seller is added only when the name is longer than 2
			' characters.
			linetercera = Left("Pedido: " & PedNum, 19) + "  "
			If vendedor.Length > 2 Then linetercera = linetercera + Left("Vend: " & vendedor, isizes - 21)
			SendCmdToLast("800" & linetercera, 50)

			linetercera = ""
			If CajasBul <> Nothing Then
				' Same layout as the order line: 15 + 2 columns for packages, isizes - 17 for
				' transport; the line is sent only if something was written.
				linetercera = Left("Bultos: " & CajasBul, 15) + "  "
			End If
			If Transporte <> "" Then
				linetercera = linetercera + Left("Transp: " & Transporte, isizes - 17)
			End If
			If linetercera.Length > 1 Then SendCmdToLast("800" & linetercera, 50)

			If Cond_pago Then
				SendCmdToLast("800" & Left("VENTA A CREDITO, Vence: " & FechaVence, isizes), 50)
			Else
				SendCmdToLast("800" & "VENTA DE CONTADO", 50)
			End If

			' itipo 0 is an invoice, 1 a credit note, and any other value a debit note. Label,
			' padding and the 8-digit number add up to isizes: 9 + (40 - 17) + 8 = 40.
			If itipo = 0 Then 'Factura
				SendCmdToLast("800" & "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"), 50)
				SendCmdToLast("800" & "FECHA: " & FechaEmite, 50)
			ElseIf itipo = 1 Then 'Nota credito
				SendCmdToLast("800" & "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"), 50)
				SendCmdToLast("800" & "FECHA: " & FechaEmite, 50)
				' Printers wider than 77 columns get the affected invoice, its date and the
				' printer serial on one line; narrower ones get three lines.
				If isizes > 77 Then
					SendCmdToLast("800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes), 50)
				Else
					SendCmdToLast("800" & Left("FACTURA AFECTADA: " & nota1, isizes), 50)
					SendCmdToLast("800" & Left("DE FECHA: " & nota2, isizes), 50)
					SendCmdToLast("800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes), 50)
				End If
			Else 'Nota DEBITO
				SendCmdToLast("800" & "NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"), 50)
				SendCmdToLast("800" & "FECHA: " & FechaEmite, 50)
				If isizes > 77 Then
					SendCmdToLast("800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes), 50)
				Else
					SendCmdToLast("800" & Left("FACTURA AFECTADA: " & nota1, isizes), 50)
					SendCmdToLast("800" & Left("DE FECHA: " & nota2, isizes), 50)
					SendCmdToLast("800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes), 50)
				End If
			End If

			SendCmdToLast("800" & StrDup(isizes, "-"), 50)
			Dim nitemL As Integer
			' Grid columns used: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, 7
			' warranty, 10 serials, 16 line discount %, 18 and 19 lot.
			For nitemL = 0 To xgrid.Rows.Count - 1
				Dim letratax2 As String
				' The tax name is matched against DevTaxNameSTR entries, and unmatched names count
				' as exempt. Only the exempt-or-not result reaches the printed line, through lt.
				If xgrid.Item(5, nitemL).Value = DevTaxNameSTR(0) Then 'letra de impuesto
					letratax2 = "(E)"
				ElseIf xgrid.Item(5, nitemL).Value = DevTaxNameSTR(1) Then
					letratax2 = Iva1 & "%"
				ElseIf xgrid.Item(5, nitemL).Value = DevTaxNameSTR(2) Then
					letratax2 = Iva2 & "%"
				ElseIf xgrid.Item(5, nitemL).Value = DevTaxNameSTR(3) Then
					letratax2 = Iva3 & "%"
				ElseIf xgrid.Item(5, nitemL).Value = DevTaxNameSTR(4) Then
					letratax2 = 0 & "%"
				ElseIf xgrid.Item(5, nitemL).Value = DevTaxNameSTR(5) Then
					letratax2 = "P"
				Else
					letratax2 = "(E)"
				End If
				Dim prc_desc As Double = 0
				If IsNumeric(xgrid.Item(16, nitemL).Value) Then
					prc_desc = xgrid.Item(16, nitemL).Value
				End If
				Dim precio As Double
				' Line discount is applied to the unit price before multiplying: price 100 with
				' 10% gives 90, and quantity 3 gives 270.
				PrecioUnitBI = CDbl(xgrid.Item(3, nitemL).Value) - ((CDbl(xgrid.Item(3, nitemL).Value)) * prc_desc / 100)
				precio = PrecioUnitBI * CDbl(xgrid.Item(0, nitemL).Value)
				Dim deta As String
				deta = CStr(xgrid.Item(2, nitemL).Value)
				If Fis1 Then
					deta = xgrid.Item(1, nitemL).Value.ToString & "-" & xgrid.Item(2, nitemL).Value
				End If
				Dim lt As String = "(G)"
				If letratax2 = "(E)" Then
					lt = "(E)"
				End If
				' Rows with zero or negative quantity print only the description.
				If CDbl(xgrid.Item(0, nitemL).Value) <= 0 Then
					SendCmdToLast("800" & Left(deta, isizes), 50)
				Else
					If isizes > 77 Then
						' Fixed columns add up to isizes: 9 (quantity) + 1 + (isizes - 44) + 1 + 3
						' + 1 + 14 + 1 + 14.
						SendCmdToLast("800" & Right(Space(9) + My_Formati(xgrid.Item(0, nitemL).Value, 3, 0), 9) & " " & Left(deta.ToUpper + Space(isizes - 44), isizes - 44) & " " & lt & " " & Right(Space(14) + Format(PrecioUnitBI, "#,##0.00"), 14) & " " & Right(Space(14) + Format(precio, "#,##0.00"), 14), 50)
					Else
						' Narrow layout: isizes - 22 for the description, plus 1 + 3 + 1 + 17
						' columns. A quantity of 1 fits on one line; other quantities first print
						' "qty x unit price", then the line total.
						If CDbl(xgrid.Item(0, nitemL).Value) = 1 Then
							SendCmdToLast("800" & Left(deta + Space(isizes), isizes - 22) & " " & lt & " " & Right(Space(17) + Mone.ToString + Format(PrecioUnitBI, "#,##0.00"), 17), 50)
						Else
							SendCmdToLast("800" & My_Formati(xgrid.Item(0, nitemL).Value, 3, 0) & " x " & Mone.ToString + Format(PrecioUnitBI, "#,##0.00"), 50)
							SendCmdToLast("800" & Left(deta + Space(isizes), isizes - 22) & " " & lt & " " & Right(Space(17) + Mone.ToString + Format(precio, "#,##0.00"), 17), 50)
						End If
					End If
				End If
				' And evaluates every operand, so columns 18 and 19 are read even when Fis7 is
				' False.
				If Fis7 And CStr(xgrid.Item(18, nitemL).Value) <> "" And CStr(xgrid.Item(19, nitemL).Value) <> "" Then
					Dim cadlote As String = "Lote # " & xgrid.Item(18, nitemL).Value & "-" & xgrid.Item(19, nitemL).Value
					SendCmdToLast("800" & Left(cadlote, isizes), 50)
				End If
				If Fis2 And xgrid.Item(7, nitemL).Value <> Nothing Then
					SendCmdToLast("800" & "Garantia: " & Left(xgrid.Item(7, nitemL).Value, isizes - 10), 50)
				End If
				If prc_desc > 0 Then
					SendCmdToLast("800" & "Descuento en Producto " & CStr(prc_desc) & "% ", 50)
				End If
				' Serials in column 10 are separated by "#" and each one prints on its own S/N
				' line; none are printed when PREPARAsERIAL is set.
				If Trim(xgrid.Item(10, nitemL).Value) <> "" And Not PREPARAsERIAL Then
					Dim linserial() As String = Split(xgrid.Item(10, nitemL).Value, "#")
					Dim eserial As Integer
					For eserial = LBound(linserial) To UBound(linserial)
						SendCmdToLast("800" & Left("S/N: " & linserial(eserial), isizes), 50)
					Next
				End If
			Next

			SendCmdToLast("800" & StrDup(isizes, "-"), 50)
			' Totals rows use a label cut to isizes - 18 columns, a space, and a 17-column
			' right-aligned amount with the Mone symbol, which fills exactly isizes.
			SendCmdToLast("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(SubTotal, "#,##0.00"), 17), 50)
			SendCmdToLast("800" & StrDup(isizes, "-"), 50)

			If prdes > 0 Then
				' "00.00" gives the percentage two integer digits, so 5 prints as "05.00".
				Dim elporc As String = Format(prdes, "00.00")
				SendCmdToLast("800" & Left("DESCUENTO " & elporc & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(Tot_Desc, "#,##0.00"), 17), 50)
			End If
			If prRec > 0 Then
				Dim elporc As String = Format(prRec, "00.00")
				SendCmdToLast("800" & Left("RECARGO " & elporc & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(Tot_Recargo, "#,##0.00"), 17), 50)
			End If

			If be > 0 Then
				SendCmdToLast("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(be, "#,##0.00"), 17), 50)
			End If

			' Each tax base is printed with its tax amount only when the base is positive; i1 to
			' i3 pair with b1 to b3.
			If b1 > 0 Then
				SendCmdToLast("800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(b1, "#,##0.00"), 17), 50)
				SendCmdToLast("800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(i1, "#,##0.00"), 17), 50)
			End If

			If b2 > 0 Then
				SendCmdToLast("800" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(b2, "#,##0.00"), 17), 50)
				SendCmdToLast("800" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(i2, "#,##0.00"), 17), 50)
			End If

			If b3 > 0 Then
				SendCmdToLast("800" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(b3, "#,##0.00"), 17), 50)
				SendCmdToLast("800" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(i3, "#,##0.00"), 17), 50)
			End If

			If B5 > 0 Then
				SendCmdToLast("800" & Left("BI " & DevTaxNameSTR(5) & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(B5, "#,##0.00"), 17), 50)
			End If
			'Chequear si va IGTF
			If NmontoIGTF > 0 Then
				' The IGTF amount is printed as the base, and the tax shown is computed from it by
				' DevCalculoTotalIGTF.
				SendCmdToLast("800" & Left("BI IGTF 3%" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(NmontoIGTF, "#,##0.00"), 17), 50)
				SendCmdToLast("800" & Left("IGTF 03%)" & Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString + Format(DevCalculoTotalIGTF(NmontoIGTF), "#,##0.00"), 17), 50)
			End If

			SendCmdToLast("800" & StrDup(isizes, "-"), 50)
			Dim secuencia As String = "800"

			' The label width is one column narrower than in the other totals rows, and two spaces
			' follow it, so the row is still isizes wide.
			SendCmdToLast(secuencia & Left("TOTAL " & Space(isizes), isizes - 19) & "  " + Right(Space(17) + Mone.ToString + Format(MontoApagar, "#,##0.00"), 17), 50)
			'Como va a pagar
			SendCmdToLast("800" & StrDup(isizes, "-"), 50)
			' Credit sales print a fixed text instead of the payment detail string.
			If Cond_pago Then
				SendCmdToLast("800" & "VENTA CREDITO", 50)
			Else
				SendCmdToLast("800" & det_Pago.ToUpper, 50)
			End If

			SendCmdToLast("800" & mensajeNuevo, 50)

			' The closing command's result decides the return value; on failure the status is read
			' again and that result is discarded.
			resp = SendCmdToLast("810   ", 50)
			Dim respuesta As Boolean = False
			If Not resp Then
				BIO_GetReadStatus()
				respuesta = False
			Else
				respuesta = True
			End If
			BIO_Closeport()
			Return respuesta
		Catch ex As Exception
			MsgBox("Ocurrió un Error en Impresión de documento", vbCritical, "Error al imprimir")
			BIO_CancelTR()
			Return False
		End Try
	End Function

	''' <summary>
	''' Joins ecode with other values according to CodPartfis 1 to 5; any other mode returns "".
	''' Randomize seeds Rnd from the system timer, so modes 4 and 5 produce different suffixes on
	''' each call.
	''' </summary>
	Private Function PrepareCodeClic(ByVal ecode As String, ByVal lacant As String, ByVal elpedid As String, ByVal elitem As Integer) As String
		Dim respuesta As String = ""

		Randomize()

		If CodPartfis = 1 Then
			respuesta = ecode
		ElseIf CodPartfis = 2 Then
			' Commas and dots are removed from the quantity, so "1,250.00" becomes "125000".
			respuesta = ecode & Replace(Replace(lacant, ",", ""), ".", "")
		ElseIf CodPartfis = 3 Then
			respuesta = ecode & elpedid & elitem
		ElseIf CodPartfis = 4 Then
			' A zero-padded random number of five digits is appended after the order and item
			' numbers; mode 5 uses six digits and omits the order number.
			Dim num As String = Format(Val(10000 * Rnd()), "00000")
			respuesta = ecode & elpedid & elitem & num
		ElseIf CodPartfis = 5 Then
			Dim num As String = Format(Val(100000 * Rnd()), "000000")
			respuesta = ecode & elitem & num
		End If

		Return respuesta
	End Function

End Class
