' Payment-history code for the client form. It fills the dbpagohis grid with the client's COB rows
' from the ventas table for a chosen period, opens the receipt for a row, and voids a selected
' collection. The column order set in BuscarHistorialPagos is what the other methods read by
' index, always at row slrow2: 0 date, 2 document number, 3 total, 4 notes, 5 time, 8 fpedid, 9
' rate. Voiding runs in a fixed order: get a scheme string, restore each listed document's debt,
' blank the ventas row through AnularCobro, delete linked payments, then reload the client. The
' period menu items differ only in the option code and caption they pass.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports Selvitix.ModMain
Imports Selvitix.Module1
Imports Selvitix.Gestion_de_Data

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a one-entry fallback scheme from the selected row when no stored scheme exists. After
    ''' "Key:" is removed, the notes text is split on ":". The result has eight fields joined by
    ''' "|*|" and a closing "~", the shape Tlanularpago_Click splits. Field 0 is the document key
    ''' and field 6 is the row's displayed total, the only two fields the caller uses.
    ''' </summary>
    Private Function EsquemadeAnuladoManualxUnDocumento() As String
        ' Any failure reading or converting a cell ends in the Catch and returns "", which the
        ' caller treats as having no scheme.
        Try
            Dim Keys As String = Replace(dbpagohis.Item(4, slrow2).Value, "Key:", "")
            Dim pointsD() As String = Split(Keys, ":")
            Dim DocSTR As String = pointsD(0)
            ' "Key:12:5" gives two pieces (UBound 1) and is accepted as document 12, while
            ' "Key:1:2:3" gives UBound 2 and is refused.
            If UBound(pointsD) > 1 Then Return ""
            Dim ElPedid As Integer = 0 : If IsNumeric(DocSTR) Then ElPedid = Val(DocSTR)
            ' A non-numeric first piece leaves ElPedid at 0, so it is refused along with a literal
            ' zero.
            If ElPedid = 0 Then Return ""
            Dim ELIGVs As Double = dbpagohis.Item(3, slrow2).Value
            Dim IntDecs As Integer = CuentasEnDivisasShort
            Dim Tsf As Double = 0
            If IsNumeric(dbpagohis.Item(9, slrow2).Value) Then Tsf = dbpagohis.Item(9, slrow2).Value
            Dim Psdpm As Object = dbpagohis.Item(2, slrow2).Value
            Dim Cedul As Object = dbpagohis.Item(0, slrow2).Value
            Dim ElMont1 As Double = dbpagohis.Item(3, slrow2).Value
            Dim Percret As Object = 0
            Return ElPedid & "|*|" & ELIGVs & "|*|" & IntDecs & "|*|" & Tsf & "|*|" & Psdpm & "|*|" & Cedul & "|*|" & ElMont1 & "|*|" & Percret & "~"
        Catch ex As Exception : Return ""
        End Try
    End Function
    ''' <summary>
    ''' Voids the collection in the selected row. Nothing is written unless the grid has rows,
    ''' VerificarOperadoresEnTurno passes, the user confirms, a scheme is found and Seguro leaves
    ''' HrespA True.
    ''' </summary>
    Private Sub Tlanularpago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlanularpago.Click
        Dim ExistioPediit As Boolean = False
        If dbpagohis.RowCount = 0 Then Exit Sub
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        Dim respuesta As Short
        respuesta = MsgBox("¿Desea anular el Cobro seleccionado?", vbQuestion + vbYesNo, "¡Eliminar Registros!")
        If respuesta = vbNo Then Exit Sub
        ' The stored scheme is looked up by the row's hidden fpedid. The notes-based fallback is
        ' tried only when that lookup yields nothing and the document number is not "0".
        Dim Seqques_Done As String = EsquemadeAnulado(Val(dbpagohis.Item(8, slrow2).Value))
        If Seqques_Done = "" Then
            Dim TipodocFound As String = dbpagohis.Item(2, slrow2).Value
            If TipodocFound <> "0" Then Seqques_Done = EsquemadeAnuladoManualxUnDocumento()
            If Seqques_Done = "" Then
                MsgBox("No se puede eliminar el Cobro o abono por faltar el esquema de pago del mismo", MsgBoxStyle.Exclamation, "Proceso fallido") : Exit Sub
            End If
        End If
        Seguro(29, "Anular cobro o abono de documento del Cliente " & txtnombre.Text & "," & txtrif.Text)
        If HrespA = False Then Exit Sub
        ' Each entry ends with "~", so the split leaves an empty last element, which the check
        ' below skips.
        Dim pointsX() = Split(Seqques_Done, "~")
        Dim Maxpoints As Integer = UBound(pointsX)
        Dim g As Integer
        ' resultosx counts how many entries had their debt restored successfully.
        Dim resultosx As Integer = 0

        For g = 0 To Maxpoints
            Dim EsquSBSplit() As Object = Split(pointsX(g), "|*|")
            If pointsX(g) <> "" Then
                ' Fields 1, 3 and 6 are converted to Double implicitly, so a non-numeric value
                ' there throws. Only fields 0 and 6 are passed on.
                Dim Documentox As Integer = Val(EsquSBSplit(0))
                Dim Tasadecambio As Double = EsquSBSplit(1)
                Dim Documentosign As Integer = Val(EsquSBSplit(2))
                Dim Montofac As Double = EsquSBSplit(3)
                Dim _ClienteID As Object = EsquSBSplit(4)
                Dim _ClienteCI As Object = EsquSBSplit(5)
                Dim ElMontoEnBase As Double = EsquSBSplit(6)
                Dim Percret As Object = Val(EsquSBSplit(7))
                Dim MontoenDoc As Double

                ' Debts are restored before the collection record is voided below, and that void
                ' runs only when at least one of these calls succeeded.
                If Inst_AbonarDevolverDeudaClientexDocs(Documentox, ElMontoEnBase, Main.LblFecaja.Text, False) = True Then resultosx += 1

            End If
        Next

        If resultosx = 0 Then
            MsgBox("No se pudo restituir la deuda del documento; el Cobro no fue anulado", MsgBoxStyle.Exclamation, "Proceso fallido") : Exit Sub
        End If
        Dim Doc1 As String = dbpagohis.Item(2, slrow2).Value
        Dim nped As Integer = Val(dbpagohis.Item(8, slrow2).Value)
        Dim Elmonto As Double = dbpagohis.Item(3, slrow2).Value
        Dim ElmontoGlo As Double = Elmonto
        Dim ValTSF As Double = 0
        If IsNumeric(dbpagohis.Item(9, slrow2).Value) Then ValTSF = dbpagohis.Item(9, slrow2).Value
        ' A row whose rate is 0 or non-numeric takes the current collection rate of the accounts
        ' currency instead.
        If ValTSF = 0 Then ValTSF = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))
        ' Column 3 holds the total in the display currency. When accounts are kept in another
        ' currency, it is converted with that rate. AnularCobro uses this amount only when nped is
        ' 0, to match ftotal.
        If CuentasEnDivisasShort > 0 Then ElmontoGlo = PriceInDifMoneyUPS(Elmonto, ValTSF)
        If AnularCobro(nped, "COB", doc1, dbpagohis.Item(5, slrow2).Value, dbpagohis.Item(0, slrow2).Value, ElmontoGlo) = True Then
            Dim BorroLink As Boolean = False
            ' Linked payment rows are deleted only after the sale row was voided.
            Inst_Borrar_TodoslosPagosVinculadosPedido(nped, DevTipoDocumentoSoloPagosByte("COB"))
        End If
        ' Both row buttons stay disabled until another row enables them, and FindCliente reloads
        ' the client so the history reflects the void.
        tlanularpago.Enabled = False : tlseepayway.Enabled = False : tlanularpago.Tag = ""

        FindCliente(lblidcl.Text, 0)

    End Sub
    ''' <summary>
    ''' Blanks a collection in VENTAS: it names it 'Anulado', clears the rif and zeroes the amount
    ''' columns. Rows are matched on fnumero, ftipo and fdate, plus fpedid when pedid is positive or
    ''' the exact ftotal otherwise. Clearing fclienterif drops the row from BuscarHistorialPagos,
    ''' which filters by rif. The return value is CrearVarios' result.
    ''' </summary>
    Function AnularCobro(ByVal pedid As String, ByVal tipodoc As String, ByVal ndoc As String, ByVal lahora As String, ByVal lafecha As String, ByVal elmonto As Double) As Boolean
        Dim WhereAdd As String = ""
        If Val(pedid) > 0 Then WhereAdd = " and fpedid='" & MySqlHelper.EscapeString(pedid) & "'" Else WhereAdd = " and ftotal =" & PrepararMontosDBLparaDB(elmonto)
        ' MySQL applies single-table SET assignments left to right, so ftotal is already '0' when
        ' fdetallepago is computed. The hash is therefore taken over fpedid and the zeroed total,
        ' not the original amount.
        Dim Ser_local As String = "UPDATE VENTAS set fclienten ='Anulado',fclienterif='',fcostot='0',ftotal='0',fpdesc='0',fprec='0',fbase1='0',fbase2=0,fbase3=0,fbase4=0,fbase4t=0,fexento='0',fiva1='0',fiva2='0',fiva3='0',fdescuento='0',frecargo='0',fexentot='0',fche='0',fempty2='0',fncd='0',fpco='0',fcobros='0',fretiva='0',fretpago1='0',fretis='0',ftotalthirds='0',fdetallepago=SHA2(CONCAT(fpedid, '_', ftotal), 256) where fnumero='" & MySqlHelper.EscapeString(ndoc) & "' and ftipo ='" & MySqlHelper.EscapeString(tipodoc) & "' and fdate='" & FechaFormatedYMD(lafecha) & "'" & WhereAdd & ";"
        If CrearVarios(Ser_local, 0) = True Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Flips the check box in column 0 of DbFact row slrow, then calls SeleccionarDocs on the new
    ''' selection.
    ''' </summary>
    Sub Accione(ByVal lop As Integer)
        If DbFact.Item(0, slrow).Value Then DbFact.Item(0, slrow).Value = False Else DbFact.Item(0, slrow).Value = True
        SeleccionarDocs()
    End Sub

    ''' <summary>
    ''' The period items do nothing while cmdsalvar is enabled or no client id is loaded. Each sets
    ''' the caption in lbladonde and passes an option code; 1 is the whole month of the cash date.
    ''' </summary>
    Private Sub MesActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MesActualToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Mes actual"
        If BuscarHistorialPagos(txtrif.Text, 1, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub


    ''' <summary>
    ''' Option 2 runs from the first day of the month three months before the cash date up to the
    ''' cash date itself.
    ''' </summary>
    Private Sub MesAnteriorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MesAnteriorToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Ultimo Trimestre"
        If BuscarHistorialPagos(txtrif.Text, 2, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub


    ''' <summary>
    ''' Option 4 covers the whole calendar year of the cash date, from January 1 through the end of
    ''' December.
    ''' </summary>
    Private Sub AñoActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AñoActualToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Ultimo año"
        If BuscarHistorialPagos(txtrif.Text, 4, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub

    ''' <summary>
    ''' Option 3 runs from the first day of the month six months before the cash date up to the cash
    ''' date.
    ''' </summary>
    Private Sub SemestreActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SemestreActualToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Ultimo Semestre"
        If BuscarHistorialPagos(txtrif.Text, 3, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub

    ''' <summary>
    ''' Option 6 limits both ends of the range to the cash date.
    ''' </summary>
    Private Sub HoyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HoyToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Hoy"
        If BuscarHistorialPagos(txtrif.Text, 6, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub
    ''' <summary>
    ''' Option 7 starts seven days before the cash date. BETWEEN is inclusive, so eight calendar
    ''' days are covered.
    ''' </summary>
    Private Sub EstaSemanaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstaSemanaToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Esta semana"
        If BuscarHistorialPagos(txtrif.Text, 7, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub

    ''' <summary>
    ''' Option 0 matches no date branch, so every COB row of the client is listed.
    ''' </summary>
    Private Sub TodosLosPagosVinculadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosPagosVinculadosToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        lbladonde.Text = "Todos"
        If BuscarHistorialPagos(txtrif.Text, 0, 0, False, DevMonedaSTR(CuentasEnDivisasShort)) = False Then MsgBox("¡Historico de Pago No encontrado!", MsgBoxStyle.Exclamation, "Datos No encontrados")
    End Sub

    ''' <summary>
    ''' Both row buttons are disabled first, so even a failed lookup needs a new row selection. A
    ''' missing or zero fpedid is refused before MostrarReciboHistorico is called.
    ''' </summary>
    Private Sub Tlseepayway_Click(sender As Object, e As EventArgs) Handles tlseepayway.Click
        If dbpagohis.RowCount = 0 Then Exit Sub
        tlanularpago.Enabled = False : tlseepayway.Enabled = False : tlanularpago.Tag = ""
        Dim PedSelec As Integer = 0
        If IsNumeric(dbpagohis.Item(8, slrow2).Value) Then PedSelec = Val(dbpagohis.Item(8, slrow2).Value)
        If PedSelec = 0 Then MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Pedido inválido") : Exit Sub
        If MostrarReciboHistorico(PedSelec, dbpagohis.Item(2, slrow2).Value, "COB", 1) = True Then EmiteRecibos.ShowDialog() Else MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Datos no encontrados") : Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the client's COB rows into dbpagohis. It returns True only when at least one row was
    ''' found; a failed connection or any exception returns False. With Noborrar True the columns
    ''' and existing rows are kept, so results are appended; otherwise the grid is rebuilt.
    ''' </summary>
    Private Function BuscarHistorialPagos(ByVal clinteRif As String, ByVal Optiones As Byte, ByVal Elnpedido As Integer, ByVal Noborrar As Boolean, ByVal LaMoneda As String) As Boolean
        TlExporthis.Enabled = False : TlPrintHis.Enabled = False
        ' Separators are stripped from both this argument and the stored fclienterif in the query,
        ' so "J-12.345" and "J12345" match.
        clinteRif = clinteRif.Replace("-", "").Replace(".", "").Trim
        If Noborrar = False Then
            dbpagohis.Columns.Clear()
            ' The void and receipt handlers read cells by these indexes, so this order must not
            ' change. Column 8 keeps fpedid hidden.
            dbpagohis.Columns.Add(0, "Fecha") : dbpagohis.Columns.Add(1, "Tipo") : dbpagohis.Columns.Add(2, "N.Doc.") : dbpagohis.Columns.Add(3, "Total " & LaMoneda) : dbpagohis.Columns.Add(4, "Observaciones") : dbpagohis.Columns.Add(5, "Hora") : dbpagohis.Columns.Add(6, "Caja") : dbpagohis.Columns.Add(7, "Usuario") : dbpagohis.Columns.Add(8, "Key Int") : dbpagohis.Columns.Add(9, "Tasa Cambio " & Mone.ToString)
            dbpagohis.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : dbpagohis.Columns(8).Visible = False
        End If
        Dim Resultado As Boolean
        Dim data_Found As String = ""
        ' Every range is anchored on the cash date shown in Main, not the system clock. Strings
        ' are built as day/month/year and converted by FechaFormatedYMD.
        Dim FechadeCaja As Date = Main.LblFecaja.Text
        Dim LaFechaInicial As Date = FechadeCaja
        Dim LaFechades As String = "01/" & Format(FechadeCaja.Month, "00") & "/" & FechadeCaja.Year
        Dim LaFechaA As String = Fin_del_Mes(Format(LaFechaInicial.Day, "00") & "/" & Format(LaFechaInicial.Month, "00") & "/" & LaFechaInicial.Year)
        If Optiones = 1 Then data_Found = " and fdate BETWEEN '" & FechaFormatedYMD(LaFechades) & "' and '" & FechaFormatedYMD(LaFechaA) & "'"
        If Optiones = 2 Then
            ' A cash date in February goes back to November of the previous year, and the range
            ' starts on that month's first day.
            Dim MenosTresmeses As Date = DateAdd(DateInterval.Month, -3, LaFechaInicial).ToString
            LaFechades = "01/" & Format(MenosTresmeses.Month, "00") & "/" & MenosTresmeses.Year : LaFechaA = Main.LblFecaja.Text
            data_Found = " and fdate BETWEEN '" & FechaFormatedYMD(LaFechades) & "' and '" & FechaFormatedYMD(LaFechaA) & "'"
        End If
        If Optiones = 3 Then
            Dim MenosseisMeses As Date = DateAdd(DateInterval.Month, -6, LaFechaInicial).ToString
            LaFechades = "01/" & Format(MenosseisMeses.Month, "00") & "/" & MenosseisMeses.Year : LaFechaA = Main.LblFecaja.Text
            data_Found = " and fdate BETWEEN '" & FechaFormatedYMD(LaFechades) & "' and '" & FechaFormatedYMD(LaFechaA) & "'"
        End If
        If Optiones = 4 Then
            LaFechades = "01/" & "01" & "/" & FechadeCaja.Year
            LaFechaA = Fin_del_Mes("01/" & "12" & "/" & LaFechaInicial.Year)
            data_Found = " and fdate BETWEEN '" & FechaFormatedYMD(LaFechades) & "' and '" & FechaFormatedYMD(LaFechaA) & "'"
        End If
        ' Option 5 filters on a single fpedid and ignores dates.
        If Optiones = 5 Then data_Found = " and fpedid=" & Elnpedido
        If Optiones = 6 Then
            LaFechades = Main.LblFecaja.Text
            LaFechaA = Main.LblFecaja.Text
            data_Found = " and fdate BETWEEN '" & FechaFormatedYMD(LaFechades) & "' and '" & FechaFormatedYMD(LaFechaA) & "'"
        End If
        If Optiones = 7 Then
            Dim MenosSieteDias As Date = DateAdd(DateInterval.Day, -7, LaFechaInicial).ToString
            LaFechades = Format(MenosSieteDias.Day, "00") & "/" & Format(MenosSieteDias.Month, "00") & "/" & MenosSieteDias.Year : LaFechaA = Main.LblFecaja.Text
            data_Found = " and fdate BETWEEN '" & FechaFormatedYMD(LaFechades) & "' and '" & FechaFormatedYMD(LaFechaA) & "'"
        End If
        ' Exit Function here returns the Boolean default, False, and leaves the grid unfilled.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then Exit Function

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from ventas where replace(replace(fclienterif,'-',''),'.','')='" & MySqlHelper.EscapeString(clinteRif) & "' and ftipo='COB'" & data_Found & " Order By fdate Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If Noborrar = False Then dbpagohis.Rows.Clear()
            Dim Rcont As Integer
            Resultado = False
            If MyData.Rows.Count > 0 Then
                For Rcont = 0 To MyData.Rows.Count - 1
                    ' ftotal is divided only when the display currency differs from Mone. Monex2
                    ' uses the fempty2 rate, other currencies keep fameri, and a zero rate falls
                    ' back to the internal rate. For example, ftotal 4000 with fempty2 40, shown
                    ' in Monex2, gives 100.
                    Dim LaTotalREF As Double = MyData.Rows(Rcont).Item("ftotal").ToString
                    Dim Monedaff1 As Double = 0
                    Dim Monedaff2 As Double = 0
                    If IsNumeric(MyData.Rows(Rcont).Item("fameri").ToString) Then Monedaff1 = MyData.Rows(Rcont).Item("fameri").ToString
                    If IsNumeric(MyData.Rows(Rcont).Item("fempty2").ToString) Then Monedaff2 = MyData.Rows(Rcont).Item("fempty2").ToString
                    Dim Mondxff As Double = Monedaff1
                    If LaMoneda <> Mone.ToString Then
                        If LaMoneda = Monex2.ToString Then Mondxff = Monedaff2
                        If Mondxff = 0 Then Mondxff = DevMonedaValorcambioInternaDBL(LaMoneda)
                        If LaTotalREF <> 0 Then LaTotalREF = My_Formati((LaTotalREF / Mondxff), DecTot, 0)
                    End If
                    ' Totals and rates are written as formatted text, and the void handler reads
                    ' columns 3 and 9 back from these cells.
                    dbpagohis.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(Rcont).Item("fdate").ToString), MyData.Rows(Rcont).Item("ftipo").ToString, MyData.Rows(Rcont).Item("fnumero").ToString, My_Formati(LaTotalREF, DecTot, 1), MyData.Rows(Rcont).Item("fmensaje").ToString, MyData.Rows(Rcont).Item("fhora").ToString, MyData.Rows(Rcont).Item("fequipo").ToString, MyData.Rows(Rcont).Item("fuser").ToString, MyData.Rows(Rcont).Item("fpedid").ToString, My_Formati(Mondxff, DecTot, 1))
                Next
                Grid_Autoscrolling(dbpagohis) : Resultado = True
            End If
            CN_Close(CoN)
            ' Export and print depend on the grid's row count, which can include rows kept from an
            ' earlier call when Noborrar is True.
            If dbpagohis.RowCount > 0 Then TlExporthis.Enabled = True : TlPrintHis.Enabled = True
            Return Resultado

        Catch ex As Exception
            CN_Close(CoN) : Return False
        End Try
    End Function

End Class
