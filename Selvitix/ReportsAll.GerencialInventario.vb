' Builds two inventory reports for the shared ReportsAll class. Rep_GerencialInventarioAll reads a
' pipe-delimited result file for a period, writes its sections as HTML tables to a local file
' through HTM_print, and opens that file in the web1 browser form.
' Rep_GerencialValorizadoInventarAll queries the productos table, adds up stock across the main
' store and ten deposits, and values it in two currencies. It then fills the Lreports.Dbh grid and
' hands off to SumaRepGerencValorizado. Both read global paths, company data and currency
' settings, and the second relies on the shared CoN, MyCommand, MyAdapter and MyData objects.
Imports System.Drawing.Printing
Imports Selvitix.ReportsCuadres
Imports Selvitix.ReportsIva


Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Partial Public Class ReportsAll
    ''' <summary>
    ''' Returns True only when the result file exists, holds at least one line, the HTML file can be
    ''' started, and EndtHTM succeeds. The Exit Function on a failed start falls back to the Boolean
    ''' default of False. idate "Itempo" selects the current-period file; any other value is read as
    ''' a month-year suffix.
    ''' </summary>
    Public Function Rep_GerencialInventarioAll(idate As String) As Boolean


        ' The file name is the period code appended to "rgiAll", so idate "Itempo" reads
        ' Data\rgiAllItempo.Res under the company folder.
        Dim VARPATH = RutaMain.ToString + EmpFolder + "Data\rgiAll" + idate + ".Res"

        If Not My.Computer.FileSystem.FileExists(VARPATH) Then
            Return False
        End If

        ' The layout is fixed by line position, and the indices used run from 0 to 43. Forty-five
        ' slots allow one spare line, and reg ends as the count of lines actually stored.
        Dim Arreg(44) As String
        Dim reg As Integer = 0
        Try
            ' File number 1 is hard-coded. FileClose is called in both the normal and the
            ' exception path, so the handle is released even when reading stops early.
            FileOpen(1, VARPATH, OpenMode.Input)
            While Not EOF(1)
                Arreg(reg) = LineInput(1)
                reg += 1
            End While

            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try

        ' An empty file stops here, before any HTML output is created.
        If reg = 0 Then
            Return False
        End If
        Dim html As New HTM_print
        ' Slashes and hyphens are stripped from RifEmpresa so the value can be used in a file
        ' name; for example "A-12/3" gives Update\rgall_A123.htm.
        Dim rutarep As String = RutaLocal.ToString + "Update\rgall_" & Replace(Replace(RifEmpresa.ToString, "/", ""), "-", "") & ".htm"
        Dim SiHTM As Boolean = html.StarHTM(rutarep)

        If Not SiHTM Then Exit Function

        ' Only the period form is converted: "01-" plus idate forms a first-of-month string for
        ' Fin_del_Mes, and the result becomes the date in the title.
        Dim IDatex As String = Main.LblFecaja.Text
        If idate <> "Itempo" Then IDatex = Fin_del_Mes("01-" + idate)


        html.PrintHTM("Reporte Gerencial de Inventarios y Existencias al " & IDatex, "span", 1, True, "<br />")


        Dim mildato() = Split(Arreg(0), "|")
        html.PrintHTM("<br />" & Replace(mildato(0), "*", ""), "span", 3, True, "<br />")

        mildato = Split(Arreg(1), "|")
        html.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

        Dim encab As String = _
"<th bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(0) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(1) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(2) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(3) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(4) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(5) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(6) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(7) + "</th>"
        html.PrintHTM(encab, "tr", 0, False, "")
        ' Every data line must split into at least as many "|" fields as the header has columns. A
        ' shorter line throws IndexOutOfRange, and no Try covers it here.
        For n As Integer = 2 To 6
            mildato = Split(Arreg(n), "|")
            Dim StarS As String = ""
            Dim ENDS As String = ""
            ' Only the last of the five rows gets the strong tags. Every cell of that row is
            ' wrapped, not just the first.
            If n = 6 Then
                StarS = "<strong>"
                ENDS = "</strong>"
            End If

            Dim MyText As String = "<td class='ftit5'>" & StarS & mildato(0) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(1) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(2) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(3) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(4) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(5) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(6) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(7) & ENDS & "</td>"
            html.PrintHTM(MyText, "tr", 0, False, "")

        Next
        ' Closes the table opened before the header row. Each section opens and closes its own
        ' table.
        html.PrintHTM("</tr></table>", "", 0, False, "")

        mildato = Split(Arreg(7), "|")
        html.PrintHTM("<br />" & Replace(mildato(0), "*", ""), "span", 3, True, "<br />")

        mildato = Split(Arreg(8), "|")
        html.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

        encab = _
