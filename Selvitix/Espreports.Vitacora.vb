Partial Public Class Espreports


    ''' <summary>
    ''' Builds an HTML activity log for one user and one date, writes it to a file through HTM_print
    ''' and opens that file in web1. The sections always come in the same order: cash funds, sales
    ''' documents, operator transactions, cash balances, transfers, mobile payments, other
    ''' currencies, cheques and the cash count. Every query gets ndate. parametrer is a
    ''' "|"-separated record: field 0 is the status, field 1 the shift start, fields 2 to 21 the
    ''' balances by payment category and currency, and fields 22 to 24 the cash fund amounts.
    ''' </summary>
    Friend Sub VitacoradeUsuario(ByVal nuserlo As String, nequipol As String, ByVal ndate As String, ByVal parametrer As String)


        Dim kntr As Integer = 0
        ' nomop is only the name shown on the page, while nuserlo is what the queries and the file
        ' name receive. An empty user is shown as "Caja Unica", and a user passed as "Caja Unica"
        ' is queried as empty. Both inputs therefore give the same label and the same queries.
        Dim nomop As String = nuserlo
        If nomop = "" Then nomop = "Caja Unica"
        If nuserlo = "Caja Unica" Then nuserlo = ""

        ' The user and equipment strings are joined with nothing between them, so user "u1" on
        ' equipment "eq2" is queried as "u1eq2". Each query result is cut at vbCrLf into one
        ' string per record. Every later section tests whether the UBound of its array is above 0,
        ' so a result with no line break at all is treated there as having no data.
        Dim toperadores() As String = Split(aloma.GetUserTransSess(nuserlo + nequipol, ndate), vbCrLf)
        Dim tcuadreC() As String = Split(aloma.GetUserCuadreCaja(nuserlo, ndate), vbCrLf)

        ' CType parses the label text as a date under the current culture and throws if the text
        ' is not a date. The date comes from the label, not from ndate.
        Dim ffac As DateTime = CType(Main.LblFecaja.Text, DateTime)
        ' nfyear is the two-digit month, a hyphen and the four-digit year, so month 3 gives "03-"
        ' followed by the year. It goes, together with ndate, to the four payment queries below.
        Dim nfyear As String = Format(ffac.Month, "00") + "-" & ffac.Year

        ' The last argument picks which set of payments comes back. Code 0 is printed under
        ' Transferencias, 3 under Pago Movil, 2 under Otras Monedas and 1 under Cheques. If these
        ' codes change, the arrays must move with them.
        Dim tmobile() As String = Split(aloma.GetUserOtherPay(nuserlo, nfyear, ndate, 0), vbCrLf)
        Dim tcheques() As String = Split(aloma.GetUserOtherPay(nuserlo, nfyear, ndate, 1), vbCrLf)
        Dim totramonedas() As String = Split(aloma.GetUserOtherPay(nuserlo, nfyear, ndate, 2), vbCrLf)
        Dim petrodolar() As String = Split(aloma.GetUserOtherPay(nuserlo, nfyear, ndate, 3), vbCrLf)

        Dim tmpo As New HTM_print
        ' The file name is "vit" plus the user with every "/" and "-" removed, under the Update
        ' folder of RutaLocal, so user "a-b/c" writes "vitabc.htm". "Caja Unica" was already
        ' turned into an empty user, so that case writes "vit.htm". RutaLocal.ToString must end
        ' with a path separator, or "Update" is glued onto the last folder name.
        Dim pathfile As String = RutaLocal.ToString + "Update\vit" & Replace(Replace(nuserlo, "/", ""), "-", "") & ".htm"
        Dim pathaberto As Boolean = tmpo.StarHTM(pathfile)
        ' If StarHTM returns False, the sub ends before any section is written and web1 is never
        ' shown.
        If pathaberto = False Then Exit Sub
        ' The heading uses nomop, so "Caja Unica" appears here even though the queries ran with an
        ' empty user.
        tmpo.PrintHTM("Exploración de Usuario", "span", 1, True, "<br /><br />")
        tmpo.PrintHTM("Usuario: <strong>" & nomop & "</strong>", "span", 3, False, "<br />")
        ' A UBound above 0 means parametrer held at least one "|". When it held none, the header
        ' lines and the Fondos de Caja table are left out, and Saldos en Caja prints its empty
        ' message. Both blocks that depend on this test read fields up to index 24.
        Dim paramet() As String = Split(parametrer, "|")

        If UBound(paramet) > 0 Then
            ' Field 1 is printed as the shift start and field 0 as the status, in that order.
            tmpo.PrintHTM("Inicio del turno: <strong>" & paramet(1) & "</strong>", "span", 3, False, "<br />")
            tmpo.PrintHTM("Status actual del Operador: <strong>" & paramet(0) & "</strong>", "span", 3, False, "<br />")

            tmpo.PrintHTM("", "span", 1, False, "<br />")
            tmpo.PrintHTM("Fondos de Caja", "span", 1, False, "<br />")
            ' totcaja decides between the fund table and the empty message. A non-numeric field
            ' adds nothing. A negative field lowers the sum: fields 22 = "-10" and 23 = "5" give
            ' -5, so the message is shown even though field 23 is positive.
            Dim totcaja As Double = 0
            If IsNumeric(paramet(22)) Then totcaja += CDbl(paramet(22))
            If IsNumeric(paramet(23)) Then totcaja += CDbl(paramet(23))
            If IsNumeric(paramet(24)) Then totcaja += CDbl(paramet(24))
            If totcaja > 0 Then
                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                Dim titulo As String = "<th bgcolor='#CCCCCC' scope='col'>#</th><th bgcolor='#CCCCCC' scope='col'>Concepto</th><th align='right' scope='col' bgcolor='#CCCCCC'>Total</th>"
                ' This call passes the header cells with the tag "tr", so the string holds only th
                ' cells. The open and close table strings go with an empty tag. The later tables
                ' use the other form and pass whole "<tr>" rows with an empty tag.
                tmpo.PrintHTM(titulo, "tr", 0, False, "")
                Dim line As String
                ' A row is printed only for a positive amount, and its number is fixed by its
                ' field (1, 2 or 3) instead of counting printed rows. With field 22 = "0" and
                ' field 23 = "50", the table holds a single row numbered 2. The amount cell shows
                ' the field text as passed, without My_Formati.
                If IsNumeric(paramet(22)) AndAlso CDbl(paramet(22)) > 0 Then
                    line = "<td class='ftit5'>1</td> <td class='ftit5'>Efectivo en " & Mone.ToString & "</td><td class='ftit5'>" & paramet(22) & "</td>"
                    tmpo.PrintHTM(line, "tr", 0, False, "")
                End If
                If IsNumeric(paramet(23)) AndAlso CDbl(paramet(23)) > 0 Then
                    line = "<td class='ftit5'>2</td> <td class='ftit5'>Efectivo en " & Monex1.ToString & "</td><td class='ftit5'>" & paramet(23) & "</td>"
                    tmpo.PrintHTM(line, "tr", 0, False, "")
                End If
                If IsNumeric(paramet(24)) AndAlso CDbl(paramet(24)) > 0 Then
                    line = "<td class='ftit5'>3</td> <td class='ftit5'>Efectivo en " & Monex2.ToString & "</td><td class='ftit5'>" & paramet(24) & "</td>"
                    tmpo.PrintHTM(line, "tr", 0, False, "")
                End If
                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
            Else
                tmpo.PrintHTM("Sin saldo en los fondos de Caja", "span", 2, False, "<br />")
            End If

        End If

        ' Every section opens the same way: an empty spacer line, then its title, then either a
        ' table or a one-line message when there is nothing to show.
        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Movimientos por Ventas y otros Ingresos", "span", 1, False, "<br />")

        ' CargarRepDocs fills RventasNew.Db1 with the user's documents from ndate to ndate.
        ' Everything below, up to the next section, reads that grid, so this call must come first.
        ' The columns read are 1 document type, 3 number, 4 time, 5 client, 7 condition, 8 amount
        ' and 26 the stored message.
        RventasNew.CargarRepDocs(nuserlo, "", ndate, ndate, "EL DIA", "Todos", False, False, Mone.ToString, 0)

        ' Each pair is a count and a total for one type code: nfactu/totfactu for "FCT",
        ' nntes/totntes for "NTE", nvarios/totvar for "NCD" and nvarios1/totvar1 for "NDB".
        ' nctes/totctes and nctic/totctic cover two kinds of "COB" row, and totsaldo sums every
        ' row.
        Dim totsaldo As Double = 0, nfactu As Integer = 0, totfactu As Double = 0
        Dim nntes As Integer = 0, totntes As Double = 0, nctes As Integer = 0, nctic As Integer = 0
        Dim totctes As Double = 0, totctic As Double = 0
        Dim nvarios As Integer = 0, nvarios1 As Integer = 0, totvar As Double = 0, totvar1 As Double = 0

        ' With no rows, the whole table and all the summary lines are replaced by one message.
        If RventasNew.Db1.RowCount > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Tipo Doc.</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Documento</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Cliente</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Condición</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto " & Mone.ToString & "</th></tr>", "", 0, False, "")

            Dim j As Integer
            ' Every row needs a numeric amount in column 8, because CDbl converts it without a
            ' check. An empty or non-numeric amount throws, and the sub stops before EndtHTM is
            ' reached.
            For j = 0 To RventasNew.Db1.RowCount - 1

                tmpo.PrintHTM("<tr><td>" & CStr(j + 1) & "</td> <td align='left'>" & RventasNew.Db1.Item(4, j).Value & "</td>" &
                              "<td align='left'>" & RventasNew.Db1.Item(1, j).Value & "</td>" &
                              "<td align='left'>" & RventasNew.Db1.Item(3, j).Value & "</td>" &
                              "<td align='left' class='ftit5'>" & RventasNew.Db1.Item(5, j).Value & "</td>" &
                              "<td align='left'>" & RventasNew.Db1.Item(7, j).Value & "</td>" &
                              "<td align='right'>" & RventasNew.Db1.Item(8, j).Value & "</td></tr>", "", 0, False, "")

                ' The type tests compare the whole string. A type outside these four codes and
                ' "COB" adds only to totsaldo and to no other count.
                If RventasNew.Db1.Item(1, j).Value = "FCT" Then
                    nfactu += 1
                    totfactu += CDbl(RventasNew.Db1.Item(8, j).Value)
                End If
                If RventasNew.Db1.Item(1, j).Value = "NTE" Then
                    nntes += 1
                    totntes += CDbl(RventasNew.Db1.Item(8, j).Value)
                End If
                If RventasNew.Db1.Item(1, j).Value = "NCD" Then
                    nvarios += 1
                    totvar += CDbl(RventasNew.Db1.Item(8, j).Value)
                End If
                If RventasNew.Db1.Item(1, j).Value = "NDB" Then
                    nvarios1 += 1
                    totvar1 += CDbl(RventasNew.Db1.Item(8, j).Value)
                End If
                ' Payments are "COB" rows; column 26 holds the message each is stored with, which
                ' tells advance and layaway payments from debt payments.
                If RventasNew.Db1.Item(1, j).Value = "COB" And (RventasNew.Db1.Item(26, j).Value Like "Aumento Saldo a Favor*" Or RventasNew.Db1.Item(26, j).Value Like "Pago de Apartado*") Then
                    nctes += 1
                    totctes += CDbl(RventasNew.Db1.Item(8, j).Value)
                End If
                ' A "COB" row is sorted by the text in its column 26. Text that matches neither
                ' pattern counts only in totsaldo. Text that matches both, such as "Pago de
                ' Apartado del Documento 5", counts in nctes and also in nctic.
                If RventasNew.Db1.Item(1, j).Value = "COB" And RventasNew.Db1.Item(26, j).Value Like "Pago*Documento*" Then
                    nctic += 1
                    totctic += CDbl(RventasNew.Db1.Item(8, j).Value)
                End If
                ' Every row's amount is added with the sign it has in column 8, whatever its type.
                ' Rows FCT 100, NCD 30 and COB 40 total 170 unless the grid stores one of them as
                ' negative.
                totsaldo += CDbl(RventasNew.Db1.Item(8, j).Value)

            Next
            ' When a VB For loop ends, j holds one past the last index, which here is
            ' Db1.RowCount. CStr(j) therefore prints the number of rows: three rows leave j at 3.
            tmpo.PrintHTM("<tr><td align='right' th colspan='6' bgcolor='#AED6F1'>Total Operaciones <strong>" & CStr(j) & "</strong> por " & Mone.ToString & "</td><td align='right' bgcolor='#AED6F1'>" & My_Formati(totsaldo, DecTot, 1) & "</td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")


            ' A summary line appears only when its count is above zero, so a day with invoices
            ' only prints a single line.
            If nfactu > 0 Then tmpo.PrintHTM("Facturas Realizadas <strong>" & CStr(nfactu) & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(totfactu, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If nntes > 0 Then tmpo.PrintHTM("Notas de Entrega Realizadas <strong>" & CStr(nntes) & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(totntes, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If nvarios > 0 Then tmpo.PrintHTM("Notas de Crédito Realizadas <strong>" & CStr(nvarios) & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(totvar, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If nvarios1 > 0 Then tmpo.PrintHTM("Notas de Debito Realizas <strong>" & CStr(nvarios1) & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(totvar1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If nctes > 0 Then tmpo.PrintHTM("Ingresos por Aumento de Saldo a favor o Abonos de Apartados <strong>" & CStr(nctes) & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(totctes, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If nctic > 0 Then tmpo.PrintHTM("Ingresos por Cobros de Facturas a Crédito <strong>" & CStr(nctic) & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(totctic, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
        Else
            tmpo.PrintHTM("Sin Ingreso por movimientos", "span", 2, False, "<br />")
        End If
        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Transacciones de Operador", "span", 1, False, "<br />")
        ' Each toperadores record is read as "|" fields: 0 concept, 1 currency name, 2 income and
        ' 3 expense.
        If UBound(toperadores) > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Concepto</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Ingresos</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Egresos</th></tr>", "", 0, False, "")

            Dim resn1 As Double = 0, resn2 As Double = 0, rest As Double = 0, rese1 As Double = 0, rese2 As Double = 0
            Dim nss As Integer = 0, reso As Double = 0
            ' A line with fewer than two fields is skipped, such as the empty string left after a
            ' trailing vbCrLf. The row number is j + 1, but nss counts only printed rows. A
            ' skipped line in the middle therefore leaves a gap in the numbering, and the footer
            ' shows the smaller count.
            For j As Integer = 0 To UBound(toperadores)
                Dim tmparr() As String = Split(toperadores(j), "|")
                If UBound(tmparr) > 0 Then
                    ' Income or expense that is not numeric is shown and summed as 0 instead of
                    ' throwing.
                    Dim v1 As Double = 0, v2 As Double = 0
                    If IsNumeric(tmparr(2)) Then v1 = CDbl(tmparr(2))
                    If IsNumeric(tmparr(3)) Then v2 = CDbl(tmparr(3))
                    ' Only income and expense go through My_Formati. Concept and currency are
                    ' printed exactly as they arrive.
                    tmpo.PrintHTM("<tr><td>" & CStr(j + 1) & "</td><td align='left'>" & tmparr(0) & "</td><td align='left'>" & tmparr(1) & "</td><td align='right'>" & My_Formati(v1, DecTot, 1) & "</td><td align='right'>" & My_Formati(v2, DecTot, 1) & "</td></tr>", "", 0, False, "")
                    nss += 1
                    ' Totals are grouped by comparing field 1 with the currency names. A match
                    ' with Monex1 goes to resn1/rese1 and a match with Monex2 to resn2/rese2.
                    ' Anything else, whether Mone or an unknown name, goes to rest/reso, so record
                    ' "Caja|X|10|0" with X matching neither adds 10 to rest.
                    If tmparr(1) = Monex1.ToString Then
                        resn1 += v1
                        rese1 += v2
                    ElseIf tmparr(1) = Monex2.ToString Then
                        resn2 += v1
                        rese2 += v2
                    Else
                        rest += v1
                        reso += v2
                    End If
                End If
            Next

            tmpo.PrintHTM("<tr><td align='right' th colspan='5' bgcolor='#AED6F1'>Total Transacciones <strong>" & CStr(nss) & "</strong> </td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")


            ' A line is printed only when its total is above zero. Income and expense are printed
            ' separately for each currency and are never netted.
            If rest > 0 Then tmpo.PrintHTM("Ingresos en " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(rest, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If resn1 > 0 Then tmpo.PrintHTM("Ingresos en " & Monex1.ToString & " por " & Monex1.ToString & " <strong>" & My_Formati(resn1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If resn2 > 0 Then tmpo.PrintHTM("Ingresos en " & Monex2.ToString & " por " & Monex2.ToString & " <strong>" & My_Formati(resn2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If reso > 0 Then tmpo.PrintHTM("Egresos en " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(reso, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If rese1 > 0 Then tmpo.PrintHTM("Egresos en " & Monex1.ToString & " por " & Monex1.ToString & " <strong>" & My_Formati(rese1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If rese2 > 0 Then tmpo.PrintHTM("Egresos en " & Monex2.ToString & " por " & Monex2.ToString & " <strong>" & My_Formati(rese2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")

        Else
            tmpo.PrintHTM("Sin transacciones de Operador", "span", 2, False, "<br />")
        End If

        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Saldos en Caja", "span", 1, False, "<br />")
        ' This is the same test as in the Fondos de Caja block. Fields 2 to 13 come in triples,
        ' each triple being Mone, Monex1 and Monex2: 2 to 4 are category 1, 5 to 7 category 2, 8
        ' to 10 category 3 and 11 to 13 category 4. Fields 19 to 21 are category 4 again in the
        ' same currency order. Fields 14 to 17 are categories 0, 5, 6 and 7, and field 18 is
        ' Extra, all in Mone.
        If UBound(paramet) > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Detalle</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Saldo</th></tr>", "", 0, False, "")

            ' mo1, mob and mo2 keep only fields 2 to 4, the category 1 amounts, for the cash lines
            ' after the table. rest, rest1 and rest2 add up every printed amount for each
            ' currency. nts numbers the printed rows one after another, so a skipped field leaves
            ' no gap.
            Dim nts As Integer = 0, mntor As Double = 0, mo1 As Double = 0, mo2 As Double = 0, mob As Double = 0
            Dim rest As Double = 0, rest1 As Double = 0, rest2 As Double = 0
            ' mntor starts at 0, so a non-numeric field 2 leaves it at 0 even without the Else
            ' that the later fields use.
            If IsNumeric(paramet(2)) Then mntor = CDbl(paramet(2))
            If mntor > 0 Then
                mo1 = mntor : rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            ' Each later field sets mntor back to 0 when it is not numeric. Without that Else, a
            ' bad field would carry over and reprint the previous amount.
            If IsNumeric(paramet(3)) Then mntor = CDbl(paramet(3)) Else mntor = 0
            If mntor > 0 Then
                mob = mntor : rest1 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(4)) Then mntor = CDbl(paramet(4)) Else mntor = 0
            If mntor > 0 Then
                mo2 = mntor : rest2 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(5)) Then mntor = CDbl(paramet(5)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(6)) Then mntor = CDbl(paramet(6)) Else mntor = 0
            If mntor > 0 Then
                rest1 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(7)) Then mntor = CDbl(paramet(7)) Else mntor = 0
            If mntor > 0 Then
                rest2 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(8)) Then mntor = CDbl(paramet(8)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(9)) Then mntor = CDbl(paramet(9)) Else mntor = 0
            If mntor > 0 Then
                rest1 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(10)) Then mntor = CDbl(paramet(10)) Else mntor = 0
            If mntor > 0 Then
                rest2 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(11)) Then mntor = CDbl(paramet(11)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(12)) Then mntor = CDbl(paramet(12)) Else mntor = 0
            If mntor > 0 Then
                rest1 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(13)) Then mntor = CDbl(paramet(13)) Else mntor = 0
            If mntor > 0 Then
                rest2 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If

            ' Fields 19 to 21 come after 11 to 13 in the table and carry the same category 4
            ' label. The table can therefore list two rows with the same concept and currency, and
            ' both add to the currency totals.
            If IsNumeric(paramet(19)) Then mntor = CDbl(paramet(19)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(20)) Then mntor = CDbl(paramet(20)) Else mntor = 0
            If mntor > 0 Then
                rest1 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(21)) Then mntor = CDbl(paramet(21)) Else mntor = 0
            If mntor > 0 Then
                rest2 += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If

            ' Fields 14 to 18 exist only in Mone, so all of them add to rest.
            If IsNumeric(paramet(14)) Then mntor = CDbl(paramet(14)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(0) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(15)) Then mntor = CDbl(paramet(15)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(5) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(16)) Then mntor = CDbl(paramet(16)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(6) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(17)) Then mntor = CDbl(paramet(17)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(7) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If
            If IsNumeric(paramet(18)) Then mntor = CDbl(paramet(18)) Else mntor = 0
            If mntor > 0 Then
                rest += mntor
                tmpo.PrintHTM("<tr><td>" & CStr(nts + 1) & "</td><td align='left'>Extra</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mntor, DecTot, 1) & "</td></tr>", "", 0, False, "")
                nts += 1
            End If

            ' The fund amounts are read again from fields 22 to 24, with non-numeric text taken as
            ' 0, and are used to split the cash figures below.
            Dim to1 As Double = 0, to2 As Double = 0, to3 As Double = 0
            If IsNumeric(paramet(22)) Then to1 = CDbl(paramet(22))
            If IsNumeric(paramet(23)) Then to2 = CDbl(paramet(23))
            If IsNumeric(paramet(24)) Then to3 = CDbl(paramet(24))

            tmpo.PrintHTM("<tr><td align='right' th colspan='4' bgcolor='#AED6F1'>Total Transacciones <strong>" & CStr(nts) & "</strong> </td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")

            ' Cash income is the category 1 amount minus the fund. Field 2 = 500 and field 22 =
            ' 100 give 400 on this line, 100 under Total Fondos and 500 under Ingresos + Fondos.
            ' The line depends only on mo1, so it prints even when the difference is zero or
            ' negative.
            If mo1 > 0 Then tmpo.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(mo1 - to1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If mob > 0 Then tmpo.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Monex1.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(mob - to2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If mo2 > 0 Then tmpo.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Monex2.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(mo2 - to3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            tmpo.PrintHTM("", "span", 1, False, "<br />")
            ' Each fund line depends only on its own fund field, so a fund prints even when the
            ' matching category 1 amount is 0.
            If to1 > 0 Then tmpo.PrintHTM("Total Fondos en EFECTIVO " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(to1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If to2 > 0 Then tmpo.PrintHTM("Total Fondos en EFECTIVO " & Monex1.ToString & " por " & Monex1.ToString & " <strong>" & My_Formati(to2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If to3 > 0 Then tmpo.PrintHTM("Total Fondos en EFECTIVO " & Monex2.ToString & " por " & Monex2.ToString & " <strong>" & My_Formati(to3, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            tmpo.PrintHTM("", "span", 1, False, "<br />")
            If mo1 > 0 Then tmpo.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(mo1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If mob > 0 Then tmpo.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Monex1.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(mob, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If mo2 > 0 Then tmpo.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Monex2.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(mo2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")

            ' These totals add up every category, cash and otherwise, separately for each
            ' currency.
            If rest > 0 Then tmpo.PrintHTM("Total Ingresos Sumados en " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(rest, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If rest1 > 0 Then tmpo.PrintHTM("Total Ingresos Sumados en " & Monex1.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(rest1, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
            If rest2 > 0 Then tmpo.PrintHTM("Total Ingresos Sumados en " & Monex2.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(rest2, DecTot, 1) & "</strong>", "span", 3, False, "<br />")
        Else
            tmpo.PrintHTM("Sin Saldos definidos en Caja", "span", 2, False, "<br />")
        End If


        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Detalle de Movimientos por Transferencias", "span", 1, False, "<br />")
        ' Transfers come from GetUserOtherPay with code 0. Each kept record is read up to field
        ' 12. Fields 0 to 7 are text shown as they are, 8 is the amount, 9 the exchange rate, 10
        ' the total at that rate, 11 the order and 12 the description. Fields 5 and 7 are the bank
        ' and the currency.
        If UBound(tmobile) > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th></tr>", "", 0, False, "")

            Dim nsst As Integer = 0
            ' PreparaVirtualGrid(5) runs before the loop feeds VerificaSiestaOnoEstaenLista, and
            ' the bank summary after the loop reads VirtualGrid. The same three steps repeat in
            ' each payment section and must stay in this order.
            PreparaVirtualGrid(5)
            For j As Integer = 0 To UBound(tmobile)
                Dim tmparr() As String = Split(tmobile(j), "|")
                ' A line with fewer than two fields is skipped, but a kept line is read up to
                ' field 12. Any record longer than one field must therefore carry all 13 fields.
                If UBound(tmparr) > 0 Then
                    ' An amount that is not numeric is printed as 0 and also passed on as 0.
                    Dim v1 As Double = 0, v2 As Double = 0, v3 As Double = 0
                    If IsNumeric(tmparr(8)) Then v1 = CDbl(tmparr(8))
                    If IsNumeric(tmparr(9)) Then v2 = CDbl(tmparr(9))
                    If IsNumeric(tmparr(10)) Then v3 = CDbl(tmparr(10))
                    tmpo.PrintHTM("<tr><td>" & CStr(j + 1) & "</td><td align='left'>" & tmparr(0) & "</td>" &
                                  "<td align='left'>" & tmparr(1) & "</td>" &
                                  "<td align='left'>" & tmparr(2) & "</td>" &
                                  "<td align='left'>" & tmparr(3) & "</td>" &
                                  "<td align='left'>" & tmparr(4) & "</td>" &
                                  "<td align='left'>" & tmparr(5) & "</td>" &
                                  "<td align='left'>" & tmparr(6) & "</td>" &
                                  "<td align='left'>" & tmparr(7) & "</td>" &
                                  "<td align='right'>" & My_Formati(v1, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v2, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v3, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & tmparr(11) & "</td>" &
                                  "<td align='left'>" & tmparr(12) & "</td></tr>", "", 0, False, "")
                    nsst += 1
                    ' This hands the bank, the currency and the three amounts to
                    ' VerificaSiestaOnoEstaenLista. The summary table reads the results back from
                    ' VirtualGrid columns 0 to 5.
                    VerificaSiestaOnoEstaenLista(tmparr(5), tmparr(7), v1, v2, v3)
                End If
            Next
            ' nsst counts printed rows, while the row numbers use j + 1, so the two agree only
            ' when no line was skipped.
            tmpo.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & CStr(nsst) & "</strong> </td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")

            ' The summary table is printed only when VirtualGrid has rows after the loop.
            If VirtualGrid.Rows.Count > 0 Then

                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                tmpo.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th></tr>", "", 0, False, "")
                ' Each VirtualGrid row gives the bank (column 0), currency (1), amount (2), rates
                ' (3), total at the rate (4) and operation count (5). The average rate is column 3
                ' divided by column 5, so 22 over 2 operations shows 11. Rows with an empty column
                ' 0 are left out of the table.
                For j As Integer = 0 To VirtualGrid.Rows.Count - 1
                    Dim cbco As String = VirtualGrid.Item(1, j).Value
                    Dim cmont As Double = 0, ctotmond As Double = 0, cmonttC As Double = 0, coper As Integer = 0
                    If IsNumeric(VirtualGrid.Item(2, j).Value) Then cmont = CDbl(VirtualGrid.Item(2, j).Value)
                    If IsNumeric(VirtualGrid.Item(3, j).Value) Then cmonttC = CDbl(VirtualGrid.Item(3, j).Value)
                    If IsNumeric(VirtualGrid.Item(4, j).Value) Then ctotmond = CDbl(VirtualGrid.Item(4, j).Value)
                    If IsNumeric(VirtualGrid.Item(5, j).Value) Then coper = Val(VirtualGrid.Item(5, j).Value)
                    If VirtualGrid.Item(0, j).Value <> "" Then tmpo.PrintHTM("<tr><td align='left'>" & VirtualGrid.Item(0, j).Value & "</td>" &
                                  "<td align='left'>" & cbco & "</td>" &
                                  "<td align='right'>" & My_Formati(cmont, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(cmonttC / coper, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(ctotmond, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & coper & "</td></tr>", "", 0, False, "")
                Next
                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            tmpo.PrintHTM("Sin detalles específicos de Transferencias", "span", 2, False, "<br />")
        End If

        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Detalle de Movimientos por Pago Movil", "span", 1, False, "<br />")
        ' Mobile payments come from code 3. They use the same 13-field layout, row handling and
        ' bank summary as the transfer section; only the source array, the title and the footer
        ' text differ.
        If UBound(petrodolar) > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th></tr>", "", 0, False, "")

            Dim nsst As Integer = 0
            ' The grid is prepared again here, before this section's calls to
            ' VerificaSiestaOnoEstaenLista, so the summary below follows the same order of steps.
            PreparaVirtualGrid(5)
            For j As Integer = 0 To UBound(petrodolar)
                Dim tmparr() As String = Split(petrodolar(j), "|")
                If UBound(tmparr) > 0 Then
                    Dim v1 As Double = 0, v2 As Double = 0, v3 As Double = 0
                    If IsNumeric(tmparr(8)) Then v1 = CDbl(tmparr(8))
                    If IsNumeric(tmparr(9)) Then v2 = CDbl(tmparr(9))
                    If IsNumeric(tmparr(10)) Then v3 = CDbl(tmparr(10))
                    tmpo.PrintHTM("<tr><td>" & CStr(j + 1) & "</td><td align='left'>" & tmparr(0) & "</td>" &
                                  "<td align='left'>" & tmparr(1) & "</td>" &
                                  "<td align='left'>" & tmparr(2) & "</td>" &
                                  "<td align='left'>" & tmparr(3) & "</td>" &
                                  "<td align='left'>" & tmparr(4) & "</td>" &
                                  "<td align='left'>" & tmparr(5) & "</td>" &
                                  "<td align='left'>" & tmparr(6) & "</td>" &
                                  "<td align='left'>" & tmparr(7) & "</td>" &
                                  "<td align='right'>" & My_Formati(v1, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v2, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v3, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & tmparr(11) & "</td>" &
                                  "<td align='left'>" & tmparr(12) & "</td></tr>", "", 0, False, "")
                    nsst += 1
                    VerificaSiestaOnoEstaenLista(tmparr(5), tmparr(7), v1, v2, v3)
                End If
            Next
            tmpo.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total de Pago Movil <strong>" & CStr(nsst) & "</strong> </td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")

            If VirtualGrid.Rows.Count > 0 Then

                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                tmpo.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th></tr>", "", 0, False, "")
                ' This is the same summary as in the transfer section, read from the grid after
                ' this section's loop.
                For j As Integer = 0 To VirtualGrid.Rows.Count - 1
                    Dim cbco As String = VirtualGrid.Item(1, j).Value
                    Dim cmont As Double = 0, ctotmond As Double = 0, cmonttC As Double = 0, coper As Integer = 0
                    If IsNumeric(VirtualGrid.Item(2, j).Value) Then cmont = CDbl(VirtualGrid.Item(2, j).Value)
                    If IsNumeric(VirtualGrid.Item(3, j).Value) Then cmonttC = CDbl(VirtualGrid.Item(3, j).Value)
                    If IsNumeric(VirtualGrid.Item(4, j).Value) Then ctotmond = CDbl(VirtualGrid.Item(4, j).Value)
                    If IsNumeric(VirtualGrid.Item(5, j).Value) Then coper = Val(VirtualGrid.Item(5, j).Value)
                    If VirtualGrid.Item(0, j).Value <> "" Then tmpo.PrintHTM("<tr><td align='left'>" & VirtualGrid.Item(0, j).Value & "</td>" &
                                  "<td align='left'>" & cbco & "</td>" &
                                  "<td align='right'>" & My_Formati(cmont, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(cmonttC / coper, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(ctotmond, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & coper & "</td></tr>", "", 0, False, "")
                Next
                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            tmpo.PrintHTM("Sin detalles específicos de Pago Movil", "span", 2, False, "<br />")
        End If


        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Detalle de Movimientos por Otras Monedas", "span", 1, False, "<br />")
        ' Other currencies come from code 2 and follow the same layout and flow as the transfer
        ' section.
        If UBound(totramonedas) > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th></tr>", "", 0, False, "")

            Dim nsst As Integer = 0
            PreparaVirtualGrid(5)
            For j As Integer = 0 To UBound(totramonedas)
                Dim tmparr() As String = Split(totramonedas(j), "|")
                If UBound(tmparr) > 0 Then
                    Dim v1 As Double = 0, v2 As Double = 0, v3 As Double = 0
                    If IsNumeric(tmparr(8)) Then v1 = CDbl(tmparr(8))
                    If IsNumeric(tmparr(9)) Then v2 = CDbl(tmparr(9))
                    If IsNumeric(tmparr(10)) Then v3 = CDbl(tmparr(10))
                    tmpo.PrintHTM("<tr><td>" & CStr(j + 1) & "</td><td align='left'>" & tmparr(0) & "</td>" &
                                  "<td align='left'>" & tmparr(1) & "</td>" &
                                  "<td align='left'>" & tmparr(2) & "</td>" &
                                  "<td align='left'>" & tmparr(3) & "</td>" &
                                  "<td align='left'>" & tmparr(4) & "</td>" &
                                  "<td align='left'>" & tmparr(5) & "</td>" &
                                  "<td align='left'>" & tmparr(6) & "</td>" &
                                  "<td align='left'>" & tmparr(7) & "</td>" &
                                  "<td align='right'>" & My_Formati(v1, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v2, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v3, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & tmparr(11) & "</td>" &
                                  "<td align='left'>" & tmparr(12) & "</td></tr>", "", 0, False, "")
                    nsst += 1
                    VerificaSiestaOnoEstaenLista(tmparr(5), tmparr(7), v1, v2, v3)
                End If
            Next
            tmpo.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & CStr(nsst) & "</strong> </td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")

            If VirtualGrid.Rows.Count > 0 Then

                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                tmpo.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th></tr>", "", 0, False, "")
                For j As Integer = 0 To VirtualGrid.Rows.Count - 1
                    Dim cbco As String = VirtualGrid.Item(1, j).Value
                    Dim cmont As Double = 0, ctotmond As Double = 0, cmonttC As Double = 0, coper As Integer = 0
                    If IsNumeric(VirtualGrid.Item(2, j).Value) Then cmont = CDbl(VirtualGrid.Item(2, j).Value)
                    If IsNumeric(VirtualGrid.Item(3, j).Value) Then cmonttC = CDbl(VirtualGrid.Item(3, j).Value)
                    If IsNumeric(VirtualGrid.Item(4, j).Value) Then ctotmond = CDbl(VirtualGrid.Item(4, j).Value)
                    If IsNumeric(VirtualGrid.Item(5, j).Value) Then coper = Val(VirtualGrid.Item(5, j).Value)
                    If VirtualGrid.Item(0, j).Value <> "" Then tmpo.PrintHTM("<tr><td align='left'>" & VirtualGrid.Item(0, j).Value & "</td>" &
                                  "<td align='left'>" & cbco & "</td>" &
                                  "<td align='right'>" & My_Formati(cmont, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(cmonttC / coper, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(ctotmond, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & coper & "</td></tr>", "", 0, False, "")
                Next
                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
            End If
        Else
            tmpo.PrintHTM("Sin detalles específicos de Otras Monedas", "span", 2, False, "<br />")
        End If

        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Detalle de Movimientos por Cheques", "span", 1, False, "<br />")
        ' Cheques come from code 1 and follow the same layout and flow again.
        If UBound(tcheques) > 0 Then
            tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" &
                          "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th></tr>", "", 0, False, "")

            Dim nsst As Integer = 0
            PreparaVirtualGrid(5)
            For j As Integer = 0 To UBound(tcheques)
                Dim tmparr() As String = Split(tcheques(j), "|")
                If UBound(tmparr) > 0 Then
                    Dim v1 As Double = 0, v2 As Double = 0, v3 As Double = 0
                    If IsNumeric(tmparr(8)) Then v1 = CDbl(tmparr(8))
                    If IsNumeric(tmparr(9)) Then v2 = CDbl(tmparr(9))
                    If IsNumeric(tmparr(10)) Then v3 = CDbl(tmparr(10))
                    tmpo.PrintHTM("<tr><td>" & CStr(j + 1) & "</td><td align='left'>" & tmparr(0) & "</td>" &
                                  "<td align='left'>" & tmparr(1) & "</td>" &
                                  "<td align='left'>" & tmparr(2) & "</td>" &
                                  "<td align='left'>" & tmparr(3) & "</td>" &
                                  "<td align='left'>" & tmparr(4) & "</td>" &
                                  "<td align='left'>" & tmparr(5) & "</td>" &
                                  "<td align='left'>" & tmparr(6) & "</td>" &
                                  "<td align='left'>" & tmparr(7) & "</td>" &
                                  "<td align='right'>" & My_Formati(v1, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v2, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(v3, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & tmparr(11) & "</td>" &
                                  "<td align='left'>" & tmparr(12) & "</td></tr>", "", 0, False, "")
                    nsst += 1
                    VerificaSiestaOnoEstaenLista(tmparr(5), tmparr(7), v1, v2, v3)
                End If
            Next
            tmpo.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & CStr(nsst) & "</strong> </td></tr>", "", 0, True, "")
            tmpo.PrintHTM("</tr></table>", "", 0, False, "")
            If VirtualGrid.Rows.Count > 0 Then

                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                tmpo.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" &
                              "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th></tr>", "", 0, False, "")
                For j As Integer = 0 To VirtualGrid.Rows.Count - 1
                    Dim cbco As String = VirtualGrid.Item(1, j).Value
                    Dim cmont As Double = 0, ctotmond As Double = 0, cmonttC As Double = 0, coper As Integer = 0
                    If IsNumeric(VirtualGrid.Item(2, j).Value) Then cmont = CDbl(VirtualGrid.Item(2, j).Value)
                    If IsNumeric(VirtualGrid.Item(3, j).Value) Then cmonttC = CDbl(VirtualGrid.Item(3, j).Value)
                    If IsNumeric(VirtualGrid.Item(4, j).Value) Then ctotmond = CDbl(VirtualGrid.Item(4, j).Value)
                    If IsNumeric(VirtualGrid.Item(5, j).Value) Then coper = Val(VirtualGrid.Item(5, j).Value)
                    If VirtualGrid.Item(0, j).Value <> "" Then tmpo.PrintHTM("<tr><td align='left'>" & VirtualGrid.Item(0, j).Value & "</td>" &
                                  "<td align='left'>" & cbco & "</td>" &
                                  "<td align='right'>" & My_Formati(cmont, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(cmonttC / coper, DecTot, 1) & "</td>" &
                                  "<td align='right'>" & My_Formati(ctotmond, DecTot, 1) & "</td>" &
                                  "<td align='left'>" & coper & "</td></tr>", "", 0, False, "")
                Next
                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
            End If

        Else
            tmpo.PrintHTM("Sin detalles específicos de Cheques", "span", 2, False, "<br />")
        End If

        tmpo.PrintHTM("", "span", 1, False, "<br />")
        tmpo.PrintHTM("Cuadre de Caja Operador", "span", 1, False, "<br />")
        ' Each cash count line is cut on "|", and its field 0 decides what happens. "x21" lines
        ' give an amounts table and "x22" lines give banknote breakdowns. Lines with any other
        ' first field print nothing, and several matching lines print several tables.
        If UBound(tcuadreC) > 0 Then
            For j As Integer = 0 To UBound(tcuadreC)
                Dim tmcuadre() As String = Split(tcuadreC(j), "|")
                ' An "x21" line is shown only when its UBound is above 10, and the code reads it
                ' up to field 16. Unlike parametrer, its amounts start at field 1, in triples of
                ' Mone, Monex1 and Monex2: 1 to 3 are category 1, 4 to 6 category 2, 7 to 9
                ' category 3 and 10 to 12 category 4. Fields 13 to 16 are categories 0, 5, 6 and
                ' 7, all in Mone.
                If tmcuadre(0) = "x21" Then
                    If UBound(tmcuadre) > 10 Then
                        tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                        tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                                      "<th bgcolor='#D0DFDF' align='left' scope='col'>Concepto</th>" &
                                      "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th></tr>", "", 0, False, "")
                        ' mnto follows the same reset rule as mntor above: the first read relies
                        ' on its 0 start, and later reads set 0 in the Else. nsq numbers the
                        ' printed rows one after another, and this table sums no total.
                        Dim mnto As Double = 0, nsq As Integer = 0

                        If IsNumeric(tmcuadre(1)) Then mnto = CDbl(tmcuadre(1))
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(2)) Then mnto = CDbl(tmcuadre(2)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(3)) Then mnto = CDbl(tmcuadre(3)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If

                        If IsNumeric(tmcuadre(4)) Then mnto = CDbl(tmcuadre(4)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(5)) Then mnto = CDbl(tmcuadre(5)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(6)) Then mnto = CDbl(tmcuadre(6)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If

                        If IsNumeric(tmcuadre(7)) Then mnto = CDbl(tmcuadre(7)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(8)) Then mnto = CDbl(tmcuadre(8)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(9)) Then mnto = CDbl(tmcuadre(9)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If

                        If IsNumeric(tmcuadre(10)) Then mnto = CDbl(tmcuadre(10)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(11)) Then mnto = CDbl(tmcuadre(11)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(12)) Then mnto = CDbl(tmcuadre(12)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td><td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If

                        If IsNumeric(tmcuadre(13)) Then mnto = CDbl(tmcuadre(13)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(0) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(14)) Then mnto = CDbl(tmcuadre(14)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(5) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(15)) Then mnto = CDbl(tmcuadre(15)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(6) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        If IsNumeric(tmcuadre(16)) Then mnto = CDbl(tmcuadre(16)) Else mnto = 0
                        If mnto > 0 Then
                            tmpo.PrintHTM("<tr><td>" & CStr(nsq + 1) & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(7) & "</td><td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(mnto, DecTot, 1) & "</td></tr>", "", 0, False, "")
                            nsq += 1
                        End If
                        tmpo.PrintHTM("<tr><td align='right' th colspan='5' bgcolor='#AED6F1'>Total Transacciones <strong>" & CStr(nsq) & "</strong> </td></tr>", "", 0, True, "")
                        tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                        tmpo.PrintHTM("", "span", 1, False, "<br />")
                    End If
                ElseIf tmcuadre(0) = "x22" Then
                    ' Field 1 of an "x22" line holds the breakdown for all three currencies. It is
                    ' cut on "*~" into part 0 for Mone, part 1 for Monex1 and part 2 for Monex2.
                    ' Fewer than three parts print nothing at all.
                    If UBound(tmcuadre) > 0 Then
                        Dim arrbils() As String = Split(tmcuadre(1), "*~")
                        If UBound(arrbils) > 1 Then
                            Dim okx As Boolean = False
                            ' A part is shown only when it is longer than one character, so an
                            ' empty part and a single character are both treated as no banknotes.
                            If arrbils(0) <> "" Then
                                If arrbils(0).Length > 1 Then okx = True
                            End If
                            If okx = True Then 'tiene billetes moneda nacional
                                tmpo.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Mone.ToString, "span", 3, False, "<br />")
                                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                                tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                                      "<th bgcolor='#D0DFDF' align='left' scope='col'>Cantidad</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th></tr>", "", 0, False, "")

                                ' A part is a list of entries cut on "@", and each entry is cut on
                                ' "Çç" into quantity, denomination and total. Part
                                ' "5Çç10Çç50@2Çç20Çç40" prints two rows and a footer of 7 pieces
                                ' for 90. An entry with fewer than three fields is skipped but
                                ' still advances w, so the row numbers can have gaps.
                                Dim tmpbils() As String = Split(arrbils(0), "@")
                                Dim ne1 As Integer = 0, tne1 As Double = 0
                                For w As Integer = 0 To UBound(tmpbils)
                                    If tmpbils(w) <> "" Then
                                        Dim sepa() As String = Split(tmpbils(w), "Çç")
                                        If UBound(sepa) > 1 Then
                                            ' Non-numeric denomination or total text becomes 0
                                            ' before CDbl, so a bad entry prints and adds 0
                                            ' instead of throwing. The quantity goes through Val,
                                            ' which reads only leading digits: "12 und" counts as
                                            ' 12 and "abc" as 0.
                                            If Not IsNumeric(sepa(1)) Then sepa(1) = 0
                                            If Not IsNumeric(sepa(2)) Then sepa(2) = 0
                                            tmpo.PrintHTM("<tr><td>" & CStr(w + 1) & "</td><td align='left'>" & sepa(0) & "</td><td align='left'>" & My_Formati(CDbl(sepa(1)), DecTot, 1) & "</td><td align='right'>" & My_Formati(CDbl(sepa(2)), DecTot, 1) & "</td></tr>", "", 0, False, "")
                                            ne1 += Val(sepa(0))
                                            tne1 += CDbl(sepa(2))
                                        End If
                                    End If
                                Next
                                ' ne1 sums the quantities and tne1 sums the totals column as
                                ' given. The footer does not multiply quantity by denomination, so
                                ' it relies on field 2 of each entry.
                                tmpo.PrintHTM("<tr><td align='right' th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & CStr(ne1) & "</strong> Por " & Mone.ToString & "</td><td align='right'>" & My_Formati(tne1, DecTot, 1) & "</td></tr>", "", 0, True, "")
                                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                                tmpo.PrintHTM("", "span", 1, False, "<br />")
                            End If

                            okx = False
                            If arrbils(1) <> "" Then
                                If arrbils(1).Length > 1 Then okx = True
                            End If
                            If okx = True Then
                                tmpo.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Monex1.ToString, "span", 3, False, "<br />")
                                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                                tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                                      "<th bgcolor='#D0DFDF' align='left' scope='col'>Cantidad</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th></tr>", "", 0, False, "")

                                ' This is the same parsing as for the Mone part, applied to part 1
                                ' and labelled with Monex1.
                                Dim tmpbils() As String = Split(arrbils(1), "@")
                                Dim ne1 As Integer = 0, tne1 As Double = 0
                                For w As Integer = 0 To UBound(tmpbils)
                                    If tmpbils(w) <> "" Then
                                        Dim sepa() As String = Split(tmpbils(w), "Çç")
                                        If UBound(sepa) > 1 Then
                                            If Not IsNumeric(sepa(1)) Then sepa(1) = 0
                                            If Not IsNumeric(sepa(2)) Then sepa(2) = 0
                                            tmpo.PrintHTM("<tr><td>" & CStr(w + 1) & "</td><td align='left'>" & sepa(0) & "</td><td align='left'>" & My_Formati(CDbl(sepa(1)), DecTot, 1) & "</td><td align='right'>" & My_Formati(CDbl(sepa(2)), DecTot, 1) & "</td></tr>", "", 0, False, "")
                                            ne1 += Val(sepa(0))
                                            tne1 += CDbl(sepa(2))
                                        End If
                                    End If
                                Next
                                tmpo.PrintHTM("<tr><td align='right' th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & CStr(ne1) & "</strong> Por " & Monex1.ToString & "</td><td align='right'>" & My_Formati(tne1, DecTot, 1) & "</td></tr>", "", 0, True, "")
                                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                                tmpo.PrintHTM("", "span", 1, False, "<br />")
                            End If

                            okx = False
                            If arrbils(2) <> "" Then
                                If arrbils(2).Length > 1 Then okx = True
                            End If
                            If okx = True Then
                                tmpo.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Monex2.ToString, "span", 3, False, "<br />")
                                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                                tmpo.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                                tmpo.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" &
                                      "<th bgcolor='#D0DFDF' align='left' scope='col'>Cantidad</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" &
                                      "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th></tr>", "", 0, False, "")

                                ' This is the same parsing again, applied to part 2 and labelled
                                ' with Monex2.
                                Dim tmpbils() As String = Split(arrbils(2), "@")
                                Dim ne1 As Integer = 0, tne1 As Double = 0
                                For w As Integer = 0 To UBound(tmpbils)
                                    If tmpbils(w) <> "" Then
                                        Dim sepa() As String = Split(tmpbils(w), "Çç")
                                        If UBound(sepa) > 1 Then
                                            If Not IsNumeric(sepa(1)) Then sepa(1) = 0
                                            If Not IsNumeric(sepa(2)) Then sepa(2) = 0
                                            tmpo.PrintHTM("<tr><td>" & CStr(w + 1) & "</td><td align='left'>" & sepa(0) & "</td><td align='left'>" & My_Formati(CDbl(sepa(1)), DecTot, 1) & "</td><td align='right'>" & My_Formati(CDbl(sepa(2)), DecTot, 1) & "</td></tr>", "", 0, False, "")
                                            ne1 += Val(sepa(0))
                                            tne1 += CDbl(sepa(2))
                                        End If
                                    End If
                                Next
                                tmpo.PrintHTM("<tr><td align='right' th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & CStr(ne1) & "</strong> Por " & Monex2.ToString & "</td><td align='right'>" & My_Formati(tne1, DecTot, 1) & "</td></tr>", "", 0, True, "")
                                tmpo.PrintHTM("</tr></table>", "", 0, False, "")
                                tmpo.PrintHTM("", "span", 1, False, "<br />")
                            End If
                        End If
                    End If
                End If
            Next
        Else
            ' This message prints only when the cash count query returned no line break. A result
            ' with several lines but none starting with "x21" or "x22" prints the title with
            ' nothing under it.
            tmpo.PrintHTM("Sin cuadre de caja de Operador", "span", 2, False, "<br />")
        End If

        tmpo.PrintHTM("", "span", 1, False, "<br />")
        ' The page is shown only when EndtHTM returns True. web1 takes its title from nuserlo,
        ' which is empty for "Caja Unica", then loads pathfile, becomes an MDI child of Main and
        ' is shown.
        If tmpo.EndtHTM = True Then
            web1.Text = "Vitacora de Usuario " & nuserlo
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(pathfile)
            web1.MdiParent = Main
            web1.Show()
        End If

    End Sub


End Class
