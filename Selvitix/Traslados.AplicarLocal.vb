' Lists past transfers from the traslado table and applies a pending transfer that is held in the
' DbTrasl grid, as part of the Traslados form. CargarTrasLadosHistorico rebuilds the db1 grid from
' a query filtered by date period and transfer type. VerificarEtapa2 and VerificarEtapa3 check
' every line's stock at its origin shelf before anything changes. AplicarTrasladosLocalX then
' moves stock line by line through the Stock class, writes a status code into DbTrasl column 37
' and copies successful lines into DbResultadoTR. VerificarEtapa3 reads that column 37 and skips
' lines already marked 1.
Imports System.Threading  '"ByVal state As Object" de el multi proceso, sin object no funciona
Imports System.Web                        'Quitar acentos
Imports System.Text.RegularExpressions   'Quitar acentos
Imports System.Runtime.InteropServices

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

#Region "Variables Nuevo Traslado"
#End Region

#Region "Cargar Traslado Pasivo"
    ''' <summary>
    ''' Returns True only when the query ran and the grid was filled. It returns False when the
    ''' connection fails or an exception is caught, because the function then ends without an
    ''' explicit return. ClearRows does not affect the result.
    ''' </summary>
    Private Function CargarTrasLadosHistorico(ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal MyOpcion1 As String, Optional ClearRows As Boolean = False) As Boolean

        ' The 18 columns are rebuilt on every call. Their index order has to match the order of
        ' the values passed to db1.Rows.Add below.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Numero")
        db1.Columns.Add(2, "Tipo/Motivo")
        db1.Columns.Add(3, "Especifico")
        db1.Columns.Add(4, "Responsable")
        db1.Columns.Add(5, "Origen")
        db1.Columns.Add(6, "Destino/Concepto")
        db1.Columns.Add(7, "Recibe")
        db1.Columns.Add(8, "Departamento")
        db1.Columns.Add(9, "Cantidad")
        db1.Columns.Add(10, "Total Costo" + Mone.ToString)
        db1.Columns.Add(11, "Total Venta" + Mone.ToString)
        db1.Columns.Add(12, "Estado")
        db1.Columns.Add(13, "Equipo")
        db1.Columns.Add(14, "Firma")
        db1.Columns.Add(15, "Trasnporte")
        db1.Columns.Add(16, "Peso")
        db1.Columns.Add(17, "Bultos")

        ' EF_fechas decides from Fecha1 whether the date column shows month first or day first.
        If EF_fechas(Fecha1) Then
            db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        db1.Columns(0).Width = 90
        db1.Columns(1).Width = 70
        db1.Columns(2).Width = 220
        db1.Columns(3).Width = 100
        db1.Columns(4).Width = 100

        ' These conversions run outside the Try, so a string that cannot be read as a date raises
        ' to the caller instead of showing the error message.
        Dim f1 As Date = Fecha1
        Dim f2 As Date = Fecha2
        Dim MCom1 As String
        Dim FP1 As String = "" ' comienzo del mes
        Dim FP2 As String = "" ' Final del mes
        Dim FA1 As String = "" ' comienzo del año
        Dim FA2 As String = "" ' Final del año
        '<<< Fechas
        If MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            ' The start of the period is day 01 of f1's month. For example, a Fecha1 in month 3
            ' gives "01/03/" plus its year. The end comes from Fin_del_Mes applied to f2 rebuilt
            ' as dd/MM/yyyy.
            FP1 = "01/" + Format(f1.Month, "00") + "/" & f1.Year
            FP2 = Fin_del_Mes(Format(f2.Day, "00") + "/" + Format(f2.Month, "00") + "/" & f2.Year)
            MCom1 = "tras_fecha BETWEEN '" + FechaFormatedYMD(FP1) + "' and '" + FechaFormatedYMD(FP2) + "'"

        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
            ' A year option spans from 01/01 of f1's year to the value Fin_del_Mes returns for
            ' 01/12 of f2's year.
            FA1 = "01/01/" & f1.Year
            FA2 = Fin_del_Mes("01/12/" & f2.Year)
            MCom1 = "tras_fecha BETWEEN '" + FechaFormatedYMD(FA1) + "' and '" + FechaFormatedYMD(FA2) + "'"

        ElseIf MyOpcion1 = "POR RANGO" Then
            MCom1 = "tras_fecha BETWEEN '" + FechaFormatedYMD(Fecha1) + "' and '" + FechaFormatedYMD(Fecha2) + "'"
        Else
            ' Any option not matched above filters on Fecha1 alone. It also fills the period combo
            ' with "HOY" when that combo is blank.
            If cmbmoving.Text = "" Then
                cmbmoving.Text = "HOY"
            End If
            ' This branch uses equality, so only transfers dated exactly Fecha1 are listed and
            ' Fecha2 is ignored.
            MCom1 = "tras_fecha ='" + FechaFormatedYMD(Fecha1) + "'"
        End If

        tl1.Text = ""
        Dim SucEsp As String = ""
        Dim MySucx As String
        '<<<convinamos como los vamos a buscar
        Select Case CmbElcriterio.Text
            ' MySucx is appended after the date clause and so must begin with "and". Label tl1
            ' shows the chosen filter to the user.
            Case "Solo Locales"
                MySucx = "and trtipo ='TRLO'"
                tl1.Text = "Todos los Traslados Locales"
            Case "Solo a Sucursales"
                MySucx = "and trtipo ='TSUC'"
                tl1.Text = "Todas los Traslados a Sucursales"
            ' The specific branch is not filtered in SQL. SucEsp carries it to the per-row check
            ' after the query.
            Case "Sucursal específica"
                MySucx = "and trtipo ='TRLO'"
                MySucx = "and trtipo ='TSUC'"
                tl1.Text = "Solo a Sucursal " + LblElcriterio.Text
                SucEsp = LblElcriterio.Text
            Case Else
                ' The default criterion lists every type except AUTC.
                MySucx = "and trtipo <>'AUTC'"
                tl1.Text = "Todos los Traslados"
        End Select
        ' When the connection fails, the function returns False and leaves the existing grid rows
        ' untouched.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The WHERE clause is the concatenation of the date clause and the type clause. Rows come
        ' back newest first.
        MyCommand.CommandText = "select trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio,trpeso,trtrasnp,trst from traslado where " & MCom1 & " " & MySucx & " order by tras_fecha Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' Old rows are cleared only after Fill succeeds.
            db1.Rows.Clear()

            If MyData.Rows.Count > 0 Then
                For fila As Integer = 0 To MyData.Rows.Count - 1
                    Dim Addrow As Boolean = True
                    Dim DepFin As String = MyData.Rows(fila).Item("trdestino").ToString
                    If SucEsp <> "" Then
                        ' The branch name is the second "//"-separated piece of trfirma, trimmed.
                        ' For example, "A // B2" yields "B2". A trfirma without "//" gives UBound
                        ' 0, so that row is kept even when a branch is selected.
                        Dim Campos() As String = Split(MyData.Rows(fila).Item("trfirma").ToString, "//")
                        If UBound(Campos) > 0 Then
                            If SucEsp <> Trim(Campos(1)) Then
                                Addrow = False
                            End If
                        End If
                    End If
                    If Addrow Then
                        ' CDate and CDbl raise on empty or non-numeric values. That sends control
                        ' to the Catch, which leaves the grid with only the rows added so far.
                        db1.Rows.Add(CDate(MyData.Rows(fila).Item("tras_fecha").ToString), MyData.Rows(fila).Item("trasref").ToString, MyData.Rows(fila).Item("trmotivo").ToString, MyData.Rows(fila).Item("trextras").ToString, MyData.Rows(fila).Item("trresponsable").ToString, MyData.Rows(fila).Item("trorigen").ToString, MyData.Rows(fila).Item("trdestino").ToString, MyData.Rows(fila).Item("trfirma").ToString, MyData.Rows(fila).Item("trdpto").ToString, My_Formati(CDbl(MyData.Rows(fila).Item("trcant").ToString), DecTot, 1), My_Formati(CDbl(MyData.Rows(fila).Item("trcosto").ToString), DecTot, 1), My_Formati(CDbl(MyData.Rows(fila).Item("trtotal").ToString), DecTot, 1), DevValorBusy(CInt(Val(MyData.Rows(fila).Item("trst").ToString))), MyData.Rows(fila).Item("trequipo").ToString, MyData.Rows(fila).Item("trvacio").ToString, MyData.Rows(fila).Item("trtrasnp").ToString, MyData.Rows(fila).Item("trpeso").ToString, MyData.Rows(fila).Item("trestado").ToString)
                    End If
                Next
            End If
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Error al cargar los traslados!" + vbNewLine + ex.Message, MsgBoxStyle.Exclamation, "Traslados")
        End Try

    End Function

#End Region

#Region "Aplicar nuevo Traslado Local"

    ''' <summary>
    ''' Checks stock only and changes nothing in inventory. Every failing line has its code cell
    ''' painted red, and the check returns False if at least one line fails.
    ''' </summary>
    Public Function VerificarEtapa2() As Boolean
        Dim catx As New Stock
        Dim DepO, Erros As Integer
        'Revision de que existan las cantidades
        For fila As Integer = 0 To DbTrasl.Rows.Count - 1
            DepO = 0
            ' Column 6 holds the origin. Text beginning with "Deposito" takes its last two
            ' characters as the depot number. For example, "Deposito 3" gives " 3", then 3, then
            ' shelf "D3", while "Deposito 12" gives "D12". Any other text, or a number of 0, means
            ' shelf "EX".
            If Microsoft.VisualBasic.Left(DbTrasl.Item(6, fila).Value, 8) = "Deposito" Then
                Dim d2 As String = Trim(Microsoft.VisualBasic.Right(DbTrasl.Item(6, fila).Value, 2))
                DepO = Val(d2)
            End If
            Dim ElEstanteO As String
            ElEstanteO = "EX"
            If DepO > 0 Then
                ElEstanteO = "D" & DepO
            End If
            Dim Exist As Integer
            ' A 1 in column 16 marks the line as a combo, which is checked with the combo lookup
            ' instead of the product lookup.
            If Val(DbTrasl.Item(16, fila).Value) = 1 Then
                Exist = catx.Get_ExisteCombos(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
            Else
                Exist = catx.Get_ExisteProducts(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
            End If
            ' Only a return of exactly 1 counts as available. Cells of lines that pass keep
            ' whatever colour they had before.
            If Exist <> 1 Then
                Erros += 1
                DbTrasl.Item(0, fila).Style.ForeColor = Color.Red
            End If
        Next
        If Erros > 0 Then
            MsgBox("¡Existen existencias incorrectas en el inventario, No se realizaron los cambios!", MsgBoxStyle.Exclamation, "Existencias Incorrectas")
            Return False
        End If
        Return True
    End Function


    'AplicarTrasladosLocalX, a traves de otra base de datos Local
    Public Function AplicarTrasladosLocalX(ByVal ElNdoc As String) As Integer
        ' Applies the DbTrasl lines one at a time and returns how many passed the origin steps. It
        ' returns 0 when an exception is caught, and lines processed before the error stay
        ' applied.
        Dim catx As New Stock
        Dim DepO, DepD As Short
        Dim linAprobada As Integer = 0
        ' DbResultadoTR is refilled from scratch with the lines that IncluirItemPerfecto accepts
        ' in this run.
        DbResultadoTR.Rows.Clear()
        LblNroTrasladoOK.Text = ElNdoc
        Label157.Text = "Preparando " + LblFinalDestino.Text + " - Número " + ElNdoc
        ReportPreparing.PreparaEntornoBar(DbTrasl.Rows.Count, "Aplicando los productos al inventario")
        ReportPreparing.Show()
        Try
            For fila As Integer = 0 To DbTrasl.Rows.Count - 1
                DepO = 0
                If Microsoft.VisualBasic.Left(DbTrasl.Item(6, fila).Value, 8) = "Deposito" Then
                    Dim d2 As String = Trim(Microsoft.VisualBasic.Right(DbTrasl.Item(6, fila).Value, 2))
                    DepO = Val(d2)
                End If
                Dim ElEstanteO As String
                ElEstanteO = "EX"
                If DepO > 0 Then
                    ElEstanteO = "D" & DepO
                End If
                ' The destination shelf is derived from column 7 with the same "Deposito" plus
                ' last-two-characters rule used for the origin.
                DepD = 0
                If Microsoft.VisualBasic.Left(DbTrasl.Item(7, fila).Value, 8) = "Deposito" Then
                    Dim d2 As String = Trim(Microsoft.VisualBasic.Right(DbTrasl.Item(7, fila).Value, 2))
                    DepD = Val(d2)
                End If
                Dim ElEstanteD As String = "EX"
                If DepD > 0 Then
                    ElEstanteD = "D" & DepD
                End If
                ' Both flags start at 1. ExistD therefore only matters when the origin steps
                ' succeed and the receiving call actually runs.
                Dim Exist As Integer = 1     'Si existe en la tienda
                Dim ExistD As Integer = 1    'SI existe en todos los depositos
                ' Each step runs only when the previous one returned 1: the origin existence
                ' check, then the sent call at the origin shelf, then the received call at the
                ' destination shelf.
                If Val(DbTrasl.Item(16, fila).Value) = 1 Then
                    Exist = catx.Get_ExisteCombos(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
                    If Exist = 1 Then
                        Exist = catx.Set_TRasladosEnviados_CombosLocal(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
                        If Exist = 1 Then
                            ExistD = catx.Set_TRasladosRecibidos_Combos(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteD) 'Si existe en la tienda
                        End If
                    End If
                Else
                    Exist = catx.Get_ExisteProducts(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
                    If Exist = 1 Then
                        Exist = catx.Set_TRasladosEnviadosLocal(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
                        If Exist = 1 Then
                            ExistD = catx.Set_TRasladosRecibidos(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteD) 'Si existe en la tienda
                        End If
                    End If
                End If

                ' Exist = 1 means the origin side succeeded. The line is copied to the results,
                ' counted, coloured green and marked 1 in column 37, which VerificarEtapa3 later
                ' skips.
                If Exist = 1 Then
                    IncluirItemPerfecto(fila)
                    linAprobada += 1
                    ColorearUnaLinea(DbTrasl, fila, Color.LightGreen)
                    DbTrasl.Item(37, fila).Value = Exist

                    '=========================================
                    If DbTrasl.Item(12, fila).Value <> "" And DbTrasl.Item(12, fila).Value <> "" Then   'envia lote si es de identificacion
                        ' Lot and size/colour removal at the origin receive the numeric depot
                        ' DepO, not the shelf code. They run before ExistD is examined.
                        catx.SET_Remover_lote(DbTrasl.Item(0, fila).Value, DbTrasl.Item(12, fila).Value, DbTrasl.Item(2, fila).Value, DepO)
                    End If
                    '==============
                    If Val(DbTrasl.Item(14, fila).Value) > 0 Then     'Tiene talla y color
                        catx.SET_Remove_TallaColor(DbTrasl.Item(0, fila).Value, CInt(Val(DbTrasl.Item(14, fila).Value)), CInt(Val(DbTrasl.Item(15, fila).Value)), DbTrasl.Item(2, fila).Value, DepO)
                    End If

                    ' Lots are added only when both the lot in column 12 and column 13 are filled.
                    ' Size/colour uses columns 14 and 15 at the destination depot.
                    If ExistD = 1 Then
                        If CStr(DbTrasl.Item(12, fila).Value) <> "" And CStr(DbTrasl.Item(13, fila).Value) <> "" Then   'envia lote si es de identificacion
                            catx.SET_Add_lotes(DbTrasl.Item(0, fila).Value, DbTrasl.Item(12, fila).Value, DbTrasl.Item(13, fila).Value, DbTrasl.Item(2, fila).Value, False, 0.0, DepD)
                        End If
                        '========================
                        If Val(DbTrasl.Item(14, fila).Value) > 0 Then     'Tiene talla y color
                            catx.SET_Add_TallaColor(DbTrasl.Item(0, fila).Value, CInt(DbTrasl.Item(14, fila).Value), CInt(DbTrasl.Item(15, fila).Value), DbTrasl.Item(2, fila).Value, 0.0, 0.0, DepD)
                        End If
                    Else
                        ' Code 4 marks a line taken from the origin but not received at the
                        ' destination. Its origin lot and size/colour removals have already run.
                        DbTrasl.Item(37, fila).Value = 4       'Existencia no aplicada como vacio
                        ColorearUnaLinea(DbTrasl, fila, Color.LightSlateGray)
                    End If
                    ' A 50 ms pause follows each approved line. Failed lines do not pause.
                    Thread.Sleep(50)
                Else
                    ' A failed line keeps the code returned by the first failing origin call in
                    ' column 37 and is coloured pink.
                    ColorearUnaLinea(DbTrasl, fila, Color.LightPink)
                    DbTrasl.Item(37, fila).Value = Exist
                End If
                ReportPreparing.ProgresoBar(fila)
            Next
            ' The totals are recomputed only after every line has been processed. These calls are
            ' skipped when an exception interrupts the loop.
            Call Suma_trasladoOK()
            Call RecalcularLosItemsBuenos()
            ReportPreparing.Terminar()
            Return linAprobada
        Catch ex As Exception
            ReportPreparing.Terminar()
            MsgBox("¡Error al aplicar el traslado, algunas líneas pueden haberse aplicado! Revise el inventario." + vbNewLine + ex.Message, MsgBoxStyle.Exclamation, "Traslado Incompleto")
        End Try
    End Function

    ''' <summary>
    ''' Copies every cell of one DbTrasl row into a new DbResultadoTR row.
    ''' </summary>
    Public Sub IncluirItemPerfecto(Nrowl As Integer)               'Incluir item perfecto en resultados
        ' A VB array bound is the upper index, so this array holds one slot more than the column
        ' count. The last slot stays Nothing.
        Dim row2(DbTrasl.Columns.Count) As String
        For i = 0 To DbTrasl.Columns.Count - 1
            row2(i) = DbTrasl.Item(i, Nrowl).Value
        Next
        DbResultadoTR.Rows.Add(row2)
    End Sub
