' Builds two report files from the current company's MySQL database: a per-product inventory
' movement report (tab-separated) and a list of received transfers (pipe-separated). Each function
' connects through ConectaLe, fills the shared MyData table through the shared MyCommand and
' MyAdapter, and writes one line per row to file number 1 in the company's Data folder. Both close
' the connection and the file on success and on error. The inventory report also sums totals over
' all products and, when asked, returns them in DFactureAnswerSTR or passes them to
' CrearEstadisticaInventDiariaMade. Both share file number 1 and the same command objects, so they
' cannot run at the same time.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports System.Net.WebRequestMethods
Imports File = System.IO.File
Imports VB = Microsoft.VisualBasic
Partial Module ModMain


    ''' <summary>
    ''' Returns False without touching any file if the connection fails, and False after logging if
    ''' any row or write throws; nfile only becomes part of the output file name and selects how the
    ''' totals are handed on.
    ''' </summary>
    Friend Function ReportedeInventarios(ByVal nfile As String, Optional ByVal Nestadictica As Boolean = False) As Boolean
        ' These are plain Double locals, so every call starts each total at zero and sums over all
        ' product rows.
        Dim iTotalNetoVentas, iSumCostoTotal, iTotalCostoSalen, iSumCostoTotalExist As Double
        Dim iInventarioInicialUni, iTotalEntradas, iTotalSalidas, iTotalAjustado, itotalexist As Double
        Dim iTotalDevueltasMy, iTotalCostoEntra As Double
        Dim iTotalTrasladosEnvi As Double

        Dim itotalProduccion As Double
        Dim itotalProduccion_Merc As Double
        Dim iTotaliproduce, iTotalSal_iproduce As Double

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False

        ' For example, nfile "Itempo" gives ...Data\fR-INItempo.Res; OpenMode.Output later
        ' truncates any earlier file of that name.
        Dim NRe As String = RutaMain.ToString & EmpFolder & "Data\" & "fR-IN" & nfile & ".Res"
        Dim lineabuild As New System.Text.StringBuilder

        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim preferencia As String = ""
        If LocalDefaultFormCod = 0 Or LocalDefaultFormCod = 5 Or LocalDefaultFormCod = 9 Then preferencia = ",preferencia,plinid,psublinea,pmarid,pmarca,papartado,pcomision"

        ' Ordering by description sets the line order of the output file.
        MyCommand.CommandText = "select pcode,pdescribe,pdepaid,pdepartamento,pden,pproid,pproveedor,piva,pmedida,pcosto,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido,pproduce,pcostoxuniini,pinventarioinicial,pcostoinventi,pentradasx,ptotalentradas,psalidasx,ptotalsalidas,pajustadox,ptotalajustado,pcostosalen,ptrasladoenviado,ptrasladorecibido,pproducido,ptotalproducido,pinproduce,ptotinproduce,pventa1,pmoneydif" & preferencia & " FROM productos order by pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' File number 1 is fixed, so no other code may have number 1 open while this runs.
            FileOpen(1, NRe, OpenMode.Output)
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1

                    Dim iMedida As String = MyData.Rows(i).Item("pmedida").ToString
                    ' One builder is reused, so it is emptied before each product line.
                    lineabuild.Length = 0
                    lineabuild.Append(MyData.Rows(i).Item("pcode").ToString & vbTab & MyData.Rows(i).Item("pdescribe").ToString & vbTab & MyData.Rows(i).Item("pdepaid").ToString & vbTab & MyData.Rows(i).Item("pdepartamento").ToString & vbTab)
                    lineabuild.Append(MyData.Rows(i).Item("pproid").ToString & vbTab & MyData.Rows(i).Item("pproveedor").ToString & vbTab & DevTaxNameSTR(Val(MyData.Rows(i).Item("piva").ToString)) & vbTab)

                    ' Unlike pcostoinventi below, this value is converted without an IsNumeric
                    ' check, so an empty or non-numeric value throws and the Catch abandons the
                    ' whole report.
                    Dim Iniciales As Double = MyData.Rows(i).Item("pinventarioinicial").ToString
                    Dim Iniciales_Merc As Double = 0
                    If IsNumeric(MyData.Rows(i).Item("pcostoinventi").ToString) Then Iniciales_Merc = MyData.Rows(i).Item("pcostoinventi").ToString

                    Dim Iniciales_UnidadMWD As Double = 0
                    ' Unit cost of the opening stock, e.g. 250 / 10 = 25. It stays 0 when no
                    ' opening cost or no opening units are recorded, and it is written without My_Formati.
                    If Iniciales_Merc > 0 AndAlso Iniciales <> 0 Then Iniciales_UnidadMWD = Iniciales_Merc / Iniciales

                    ' Unit quantities use the format that DevFormatoUnidadINT gives for the
                    ' product's measure. Money uses DecTot.
                    lineabuild.Append(My_Formati(Iniciales, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(Iniciales_Merc, DecTot, 1) & vbTab & Iniciales_UnidadMWD & vbTab)
                    iInventarioInicialUni = iInventarioInicialUni + Iniciales
                    iSumCostoTotal = iSumCostoTotal + Iniciales_Merc

                    Dim Depositos As Double = 0
                    ' Only for code 0 does papartado count toward stock. Other codes leave it at
                    ' 0.
                    If LocalDefaultFormCod = 0 Then Depositos = MyData.Rows(i).Item("papartado").ToString

                    Dim iEntradasUni As Double = MyData.Rows(i).Item("pentradasx").ToString '//unidades
                    Dim iSalidasUni As Double = MyData.Rows(i).Item("psalidasx").ToString '//unidades
                    Dim iAjusta As Double = MyData.Rows(i).Item("pajustadox").ToString '//unidades
                    ' Stock in units is pexiste plus the ten deposit columns, pcomprometido,
                    ' Depositos and pproduce. For example, 5 + 3 in pdeposito1 + 2 committed gives
                    ' 10. Each CDbl throws on a non-numeric value.
                    Dim iExistenciaUni As Double = CDbl(MyData.Rows(i).Item("pexiste").ToString) + CDbl(MyData.Rows(i).Item("pdeposito1").ToString) + CDbl(MyData.Rows(i).Item("pdeposito2").ToString) + CDbl(MyData.Rows(i).Item("pdeposito3").ToString) + CDbl(MyData.Rows(i).Item("pdeposito4").ToString) + CDbl(MyData.Rows(i).Item("pdeposito5").ToString) + CDbl(MyData.Rows(i).Item("pdeposito6").ToString) + CDbl(MyData.Rows(i).Item("pdeposito7").ToString) + CDbl(MyData.Rows(i).Item("pdeposito8").ToString) + CDbl(MyData.Rows(i).Item("pdeposito9").ToString) + CDbl(MyData.Rows(i).Item("pdeposito10").ToString) + CDbl(MyData.Rows(i).Item("pcomprometido").ToString) + Depositos + CDbl(MyData.Rows(i).Item("pproduce").ToString) '//unidades
                    lineabuild.Append(My_Formati(iEntradasUni, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(iSalidasUni, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(iAjusta, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(iExistenciaUni, DevFormatoUnidadINT(iMedida), 1) & vbTab)
                    iTotalEntradas = iTotalEntradas + iEntradasUni
                    iTotalSalidas = iTotalSalidas + iSalidasUni
                    iTotalAjustado = iTotalAjustado + iAjusta
                    itotalexist = itotalexist + iExistenciaUni

                    Dim iCostoSstS As Double = 0
                    ' A non-numeric unit exit cost stays 0, which makes both the exit cost and the
                    ' stock cost of this product 0.
                    If IsNumeric(MyData.Rows(i).Item("pcostosalen").ToString) Then iCostoSstS = MyData.Rows(i).Item("pcostosalen").ToString

                    '//importe de costo
                    Dim iCostoSalidas As Double = iCostoSstS * iSalidasUni
                    ' Stock is valued at the exit unit cost, not at pcosto. For example, cost 4 ×
                    ' stock 10 = 40.
                    Dim iCostoExistencias As Double = iCostoSstS * iExistenciaUni
                    Dim iTotalVentas As Double = 0
                    Dim iTotalVentasIva As Double = 0
                    If IsNumeric(MyData.Rows(i).Item("ptotalsalidas").ToString) Then iTotalVentas = MyData.Rows(i).Item("ptotalsalidas").ToString
                    Dim iFiva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(i).Item("piva").ToString)))
                    If iTotalVentas > 0 Then
                        ' With YesIva, the stored total includes tax and is divided by "1." plus
                        ' the rate's digits. A rate of 16 formats as "16.00", becomes "1600", and
                        ' Val("1.1600") = 1.16, so 116 becomes 100. A rate of 5 gives "0500" and
                        ' 1.05.
                        If YesIva Then iTotalVentas = My_Formati(iTotalVentas / Val("1." & Replace(Replace(Format(iFiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        ' Tax = net × rate / 100, for example 100 × 16 / 100 = 16. Without YesIva
                        ' the stored total is taken as net and the tax is computed on top. When
                        ' the total is zero or negative, both values stay 0.
                        iTotalVentasIva = My_Formati(iTotalVentas * Format(iFiva, "00.00") / 100, DecTot, 0)
                    End If
                    Dim iTotalCostoEntradas As Double = MyData.Rows(i).Item("ptotalentradas").ToString
                    Dim iTotalAjena As Double = MyData.Rows(i).Item("ptotalajustado").ToString
                    iTotalCostoSalen = iTotalCostoSalen + iCostoSalidas
                    iTotalCostoEntra = iTotalCostoEntra + iTotalCostoEntradas
                    iSumCostoTotalExist = iSumCostoTotalExist + iCostoExistencias
                    ' This total sums ptotalajustado, not ptotalsalidas. It becomes the ninth
                    ' field of the totals.
                    iTotalNetoVentas = iTotalNetoVentas + iTotalAjena

                    Dim iLinea As String = ""
                    ' When the form code is not 0, 5 or 9, iLinea is empty and these six columns
                    ' are missing from the line, so every later column shifts left.
                    If LocalDefaultFormCod = 0 Or LocalDefaultFormCod = 5 Or LocalDefaultFormCod = 9 Then iLinea = MyData.Rows(i).Item("plinid").ToString & vbTab & MyData.Rows(i).Item("psublinea").ToString & vbTab & MyData.Rows(i).Item("pmarid").ToString & vbTab & MyData.Rows(i).Item("pmarca").ToString & vbTab & MyData.Rows(i).Item("preferencia").ToString & vbTab & CDbl(MyData.Rows(i).Item("pcomision").ToString) & vbTab

                    Dim iTransla_Enviado As Double = MyData.Rows(i).Item("ptrasladoenviado").ToString '//unidades
                    Dim iTransla_Recibido As Double = MyData.Rows(i).Item("ptrasladorecibido").ToString '//unidades
                    ' Received transfer units go into iTotalDevueltasMy, the fifteenth total. Sent
                    ' units go into the sixteenth.
                    iTotalDevueltasMy = iTotalDevueltasMy + iTransla_Recibido
                    iTotalTrasladosEnvi = iTotalTrasladosEnvi + iTransla_Enviado

                    Dim iProducido As Double = MyData.Rows(i).Item("pproducido").ToString '//unidades
                    Dim iProducido_Merc As Double = MyData.Rows(i).Item("ptotalproducido").ToString '//Moneda
                    itotalProduccion = itotalProduccion + iProducido
                    itotalProduccion_Merc = itotalProduccion_Merc + iProducido_Merc

                    Dim iEntproduce As Double = MyData.Rows(i).Item("pinproduce").ToString '//unidades
                    Dim iEntproduce_Merc As Double = MyData.Rows(i).Item("ptotinproduce").ToString '//Moneda
                    iTotaliproduce = iTotaliproduce + iEntproduce
                    iTotalSal_iproduce = iTotalSal_iproduce + iEntproduce_Merc


                    ' Column order here is what readers of the .Res file rely on. pden and
                    ' pmoneydif go through Val, and iTotalVentasIva is written unformatted.
                    lineabuild.Append(My_Formati(iTotalCostoEntradas, DecTot, 1) & vbTab & My_Formati(iTotalVentas, DecTot, 1) & vbTab & My_Formati(iCostoSalidas, DecTot, 1) & vbTab & My_Formati(iTotalAjena, DecTot, 1) & vbTab & My_Formati(iCostoExistencias, DecTot, 1) & vbTab & My_Formati(iTransla_Enviado, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(iTransla_Recibido, DevFormatoUnidadINT(iMedida), 1) & vbTab & Val(MyData.Rows(i).Item("pden").ToString) & vbTab & iLinea & iTotalVentasIva & vbTab & My_Formati(iProducido, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(iProducido_Merc, DecTot, 1) & vbTab & My_Formati(iEntproduce, DevFormatoUnidadINT(iMedida), 1) & vbTab & My_Formati(iEntproduce_Merc, DecTot, 1) & vbTab & My_Formati(MyData.Rows(i).Item("pventa1").ToString, DecTot, 1) & vbTab & Val(MyData.Rows(i).Item("pmoneydif").ToString) & vbTab & My_Formati(MyData.Rows(i).Item("pcosto").ToString, DecTot, 1))
                    PrintLine(1, lineabuild.ToString)
                Next
            End If
            ' The connection closes before the file. All data is already in MyData, so the order
            ' does not matter.
            CN_Close(CoN)
            FileClose(1)

            ' Totals go out only when Nestadictica is set. The order is: opening cost and units,
            ' stock cost and units, entry cost and units, exit cost and units, ptotalajustado sum,
            ' adjusted units, pinproduce money and units, produced money and units, received and
            ' sent transfers, and then the exchange rate from Monex1.
            If Nestadictica Then
                ' For the "Itempo" file the totals are returned to the caller as text. Any other
                ' name passes the same values, in the same order, to
                ' CrearEstadisticaInventDiariaMade.
                If nfile = "Itempo" Then
                    ' DFactureAnswerSTR is shared, so it is emptied first and holds only this
                    ' call's totals.
                    DFactureAnswerSTR.Length = 0
                    DFactureAnswerSTR.Append(iSumCostoTotal & "|" & iInventarioInicialUni & "|" & iSumCostoTotalExist & "|" & itotalexist & "|" & iTotalCostoEntra & "|" & iTotalEntradas & "|" & iTotalCostoSalen & "|" & iTotalSalidas & "|" & iTotalNetoVentas & "|" & iTotalAjustado & "|" & iTotalSal_iproduce & "|" & iTotaliproduce & "|" & itotalProduccion_Merc & "|" & itotalProduccion & "|" & iTotalDevueltasMy & "|" & iTotalTrasladosEnvi & "|" & DevMonedaValorcambioInternaDBL(Monex1.ToString))
                Else
                    CrearEstadisticaInventDiariaMade(nfile, iSumCostoTotal, iInventarioInicialUni, iSumCostoTotalExist, itotalexist, iTotalCostoEntra, iTotalEntradas, iTotalCostoSalen, iTotalSalidas, iTotalNetoVentas, iTotalAjustado, iTotalSal_iproduce, iTotaliproduce, itotalProduccion_Merc, itotalProduccion, iTotalDevueltasMy, iTotalTrasladosEnvi, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
            End If

            Return True
        Catch ex As Exception
            ' Closes both the connection and file number 1 so the next report can reopen that
            ' number.
            CN_Close(CoN)
            FileClose(1)
            ' The error is logged with the inventory report label. The caller only sees False.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes every trasladomain row with ts_tipotras = 1 to the RTRRFS-IN file, one pipe-separated
    ''' line per row, in ts_idorder order. Returns False on connection failure or on any exception.
    ''' </summary>
    Friend Function ReportedeTrasladosRecibido(ByVal nfile As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False

        Dim NRe As String = RutaMain.ToString & EmpFolder & "Data\" & "RTRRFS-IN" & nfile & ".Res"

        MyData = New DataTable
        MyCommand.Connection = CoN

        ' select * returns whatever columns exist, so each column named in the loop must be
        ' present, or Item throws and the report is abandoned.
        MyCommand.CommandText = "select * from trasladomain where ts_tipotras=1 order by ts_idorder Asc"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' With no rows, an empty file replaces any report from an earlier run.
            FileOpen(1, NRe, OpenMode.Output)
            If MyData.Rows.Count > 0 Then
                Dim lineaBuild As New System.Text.StringBuilder
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Val turns non-numeric text into 0. Because of the WHERE filter, this value
                    ' is 1 on every row.
                    Dim ts_tipotras As Short = Val(MyData.Rows(i).Item("ts_tipotras").ToString)
                    ' ts_tipodoc is passed to My_Formati for ts_fail and ts_d0 to ts_d10 in the
                    ' same argument position where other calls pass DecTot.
                    Dim ts_tipodoc As Short = Val(MyData.Rows(i).Item("ts_tipodoc").ToString)
                    ' Both quantities are converted without a check, so an empty value throws.
                    Dim iCantidad As Double = MyData.Rows(i).Item("ts_quanty").ToString
                    Dim iCantidadF As Double = MyData.Rows(i).Item("ts_fail").ToString
                    lineaBuild.Length = 0
                    ' Line cost = ts_costofull × quantity, for example 12.5 × 4 = 50, with the
                    ' text column converted to a number for the product. This part ends with "|"
                    ' and the next starts with "|", so an empty field sits between ts_tipodoc and
                    ' ts_lotes.
                    lineaBuild.Append(Val(MyData.Rows(i).Item("ts_idorder").ToString) & "|" & FechaFormatedCustomFromYMD(MyData.Rows(i).Item("ts_dateorder").ToString) & "|" & CStr(ts_tipotras) & "|" & MyData.Rows(i).Item("ts_code").ToString & "|" & MyData.Rows(i).Item("ts_describe").ToString & "|" & iCantidad & "|" & My_Formati(MyData.Rows(i).Item("ts_costofct").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_costofull").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_costofull").ToString * iCantidad, DecTot, 1) & "|" & DevGlobalUbicationSTR(Val(MyData.Rows(i).Item("ts_ubicfrom").ToString)) & "|" & DevGlobalUbicationSTR(Val(MyData.Rows(i).Item("ts_ubiclocal").ToString)) & "|" & CStr(ts_tipodoc) & "|")
                    ' ts_quanty was written unformatted above, but ts_fail is formatted here. The
                    ' dates go through FechaFormatedCustomFromYMD, and the lot date is written as
                    ' stored.
                    lineaBuild.Append("|" & CStr(Val(MyData.Rows(i).Item("ts_lotes").ToString)) & "|" & MyData.Rows(i).Item("ts_fechalote").ToString & "|" & CStr(Val(MyData.Rows(i).Item("ts_talla").ToString)) & "|" & CStr(Val(MyData.Rows(i).Item("ts_color").ToString)) & "|" & MyData.Rows(i).Item("ts_userfrom").ToString & "|" & MyData.Rows(i).Item("ts_pcfrom").ToString & "|" & MyData.Rows(i).Item("ts_userlocal").ToString & "|" & MyData.Rows(i).Item("ts_pclocal").ToString & "|" & My_Formati(MyData.Rows(i).Item("ts_costodirecto").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_costoindirecto").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pv1").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pr1").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pv2").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pr2").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pv3").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pr3").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pv4").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pr4").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pv5").ToString, DecTot, 1) & "|" & My_Formati(MyData.Rows(i).Item("ts_pr5").ToString, DecTot, 1) & "|" & FechaFormatedCustomFromYMD(MyData.Rows(i).Item("ts_dateprocess").ToString) & "|" & My_Formati(iCantidadF, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d0").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d1").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d2").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d3").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d4").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d5").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d6").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d7").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d8").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d9").ToString, ts_tipodoc, 0) & "|" & My_Formati(MyData.Rows(i).Item("ts_d10").ToString, ts_tipodoc, 0) & "|" & CStr(Val(MyData.Rows(i).Item("ts_moneda").ToString)))
                    PrintLine(1, lineaBuild.ToString)
                Next
            End If
            ' The error path closes the file as well.
            FileClose(1)
            ' Here the file closes before the connection, the reverse of the inventory report.
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            ' Only the message label differs from the inventory report. The caller receives False.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de traslados reibidos de sucursales")
            Return False
        End Try
    End Function


End Module
