' Loads sales documents from the ventas table into the Db1 grid of the RventasNew form for a
' period and optional filters, and reports whether the query returned any rows. When ClearRows is
' False the 37 grid columns are rebuilt first. The period option then becomes an fdate condition,
' and user, terminal and criterion conditions are added. One select runs through the shared
' MyCommand, MyAdapter, MyData and CoN objects. Each returned row may be filtered by official
' document type, converted into the requested currency, checked against a SHA-256 value stored in
' fdetallepago and appended to the grid, and Sumar_R1 runs afterwards.
Imports Selvitix.ModMain

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the query returned at least one row, even if the type filter then
    ''' kept none. It returns False on an empty result or any exception inside the Try, and also
    ''' when the connection fails, because Exit Function leaves the default False. ClearRows False
    ''' means a full rebuild: the columns are recreated and the old rows are cleared. ClearRows True
    ''' keeps the existing columns and appends rows after the existing ones. FiltroTipoDocumento 0
    ''' keeps every row, 1 keeps official types 0 to 2 and 2 keeps type 5.
    ''' </summary>
    Friend Function CargarRepDocs(Myusurio As String, MyCajaEquipo As String, fecha1 As String, fecha2 As String, MyOpcion1 As String, MyCriterio1 As String, chavez As Boolean, ClearRows As Boolean, Nmoneda As String, Optional FiltroTipoDocumento As [Byte] = 0) As Boolean
        Dim MyString As String
        Dim fechaEntra1 As Date
        Dim fechaEntra2 As Date
        Dim MySQL_CriteriaDoc As String
        Dim CriterioValor As String = ""

        ' Columns are positional. The Rows.Add call below passes 37 values in exactly this order,
        ' so adding, removing or moving a column here must be mirrored there.
        If ClearRows = False Then
            Db1.Columns.Clear()
            Db1.Columns.Add(0, "Fecha")
            Db1.Columns.Add(1, "Tipo")
            Db1.Columns.Add(2, "Pedido")
            Db1.Columns.Add(3, "N. Doc.")
            Db1.Columns.Add(4, "Hora")
            Db1.Columns.Add(5, "Razon Social")
            Db1.Columns.Add(6, IDpais.ToString())
            Db1.Columns.Add(7, "Condición")
            Db1.Columns.Add(8, "Total " & Nmoneda)
            Db1.Columns.Add(9, "Equipo ")
            Db1.Columns.Add(10, "Usuario ")
            Db1.Columns.Add(11, "Base Imp " & Iva1 & "% " & Nmoneda)
            Db1.Columns.Add(12, "Base Imp " & Iva2 & "% " & Nmoneda)
            Db1.Columns.Add(13, "Base Imp " & Iva3 & "% " & Nmoneda)
            Db1.Columns.Add(14, "Base Imp " & 0 & "% " & Nmoneda)
            Db1.Columns.Add(15, "T. Exento " & Nmoneda)
            Db1.Columns.Add(16, "T. " & IVApais.ToString & " " & Nmoneda)

            Db1.Columns.Add(17, "T. Otr Imp. " & Nmoneda)

            Db1.Columns.Add(18, "T. Costo " & Nmoneda)
            Db1.Columns.Add(19, "Por Cobrar " & Nmoneda)
            Db1.Columns.Add(20, "Cobros e Ingresos " & Nmoneda)
            Db1.Columns.Add(21, "Retenciones " & Nmoneda)
            Dim mytxtT As String = "Tot. Recargos "
            ' Val("0") evaluates to 0, so neither comparison holds and column 22 is always headed
            ' "Tot. Recargos ".
            If Val("0") = 3 Or Val("0") = 7 Then
                mytxtT = "Servicios "
            End If
            Db1.Columns.Add(22, mytxtT & Nmoneda)
            Db1.Columns.Add(23, "Retiro Efect " & Nmoneda)
            Db1.Columns.Add(24, "Propinas " & Nmoneda)

            Db1.Columns.Add(25, "Vendedores")
            Db1.Columns.Add(26, "Detalles")
            Db1.Columns.Add(27, "Extras")
            Db1.Columns.Add(28, "Cufe/uuid")
            Db1.Columns.Add(29, "Representa")
            Db1.Columns.Add(30, "T.Cambio A " & Mone.ToString())
            Db1.Columns.Add(31, "T.Cambio B " & Mone.ToString())
            Db1.Columns.Add(32, "Base Imp " & DevTaxNameSTR(5) & " " & Nmoneda)
            Db1.Columns.Add(33, "% Dctos ")
            Db1.Columns.Add(34, "Total Dctos " & Nmoneda)
            Db1.Columns.Add(35, "Base Imp IGTF 3% " & Nmoneda)

            Db1.Columns.Add(36, "Validación")

            ' Columns 24, 31 and 36 are hidden but still filled for every row, so their values
            ' (facumul, fempty2 and the validation result) stay readable from the grid.
            Db1.Columns(31).Visible = False
            Db1.Columns(24).Visible = False
            Db1.Columns(36).Visible = False

            ' Only the display of column 0 changes here: month-first when EF_fechas returns True
            ' for fecha1, day-first otherwise. The cells themselves hold Date values.
            If EF_fechas(fecha1) = True Then
                Db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
            Else
                Db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
            End If

            ' Numeric columns are right-aligned; columns 22, 23 and 29 keep the default alignment.
            Db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Db1.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Db1.Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

        If Lblmoneda.Text <> Nmoneda Then
            Lblmoneda.Text = Nmoneda
        End If

        If lblCriterio.Text = "" Then
            lblCriterio.Text = "Todos"
        End If

        ' The string arguments are converted to Date using the current culture's rules. This
        ' happens before the Try, so an unparseable string raises to the caller instead of
        ' producing False.
        fechaEntra1 = fecha1
        fechaEntra2 = fecha2
        ' Month options ignore the day of fecha1. The range starts on day 01 of fechaEntra1's
        ' month and ends at Fin_del_Mes of fechaEntra2. For example, a start in month 3 and an end
        ' in month 5 cover the 1st of month 3 through the month end computed for month 5. The
        ' strings are built day/month/year and pass through FechaFormatedYMD before entering the
        ' SQL text.
        If MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            Dim Fini As [String] = "01" & "/" & Format(fechaEntra1.Month, "00") & "/" & fechaEntra1.Year
            Dim Ffin As [String] = Fin_del_Mes(Format(fechaEntra2.Day, "00") & "/" & Format(fechaEntra2.Month, "00") & "/" & fechaEntra2.Year)
            MyString = "fdate BETWEEN '" & FechaFormatedYMD(Fini) & "' and '" & FechaFormatedYMD(Ffin) & "'"
        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
            Dim Fini As [String] = "01" & "/" & "01/" & fechaEntra1.Year
            Dim Ffin As [String] = Fin_del_Mes("01" & "/" & "12/" & fechaEntra2.Year)
            MyString = "fdate BETWEEN '" & FechaFormatedYMD(Fini) & "' and '" & FechaFormatedYMD(Ffin) & "'"
        ElseIf MyOpcion1 = "POR RANGO" Then
            ' POR RANGO uses both strings as given, so partial months are possible.
            MyString = "fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Else
            ' Any other option filters a single day, fecha1, and shows "HOY" in CmbMoving if it
            ' was blank.
            If CmbMoving.Text = "" Then
                CmbMoving.Text = "HOY"
            End If
            MyString = "fdate='" & FechaFormatedYMD(fecha1) & "'"
        End If

        ' Text criteria are bound through @criterio. Vendedor and Monto Determinado are written
        ' into the SQL as numbers. An unknown criterion adds no condition; CriterioValor then
        ' stays empty but is still bound.
        Select Case MyCriterio1
            Case "Cliente"
                ' Both the stored fclienterif and the typed text lose their '-' and '.'
                ' characters, so typed "J-12.345" and stored "J12345" both compare as "J12345".
                MySQL_CriteriaDoc = " and replace(replace(fclienterif,'-',''),'.','') =@criterio"
                CriterioValor = Trim(Replace(Replace(TxtCriterio.Text, "-", ""), ".", ""))
            Case "Documento #"
                MySQL_CriteriaDoc = " and fnumero =@criterio"
                CriterioValor = TxtCriterio.Text
            Case "Documento Tipo"
                MySQL_CriteriaDoc = " and ftipo =@criterio"
                CriterioValor = TxtCriterio.Text.ToUpper
            Case "Vendedor"
                ' Val of the Tag yields a number, so a missing or non-numeric tag filters on
                ' seller 0.
                MySQL_CriteriaDoc = " and fidvende ='" & Val(TxtCriterio.Tag) & "'"
            Case "Dirección"
                MySQL_CriteriaDoc = " and fclientedir Like @criterio"
                CriterioValor = "%" & TxtCriterio.Text & "%"
            Case "Monto Determinado"
                Dim mtt As Double = 0
                ' Non-numeric text leaves mtt at 0, which keeps every total that is zero or more.
                ' The invariant culture forces a dot separator, so 1234,5 typed under a comma
                ' culture reaches the SQL as 1234.5 instead of splitting into two values.
                If IsNumeric(TxtCriterio.Text) Then
                    mtt = TxtCriterio.Text
                End If
                MySQL_CriteriaDoc = " and ftotal>=" & mtt.ToString(System.Globalization.CultureInfo.InvariantCulture)
            Case Else
                MySQL_CriteriaDoc = ""
        End Select

        Dim MysqlUser As String = " and fuser=@usuario"
        If Myusurio = "No Aplica" Or Myusurio = "Todos" Or Myusurio = "" Then
            MysqlUser = ""
        End If

        Dim MysqlEquipo As String = ""
        If MyCajaEquipo <> "" Then
            If MyCajaEquipo <> "Todos" Then
                MysqlEquipo = " and fequipo=@equipo"
            End If
        End If

        ' Widths are reapplied on every call, which requires the columns to exist. In append mode
        ' with no earlier rebuild, this raises outside the Try.
        Db1.Columns(0).Width = 70
        Db1.Columns(1).Width = 50
        Db1.Columns(2).Width = 50
        Db1.Columns(3).Width = 50
        Db1.Columns(4).Width = 70
        Db1.Columns(5).Width = 200
        Db1.Columns(6).Width = 80
        Db1.Columns(7).Width = 70

        ' On connection failure the method leaves here. The columns and labels set above remain
        ' changed, but no rows are touched.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        ' A fresh table is created each call so that Fill does not merge rows from a previous
        ' load.
        MyData = New DataTable

        MyCommand.Connection = CoN

        ' Rows are ordered by fdate descending and appended in that order, so the newest days
        ' appear first in the grid.
        MyCommand.CommandText = "select * from ventas where " & MyString & _
                                MysqlUser & MysqlEquipo & MySQL_CriteriaDoc & " Order By fdate Desc;"
        ' MyCommand is shared, so earlier parameters are removed first. All three parameters are
        ' then added whatever filters are active; only those named in the SQL text are referenced.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@criterio", CriterioValor)
        MyCommand.Parameters.AddWithValue("@usuario", Myusurio)
        MyCommand.Parameters.AddWithValue("@equipo", MyCajaEquipo)


        ' When chavez is True, the Date1 and Date2 pickers are synchronized to the requested
        ' strings and Seleccionar(False) runs before the load.
        If chavez = True Then
            Date1.Value = fecha1
            Date2.Value = fecha2
            Seleccionar(False)
        End If

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' Rows are cleared only in rebuild mode; in append mode new rows follow the existing
            ' ones.
            If ClearRows = False Then
                Db1.Rows.Clear()
            End If
            ' The counter is reset on every call, including append mode, so it counts only the
            ' rows loaded by this call.
            Fctdicsindec = 0
            Dim Myinfo As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    Dim MyFill As Boolean = False
                    ' DevTipoDocsOficialByte maps ftipo to a byte code. Filter 1 keeps codes 0, 1
                    ' and 2, filter 2 keeps code 5, and any other filter value keeps every row.
                    Dim CurrentFaceTypeAS As [Byte] = DevTipoDocsOficialByte(MyData.Rows(I)("ftipo").ToString)
                    If FiltroTipoDocumento = 1 Then
                        If CurrentFaceTypeAS = 0 Or CurrentFaceTypeAS = 1 Or CurrentFaceTypeAS = 2 Then
                            MyFill = True
                        End If
                    ElseIf FiltroTipoDocumento = 2 Then
                        If CurrentFaceTypeAS = 5 Then
                            MyFill = True
                        End If
                    Else
                        MyFill = True
                    End If
                    If MyFill = True Then
                        Dim MyFactDigit As String = ""
                        ' fuuid is read only when UsingDigInvoice is set; otherwise column 28
                        ' stays empty. Rows whose fuuid equals "contingencia1" are added to
                        ' Fctdicsindec.
                        If UsingDigInvoice = True Then
                            MyFactDigit = MyData.Rows(I)("fuuid").ToString
                            If MyFactDigit = "contingencia1" Then
                                Fctdicsindec += 1
                            End If
                        End If
                        ' Each field goes through its string form into a Double. An empty or
                        ' non-numeric value raises, and the Catch below returns False, keeping any
                        ' rows already added. An empty fameri or fempty2 rate counts as 0 instead.
                        Dim Total As Double = MyData.Rows(I)("ftotal").ToString()
                        Dim Texento As Double = MyData.Rows(I)("fexento").ToString()
                        Dim Tbase1 As Double = MyData.Rows(I)("fbase1").ToString()
                        Dim Tbase2 As Double = MyData.Rows(I)("fbase2").ToString()
                        Dim Tbase3 As Double = MyData.Rows(I)("fbase3").ToString()
                        Dim TBase4 As Double = MyData.Rows(I)("fbase4").ToString()

                        ' TSiniva and FotrosimpT start at 0 and are never read from the row, so
                        ' columns 17 and 32 always show a formatted zero.
                        Dim TSiniva As Double = 0
                        Dim FotrosimpT As Double = 0
                        Dim TIva1 As Double = MyData.Rows(I)("fiva1").ToString()
                        Dim TIva2 As Double = MyData.Rows(I)("fiva2").ToString()

                        Dim TIva3 As Double = MyData.Rows(I)("fiva3").ToString()
                        Dim fbase1t As Double = MyData.Rows(I)("fbase1t").ToString()

                        Dim TCosto As Double = MyData.Rows(I)("fcostot").ToString()
                        Dim TCobrar As Double = MyData.Rows(I)("fpco").ToString()
                        Dim TCobros As Double = MyData.Rows(I)("fcobros").ToString()
                        Dim Tretiva As Double = MyData.Rows(I)("fretiva").ToString()
                        Dim Trecargo As Double = MyData.Rows(I)("frecargo").ToString()

                        Dim fbase3t As Double = MyData.Rows(I)("fbase3t").ToString()
                        Dim facumul As Double = MyData.Rows(I)("facumul").ToString()

                        Dim tdsctos As Double = MyData.Rows(I)("fdescuento").ToString()

                        Dim fespec As Double = MyData.Rows(I)("fespec").ToString()
                        Dim fameri As Double = 0
                        Dim fempty2 As Double = 0
                        If IsNumeric(MyData.Rows(I)("fameri").ToString()) Then fameri = MyData.Rows(I)("fameri").ToString()
                        If IsNumeric(MyData.Rows(I)("fempty2").ToString()) Then fempty2 = MyData.Rows(I)("fempty2").ToString()
                        Dim fpdesc As Double = MyData.Rows(I)("fpdesc").ToString()

                        ' Conversion happens only when Nmoneda differs from Mone. The rate is
                        ' fameri when Nmoneda is Monex1 and DevMonedaValorcambioInternaDBL
                        ' otherwise, falling back to fameri when that returns 0. Each amount is
                        ' divided by the rate and rounded with My_Formati mode 0 to DecTot
                        ' decimals; for example, a total of 1000 at rate 40 becomes 25.
                        If Nmoneda <> Mone.ToString Then
                            Dim ValCambio As Double = fameri
                            If Nmoneda = Monex1.ToString Then
                                ValCambio = fameri
                            Else
                                ValCambio = DevMonedaValorcambioInternaDBL(Nmoneda)
                            End If

                            If ValCambio = 0 Then
                                ValCambio = fameri
                            End If

                            ' A Double used as the If condition is True when non-zero, so zero
                            ' amounts skip the division and stay 0. fameri, fempty2 and fpdesc are
                            ' never converted.
                            If Total Then Total = My_Formati(Total / ValCambio, DecTot, 0)
                            If Texento Then Texento = My_Formati(Texento / ValCambio, DecTot, 0)
                            If Tbase1 Then Tbase1 = My_Formati(Tbase1 / ValCambio, DecTot, 0)
                            If Tbase2 Then Tbase2 = My_Formati(Tbase2 / ValCambio, DecTot, 0)
                            If Tbase3 Then Tbase3 = My_Formati(Tbase3 / ValCambio, DecTot, 0)
                            If TBase4 Then TBase4 = My_Formati(TBase4 / ValCambio, DecTot, 0)

                            If TSiniva Then TSiniva = My_Formati(TSiniva / ValCambio, DecTot, 0)
                            If FotrosimpT Then FotrosimpT = My_Formati(FotrosimpT / ValCambio, DecTot, 0)

                            If TIva1 Then TIva1 = My_Formati(TIva1 / ValCambio, DecTot, 0)
                            If TIva2 Then TIva2 = My_Formati(TIva2 / ValCambio, DecTot, 0)
                            If TIva3 Then TIva3 = My_Formati(TIva3 / ValCambio, DecTot, 0)
                            If fbase1t Then fbase1t = My_Formati(fbase1t / ValCambio, DecTot, 0)

                            If TCosto Then TCosto = My_Formati(TCosto / ValCambio, DecTot, 0)
                            If TCobrar Then TCobrar = My_Formati(TCobrar / ValCambio, DecTot, 0)
                            If TCobros Then TCobros = My_Formati(TCobros / ValCambio, DecTot, 0)
                            If Tretiva Then Tretiva = My_Formati(Tretiva / ValCambio, DecTot, 0)
                            If Trecargo Then Trecargo = My_Formati(Trecargo / ValCambio, DecTot, 0)
                            If fbase3t Then fbase3t = My_Formati(fbase3t / ValCambio, DecTot, 0)
                            If facumul Then facumul = My_Formati(facumul / ValCambio, DecTot, 0)

                            If tdsctos Then tdsctos = My_Formati(tdsctos / ValCambio, DecTot, 0)
                            If fespec Then fespec = My_Formati(fespec / ValCambio, DecTot, 0)
                        End If

                        ' The record is marked "Alterado" when the SHA-256 of fpedid, an
                        ' underscore and the ftotal text with commas turned into dots differs from
                        ' fdetallepago. For example, fpedid 57 and ftotal "120,50" hash the text
                        ' "57_120.50". The raw ftotal text is used, so currency conversion never
                        ' affects the check.
                        Dim ValidaReg As String = "OK"
                        Dim DplegueDeDetalles As String = MyData.Rows(I)("fdetallepago").ToString()
                        Dim ValueToHash As String = MyData.Rows(I)("fpedid").ToString() & "_" & Replace(MyData.Rows(I)("ftotal").ToString(), ",", ".")
                        Dim ValueTocompareHash As String = ""
                        'PROCESO HASH
                        Dim CurrentConsultaVenta As New Correo
                        ValueTocompareHash = CurrentConsultaVenta.ObtenerHashSHA256(ValueToHash)
                        If ValueTocompareHash <> DplegueDeDetalles Then
                            ValidaReg = "Alterado"
                        End If

                        ' Values follow column order 0 to 36. The fdate text goes through
                        ' FechaFormatedCustomFromYMD and CDate, so column 0 holds a Date. Column
                        ' 16 adds the three IVA amounts and fbase1t. Amounts are formatted with
                        ' My_Formati mode 1, while column 29 takes Val of fche as a number.
                        Db1.Rows.Add(CDate(FechaFormatedCustomFromYMD(MyData.Rows(I)("fdate").ToString())), _
                                      MyData.Rows(I)("ftipo").ToString(), _
                                          MyData.Rows(I)("fpedid").ToString(), _
                                          MyData.Rows(I)("fnumero").ToString(), _
                                          MyData.Rows(I)("fhora").ToString(), _
                                          MyData.Rows(I)("fclienten").ToString(), _
                                          MyData.Rows(I)("fclienterif").ToString(), _
                                      MyData.Rows(I)("fcondicion").ToString(), _
                                          My_Formati(Total, DecTot, 1), _
                                          MyData.Rows(I)("fequipo").ToString, _
                                              MyData.Rows(I)("fuser").ToString, _
                                              My_Formati(Tbase1, DecTot, 1), _
                                              My_Formati(Tbase2, DecTot, 1), _
                                              My_Formati(Tbase3, DecTot, 1), _
                                              My_Formati(TBase4, DecTot, 1), _
                                              My_Formati(Texento, DecTot, 1), _
                                              My_Formati(TIva1 + TIva2 + TIva3 + fbase1t, DecTot, 1), _
                                              My_Formati(FotrosimpT, DecTot, 1), _
                                              My_Formati(TCosto, DecTot, 1), _
                                              My_Formati(TCobrar, DecTot, 1), _
                                              My_Formati(TCobros, DecTot, 1), _
                                              My_Formati(Tretiva, DecTot, 1), _
                                              My_Formati(Trecargo, DecTot, 1), _
                                              My_Formati(fbase3t, DecTot, 1), _
                                              My_Formati(facumul, DecTot, 1), _
                                              MyData.Rows(I)("fvende").ToString, _
                                              MyData.Rows(I)("fmensaje").ToString, _
                                              MyData.Rows(I)("ftransporte").ToString, _
                                              MyFactDigit, _
                                              Val(MyData.Rows(I)("fche").ToString), _
                                             My_Formati(fameri, DecTot, 1), _
                                             My_Formati(fempty2, DecTot, 1), _
                                             My_Formati(TSiniva, DecTot, 1), _
                                             My_Formati(fpdesc, DecTot, 1), _
                                             My_Formati(tdsctos, DecTot, 1), _
                                             My_Formati(fespec, DecTot, 1), _
                                             ValidaReg)

                    End If
                Next I
                ' Myinfo becomes True whenever the query returned rows, even if the type filter
                ' added none to the grid.
                Grid_Autoscrolling(Db1)
                Myinfo = True
            End If
            ' Sumar_R1 runs only on this success path, after the grid holds the newly added rows.
            CN_Close(CoN)
            Sumar_R1()
            Return Myinfo
        Catch ex As Exception
            CN_Close(CoN)
            MyCommand.Parameters.Clear()
            If Strings.Left(ex.Message, 14) = "Unknown column" Then
                MsgBox("¡Existe un problema con la estructura de tabla Reportes, Se intentara realizar un soporte de Reparación!", MsgBoxStyle.Exclamation, "Error en Tabla (" & Mid(ex.Message, 16) & ")")
            End If

            Return False
        End Try
    End Function

End Class