"<th bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(0) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(1) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(2) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(3) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(4) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(5) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(6) + "</th>"
        html.PrintHTM(encab, "tr", 0, False, "")
        For n As Integer = 9 To 13
            mildato = Split(Arreg(n), "|")
            Dim StarS As String = ""
            Dim ENDS As String = ""
            If n = 13 Then
                StarS = "<strong>"
                ENDS = "</strong>"
            End If
            Dim MyText As String = "<td class='ftit5'>" & StarS & mildato(0) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(1) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(2) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(3) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(4) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(5) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(6) & ENDS & "</td>"
            html.PrintHTM(MyText, "tr", 0, False, "")

        Next
        html.PrintHTM("</tr></table>", "", 0, False, "")


        mildato = Split(Arreg(14), "|")
        html.PrintHTM("<br />" & Replace(mildato(0), "*", ""), "span", 3, True, "<br />")
        mildato = Split(Arreg(15), "|")
        html.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

        encab = _
"<th bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(0) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(1) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(2) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(3) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(4) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(5) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(6) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(7) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(8) + "</th>"
        html.PrintHTM(encab, "tr", 0, False, "")
        For n As Integer = 16 To 20
            mildato = Split(Arreg(n), "|")
            Dim StarS As String = ""
            Dim ENDS As String = ""
            If n = 20 Then
                StarS = "<strong>"
                ENDS = "</strong>"
            End If
            Dim MyText As String = "<td class='ftit5'>" & StarS & mildato(0) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(1) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(2) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(3) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(4) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(5) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(6) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(7) & ENDS & "</td>" _
         & "<td align='right' class='ftit5'>" & StarS & mildato(8) & ENDS & "</td>"
            html.PrintHTM(MyText, "tr", 0, False, "")

        Next
        html.PrintHTM("</tr></table>", "", 0, False, "")

        mildato = Split(Arreg(21), "|")
        html.PrintHTM("<br />" & mildato(0) & " ", "span", 2, True, "")
        html.PrintHTM(mildato(1), "span", 1, True, "<br />")

        mildato = Split(Arreg(22), "|")
        html.PrintHTM("<br />" & Replace(mildato(0), "*", ""), "span", 3, True, "<br />")
        mildato = Split(Arreg(23), "|")
        html.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

        encab = _
"<th bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(0) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(1) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(2) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(3) + "</th>"
        html.PrintHTM(encab, "tr", 0, False, "")
        For n As Integer = 24 To 28
            mildato = Split(Arreg(n), "|")
            Dim StarS As String = ""
            Dim ENDS As String = ""
            If n = 28 Then
                StarS = "<strong>"
                ENDS = "</strong>"
            End If
            Dim MyText As String = "<td class='ftit5'>" & StarS & mildato(0) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(1) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(2) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(3) & ENDS & "</td>"
            html.PrintHTM(MyText, "tr", 0, False, "")

        Next
        html.PrintHTM("</tr></table>", "", 0, False, "")

        mildato = Split(Arreg(29), "|")
        html.PrintHTM("<br />" & mildato(0) & " ", "span", 2, True, "")
        html.PrintHTM(mildato(1), "span", 1, True, "<br />")

        mildato = Split(Arreg(30), "|")
        html.PrintHTM("<br />" & Replace(mildato(0), "*", ""), "span", 3, True, "<br />")
        mildato = Split(Arreg(31), "|")
        html.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

        encab = _