#End Region


#Region "Aplicar Nuevo Traslado Sucursal"
    'Transferencia en linea o por comunicacion
    Public Function VerificarEtapa3() As Boolean
        ' The branch host and database are rebuilt from the labels, host uppercased and database
        ' name trimmed and lowercased, before they are used for the connectivity check below.
        Suc_localHost.Length = 0
        Suc_localHost.Append(LblIpaddersuc.Text.ToUpper)
        Suc_Global.Length = 0
        Suc_Global.Append(Trim(LblDatabasenamesuc.Text.ToLower))
        ' TRLlSinConex is only ever set to True in this method, never cleared.
        If LblModoSuc.Text <> "En Linea" Then
            TRLlSinConex = True
        End If

        ' An empty string from VerificarSucursal is treated as no communication with the branch.
        Dim EsSucursal = VerificarSucursal(Suc_localHost.ToString, UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString)
        'Comprovar conectividad con la sucursal
        If EsSucursal = "" Then
            MsgBox("¡No hay comunicación con la Sucursal!", MsgBoxStyle.Exclamation, "Sucursal  - Sin Conexión")
            Dim elmsg As Short = MsgBox("¿Desea realizar un traslado a Sucursal (" & Val(n1.Text) & ") Sin conexión (Forma Manual)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Traslado Manual")
            If elmsg = MsgBoxResult.No Then Return False
            MsgBox("¡Para confirmar esta operación debe agregar su contraseña!" + vbNewLine + "¡Los productos saldran del inventario, y deberá darle entrada manualmente en la Sucursal!", MsgBoxStyle.Information, "Traslado Manual")
            HrespA = False
            ' Seguro is expected to set HrespA. If HrespA is still False afterwards, Exit Function
            ' returns False and no stock is checked.
            Seguro(65, "")
            If HrespA = False Then Exit Function
            ' Confirming the manual transfer switches to offline mode, so stock leaves this
            ' inventory and has to be entered at the branch by hand.
            TRLlSinConex = True
        End If
        'Revision de que existan las cantidades
        Dim catx As New Stock
        Dim Erros As Integer
        For fila As Integer = 0 To DbTrasl.Rows.Count - 1
            ' Lines already marked 1 in column 37 were applied earlier and are not checked again.
            If Val(DbTrasl.Item(37, fila).Value) <> 1 Then
                Dim DepO As Integer = 0
                If Microsoft.VisualBasic.Left(DbTrasl.Item(6, fila).Value, 8) = "Deposito" Then
                    Dim d2 As String = Trim(Microsoft.VisualBasic.Right(DbTrasl.Item(6, fila).Value, 2))
                    DepO = Val(d2)
                End If
                Dim ElEstanteO As String = "EX"
                If DepO > 0 Then
                    ElEstanteO = "D" & DepO
                End If
                Dim Exist As Integer = 1
                If Val(DbTrasl.Item(16, fila).Value) = 1 Then
                    Exist = catx.Get_ExisteCombos(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
                Else
                    Exist = catx.Get_ExisteProducts(DbTrasl.Item(0, fila).Value, DbTrasl.Item(2, fila).Value, ElEstanteO) 'Si existe en la tienda
                End If
                If Exist <> 1 Then
                    Erros += 1
                    DbTrasl.Item(0, fila).Style.ForeColor = Color.Red
                End If
            End If
        Next
        ' Any failing line stops the transfer. Its code cell has already been painted red so the
        ' user can find it.
        If Erros > 0 Then
            MsgBox("¡Existen existencias incorrectas en el inventario!", MsgBoxStyle.Exclamation, "Existencias Incorrectas")
            Return False
        End If
        Return True
    End Function

#End Region


End Class
