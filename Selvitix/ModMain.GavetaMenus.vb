' Opens the cash drawer, sets which main-menu items are shown or enabled, and loads a stored order
' into a grid, all through the shared Main form and module-level settings. GavetaOpenIt picks a
' route from GavPuerto: a fiscal printer, a non-fiscal printer, GavetaSerial for COM ports, or a
' direct write to the shared PrGaveta serial port. HideLMenus reads one flag per item from a local
' data file and applies them in a fixed order to Main's menus, and LimitedLMenus then disables a
' fixed set of items on top of that. CargarSuPedido opens the global database connection, reads
' one order's rows and adds them to a grid the caller supplies, returning False on any failure.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Text.RegularExpressions
Imports zxing
Imports System.Web
Imports System.Drawing.Imaging
Imports PF_PrtFiscal
Partial Module ModMain

    ''' <summary>
    ''' Routes a drawer-open request by the configured port; opt1 is passed on only to the fiscal
    ''' printer route.
    ''' </summary>
    Friend Sub GavetaOpenIt(Optional ByVal opt1 As Short = 0)
        Dim imp As String
        ' An empty drawer type or "No Definida" returns at once, so no route runs and nothing
        ' reports why.
        If GavTipo.ToString = "No Definida" Or GavTipo.ToString = "" Then Exit Sub

        ' The port value is matched as exact text against the option labels. Any value that
        ' matches none of them and does not start with COM falls through to the direct write
        ' below.
        If GavPuerto.ToString = "** Usar Impresora Fiscal **" Then
            Dim Fisxx As New Fiscales
            imp = ImpFact.ToString
            Fisxx.Set_GavetaOpen(imp, opt1)
            Exit Sub
        ElseIf GavPuerto.ToString = "Mediante Impresora NO FISCAL" Then
            Dim Fisxx As New Facturacion
            imp = tipoFact.ToString
            Fisxx.GavetaByPrinter(imp)
            Exit Sub
        ElseIf Mid(GavPuerto.ToString, 1, 3) = "COM" Then
            GavetaSerial(GavPuerto.ToString)
            Exit Sub
        End If

        ' In the remaining case the setting itself is used as the port name.
        imp = GavPuerto.ToString
        Try
            ' The port is used only if it is closed. If another caller holds PrGaveta open,
            ' nothing is written and the call returns quietly.
            If Not Main.PrGaveta.IsOpen = True Then
                Main.PrGaveta.PortName = imp
                Main.PrGaveta.Open()
                Main.PrGaveta.WriteLine("SISTEMAS DORDABEX, C.A.")
                Main.PrGaveta.Close()
            End If
        Catch ex As Exception
            ' On any error the port is closed so a later call can reopen it. The exception is
            ' discarded and the caller gets no signal.
            If Main.PrGaveta.IsOpen = True Then Main.PrGaveta.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Sends a raw control sequence to the drawer on NPORT through the shared PrGaveta port, using
    ''' the same open-write-close pattern and silent error handling as GavetaOpenIt.
    ''' </summary>
    Friend Sub GavetaSerial(ByVal NPORT As String)

        Try
            If Not Main.PrGaveta.IsOpen = True Then
                Main.PrGaveta.PortName = NPORT
                Main.PrGaveta.Open()
                ' The two sequences differ only in their fourth character. Only the exact type
                ' "IBM" selects the first. WriteLine adds the port's NewLine after the bytes.
                If GavTipo.ToString = "IBM" Then
                    Main.PrGaveta.WriteLine(Chr(27) & "p" & Chr(0) & "2" & Chr(250))
                Else
                    Main.PrGaveta.WriteLine(Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
                End If
                Main.PrGaveta.Close()
            End If
        Catch ex As Exception
            If Main.PrGaveta.IsOpen = True Then Main.PrGaveta.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Passes the flag straight on. True hides every menu item that HideLMenus manages.
    ''' </summary>
    Friend Sub DeteneryBloquear(ByVal chicha As Boolean)
        HideLMenus(chicha)
    End Sub
    ''' <summary>
    ''' Sets menu visibility from nfopt.dat. llocl = True hides everything, and a missing file shows
    ''' everything.
    ''' </summary>
    Friend Sub HideLMenus(Optional ByVal llocl As Boolean = False)
        Dim filecnf As String
        ' "Data\" is appended straight after EmpFolder, so EmpFolder's value must end with a path
        ' separator for this path to be valid.
        filecnf = RutaLocal.ToString & EmpFolder & "Data\nfopt.dat"
        ' Holds 102 slots (0 to 101), all starting at 0. Any item whose line is missing from the
        ' file stays hidden.
        Dim pdat(101) As Short
        Dim canal As Short, primera As Boolean, i As Integer
        ' primera stays True only when the file does not exist. It then drives the show-all
        ' default below.
        primera = True
        canal = FreeFile()
        If My.Computer.FileSystem.FileExists(filecnf) = True Then
            primera = False
            Try
                FileOpen(canal, filecnf, OpenMode.Input)
                Do While Not EOF(canal)
                    ' The first character of each line is skipped. "X1" gives 1 and "X0" gives 0,
                    ' and text that is not numeric gives 0. i advances once per line, so line
                    ' order in the file is flag order.
                    pdat(i) = Val(Mid(LineInput(canal), 2))
                    i += 1
                Loop
                FileClose(canal)
            Catch ex As Exception
                FileClose(canal)
            End Try
        End If
        Dim j As Integer
        j = 0
        ' Overrides the file. A missing file sets every slot to 1. llocl sets every slot to 0, and
        ' because it is assigned second it wins when both apply.
        If llocl = True Or primera = True Then
            Dim valtp As Byte
            valtp = 0
            If primera = True Then valtp = 1
            If llocl = True Then valtp = 0
            Dim z As Integer
            For z = 0 To UBound(pdat)
                pdat(z) = valtp
            Next
        End If

        ' Each Short flag becomes a Boolean, so any nonzero value shows the item. Index 0 controls
        ' both the open and close items. Inserting an item anywhere shifts every later item onto
        ' its neighbour's flag.
        Main.mnuabrir.Visible = pdat(j)
        Main.mnucerrar.Visible = pdat(j)
        j += 1
        Main.mnuinfo.Visible = pdat(j)
        j += 1

        Main.CajaChicaValoresAcumuladosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuopenbox.Visible = pdat(j)
        j += 1
        Main.mnuvender.Visible = pdat(j)
        j += 1
        Main.MnuModext1.Visible = pdat(j)
        j += 1
        Main.PedidosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.DocumentosPorFacturarToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnucotiza.Visible = pdat(j)
        j += 1

        Main.VentasPorConsignaciónToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnudevolverventa.Visible = pdat(j)
        j += 1
        Main.mnubuscaproductos.Visible = pdat(j)
        j += 1
        Main.mnubuscarservicios.Visible = pdat(j)
        j += 1
        Main.mnubuscaclientes.Visible = pdat(j)
        j += 1
        Main.mnuclientesctas.Visible = pdat(j)
        j += 1
        Main.mnuproveectas.Visible = pdat(j)
        j += 1

        Main.FichaDeClientesToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnufiscal.Visible = pdat(j)
        j += 1

        Main.ProductosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.DepartamentosYMarcasToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.InventariosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.ComprasToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.OrdenesDeCompraToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.RecepciónDeMercancíaToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuajustarinv.Visible = pdat(j)
        j += 1
        Main.mnutrasladar.Visible = pdat(j)
        j += 1
        Main.ProcesosDeProducciónToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.InventariosDeServiciosToolStripMenuItem.Visible = pdat(j)
        j += 1

        Main.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.OrdenesDeServicioToolStripMenuItem.Visible = pdat(j)
        j += 1

        Main.EquiposYMobiliarioToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuprovee.Visible = pdat(j)
        j += 1
        Main.mnucomisiones.Visible = pdat(j)
        j += 1
        Main.EmpleadosToolStripMenuItem1.Visible = pdat(j)
        j += 1
        Main.RetenMnuItem.Visible = pdat(j)
        j += 1
        Main.LibroResumenDeIvaToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.UsuariosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.SelecciónDeEmpresaToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.SucursalesToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnusavedcopy.Visible = pdat(j)
        j += 1
        Main.DatosDelServidorToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnudatabase.Visible = pdat(j)
        j += 1
        Main.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.TiendaVirtualToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuenviarabalanzas.Visible = pdat(j)
        j += 1
        ' Index 46 controls both report items, so they are always shown or hidden together.
        Main.ReporteDeDocumentosToolStripMenuItem.Visible = pdat(j)
        Main.ReporteFinancieroToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnudetalles.Visible = pdat(j)
        j += 1
        Main.BalanceAdministrativoToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuRepEmpresas.Visible = pdat(j)
        j += 1
        Main.mnucalculadora.Visible = pdat(j)
        j += 1
        Main.mnucheqdep.Visible = pdat(j)
        j += 1
        Main.mnupriceconsulter.Visible = pdat(j)
        j += 1
        Main.mnusendcorreo.Visible = pdat(j)
        j += 1
        Main.mnuetiquetas22.Visible = pdat(j)
        j += 1
        Main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.NotificacionesYAlertasToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.PublicidadAleatoriaToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.DespachosToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.PromocionesYOfertasToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuotrasintegrad.Visible = pdat(j)
        j += 1
        Main.ConfiguraciónBPAIDToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.mnuvpos.Visible = pdat(j)
        j += 1
        Main.MnuRepEgresos.Visible = pdat(j)
        j += 1
        Main.EstacionDeAutopagoClienteToolStripMenuItem.Visible = pdat(j)
        j += 1
        Main.Mnupedidovirtulstore.Visible = pdat(j)
        j += 1
        ' Index 66 is the last one used. Flags 0 to 66 come from the first 67 lines of the file,
        ' and slots 67 to 101 are never read.
        Main.FormularioDeProveedorToolStripMenuItem.Visible = pdat(j)
        j += 1

    End Sub
    ''' <summary>
    ''' Greys out a fixed set of items and hides two toolbar buttons. Disabling leaves the
    ''' visibility set by HideLMenus alone, and nothing in this method enables any item again.
    ''' </summary>
    Friend Sub LimitedLMenus(Optional ByVal llocl As Boolean = False)
        Main.CajaChicaValoresAcumuladosToolStripMenuItem.Enabled = False
        Main.mnuopenbox.Enabled = False
        Main.MnuModext1.Enabled = False
        Main.DocumentosPorFacturarToolStripMenuItem.Enabled = False
        Main.VentasPorConsignaciónToolStripMenuItem.Enabled = False
        Main.mnuctas.Enabled = False
        Main.ClientesPorGruposToolStripMenuItem.Enabled = False
        Main.mnufiscal.Enabled = False
        Main.ComprasToolStripMenuItem.Enabled = False
        Main.OrdenesDeCompraToolStripMenuItem.Enabled = False
        Main.RecepciónDeMercancíaToolStripMenuItem.Enabled = False
        Main.mnutrasladar.Enabled = False
        Main.ProcesosDeProducciónToolStripMenuItem.Enabled = False
        Main.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Enabled = False
        Main.OrdenesDeServicioToolStripMenuItem.Enabled = False
        Main.mnucompranalizar.Enabled = False
        Main.FormularioDeProveedorToolStripMenuItem.Enabled = False
        Main.ValidadorDePedidosToolStripMenuItem.Enabled = False
        Main.EquiposYMobiliarioToolStripMenuItem.Enabled = False
        Main.mnuprovee.Enabled = False
        Main.mnucomisiones.Enabled = False
        Main.EmpleadosToolStripMenuItem1.Enabled = False
        Main.RetenMnuItem.Enabled = False
        Main.LibroResumenDeIvaToolStripMenuItem.Enabled = False
        Main.SelecciónDeEmpresaToolStripMenuItem.Enabled = False
        Main.SucursalesToolStripMenuItem.Enabled = False
        Main.mnudatabase.Enabled = False
        Main.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Enabled = False
        Main.TiendaVirtualToolStripMenuItem.Enabled = False
        Main.mnuenviarabalanzas.Enabled = False
        Main.mnudetalles.Enabled = False
        Main.BalanceAdministrativoToolStripMenuItem.Enabled = False
        Main.mnuRepEmpresas.Enabled = False
        Main.mnucheqdep.Enabled = False
        Main.mnupriceconsulter.Enabled = False
        Main.mnusendcorreo.Enabled = False
        Main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Enabled = False
        Main.NotificacionesYAlertasToolStripMenuItem.Enabled = False
        Main.PublicidadAleatoriaToolStripMenuItem.Enabled = False
        Main.DespachosToolStripMenuItem.Enabled = False
        Main.PromocionesYOfertasToolStripMenuItem.Enabled = False
        Main.mnuotrasintegrad.Enabled = False
        Main.ConfiguraciónBPAIDToolStripMenuItem.Enabled = False
        Main.mnuvpos.Enabled = False
        ' The toolbar buttons are hidden rather than disabled.
        Main.ToolStripButton1.Visible = False
        Main.ToolStripButton3.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the grid passed in with the rows of the pedidos table whose jid equals eNumeroP.
    ''' Returns True when the query and fill succeed, and False otherwise.
    ''' </summary>
    Friend Function CargarSuPedido(ByVal eNumeroP As Integer, ByVal enquelugar As Object) As Boolean
        Dim Reemp As New System.Text.RegularExpressions.Regex(",")
        Dim preent As String = ""

        ' If the connection fails it returns False before the grid is touched.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New System.Data.DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pedidos where jid=" & eNumeroP

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim lHecho As Boolean
            lHecho = True
            Dim Micatval As New DataGridView
            ' enquelugar must be a DataGridView. Any other object makes this assignment throw, and
            ' the Catch turns that into False.
            Micatval = enquelugar
            ' The grid is cleared before the row count is checked, so an empty result leaves an
            ' empty grid and still returns True.
            Micatval.Rows.Clear()

            If MyData.Rows.Count > 0 Then
                ' Columns are built only when the grid has fewer than two. Otherwise the existing
                ' columns are reused, so the argument order in Rows.Add must match them.
                If Micatval.ColumnCount < 2 Then
                    ELocal_inicia(Micatval)
                End If


                Dim vv As Integer
                For vv = 0 To MyData.Rows.Count - 1

                    Dim Xcant, xprec, xsub As Double
                    Dim Xsubt As Double
                    Dim xiv As String
                    Dim xmed As String
                    With MyData.Rows(vv)

                        ' The quantity goes through Reemplazardecimales, but the price on the line
                        ' below is converted straight from text by an implicit conversion.
                        Xcant = Reemplazardecimales(.Item("jcant").ToString)
                        xmed = .Item("jmedida").ToString

                        xprec = .Item("jprecio").ToString
                        ' This is the base-currency line total. For example, 3 × 2.50 = 7.50.
                        xsub = xprec * Xcant

                        xiv = DevTaxNameSTR(Val(.Item("jiva").ToString))
                        Dim TasaxImp As Double
                        ' Both values start as the base price and total. Without PvpEnOtraMOneda,
                        ' the last two price columns repeat the base columns.
                        TasaxImp = xprec
                        Xsubt = xsub
                        If PvpEnOtraMOneda = True Then
                            TasaxImp = PriceInDifMoneyDownS(TasaxImp, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                            If YesIva = True Then
                                ' The tax factor is built as text. A rate of 16 formats as
                                ' "16.00" or "16,00", and with the dot or comma removed gives
                                ' "1.1600". Val reads 1.16 either way. A price of 100.00
                                ' becomes 116.00 before My_Formati applies DecTot decimals.
                                TasaxImp = My_Formati(TasaxImp * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(xiv), "00.00"), ",", ""), ".", "")), DecTot, 0)
                            End If

                            ' The converted total uses the converted price, which includes tax
                            ' when YesIva is set. For example, 116.00 × 3 = 348.00.
                            Xsubt = TasaxImp * Xcant
                        End If

                        Dim Qty_Piezas As Double
                        Dim ItmTrueSet As String

                        Qty_Piezas = 0
                        ItmTrueSet = ""
                        Dim qtyp As String = .Item("jqtypiezas").ToString
                        ' If jqtypiezas is not numeric, the pieces count stays 0.
                        If IsNumeric(qtyp) Then Qty_Piezas = qtyp

                        ' Values are added by position: formatted quantity, code, description,
                        ' price, subtotal, tax name, unit and so on through the database fields.
                        ' The converted price, converted total, currency, item id and pieces count
                        ' come last. Reordering any argument moves its data into another column.
                        Micatval.Rows.Add(My_Formati(Xcant, DevFormatoUnidadINT(xmed), 0), .Item("jcode").ToString,
                                               .Item("jdescribe").ToString, My_Formati(xprec, DecTot, 1), My_Formati(xsub, DecTot, 1),
                                               xiv, xmed, .Item("jgarantia").ToString, .Item("jdepartamento").ToString,
                                               .Item("jextras").ToString, .Item("jseriales").ToString,
                                               CDbl(Reemplazardecimales(.Item("jcosto").ToString)), CBool(.Item("joblig").ToString),
                                               .Item("jidtipo").ToString, ItmTrueSet, Val(.Item("jubica").ToString), CDbl(Reemplazardecimales(.Item("jdesc1").ToString)),
                                               CDbl(Reemplazardecimales(.Item("jcomision").ToString)), .Item("jlote").ToString(), .Item("jvacio2").ToString,
                                               Val(.Item("jtalla").ToString), Val(.Item("jcolor").ToString), .Item("jmedempaque").ToString, CDbl(Reemplazardecimales(.Item("jempaque").ToString)),
                                             .Item("jcodeut").ToString, "", .Item("jmsellers").ToString, Val(.Item("jidthird").ToString), .Item("jref").ToString,
                                               .Item("jsubdepart").ToString, 0, CDbl(Reemplazardecimales(.Item("jlitros").ToString)), .Item("jgrados").ToString,
                                                .Item("jespecie").ToString, My_Formati(TasaxImp, DecTot, 1), My_Formati(Xsubt, DecTot, 1), Val(.Item("jmonedaapart").ToString), .Item("jiditem").ToString, Qty_Piezas)

                    End With
                Next

            End If
            ' The connection is closed on both the success path and the failure path.
            CN_Close(CoN)

            ' lHecho is never changed from True, so reaching this line means success, even when
            ' there were no rows.
            CargarSuPedido = lHecho

            Exit Function
        Catch ex As Exception
            ' On failure the connection is closed and False is returned. Rows added before the
            ' error stay in the grid.
            CN_Close(CoN)

            CargarSuPedido = False
            Exit Function
        End Try

    End Function

End Module