"<th bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(0) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(1) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(2) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(3) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(4) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(5) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(6) + "</th>"
        html.PrintHTM(encab, "tr", 0, False, "")
        For n As Integer = 32 To 36
            mildato = Split(Arreg(n), "|")
            Dim StarS As String = ""
            Dim ENDS As String = ""
            If n = 36 Then
                StarS = "<strong>"
                ENDS = "</strong>"
            End If
            Dim MyText As String = "<td class='ftit5'>" & StarS & mildato(0) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(1) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(2) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(3) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(4) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(5) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(6) & ENDS & "</td>"
            html.PrintHTM(MyText, "tr", 0, False, "")

        Next
        html.PrintHTM("</tr></table>", "", 0, False, "")

        mildato = Split(Arreg(37), "|")
        html.PrintHTM("<br />" & Replace(mildato(0), "*", ""), "span", 3, True, "<br />")
        mildato = Split(Arreg(38), "|")
        html.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

        encab = _
"<th bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(0) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(1) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(2) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(3) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(4) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(5) + "</th>" _
+ "<th align='right' bgcolor='#CCCCCC' class='ftit4' scope='col'>" & mildato(6) + "</th>"
        html.PrintHTM(encab, "tr", 0, False, "")
        For n As Integer = 39 To 43
            mildato = Split(Arreg(n), "|")
            Dim StarS As String = ""
            Dim ENDS As String = ""
            If n = 43 Then
                StarS = "<strong>"
                ENDS = "</strong>"
            End If
            Dim MyText As String = "<td class='ftit5'>" & StarS & mildato(0) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(1) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(2) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(3) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(4) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(5) & ENDS & "</td>" _
        & "<td align='right' class='ftit5'>" & StarS & mildato(6) & ENDS & "</td>"
            html.PrintHTM(MyText, "tr", 0, False, "")

        Next
        html.PrintHTM("</tr></table>", "", 0, False, "")


        ' The browser is pointed at the file only after EndtHTM reports success. If closing the
        ' file fails, the method returns False and web1 is left unchanged.
        If html.EndtHTM Then
            web1.Text = "Reporte Gerencial de Invetarios y Exstencias"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(rutarep)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns False when ConectaLe fails, through the Boolean default from Exit Function, or when
    ''' any step inside the Try throws. Otherwise the result depends on whether the grid holds rows
    ''' after SumaRepGerencValorizado has run.
    ''' </summary>
    Public Function Rep_GerencialValorizadoInventarAll() As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        ' Columns and rows are cleared first, so calling the report again rebuilds the grid
        ' instead of appending duplicate columns.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()

        ' The integer first arguments bind to the Add(name, headerText) overload, so the column
        ' names become "0" to "6". The second argument is the visible caption.
        Lreports.Dbh.Columns.Add(0, "Codigo")
        Lreports.Dbh.Columns.Add(1, "Producto")
        Lreports.Dbh.Columns.Add(2, "Moneda")
        Lreports.Dbh.Columns.Add(3, "Total Existencias")
        Lreports.Dbh.Columns.Add(4, "Costo Full")
        ' Columns 5 and 6 carry the names of the two currencies held in Mone and Monex1. Their
        ' totals are the currency-converted cost figures built in the loop.
        Lreports.Dbh.Columns.Add(5, "Total Costo " & Mone.ToString)
        Lreports.Dbh.Columns.Add(6, "Total Costo " & Monex1.ToString)

        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Lreports.BorrarAqui()

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' COALESCE turns a NULL store or deposit quantity into 0, so one empty deposit does not
        ' make existencia_total NULL. Rows come back sorted by description.
        MyCommand.CommandText = "SELECT pcode,pdescribe,pexiste,
    pdeposito1,
    pdeposito2,
    pdeposito3,
    pdeposito4,
    pdeposito5,
    pdeposito6,
    pdeposito7,
    pdeposito8,
    pdeposito9,
    pdeposito10,
    (COALESCE(pexiste, 0) + COALESCE(pdeposito1, 0) + COALESCE(pdeposito2, 0) + COALESCE(pdeposito3, 0) + 
        COALESCE(pdeposito4, 0) + COALESCE(pdeposito5, 0) + COALESCE(pdeposito6, 0) + 
        COALESCE(pdeposito7, 0) + COALESCE(pdeposito8, 0) + COALESCE(pdeposito9, 0) + 
        COALESCE(pdeposito10, 0)) AS existencia_total, pcosto,pmoneydif,ptasac FROM productos ORDER BY pdescribe ASC;"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then

                Dim xx As Integer
                For xx = 0 To MyData.Rows.Count - 1

                    ' Products whose combined stock is zero or negative produce no grid row.
                    Dim Exist As Double = CDbl(MyData.Rows(xx).Item("existencia_total").ToString)
                    If Exist > 0 Then
                        Dim myRow(7) As String

                        ' The stored cost text is normalized by Reemplazardecimales, rounded to
                        ' DecTot decimals by My_Formati, and parsed again. Later totals use this
                        ' rounded unit cost, not the raw value.
                        Dim Costo As Double = CDbl(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(xx).Item("pcosto").ToString)), DecTot, 0))


                        ' For example, a unit cost of 2.50 with a combined stock of 4 gives
                        ' TotCost 10.
                        Dim TotCost As Double = Costo * Exist

                        ' Val returns 0 for empty or non-numeric text, so such a product is
                        ' handled as currency 0, the branch that converts into column 6.
                        Dim MonPro As Integer = CInt(Val(MyData.Rows(xx).Item("pmoneydif").ToString))

                        ' The exchange rate is looked up from the product's own currency.
                        Dim VcambioSegunMoneda As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonPro))

                        Dim PrecioConTasaEsp As Double = CDbl(Reemplazardecimales(MyData.Rows(xx).Item("ptasac").ToString))

                        ' When per-product rates are switched on, a positive ptasac value replaces
                        ' the rate looked up from the currency.
                        If SiTasaCambioxprod = True And PrecioConTasaEsp > 0 Then VcambioSegunMoneda = PrecioConTasaEsp
                        ' For a currency-0 product with no usable rate, the rate of currency 1 is
                        ' used instead, so the conversion below does not run with a zero rate.
                        If VcambioSegunMoneda = 0 And MonPro = 0 Then VcambioSegunMoneda = DevMonedaValorcambioInternaDBL(DevMonedaSTR(1))



                        Dim PriceDivin As Double
                        Dim PriceDivinDOWN As Double

                        ' Both columns start as the rounded TotCost. At most one is then
                        ' converted: a product with MonPro above 0 gets column 5 from
                        ' PriceInDifMoneyUPS and keeps its cost in column 6. A currency-0 product
                        ' gets column 6 from PriceInDifMoneyDownS and keeps its cost in column 5.
                        ' When TotCost is 0, both columns keep the plain figure.
                        PriceDivin = CDbl(My_Formati((TotCost), DecTot, 0))
                        PriceDivinDOWN = CDbl(My_Formati((TotCost), DecTot, 0))
                        If MonPro > 0 And TotCost > 0 Then PriceDivin = PriceInDifMoneyUPS(TotCost, VcambioSegunMoneda)
                        If MonPro = 0 And TotCost > 0 Then PriceDivinDOWN = PriceInDifMoneyDownS(TotCost, VcambioSegunMoneda)

                        myRow(0) = MyData.Rows(xx).Item("pcode").ToString
                        myRow(1) = MyData.Rows(xx).Item("pdescribe").ToString
                        myRow(2) = DevMonedaSTR(MonPro)
                        myRow(3) = My_Formati(Exist, DecTot, 1)
                        ' The unit cost is shown with three decimals through
                        ' FormatearTotalesenCantidades, while quantities and totals use DecTot.
                        myRow(4) = FormatearTotalesenCantidades(My_Formati(Costo, 3, 0))
                        myRow(5) = My_Formati(PriceDivin, DecTot, 1)
                        myRow(6) = My_Formati(PriceDivinDOWN, DecTot, 1)



                        ' myRow has eight slots, but only indices 0 to 6 are filled, matching the
                        ' seven columns.
                        Lreports.Dbh.Rows.Add(myRow)
                    End If


                Next

            End If

            ' The connection is closed before SumaRepGerencValorizado runs, so the summing step
            ' works with what the grid already holds.
            CN_Close(CoN)
            SumaRepGerencValorizado()

            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' An empty or non-numeric cost or rate makes CDbl throw, which ends the whole report
            ' with False. Rows added before the failure stay in the grid.
            CN_Close(CoN)
            Return False

        End Try


    End Function

End Class
