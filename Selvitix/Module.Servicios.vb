' Shows a services catalogue form: it loads one service by code into the form's fields, offers to
' create a new one when the code is missing, and prints a paged listing of all services.
' FindServicio validates the code, queries the servicios table into the shared MyData table, and
' hands off to mi_carga, which fills or clears the fields. ListadosS reuses that same MyData, plus
' the counters maximoTotal, ItemsImpresos and itemsActuales, which Imprimirhacer reads on every
' page. Inv_bloqCotroles switches the form between read-only browsing and editing.
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst ' Libreria de Impresión Fiscal
Imports PrtFiscal_DevPrSeInst.PrinterApi
Imports PrtFiscal_DevPrSeInst.ModelPrinter



Partial Public Class iServicios

    ''' <summary>
    ''' Applies the shared colour and the current tax and currency labels before ListarTodas fills
    ''' the combos, so that CalcularVmonedas runs with a tax rate and currency already selected.
    ''' </summary>
    Private Sub iServicios_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Panel2.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label122.BackColor = MyColorDordaBex
        txtcode.BackColor = MyColorDordaBex
        Label3.BackColor = MyColorDordaBex

        Label12.Text = IVApais.ToString
        Label13.Text = "Formuala P. Costo: Costo Factura + Costos Directos + Otros Costos =  Costo Full"

        ' YesIva picks which sales-price formula is shown and whether the price label says tax is
        ' included.
        If YesIva = True Then
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia +  " & IVApais.ToString & " = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " Incluido en Precio"
        Else
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " No Incluido en Precio"
        End If

        lblenfact.Text = Mone.ToString
        Label2.Text = "Total costo de Venta " & Mone.ToString
        Label79.Text = "Total Venta " & Mone.ToString

        Label8.Text = GarantiaCampo.ToString

        ListarTodas()
        CalcularVmonedas()
        Me.Location = New Point(10, 10)
    End Sub
    ''' <summary>
    ''' Prints every service ordered by description. The rows go into the shared MyData, which the
    ''' PrintPage handler Imprimirhacer reads row by row across pages.
    ''' </summary>
    Private Sub ListadosS()

        ' When no connection can be opened, the listing is skipped silently.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, sgarantia, sextras, scosto, sventa1, sventa2, sventa3, sventa4, smedida, siva, ssalidasx, stotalsalidas, shoy, stotalhoy FROM servicios Order By sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try

            MyAdapter.Fill(MyData)
            ' An empty table shows a message and stops before any print dialog appears.
            If MyData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para imprimir este listado", MsgBoxStyle.OkOnly)
                Exit Sub
            Else
                ' Stores the last valid row index, not the count. With 5 rows maximoTotal is 4,
                ' and Imprimirhacer stops once ItemsImpresos passes it.
                maximoTotal = MyData.Rows.Count - 1
            End If

            Dim oCfg As New Printing.PageSettings()
            Dim dlgPrev As New PrintPreviewDialog()
            Dim dlgPrint As New PrintDialog()

            dlgPrint.UseEXDialog = True
            'establecer printDocument como el documento de impresión
            Try

                ' The printer is only used if the user accepts the print dialog; cancelling leaves
                ' imprimedoc unprinted.
                imprimedoc.DefaultPageSettings = oCfg
                dlgPrint.Document = imprimedoc
                'Establecer los valores en el dialogo de impresión
                Dim dlgRes As DialogResult = dlgPrint.ShowDialog()
                'comprobar si hubo click sobre Aceptar en el dialogo, de lo contrario no se imprime
                If dlgRes = DialogResult.OK Then
                    'handler para elcontenido a imprimir
                    RemoveHandler imprimedoc.PrintPage, AddressOf Imprimirhacer
                    ' The handler is removed before it is added so that repeated listings keep a
                    ' single subscription; a second one would draw each page twice.
                    AddHandler imprimedoc.PrintPage, AddressOf Imprimirhacer
                    'Instanciar nuevo controlador de impresión
                    imprimedoc.PrintController = New System.Drawing.Printing.StandardPrintController()
                    'Llamar al evento imprimir
                    imprimedoc.Print()
                End If
                CN_Close(CoN)
            Catch ex As Exception
                MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                CN_Close(CoN)
            End Try

        Catch ex As Exception
            MsgBox("No se puede cargar el listado, Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
            CN_Close(CoN)

        Finally
            CN_Close(CoN)

        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the listing and is called again by the printing system for as long as
    ''' HasMorePages is True. ItemsImpresos carries the next row across pages, and itemsActuales
    ''' counts the rows on the current page up to maxItems.
    ''' </summary>
    Private Sub Imprimirhacer(ByVal sender As Object, ByVal ev As Drawing.Printing.PrintPageEventArgs)

        Dim objformat As New StringFormat
        ' Far alignment right-aligns the two price columns, so their text ends at x 600 and 700.
        objformat.Alignment = StringAlignment.Far


        ' The header is redrawn at the top of every page, starting at y 20.
        cory = 20
        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 12, FontStyle.Bold), Brushes.Blue, 20, cory)
        ' The logo is drawn only when the file exists. Using releases the image file after
        ' drawing.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
            Using logoImg As Image = Image.FromFile(RutaMain.ToString + EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(logoImg, 700, cory, 100, 100)
            End Using
        End If

        cory += 20
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 20, cory)
        cory += 20
        ev.Graphics.DrawString(DirEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
        cory += 10
        ev.Graphics.DrawString(TelEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
        cory += 10
        cory += 20
        ev.Graphics.DrawString("LISTADO GENERAL DE SERVICIOS AL " & Main.LblFecaja.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 20, cory)
        cory += 40
        ev.Graphics.DrawString("Codigo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 10, cory)
        ev.Graphics.DrawString("Descripción", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 100, cory)
        ev.Graphics.DrawString("Extras", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 350, cory)
        ev.Graphics.DrawString("Garantia.", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 450, cory)
        ev.Graphics.DrawString("Precio 1", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 600, cory, objformat)
        ev.Graphics.DrawString("Precio 2", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, cory, objformat)
        ev.Graphics.DrawString("Tipo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 720, cory)
        ev.Graphics.DrawString("IVA", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 750, cory)

        cory += 13
        ' Example with maxItems 3 and 5 rows (maximoTotal 4): page 1 prints rows 0-2 and ends with
        ' ItemsImpresos 3, so HasMorePages is True; page 2 prints rows 3-4, ItemsImpresos reaches
        ' 5 and the loop exits.
        While itemsActuales <> maxItems

            ' Stops mid-page once every row has been printed.
            If ItemsImpresos > maximoTotal Then
                Exit While
            End If

            ' Each column is cut with Left so that long codes or descriptions do not run into the
            ' next column.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("scode").ToString, 15), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 10, cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("sdescribe").ToString, 60), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 100, cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("sextras").ToString, 10), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 350, cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MyData.Rows(ItemsImpresos).Item("sgarantia").ToString, 12), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 450, cory)
            'Mostrando Prioridades 

            ev.Graphics.DrawString(Reemplazardecimales(MyData.Rows(ItemsImpresos).Item("sventa1").ToString), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 600, cory, objformat)
            ev.Graphics.DrawString(Reemplazardecimales(MyData.Rows(ItemsImpresos).Item("sventa2").ToString), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 700, cory, objformat)
            ev.Graphics.DrawString(Reemplazardecimales(MyData.Rows(ItemsImpresos).Item("smedida").ToString), New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 720, cory)

            ' The stored tax index is read with Val, so a non-numeric value becomes index 0 before
            ' its name is looked up.
            ev.Graphics.DrawString(DevTaxNameSTR(CInt(Val(MyData.Rows(ItemsImpresos).Item("siva").ToString))), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 750, cory)

            ItemsImpresos += 1
            itemsActuales += 1
            cory += 15

        End While

        ' On the last page both counters return to zero, so a later print starts again from row 0.
        If ItemsImpresos > maximoTotal Then
            cory += 20
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix 1.1.35, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, 1020)
            itemsActuales = 0
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            ' Only the per-page counter is reset here; ItemsImpresos keeps its value so the next
            ' page carries on from the next row.
            cory += 20
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix 1.1.35, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, 1020)
            itemsActuales = 0
            cory = 20
            ev.HasMorePages = True
        End If

    End Sub
    ''' <summary>
    ''' Closes the form and disposes it as well, so its controls are released rather than kept for
    ''' reuse.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True when the code must be rejected, after warning the user. An empty code counts as
    ''' valid, and "SERVICIO" is rejected whatever its case.
    ''' </summary>
    Public Function HayErroresCaracteresCodigo(Bfind As String) As Boolean
        If Bfind = "" Then Return False
        If UCase(Bfind) = "SERVICIO" Then
            MsgBox("¡No se puede crear un producto con este codigo!", MsgBoxStyle.Exclamation, "Código prohibido")
            Return True
        End If
        Dim esMalo As Boolean = False
        'Revisando caracteres extraños
        Dim invalidChars() As String = {"\", "/", "*", "?", "'", Chr(34), "<", ">", "|", ":", ";", "!", "#", "$", "&"}
        Dim caracter As Integer
        For caracter = 0 To invalidChars.Length() - 1
            ' The scan stops at the first forbidden character found; only one warning is shown.
            Dim existe As Integer = Bfind.IndexOf(invalidChars(caracter))
            If existe >= 0 Then
                esMalo = True
                Exit For
            End If
        Next
        If esMalo = True Then
            MsgBox("¡No se permiten estos caracteres especiales en un codigo " & "\ / * ? ' " & Chr(34) & " < > | : ; ! ? # $ &", MsgBoxStyle.Exclamation, "Use formato estandar alfanumerico")
        End If
        Return esMalo
    End Function
    ''' <summary>
    ''' Loads the service whose code is Bfind. When no row matches, it offers to open an empty form
    ''' in new mode with that code, upper-cased.
    ''' </summary>
    Friend Sub FindServicio(Bfind As String)
        If Bfind = "" Then Exit Sub
        ' Apostrophes are stripped before validation, so a code such as "A'B" is searched as "AB"
        ' instead of being rejected.
        Bfind = Replace(Bfind, "'", "")
        If HayErroresCaracteresCodigo(Bfind) = True Then Exit Sub
        If UCase(Bfind) = "GIMNASIO" Then
            MsgBox("¡No se puede crear un producto con este codigo!", MsgBoxStyle.Exclamation, "Código prohibido")
            Exit Sub
        End If
        ' Starts each search in edit mode; only the create branch below switches to new mode.
        esnuevo = 0

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The code is bound as a parameter, and the parameters are cleared first because MyCommand
        ' is shared with other queries.
        MyCommand.CommandText = "select * FROM servicios where scode = @scode "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@scode", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try

            MyAdapter.Fill(MyData)

            ' No match: the connection is closed before the Yes/No prompt, so it is not held open
            ' while the user decides.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Dim resultado As String
                resultado = MsgBox("¡El Código de Servicio (" & Bfind.ToUpper & ") solicitado no existe!" & vbNewLine & "¿Desea crear este Servicio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Crear Producto")
                If resultado = vbYes Then
                    ' This check reads the search box text rather than Bfind, using a character
                    ' list separate from HayErroresCaracteresCodigo.
                    If FindInvalidCharacters(txtsearch.Text) > 0 Then
                        MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*" & Chr(34) & "¿?:<>|", MsgBoxStyle.Exclamation, "Código Incorrecto")
                        txtsearch.Focus()
                        Exit Sub
                    End If
                    esnuevo = 1 'activando modo nuevo 20200803
                    ' Clears every field first. Then llamalistaSTR restores default tax and
                    ' currency choices, and the history is shown for an empty code.
                    mi_carga(False)
                    llamalistaSTR()
                    VerHistoricMovimientos(0, "", DevUniMedidaStr(0))
                    Button1.Enabled = False
                    txtsearch.Enabled = False
                    txtcode.Text = Bfind.ToUpper
                    ' Unlocks the fields for entry and enables the save and cancel controls.
                    Inv_bloqCotroles(False, 1)
                    cmbmonedappal.Text = DevMonedaSTR(0)
                    TabControl1.SelectTab(0)
                    txtdescribe.Focus()
                Else
                    txtcode.Text = ""
                End If
            Else
                ' Clears the form and then fills it from MyData.Rows(0). The history call must
                ' come after this, because it reads txtcode as set from the row.
                mi_carga(False)
                mi_carga(True)
                VerHistoricMovimientos(0, txtcode.Text, DevUniMedidaStr(0))
                CN_Close(CoN)
            End If
            ' Runs in both branches. After a clear lblidTerceros is 0, so the third-party name
            ' ends up blank.
            BUscarClienteThird()
        Catch ex As Exception
            ' Any conversion error raised inside mi_carga, such as a non-boolean sthirdcheck, is
            ' reported here as a load failure.
            MsgBox("No se puede cargar el servicio, Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
            CN_Close(CoN)

        End Try

    End Sub
    ''' <summary>
    ''' Fills every field from the first row of MyData when okfind is True; otherwise resets them to
    ''' blanks and zeros. Both paths end by recalculating currencies, refreshing statistics and
    ''' storing the original prices.
    ''' </summary>
    Private Sub mi_carga(okfind As Boolean)
        If okfind = True Then
            txtcode.Text = MyData.Rows(0).Item("scode").ToString
            txtdescribe.Text = MyData.Rows(0).Item("sdescribe").ToString
            txtdepartamento.Text = MyData.Rows(0).Item("sdepartamento").ToString
            txtgarantia.Text = MyData.Rows(0).Item("sgarantia").ToString
            txtextras.Text = MyData.Rows(0).Item("sextras").ToString
            cmbmonedappal.Text = DevMonedaSTR(CInt(Val(MyData.Rows(0).Item("smoneydif").ToString)))
            ' Stored decimals go through Reemplazardecimales before formatting, and the result is
            ' shown with DecTot decimals.
            lblCostoOtrMoney.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString), DecTot, 1)
            lblcostohistoric.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("schistoric").ToString), DecTot, 1)
            txtcostfact.Text = Reemplazardecimales(MyData.Rows(0).Item("scostoreal").ToString)
            txtprcosto1.Text = Reemplazardecimales(MyData.Rows(0).Item("sgastos").ToString)
            txtprcosto2.Text = Reemplazardecimales(MyData.Rows(0).Item("sdesc1").ToString)
            ' PreparaCostos runs after the three cost inputs are set but before the sale prices
            ' are loaded.
            PreparaCostos()
            txtprecio1.Text = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
            txtprecio2.Text = Reemplazardecimales(MyData.Rows(0).Item("sventa2").ToString)
            txtprecio3.Text = Reemplazardecimales(MyData.Rows(0).Item("sventa3").ToString)
            txtprecio4.Text = Reemplazardecimales(MyData.Rows(0).Item("sventa4").ToString)
            txtpr1.Text = Reemplazardecimales(MyData.Rows(0).Item("sporc1").ToString)
            txtpr2.Text = Reemplazardecimales(MyData.Rows(0).Item("sporc2").ToString)
            txtpr3.Text = Reemplazardecimales(MyData.Rows(0).Item("sporc3").ToString)
            txtpr4.Text = Reemplazardecimales(MyData.Rows(0).Item("sporc4").ToString)
            cmbiva.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("siva").ToString)))
            ' CDbl throws on a non-numeric value, unlike the Val conversions used elsewhere in
            ' this method.
            txtmaxdesc.Text = Format(CDbl(Reemplazardecimales(MyData.Rows(0).Item("sdescuenta").ToString)), "0.00")
            txtmaxcomis.Text = Format(CDbl(Reemplazardecimales(MyData.Rows(0).Item("scomision").ToString)), "0.00")
            ' Must follow the cmbiva assignment, because the tax rate is chosen from the combo
            ' text.
            llenarceldasIva()
            lblsalidas.Text = Reemplazardecimales(MyData.Rows(0).Item("ssalidasx").ToString)
            lblcostosalidas.Text = Reemplazardecimales(MyData.Rows(0).Item("stotalsalidas").ToString)
            chkcomifull.CheckState = Val(MyData.Rows(0).Item("semptychk").ToString)
            lblhoysale.Text = Reemplazardecimales(MyData.Rows(0).Item("shoy").ToString)
            lblhoytotal.Text = Format(CDbl(Reemplazardecimales(MyData.Rows(0).Item("stotalhoy").ToString)), "0.00")
            lblhoyentra.Text = Reemplazardecimales(MyData.Rows(0).Item("sehoy").ToString)
            lblhoyentratotal.Text = Format(CDbl(Reemplazardecimales(MyData.Rows(0).Item("setotalhoy").ToString)), "0.00")
            Dim gr As Double = 0
            ' The IsNumeric check keeps gr at 0 for an empty or non-numeric rate instead of
            ' failing the conversion.
            If IsNumeric(MyData.Rows(0).Item("stasac").ToString) = True Then
                gr = MyData.Rows(0).Item("stasac").ToString
            End If
            lblvtasalocal.Text = My_Formati(gr, DecTot, 1)
            lblidTerceros.Text = Val(MyData.Rows(0).Item("sthirdid").ToString)
            chkKeepThird.Checked = CBool(MyData.Rows(0).Item("sthirdcheck").ToString)
            lblutimafecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("sfechav").ToString)
            ModificarYAgregarToolStripMenuItem.Enabled = True
            CalcularVmonedas()
            IEstadistica(True)
            ' Runs last, so the Tags capture the price labels as they stand after every
            ' calculation above.
            KeepCostoOriginal()
        Else
            txtcode.Text = ""
            txtdescribe.Text = ""
            txtdepartamento.Text = ""
            txtgarantia.Text = ""
            txtextras.Text = ""
            cmbmonedappal.Text = DevMonedaSTR(0)
            lblCostoOtrMoney.Text = "0"
            lblcostohistoric.Text = "0"
            ' The clear path blanks the same fields the load path fills, plus the cost and
            ' sold-cost labels.
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto1.Text = 0
            lblprcosto2.Text = 0
            txtprecio1.Text = "0"
            txtprecio2.Text = "0"
            txtprecio3.Text = "0"
            txtprecio4.Text = "0"
            txtpr1.Text = "0"
            txtpr2.Text = "0"
            txtpr3.Text = "0"
            txtpr4.Text = "0"
            cmbiva.Text = ""
            lblsalidas.Text = "0"
            lblcostosalidas.Text = "0"
            lblcostorealvendido.Text = "0"
            lblhoysale.Text = "0"
            lblhoytotal.Text = "0"
            txtmaxdesc.Text = "0"
            txtmaxcomis.Text = "0"
            lblidTerceros.Text = 0
            chkKeepThird.CheckState = CheckState.Unchecked
            chkcomifull.CheckState = CheckState.Unchecked
            lblvtasalocal.Text = 0
            ModificarYAgregarToolStripMenuItem.Enabled = False
            CalcularVmonedas()
            IEstadistica(False)
            KeepCostoOriginal()
        End If
    End Sub

    ''' <summary>
    ''' Shows the name of the linked third party. The lookup result is split on "|" and the second
    ''' part is used; for example, "5|X" shows "X".
    ''' </summary>
    Public Sub BUscarClienteThird()
        lblnameCustomer.Text = ""
        ' An id of 0 or a non-numeric id skips the lookup, so the label stays empty.
        If Val(lblidTerceros.Text) > 0 Then
            Dim cGRA() As String = Split(ObtenerDatosdeClientes(Val(lblidTerceros.Text), 0), "|")
            ' A result without a "|" leaves the name blank.
            If cGRA.Length > 1 Then
                lblnameCustomer.Text = cGRA(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the current cost and price labels in the inputs' Tag properties so that later edits
    ''' can be compared against the loaded values.
    ''' </summary>
    Private Sub KeepCostoOriginal()
        txtcostfact.Tag = lblpcosto1.Text
        txtprecio1.Tag = lblpreciop1.Text
        txtprecio2.Tag = lblpreciop2.Text
        txtprecio3.Tag = lblpreciop3.Text
        txtprecio4.Tag = lblpreciop4.Text
    End Sub
    ''' <summary>
    ''' Fills the tax combo and preselects tax index 1 for taxpayers or index 0 otherwise. It then
    ''' sets the matching rate and fills the currency combo.
    ''' </summary>
    Private Sub ListarTodas()
        Dev_Tax_ListAdd(cmbiva)
        If IsContribuyente = True Then
            cmbiva.Text = DevTaxNameSTR(1)
        Else
            cmbiva.Text = DevTaxNameSTR(0)
        End If
        llenarceldasIva()
        Dev_Moneda_ListAdd(cmbmonedappal)
    End Sub
    Private Sub llamalistaSTR()
        Dim Mymayorm As String = cmbiva.Text
        cmbiva.Text = Mymayorm
        ' Only an empty selection is replaced with the default: tax index 1 for taxpayers, else
        ' index 0, and currency index 0.
        If cmbiva.Text = "" Then
            If IsContribuyente = False Then
                cmbiva.Text = DevTaxNameSTR(0)
            Else
                cmbiva.Text = DevTaxNameSTR(1)
            End If
        End If
        Mymayorm = cmbmonedappal.Text
        cmbmonedappal.Text = Mymayorm
        If cmbmonedappal.Text = "" Then
            cmbmonedappal.Text = DevMonedaSTR(0)
        End If
    End Sub
    ''' <summary>
    ''' Turns the selected tax name into its rate by comparing the text with names 1 to 3.
    ''' </summary>
    Sub llenarceldasIva()
        Dim iva_dev As Double = 0
        'Colocando IVA diferencial, propio del producto
        If cmbiva.Text = DevTaxNameSTR(1) Then
            iva_dev = Iva1
        ElseIf cmbiva.Text = DevTaxNameSTR(2) Then
            iva_dev = Iva2
        ElseIf cmbiva.Text = DevTaxNameSTR(3) Then
            iva_dev = Iva3
        Else
            ' Tax index 0, an empty selection or an unknown name all give a rate of 0.
            iva_dev = 0
        End If
        txteiva1.Text = iva_dev
    End Sub

    ''' <summary>
    ''' With True, the data fields become read-only and the save, cancel and combo controls are
    ''' disabled. With False, the fields become editable and those controls are enabled.
    ''' </summary>
    Private Sub Inv_bloqCotroles(falsep As Boolean, Optional nuevosC As Integer = 0)
        txtdescribe.ReadOnly = falsep
        txtdepartamento.ReadOnly = falsep
        txtgarantia.ReadOnly = falsep
        txtextras.ReadOnly = falsep
        txtprecio1.ReadOnly = falsep
        txtprecio2.ReadOnly = falsep
        txtprecio3.ReadOnly = falsep
        txtprecio4.ReadOnly = falsep
        txtmaxcomis.ReadOnly = falsep
        txtmaxdesc.ReadOnly = falsep
        txtcostfact.ReadOnly = falsep
        txtprcosto1.ReadOnly = falsep
        txtprcosto2.ReadOnly = falsep
        ' The percentage boxes are only ever locked here; unlocking them happens elsewhere,
        ' through the menu item for percentage cells.
        If falsep Then
            txtpr1.ReadOnly = falsep
            txtpr2.ReadOnly = falsep
            txtpr3.ReadOnly = falsep
            txtpr4.ReadOnly = falsep
            ' Inverts the flag so that the controls below are enabled exactly when the fields are
            ' editable.
            falsep = False
        Else
            falsep = True
        End If

        cmbmonedappal.Enabled = falsep
        cmdsalvar.Enabled = falsep
        GuardarToolStripMenuItem.Enabled = falsep
        CancelarToolStripMenuItem.Enabled = falsep
        cmdcancel.Enabled = falsep
        cmbiva.Enabled = falsep
        chkcomifull.Enabled = falsep
        DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = falsep
        lnldicelo.Visible = falsep
        frmThird.Enabled = falsep
    End Sub

    ''' <summary>
    ''' Focus is set in Shown because the form is not yet visible during Load.
    ''' </summary>
    Private Sub iServicios_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Runs the save menu item's Click handler, so the button and the menu share a single save
    ''' path.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        GuardarToolStripMenuItem.PerformClick()
    End Sub

End Class
