' Helpers for the sales and back-office modules: lot and package stock checks, deferred
' end-of-session tasks, exchange-rate lookups, branch-path checks, raffle coupon printing, number
' and text formatting, and reloading document lines into a grid. Every database routine follows
' the same pattern. It opens the shared connection CoN with ConectaLe, fills the module-level
' MyData through the shared MyCommand and MyAdapter, and calls CN_Close on both the success and
' the exception paths. Because those objects are shared, two of these routines must not run at the
' same time. The file routines use classic VB file numbers, and
' GuardarCambiosForVirtualStore_Append and MakeListProdTXTorXML both hard-code number 1.
Imports System.Text


Imports System.Web.Script.Serialization
Imports System.Data.SqlClient

Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Net.Mail

Imports System.Data.OleDb
Imports TfhkaNet

Imports System.Xml
Imports System.Xml.XPath

Imports System.Threading
Partial Module ModMain


    ''' <summary>
    ''' Returns True only if NQuanty whole packages of NmaxEmpaque units each can be taken from the
    ''' product's lots, earliest expiry first, without splitting a package across lots. A connection
    ''' failure returns the default False. Example: 3 packages of 6 means 18 units, with lots of 10
    ''' and 12. The first lot gives one package (6), which leaves 12, and the second lot covers the
    ''' 12, so the result is True. With lots of 10 and 10, each lot gives only one package (12 in
    ''' total), so the result is False even though 20 units are in stock.
    ''' </summary>
    Friend Function CheckSeudoLoteXEmpaque(ByVal Bfind As String, ByVal NQuanty As Double, ByVal NmaxEmpaque As Double, Nmoneda As Integer, ByVal Lubica As Short) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If

        ' A package size of 1 is never treated as a package sale, so the function returns False
        ' before querying.
        If NmaxEmpaque = 1 Then
            CheckSeudoLoteXEmpaque = False
            Exit Function
        End If
        Dim Mqty As Double = 0
        Try
            MyData = New DataTable

            MyCommand.Connection = CoN
            ' The order by lpvence ascending is what makes the allocation below consume the lots
            ' that expire soonest first.
            Dim SqlS As String = "Select * from Lotes where lpcode='" & MySqlHelper.EscapeString(Bfind) & "' order by lpvence asc"
            MyCommand.CommandText = SqlS
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                CheckSeudoLoteXEmpaque = False
                Exit Function
            End If
            ' The array has one more row than there are lots. Lots without stock are skipped, so
            ' the trailing rows stay Nothing. In VB, Nothing compares equal to "", which is why
            ' the loop at 75 passes over those rows.
            Dim MyA(MyData.Rows.Count, 3) As Object, Ljk, Mmx As Integer
            Ljk = 0
            For Mmx = 0 To MyData.Rows.Count - 1
                Dim Lnv As Boolean = True
                Dim Mstock As Double = Reemplazardecimales(MyData.Rows(Mmx).Item("lexiste").ToString)
                ' A positive Lubica reads the stock from the location column lexiste followed by
                ' that number instead of the general lexiste column.
                If Lubica > 0 Then Mstock = Reemplazardecimales(MyData.Rows(Mmx).Item("lexiste" & Lubica).ToString)
                Dim MPrice As Double = Reemplazardecimales(MyData.Rows(Mmx).Item("lpprecio").ToString)
                If Mstock <= 0 Then Lnv = False
                If Lnv Then
                    MyA(Ljk, 0) = MyData.Rows(Mmx).Item("lpcombo").ToString
                    MyA(Ljk, 1) = MyData.Rows(Mmx).Item("lpvence").ToString
                    MyA(Ljk, 2) = Mstock
                    MyA(Ljk, 3) = My_Formati(MPrice, DecTot, 1)
                    Mqty += Mstock
                    Ljk += 1
                End If
            Next
            CN_Close(CoN)
            ' Mxtot is the total number of units requested. If the stock of all lots combined is
            ' below it, the function fails early without attempting the per-lot allocation.
            Dim Mxtot As Double = NQuanty * NmaxEmpaque
            If Mqty < Mxtot Then 'Valida si el Q pedido es mayor al total disponible
                CheckSeudoLoteXEmpaque = False
                Exit Function
            End If
            Dim Retb As Boolean = False
            Dim Ims As Integer = 0
            Dim Msavelast As String = ""
            Dim FullQty As Double = NQuanty
            Dim SumAcumulado As Double = 0
            For Ims = 0 To UBound(MyA)
                If MyA(Ims, 0) = "" Then

                ElseIf Mxtot > 0 Then
                    Dim ocant As Double = MyA(Ims, 2)
                    Dim SumAcum2 As Double = 0
                    ' When the remaining demand exceeds this lot, the loop searches downward from
                    ' FullQty-1 for the largest whole number of packages that fits in the lot.
                    ' FullQty and Mxtot are both reduced by that amount, so Mxtot stays equal to
                    ' FullQty times NmaxEmpaque. If FullQty-1 is 0, the loop does not run and the
                    ' lot contributes nothing.
                    If Mxtot > ocant Then
                        Dim Zz As Integer = CInt(FullQty - 1)
                        Do Until Zz = 0 Or SumAcum2 > 0
                            Dim extr As Double = Zz * NmaxEmpaque
                            If ocant >= extr Then
                                SumAcum2 = extr
                                FullQty -= Zz
                            End If
                            Zz -= 1
                        Loop
                    Else
                        ' The lot can cover all the remaining units, so the allocation ends with
                        ' this lot.
                        SumAcum2 = Mxtot
                    End If
                    If SumAcum2 > 0 Then
                        SumAcumulado += SumAcum2
                        Mxtot -= SumAcum2
                        If Mxtot = 0 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Success requires the amount allocated across the lots to equal the full request
            ' exactly. Available stock alone is not enough.
            If SumAcumulado = NQuanty * NmaxEmpaque Then Retb = True
            CheckSeudoLoteXEmpaque = Retb
        Catch ex As Exception
            CN_Close(CoN)
            CheckSeudoLoteXEmpaque = False
        End Try

    End Function
    ''' <summary>
    ''' Marks every dailydat row with the dotros value '1c' and returns whether CrearVarios reported
    ''' success.
    ''' </summary>
    Friend Function AplicarTareaAlFinalizar() As Boolean
        If CrearVarios("UPDATE dailydat SET dotros='1c'", 0) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Runs the pending end-of-session jobs, with a blocking warning first. Returns the number of
    ''' jobs completed, and shows a confirmation only when that number is positive.
    ''' </summary>
    Friend Function EjecutarTareasFinales() As Integer
        EjecutarTareasFinales = 0
        MsgBox("¡No cierre el sistema hasta que termine de aplicar las tareas adicionales!", MsgBoxStyle.Exclamation, "Tareas adicionales en curso")

        ' Pending purchases are applied first, then compraspro is closed and disposed, and only
        ' after that is the deferred exchange-rate file processed.
        EjecutarTareasFinales += compraspro.LeerComprasPorAplicarCompletas()
        compraspro.Close()
        compraspro.Dispose()
        EjecutarTareasFinales += AplicTasaCambioRetarda()

        If EjecutarTareasFinales > 0 Then
            MsgBox("¡Se realizaron " & EjecutarTareasFinales & " Tareas adicionales satisfactoriamente!", MsgBoxStyle.Information, "Cumplidas las tareas")
        End If

    End Function
    ''' <summary>
    ''' Applies exchange rates stored in nchtas01.dat under the company Data folder, then deletes
    ''' the file. Returns 1 when the rates were applied and 0 when there is no file, the update
    ''' fails or an error occurs.
    ''' </summary>
    Friend Function AplicTasaCambioRetarda() As Integer
        Dim SPath As String = RutaMain.ToString & EmpFolder & "Data\nchtas01.dat"
        If Not My.Computer.FileSystem.FileExists(SPath) Then
            Return 0
        End If

        Dim Mydata(11) As Double, Ints As Integer
        Dim Ff As Short = FreeFile()
        Try
            FileOpen(Ff, SPath, OpenMode.Input)
            Do Until EOF(Ff)
                ' The first character of each line is dropped before the numeric check, and a
                ' non-numeric remainder is stored as 0.
                Dim Mtxt As String = Mid$(LineInput(Ff), 2)
                If Not IsNumeric(Mtxt) Then Mtxt = 0
                ' Mydata holds 12 slots (0 to 11). If the file has fewer lines, the remaining
                ' slots stay 0. A 13th line raises an exception, which the catch turns into a
                ' return value of 0 after closing the file.
                Mydata(Ints) = Mtxt
                Ints += 1
            Loop
            FileClose(Ff)
            'ACTUALIZA EN LA BD LO QUE QUEDO PENDIENTE
            If DefinirTasaCambioAllMonedas(Mydata(0), Mydata(1), Mydata(2), Mydata(3), Mydata(4), Mydata(5), Mydata(6), Mydata(7), Mydata(8), Mydata(9), Mydata(10)) Then
                My.Computer.FileSystem.DeleteFile(SPath)
                Return 1
            End If
            Return 0
        Catch ex As Exception
            FileClose(Ff)
            Return 0
        End Try


    End Function
    ''' <summary>
    ''' Returns the exchange rate recorded on a purchase or an expense whose define field is 2.
    ''' Returns 0 when the connection fails, no row matches or the query throws.
    ''' </summary>
    Friend Function ObtenerTasaDeGastoOCompra(ByVal tipol1 As Short, ByVal idgasto As String) As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            ObtenerTasaDeGastoOCompra = 0
            Exit Function
        End If

        Try
            MyData = New DataTable

            MyCommand.Connection = CoN
            Dim SqlS As String = "select buy_tasacambio from lista_compras where buy_codigo='" & MySqlHelper.EscapeString(idgasto) & "' and buy_define=2"
            ' A tipol1 of 1 selects the expense table keyed by gref. Otherwise the purchase table
            ' keyed by buy_codigo is used. The column read at 177 must match the query chosen
            ' here.
            If tipol1 = 1 Then SqlS = "select gtasacambio from lista_gastos where gref='" & MySqlHelper.EscapeString(idgasto) & "' and gdefine=2"
            MyCommand.CommandText = SqlS
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Mytc As Double = 0
            If MyData.Rows.Count > 0 Then
                If tipol1 = 0 Then
                    Mytc = Reemplazardecimales(MyData.Rows(0).Item("buy_tasacambio").ToString)
                Else
                    Mytc = Reemplazardecimales(MyData.Rows(0).Item("gtasacambio").ToString)
                End If

            End If
            CN_Close(CoN)

            ObtenerTasaDeGastoOCompra = Mytc
        Catch ex As Exception
            CN_Close(CoN)
            ObtenerTasaDeGastoOCompra = 0
        End Try

    End Function
    Friend Function RepararSucursalesNuevas() As Boolean

        ' MySQL evaluates single-table UPDATE assignments from left to right. As a result, suc_ip
        ' receives the old suc_equipo and suc_equipo receives the old suc_folder before the folder
        ' is cleared. Once suc_ip is filled, the row no longer matches the where clause, so a
        ' repeat run does not shift it again.
        If CrearVarios("UPDATE sucursal SET suc_ip=suc_equipo,suc_equipo=suc_folder,suc_folder='',suc_anun=0 where suc_ip is NULL", 0) Then
            Return True
        End If
        Return False

    End Function
    ''' <summary>
    ''' True only for a branch install whose EmpFolder is something other than exactly "Suc\" and
    ''' whose folder exists under RutaMain.
    ''' </summary>
    Friend Function CheckRutaMainInSucursales() As Boolean
        CheckRutaMainInSucursales = False
        If Not Soy_Sucursal Then Exit Function
        If EmpFolder = "Suc\" Then Exit Function
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) Then Exit Function
        CheckRutaMainInSucursales = True
    End Function
    ''' <summary>
    ''' True only when WhereIam is set and the company folder exists under RutaMain.
    ''' </summary>
    Friend Function CheckRutaMaininRemote() As Boolean
        CheckRutaMaininRemote = False
        If Not WhereIam Then Exit Function
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) Then Exit Function
        CheckRutaMaininRemote = True
    End Function
    ''' <summary>
    ''' Prints one raffle coupon for each full MaximoMontSorteo of the invoice total, and returns
    ''' True if at least one coupon printed. When SorteoPromo is 1 or 2, the total is first
    ''' converted with the collection rate of Monex1 or Monex2. The coupons themselves still receive
    ''' the unconverted MontoTotalPropio.
    ''' </summary>
    Friend Function PromotionarSorteo(ByVal ModelodeImpresionDoc As String, ByVal nrfct As String, ByVal ImpresoraAsignada As String, ByVal MontoTotalPropio As Double, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal ElSerialprt As String) As Boolean

        Dim TotalFac As Double = MontoTotalPropio
        If SorteoPromo = 1 Then  'mostrar en dolares
            TotalFac = PriceInDifMoneyDownS(MontoTotalPropio, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        ElseIf SorteoPromo = 2 Then 'mostrar en Euros
            TotalFac = PriceInDifMoneyDownS(MontoTotalPropio, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        End If
        ' A total below the threshold returns the default False without printing anything.
        If TotalFac < MaximoMontSorteo Then Exit Function
        Dim NmLot As Integer = 0
        Dim Cmont As Double = TotalFac
        ' Counts how many whole thresholds fit into the total. For example, a total of 250 with a
        ' threshold of 100 gives 2 coupons. The loop ends only when MaximoMontSorteo is positive.
        Do
            If Cmont >= MaximoMontSorteo Then
                NmLot += 1
                Cmont -= MaximoMontSorteo
                If Cmont < MaximoMontSorteo Then
                    Exit Do
                End If
            End If
        Loop While True
        Dim EmpiezaImpresion As Integer = 0
        Dim EmpiezaImpresion2 As Integer = 0
        ' Fiscal printers are recognised by the model name starting with "Impresora Fiscal". For
        ' these, the code waits 3 seconds before the first coupon and after each coupon that
        ' prints successfully.
        If Left(ModelodeImpresionDoc, 16) = "Impresora Fiscal" Then EmpiezaImpresion = 1
        If EmpiezaImpresion = 1 Then Thread.Sleep(3000)
        For NumImpres = 0 To NmLot - 1
            If EmpiezaImpresion = 1 Then 'fiscal
                Dim Frec As New Fiscales
                If Frec.Set_CuponSorteo(nrfct, ModelodeImpresionDoc, MontoTotalPropio, clinti, cii, diri, tili, FechaEmite, ElSerialprt) Then
                    Thread.Sleep(3000)
                    EmpiezaImpresion2 += 1
                End If
            Else 'comercial
                Dim FacCom As New Facturacion
                If FacCom.CuponSorteo(nrfct, ImpresoraAsignada, MontoTotalPropio, clinti, cii, diri, tili, FechaEmite, ElSerialprt) Then EmpiezaImpresion2 += 1
            End If
        Next
        If EmpiezaImpresion2 > 0 Then
            PromotionarSorteo = True
        Else
            PromotionarSorteo = False
        End If

    End Function
    ''' <summary>
    ''' Removes a ",000" decimal part, or ".000" when eDec is set. For example, "12,000" becomes
    ''' "12", while "12,500" and "12" are returned unchanged.
    ''' </summary>
    Friend Function FormatearTotalesenCantidades(ByVal Anmonto As String) As String
        Dim eComa As String = ","
        Dim SepM As String = ""
        If eDec Then eComa = "."
        Try
            ' The separator is appended so that Split always yields a second element, even when
            ' the input has no decimal part. An input with no separator therefore reaches the
            ' empty branch.
            Dim Tmp1() = Split(Anmonto & eComa, eComa)
            Dim Mdec As String = Tmp1(1)
            If Mdec = "000" Then
                FormatearTotalesenCantidades = Tmp1(0)
            ElseIf Mdec = "" Then
                FormatearTotalesenCantidades = Anmonto
            Else
                FormatearTotalesenCantidades = Tmp1(0) & eComa & Mdec
            End If
        Catch ex As Exception
            FormatearTotalesenCantidades = Anmonto
        End Try
    End Function
    ''' <summary>
    ''' Returns 3 percent of the amount, rounded by My_Formati to DecTot decimals. For example, 200
    ''' gives 6.
    ''' </summary>
    Public Function DevCalculoTotalIGTF(ByVal Ntaxaigtf As Double) As Double
        Dim Tot As Double = 0
        Tot = (Ntaxaigtf * 3) / 100
        Return My_Formati(Tot, DecTot, 0)
    End Function
    ''' <summary>
    ''' Appends one line to Servicios\vstmainProdChange.inf under the company folder, and returns
    ''' False if the file cannot be written.
    ''' </summary>
    Friend Function GuardarCambiosForVirtualStore_Append(ByVal XCosaTosave As String) As Boolean
        Dim SPath As String = RutaMain.ToString & EmpFolder & "Servicios\vstmainProdChange.inf"
        Try
            ' File number 1 is hard-coded here and also in MakeListProdTXTorXML, so the two
            ' routines must not have their files open at the same time.
            FileOpen(1, SPath, OpenMode.Append)
            PrintLine(1, XCosaTosave)
            FileClose(1)
            GuardarCambiosForVirtualStore_Append = True
        Catch ex As Exception
            FileClose(1)
            GuardarCambiosForVirtualStore_Append = False
        End Try
    End Function
    Friend Function LimpiarINjection(ByVal Ndato As String) As String
        Dim result As String = Replace(Ndato, "'", "")
        result = Replace(result, "=", "")
        result = Replace(result, ";", "")
        result = Replace(result, "--", "")
        result = Replace(result, "SELECT", "")
        result = Replace(result, "DELETE", "")
        result = Replace(result, "DROP", "")
        result = Replace(result, "/*", "")
        result = Replace(result, "#", "")
        result = Replace(result, "\", "-")
        Return result
    End Function
    ''' <summary>
    ''' Loads the lines of a saved sales document into the DataGridView passed as Obju. The document
    ''' is identified by its numeric id, the document-type byte derived from Ante, and the date in
    ''' YMD form. Returns True only if at least one line was added.
    ''' </summary>
    Friend Function Find_ItemsHereOnDocuments(ByVal Nfile As String, ByVal Ante As String, ByVal Ndate As String, ByVal Obju As Object) As Boolean
        'carga la grilla con los items del presupuesto
        Dim Elsimbolo As String = ""

        Dim MyFree As Byte = DevTipoDocumentoSoloPagosByte(Ante)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Find_ItemsHereOnDocuments = False
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Val turns a non-numeric Nfile into 0 rather than failing.
        MyCommand.CommandText = "select * from docventas where dv_idpedido=" & Val(Nfile) & " and dv_freenow=" & MyFree & " and dv_dateseals='" & MySqlHelper.EscapeString(FechaFormatedYMD(Ndate)) & "'"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim Txtseriales As String = ""
            Dim RetQ As Integer = 0

            If MyData.Rows.Count > 0 Then
                Dim dgw As DataGridView
                dgw = CType(Obju, DataGridView)
                ' The grid is cleared only when rows were found, so a search with no results
                ' leaves the grid's existing lines in place.
                dgw.Rows.Clear()

                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Each grid row is built from a 37-slot array in which slots 0 to 33 are
                    ' filled. The grid's column order must match these indices.
                    Dim itemdata(36) As String
                    Dim MNewQty As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_qty").ToString)
                    itemdata(0) = Elsimbolo & MNewQty
                    itemdata(1) = MyData.Rows(i).Item("dv_code").ToString
                    itemdata(2) = MyData.Rows(i).Item("dv_details").ToString
                    Dim mpriceU As Double = Elsimbolo & Reemplazardecimales(MyData.Rows(i).Item("dv_priceunit").ToString)
                    ' The line total is recomputed as unit price times quantity, rounded to
                    ' DecTot. It is not read from the table.
                    Dim Mtotal As Double = Elsimbolo & My_Formati(mpriceU * MNewQty, DecTot, 0)

                    itemdata(3) = My_Formati(mpriceU, DecTot, 1)
                    itemdata(4) = My_Formati(Mtotal, DecTot, 1)
                    Dim IdIva As Integer = Val(MyData.Rows(i).Item("dv_taxid").ToString)
                    Dim UniMedida As Integer = Val(MyData.Rows(i).Item("dv_medida").ToString)
                    Dim idDepart As Integer = Val(MyData.Rows(i).Item("dv_iddeparta").ToString)
                    itemdata(5) = DevTaxNameSTR(IdIva)
                    itemdata(6) = DevUniMedidaStr(UniMedida)
                    itemdata(7) = MyData.Rows(i).Item("dv_garantia").ToString
                    itemdata(8) = idDepart
                    itemdata(9) = MyData.Rows(i).Item("dv_extras").ToString
                    itemdata(10) = MyData.Rows(i).Item("dv_seriales").ToString
                    Dim MCost As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_costo").ToString)
                    itemdata(11) = Elsimbolo & My_Formati(MCost, DecTot, 1)
                    itemdata(12) = Val(MyData.Rows(i).Item("dv_obliga").ToString)

                    itemdata(13) = Val(MyData.Rows(i).Item("dv_cce").ToString)
                    itemdata(14) = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("dv_vencelote").ToString)
                    itemdata(15) = Val(MyData.Rows(i).Item("dv_ubica").ToString)
                    itemdata(16) = Reemplazardecimales(MyData.Rows(i).Item("dv_dctos").ToString)
                    itemdata(17) = Reemplazardecimales(MyData.Rows(i).Item("dv_comision").ToString)
                    itemdata(18) = MyData.Rows(i).Item("dv_lotes").ToString
                    itemdata(19) = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("dv_fechalote").ToString)
                    itemdata(20) = Val(MyData.Rows(i).Item("dv_talla").ToString)
                    itemdata(21) = Val(MyData.Rows(i).Item("dv_color").ToString)
                    itemdata(22) = MyData.Rows(i).Item("dv_empaque").ToString
                    itemdata(23) = Reemplazardecimales(MyData.Rows(i).Item("dv_qtyemp").ToString)
                    itemdata(24) = MyData.Rows(i).Item("dv_utcode").ToString
                    itemdata(25) = Reemplazardecimales(MyData.Rows(i).Item("dv_taxvalue").ToString)
                    itemdata(26) = Val(MyData.Rows(i).Item("dv_msellers").ToString)
                    itemdata(27) = Reemplazardecimales(MyData.Rows(i).Item("dv_thirds").ToString)
                    itemdata(28) = MyData.Rows(i).Item("dv_ref").ToString
                    Dim supid As Integer = Val(MyData.Rows(i).Item("dv_idsupdep").ToString)
                    itemdata(29) = supid
                    itemdata(30) = Reemplazardecimales(MyData.Rows(i).Item("dv_devueltos").ToString)
                    itemdata(31) = Reemplazardecimales(MyData.Rows(i).Item("dv_litros").ToString)
                    itemdata(32) = Val(MyData.Rows(i).Item("dv_grados").ToString)
                    itemdata(33) = MyData.Rows(i).Item("dv_especie").ToString
                    dgw.Rows.Add(itemdata)
                    RetQ += 1
                Next
            End If
            CN_Close(CoN)
            If RetQ > 0 Then
                Find_ItemsHereOnDocuments = True
            Else
                Find_ItemsHereOnDocuments = False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Find_ItemsHereOnDocuments = False
        End Try
    End Function
    ''' <summary>
    ''' Shows an information balloon on Nobjet for Ntime milliseconds. If Nobjet cannot show a
    ''' tooltip, the exception is caught and the tooltip is disposed.
    ''' </summary>
    Friend Sub MensajeEmergenteTopText(ByVal Lmsg As String, ByVal Nobjet As System.Object, ByVal Ntime As Integer)
        Dim toolMSG As New ToolTip
        Try
            With toolMSG
                .IsBalloon = True
                .ToolTipIcon = ToolTipIcon.Info
                .Show(Lmsg, Nobjet, Ntime)
            End With
            ' A WinForms Timer requires an interval greater than 0, so disposal is scheduled only
            ' for a positive Ntime. The first tick stops the timer and disposes both the timer and
            ' the tooltip.
            If Ntime > 0 Then
                Dim tmrMSG As New System.Windows.Forms.Timer With {.Interval = Ntime}
                AddHandler tmrMSG.Tick, Sub(s As Object, e As EventArgs)
                                            tmrMSG.Stop()
                                            tmrMSG.Dispose()
                                            toolMSG.Dispose()
                                        End Sub
                tmrMSG.Start()
            End If
        Catch ex As Exception
            toolMSG.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes every product with a positive pventa1 to a pipe-delimited file named PRD followed by
    ''' RifEmpresa, sorted by description. Each line holds a 1-based row number, the code, the
    ''' description passed through ReemP, and two prices. Ntipel 0 returns the default False without
    ''' writing anything.
    ''' </summary>
    Friend Function MakeListProdTXTorXML(ByVal Ntipel As Integer) As Boolean
        If Ntipel = 0 Then Exit Function
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            MakeListProdTXTorXML = False
            Exit Function
        End If
        Dim Prxt As String = "txt"
        ' Only the file extension depends on Ntipel. The content has the same pipe format for both
        ' extensions.
        If Ntipel = 2 Then Prxt = "xml"
        Dim RutaFile As String = RutaLocal.ToString & "PRD" & RifEmpresa.ToString & "." & Prxt

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode,pdescribe,pventa1,pmoneydif FROM productos where pventa1>0 order by pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Output mode overwrites any existing file. If no product matches, an empty file is
            ' created and the function still returns True.
            FileOpen(1, RutaFile, OpenMode.Output)

            If MyData.Rows.Count > 0 Then
                Dim m As Integer
                For m = 0 To MyData.Rows.Count - 1
                    Dim PriceDolar As Double = My_Formati(Reemplazardecimales(MyData.Rows(m).Item("pventa1").ToString), DecTot, 0)
                    Dim Mmoneda As Integer = Val(MyData.Rows(m).Item("pmoneydif").ToString)
                    Dim Mprice As Double
                    ' With pmoneydif 0, the first price is pventa1 and the second is pventa1
                    ' converted down with the internal rate of Monex1. Otherwise, the second price
                    ' is pventa1 and the first is pventa1 converted up with the internal rate of
                    ' the product's own currency.
                    If Mmoneda = 0 Then
                        Mprice = PriceInDifMoneyDownS(PriceDolar, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    Else
                        Mprice = PriceDolar
                        PriceDolar = PriceInDifMoneyUPS(PriceDolar, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mmoneda)))
                    End If
                    Dim Mprice1 As String = PrepararMontosDBLparaDB(My_Formati(PriceDolar, DecTot, 0))
                    Dim Mprice2 As String = PrepararMontosDBLparaDB(My_Formati(Mprice, DecTot, 0))
                    Dim XList As String = m + 1 & "|" & MyData.Rows(m).Item("pcode").ToString & "|" & ReemP(MyData.Rows(m).Item("pdescribe").ToString) & "|" & Mprice1 & "|" & Mprice2
                    PrintLine(1, XList)
                Next
            End If

            CN_Close(CoN)
            FileClose(1)
            MakeListProdTXTorXML = True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            MakeListProdTXTorXML = False
        End Try

    End Function
    ''' <summary>
    ''' Returns True when at least one pseudoprod row has the given code as pcodeasoc. An empty code
    ''' returns False without connecting.
    ''' </summary>
    Friend Function GetPseudoCod(ByVal Bfind As String) As Boolean
        If Bfind = "" Then Exit Function
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            GetPseudoCod = False
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc='" & MySqlHelper.EscapeString(Bfind) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim Retb As Boolean = False
            If MyData.Rows.Count > 0 Then
                Retb = True
            End If
            CN_Close(CoN)
            GetPseudoCod = Retb
        Catch ex As Exception
            CN_Close(CoN)
            GetPseudoCod = False
        End Try
    End Function

End Module
