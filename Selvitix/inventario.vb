' Handlers for the product inventory form: key filters for deposit quantity fields 4 to 10, form
' setup, price conversion between the product's currency and the base currency, and menu actions
' for images, search, stock entry, serials and reports. The deposit handlers share one rule set,
' which depends on the unit chosen in cmbuni and sends Enter on to the next deposit field. Most
' menu actions do nothing while cmdsalvar is enabled or txtcode is empty, so they act only on a
' product that is loaded and not being edited. Nomodificar sets the shared KeepLock flag during
' Load, and the stock entry action checks it later.
Imports MySql.Data.MySqlClient
Imports System.Security.AccessControl
Imports System.Text
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    '-----------------------Deposito-------------------------

    Private Sub Txtdeposito4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito4.KeyPress
        ' When the unit equals the first entry from ModMain.DevUniMedidaStr, only digits,
        ' backspace (8) and Enter (13) are allowed, so no decimal separator can be typed. For
        ' example "7" is kept and "." is blanked.
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    ' Setting KeyChar to Nothing blanks the key so the text box does not insert
                    ' it.
                    e.KeyChar = Nothing
            End Select
        Else

            ' For any other unit, a typed period or comma is first passed through
            ' ModMain.Cambiadecimales, and its result is used as a character code. The filter
            ' below then accepts the converted character if it is a period or comma.
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                ' Digits, backspace, Enter and both decimal separators are allowed here. The
                ' filter checks only single characters, so it does not stop a second separator
                ' being typed.
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
        ' Enter is checked after filtering, so it survives in both branches and moves focus along
        ' the chain 4 to 5 to 6 to 7 to 8 to 9 to 10.
        If e.KeyChar = Chr(13) Then txtdeposito5.Focus()
    End Sub

    ''' <summary>
    ''' Same filter as deposit 4; Enter moves on to deposit 6.
    ''' </summary>
    Private Sub Txtdeposito5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito5.KeyPress
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Nothing
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
        If e.KeyChar = Chr(13) Then txtdeposito6.Focus()
    End Sub

    ''' <summary>
    ''' Same filter; Enter moves on to deposit 7.
    ''' </summary>
    Private Sub Txtdeposito6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito6.KeyPress
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Nothing
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
        If e.KeyChar = Chr(13) Then txtDeposito7.Focus()
    End Sub

    ''' <summary>
    ''' Same filter; Enter moves on to deposit 8.
    ''' </summary>
    Private Sub Txtdeposito7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito7.KeyPress
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Nothing
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
        If e.KeyChar = Chr(13) Then txtDeposito8.Focus()
    End Sub

    ''' <summary>
    ''' Same filter; Enter moves on to deposit 9.
    ''' </summary>
    Private Sub Txtdeposito8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito8.KeyPress
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Nothing
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
        If e.KeyChar = Chr(13) Then txtDeposito9.Focus()
    End Sub

    ''' <summary>
    ''' Same filter; Enter moves on to deposit 10.
    ''' </summary>
    Private Sub Txtdeposito9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito9.KeyPress
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Nothing
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
        If e.KeyChar = Chr(13) Then Txtdeposito10.Focus()
    End Sub

    ''' <summary>
    ''' Last field of the chain: same filter, but Enter has no next field to move to.
    ''' </summary>
    Private Sub Txtdeposito10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito10.KeyPress
        If cmbuni.Text = ModMain.DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Nothing
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", Chr(8), ",", Chr(13), "."
                Case Else
                    e.KeyChar = Nothing
            End Select
        End If
    End Sub

    Private Sub invent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies the shared theme color from ModMain to the header panel, a set of labels and the
        ' code box.
        Panel2.BackColor = ModMain.MyColorDordaBex
        Label96.BackColor = ModMain.MyColorDordaBex
        Label61.BackColor = ModMain.MyColorDordaBex
        Label113.BackColor = ModMain.MyColorDordaBex
        Label122.BackColor = ModMain.MyColorDordaBex
        Label34.BackColor = ModMain.MyColorDordaBex
        txtcode.BackColor = ModMain.MyColorDordaBex
        Label114.BackColor = ModMain.MyColorDordaBex
        Label56.BackColor = ModMain.MyColorDordaBex
        Label59.BackColor = ModMain.MyColorDordaBex
        Label93.BackColor = ModMain.MyColorDordaBex
        Label15.BackColor = ModMain.MyColorDordaBex
        '   Default values goes here
        Label12.Text = ModMain.IVApais.ToString
        Label13.Text = "Formuala P. Costo: Costo Factura + Costos Directos + Otros Costos=  Costo Full"

        ' The sale price formula text and the tax label change depending on whether ModMain.YesIva
        ' says tax is included in the price.
        If ModMain.YesIva Then
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia +  " & ModMain.IVApais.ToString & "= Precio de Venta"
            lblpciva.Text = ModMain.IVApais.ToString & " Incluido en Precio"
        Else
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia= Precio de Venta"
            lblpciva.Text = ModMain.IVApais.ToString & " No Incluido en Precio"
        End If
        lblenfact.Text = ModMain.Mone.ToString
        ListarTodas()

        ' lblcrearaqui holding 1 marks a new product. The combos are then filled with defaults:
        ' the first unit, type and currency from the ModMain lists, "N/A" packaging, quantity 1
        ' and no picture. Focus then goes to the description on the first tab.
        If lblcrearaqui.Text = 1 Then
            cmbuni.Text = ModMain.DevUniMedidaStr(0)
            cmbempaque.Text = "N/A"
            cmbqtyempaque.Text = 1
            cmbtipoA.Text = ModMain.DevTipoProdSTR(0)
            cmbmonedappal.Text = ModMain.DevMonedaSTR(0)
            pbpicture.Image = Nothing
            LlamalistaSTR()
            TabControl1.SelectTab(0)
            txtdescribe.Focus()
        End If

        ' Runs after the defaults so the currency labels and converted prices use the currency now
        ' in cmbmonedappal.
        CalcularVmonedas()
        Me.Location = New Point(10, 10)

        ' The scale update menu item is shown only when ModMain.hCodiBool is set.
        If Not ModMain.hCodiBool Then
            ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Visible = False
        End If

        If ModMain.ManejaLicores Then
            DesbloqLiquours(True)
        End If

        ' Permission codes 1000 and 1002 from ModMain.LimitarUsuarios decide whether TabControl2
        ' is visible and whether the product may be edited (through KeepLock).
        Nomostrar(ModMain.LimitarUsuarios(1000))
        Nomodificar(ModMain.LimitarUsuarios(1002))
        Label8.Text = "Garantía"
        ' The label stays "Garantía" unless ModMain.GarantiaCampo gives a non-empty custom
        ' caption.
        If ModMain.GarantiaCampo.ToString <> "" Then
            Label8.Text = ModMain.GarantiaCampo.ToString
        End If
        InicializarReporteBusqueda()
    End Sub

    Private Sub Nomostrar(ByVal truep As Boolean)
        TabControl2.Visible = truep
    End Sub

    Private Sub Nomodificar(ByVal truep As Boolean)
        ' KeepLock is the reverse of the permission: a user without permission 1002 gets KeepLock
        ' = True, which blocks the stock entry action.
        If truep Then
            KeepLock = False
        Else
            KeepLock = True
        End If
    End Sub
    Private Sub cmdgarantia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdgarantia.Click
        txtgarantia.Focus()
        ' Opens the supplier form as a modal dialog with lblaccion set to 2, unless
        ' ModMain.FormIsOpenYet reports it is already open; then only a warning is shown.
        If ModMain.FormIsOpenYet("proveedor") Then
            MsgBox("Ya esta abierto el modulo de proveedores", MsgBoxStyle.Exclamation,
            "Provedores abierto")
        Else
            proveedor.lblaccion.Text = 2
            proveedor.ShowDialog()
        End If
    End Sub
    Private Sub CambialoAntes()
        ' Rebuilds the cost and five price text boxes from the values stored in their Tag
        ' properties. It runs only when the cost Tag is numeric; the price Tags are not checked.
        If IsNumeric(txtcostfact.Tag) Then
            Dim Maned As Integer
            Maned = ModMain.DevMonedaID(cmbmonedappal.Text)

            Dim DevCostoA As Double
            Dim Dev1 As Double
            Dim Dev2 As Double
            Dim Dev3 As Double
            Dim Dev4 As Double
            Dim Dev5 As Double

            Try
                ' Currency id 0 uses the stored values unchanged. Any other currency converts each
                ' value with PriceInDifMoneyDownS, using that currency's internal exchange rate.
                If Maned = 0 Then
                    DevCostoA = txtcostfact.Tag
                    Dev1 = txtprecio1.Tag
                    Dev2 = txtprecio2.Tag
                    Dev3 = txtprecio3.Tag
                    Dev4 = txtprecio4.Tag
                    Dev5 = txtprecio5.Tag
                Else
                    DevCostoA = ModMain.PriceInDifMoneyDownS(txtcostfact.Tag, ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Maned)))
                    Dev1 = ModMain.PriceInDifMoneyDownS(txtprecio1.Tag, ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Maned)))
                    Dev2 = ModMain.PriceInDifMoneyDownS(txtprecio2.Tag, ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Maned)))
                    Dev3 = ModMain.PriceInDifMoneyDownS(txtprecio3.Tag, ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Maned)))
                    Dev4 = ModMain.PriceInDifMoneyDownS(txtprecio4.Tag, ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Maned)))
                    Dev5 = ModMain.PriceInDifMoneyDownS(txtprecio5.Tag, ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Maned)))
                End If

                ' All conversions finish before any box is written. If any Tag fails to convert,
                ' the Catch below leaves all six boxes as they were.
                txtcostfact.Text = DevCostoA
                txtprecio1.Text = Dev1
                txtprecio2.Text = Dev2
                txtprecio3.Text = Dev3
                txtprecio4.Text = Dev4
                txtprecio5.Text = Dev5

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sets the currency captions and shows the cost, full cost and five prices converted to the
    ''' base currency (ModMain.Mone). Labels for values typed in the product's currency show that
    ''' currency's name; labels for converted values show the base currency.
    ''' </summary>
    Public Sub CalcularVmonedas()
        Dim Monedinerp As Integer
        Dim Monedinertext As String
        Monedinerp = ModMain.DevMonedaID(cmbmonedappal.Text)
        Monedinertext = ModMain.Mone.ToString
        Monedinertext = ModMain.DevMonedaSTR(Monedinerp)

        lblenfact.Text = Monedinertext
        Label57.Text = Monedinertext
        lblcfor.Text = ModMain.Mone.ToString
        Label112.Text = ModMain.Mone.ToString
        Label73.Text = Monedinertext
        Label75.Text = Monedinertext
        Label76.Text = Monedinertext
        Label83.Text = Monedinertext
        Label86.Text = Monedinertext
        Label118.Text = Monedinertext
        Label100.Text = ModMain.Mone.ToString
        Label99.Text = ModMain.Mone.ToString
        Label98.Text = ModMain.Mone.ToString
        Label97.Text = ModMain.Mone.ToString
        Label95.Text = ModMain.Mone.ToString

        Dim precio1 As Double
        Dim precio2 As Double
        Dim precio3 As Double
        Dim precio4 As Double
        Dim precio5 As Double
        Dim preciot As Double
        Dim temobt As Double


        Dim Bcambiopar As Double
        ' The exchange rate normally comes from the currency table for the product's currency.
        Bcambiopar = ModMain.DevMonedaValorcambioInternaDBL(ModMain.DevMonedaSTR(Monedinerp))

        Dim Settemobs As Double
        Settemobs = lblvtasalocal.Text
        ' When per-product rates are enabled (ModMain.SiTasaCambioxprod) and lblvtasalocal holds a
        ' positive rate, that product rate replaces the table rate.
        If ModMain.SiTasaCambioxprod And Settemobs > 0 Then
            Bcambiopar = Settemobs
        End If

        ' Each field is converted only if numeric. A blank or non-numeric field leaves its
        ' variable at 0, so its label shows a formatted zero rather than an error.
        If IsNumeric((txtcostfact.Text)) Then preciot = ModMain.PriceInDifMoneyUPS(txtcostfact.Text, Bcambiopar)
        If IsNumeric((lblCostoOtrMoney.Text)) Then temobt = ModMain.PriceInDifMoneyUPS(lblCostoOtrMoney.Text, Bcambiopar)
        If IsNumeric(txtprecio1.Text) Then precio1 = ModMain.PriceInDifMoneyUPS(txtprecio1.Text, Bcambiopar)
        If IsNumeric(txtprecio2.Text) Then precio2 = ModMain.PriceInDifMoneyUPS(txtprecio2.Text, Bcambiopar)
        If IsNumeric(txtprecio3.Text) Then precio3 = ModMain.PriceInDifMoneyUPS(txtprecio3.Text, Bcambiopar)
        If IsNumeric(txtprecio4.Text) Then precio4 = ModMain.PriceInDifMoneyUPS(txtprecio4.Text, Bcambiopar)
        If IsNumeric(txtprecio5.Text) Then precio5 = ModMain.PriceInDifMoneyUPS(txtprecio5.Text, Bcambiopar)

        lblpcosto1.Text = ModMain.My_Formati(preciot, ModMain.DecTot, 1)

        lblcostofullMain.Text = ModMain.My_Formati(temobt, ModMain.DecTot, 1)

        lblpreciop1.Text = ModMain.My_Formati(precio1, ModMain.DecTot, 1)
        lblpreciop2.Text = ModMain.My_Formati(precio2, ModMain.DecTot, 1)
        lblpreciop3.Text = ModMain.My_Formati(precio3, ModMain.DecTot, 1)
        lblpreciop4.Text = ModMain.My_Formati(precio4, ModMain.DecTot, 1)
        lblpreciop5.Text = ModMain.My_Formati(precio5, ModMain.DecTot, 1)

        ' The rate actually used, table or per-product, is shown so the user can see the basis of
        ' the converted figures.
        lblbcambio.Text = ModMain.My_Formati(Bcambiopar, ModMain.DecTot, 1)

    End Sub

    Private Sub InsertarImagenDeProductoToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertarImagenDeProductoToolStripMenuItem1.Click
        ' Images can be attached only to a saved product that is not being edited and has a code.
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub

        Dim saveFileDialog2 As New OpenFileDialog()
        saveFileDialog2.Title = "Seleccionar Imagen como logotipo ... "
        saveFileDialog2.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            If saveFileDialog2.ShowDialog() = DialogResult.OK Then
                'Creando pictura 400 x 400; desde el FileName  inserta en \data y da el nombre del codigo
                If ModMain.CambiarImagePr(saveFileDialog2.FileName(), 400, 400, ModMain.RutaMain.ToString & ModMain.EmpFolder & "Data\" & txtcode.Text & ".jpg") Then
                    pbpicture.Image = ModMain.ReturnImage(txtcode.Text, ModMain.RutaMain.ToString & ModMain.EmpFolder & "Data\", ".jpg")
                    MsgBox("¡Imagen asociada a producto satisfactoriamente!", MsgBoxStyle.Information, "Imagen Asociada")
                Else
                    MsgBox("¡No se puede asociar esta imagen al producto " + txtcode.Text + "!", MsgBoxStyle.Exclamation, "Imagen de producto")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BuscarPorListadoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        ' The Tag value "28" and lblllamada "Inventario" identify this form as the caller. The
        ' search form opens non-modally as an MDI child of Main.
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Inventario"
        Busqueda.tLadd.Enabled = True
        Busqueda.MdiParent = Main
        Busqueda.Show()
    End Sub

    Private Sub EntradaDeProToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntradaDeProToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then
            MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia= 0")
            Exit Sub
        End If

        ' Besides a loaded, unedited product, stock entry needs edit rights (KeepLock False) and a
        ' product type whose id is not 1, which the message calls a composite product.
        If KeepLock Then
            MsgBox("¡No está autorizado para Editar el producto actual!", MsgBoxStyle.Exclamation, "No autorizado a Editar")
            Exit Sub
        End If

        If (Val(ModMain.DevTipoProdINT(cmbtipoA.Text))) = 1 Then
            MsgBox("¡No Puede añadir existencias a un Producto Compuesto!", MsgBoxStyle.Exclamation, "Producto Compuesto")
            Exit Sub
        End If


        ' Reloads the current product before the warning and confirmation, so the values passed to
        ' Entradasinv below come from the stored record.
        FindProduct(txtcode.Text)
        MsgBox("¡Dar entrada de productos por este modulo puede afectar la relación de Entradas!", MsgBoxStyle.Critical, "Entrada de productos")

        Dim Mensaje As Short

        ' The prompt shows the code and at most the first 70 characters of the description.
        Mensaje = MsgBox("¿Seguro que desea dar entrada al producto" + vbCrLf + txtcode.Text + " " & Strings.Left(txtdescribe.Text, 70), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Entrada de existencia")
        If Mensaje = vbNo Then Exit Sub

        ' ModMain.Seguro with code 19 sets HrespA; entry goes ahead only when it comes back True.
        ModMain.Seguro(19, "") ''DETECTA CLAVE
        If Not HrespA Then Exit Sub

        ' tlentradas.Tag is cleared before the modal entry dialog. The dialog can set it to "1" to
        ' chain into the lot editor or "2" to chain into the color editor once it closes.
        tlentradas.Tag = ""
        Entradasinv.PrepararTodo(txtcode.Text, cmbuni.Text, lblcostofullMain.Text, txtprecio1.Text, cmbmonedappal.Text, txtdescribe.Text)
        Entradasinv.ShowDialog()

        If tlentradas.Tag = "1" Then 'volvió y querer EBILI.
            EditarInformaciónDeLotesDeInventarioToolStripMenuItem.PerformClick()
        End If
        If tlentradas.Tag = "2" Then 'volvió y querer EBILI.
            editarcoloresMenu.PerformClick()
        End If
        ' Cleared again so a value left by this run cannot trigger a chained editor next time.
        tlentradas.Tag = ""

    End Sub

    Private Sub AgregarSerialesToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgregarSerialesToolStripMenuItem.Click

        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub

        ' Serials need the global switch ModMain.SerIn and the product's serial checkbox. Both are
        ' checked before any stock total is read.
        If Not ModMain.SerIn Then
            MsgBox("¡Esta función esta deshabilitada!", MsgBoxStyle.Information, "Agregar seriales")
            Exit Sub
        End If

        If Chkserial.CheckState = CheckState.Unchecked Then
            MsgBox("¡El producto actual no permite seriales!", MsgBoxStyle.Critical, "Agregar seriales")
            Exit Sub
        End If

        If Not IsNumeric(txtexistencia.Text) Then Exit Sub
        Dim suma As Double
        ' The serial count is the main stock plus all ten deposits. For example stock 3, deposit1
        ' 2 and the rest 0 give 5 serial slots; a total of 0 or less ends here.
        suma = CDbl(txtexistencia.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito2.Text) + CDbl(txtdeposito3.Text) + CDbl(txtdeposito4.Text) + CDbl(txtdeposito5.Text) + CDbl(txtdeposito6.Text) + CDbl(txtdeposito7.Text) + CDbl(txtdeposito8.Text) + CDbl(txtdeposito9.Text) + CDbl(txtdeposito10.Text)
        If suma <= 0 Then Exit Sub

        Seriales.lblcuantoss.Text = suma
        Seriales.lblwho.Text = txtcode.Text


        Dim Cadena0 As New StringBuilder
        Try
            ' Reads the product's serial file "_<code>.dat" from the Data folder using file number
            ' 1. The file is closed in both paths so the number is released.
            FileOpen(1, ModMain.RutaMain.ToString & ModMain.EmpFolder & "Data\" & "_" & txtcode.Text & ".dat", OpenMode.Input, OpenAccess.Default)


            Do Until EOF(1)
                ' The builder is reset on each line, so only the file's last line reaches
                ' Seriales.Aserial. If the file is missing or unreadable, an empty string is
                ' passed.
                Cadena0.Length = 0
                Cadena0.Append(Mid$(LineInput(1), 1))
            Loop
            FileClose(1)

        Catch ex As Exception
            FileClose(1)
        End Try

        Seriales.Aserial(Trim(Cadena0.ToString))
        Cadena0.Length = 0

        Seriales.Text = "Incluir Seriales"
        Seriales.ShowDialog()

    End Sub


    Private Sub InformeDeCostoDeInventarioToolStripMenuItem_Click(
                sender As Object,
                e As EventArgs) Handles InformeDeCostoDeInventarioToolStripMenuItem.Click
        ' ReporteGerencialInventarioAll and then the report builder both receive the filter
        ' "Itempo". The web viewer is shown only when both succeed. The failure message appears
        ' only when the first step fails; a failing second step shows nothing.
        If Not Legaliza() Then Exit Sub

        If cmdsalvar.Enabled Then Exit Sub
        Dim filtroSolicitado As String = "Itempo"

        If ReporteGerencialInventarioAll(filtroSolicitado) Then
            Dim reporteGeneral As New ReportsAll

            If reporteGeneral.Rep_GerencialInventarioAll(filtroSolicitado) Then
                web1.MdiParent = Main
                web1.Show()
            End If
        Else
            MsgBox("¡No se pudo preparar el Informe solicitado!", MsgBoxStyle.Exclamation, "Informe no Preparado")
        End If
    End Sub


    Private Sub InformeGerencialValorizadoDeInventarioToolStripMenuItem_Click(
                 sender As Object,
                 e As EventArgs) Handles InformeGerencialValorizadoDeInventarioToolStripMenuItem.Click
        If Not Legaliza() Then Exit Sub

        If cmdsalvar.Enabled Then Exit Sub

        Dim repgeneral As New ReportsAll

        ' Opens the valorized inventory report in Lreports as an MDI child, with Label1 set to
        ' "35" and a title, after Rep_GerencialValorizadoInventarAll succeeds.
        If repgeneral.Rep_GerencialValorizadoInventarAll Then

            Lreports.lbltitulor.Text = "Informe Gerencial de Inventario Valorizado"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "35"
            Lreports.Show()

        Else
            MsgBox("¡No se pudo preparar el Informe solicitado!", MsgBoxStyle.Exclamation, "Informe no Preparado")
        End If

    End Sub

    Private Sub invent_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the search box gets focus even when Load has just focused the
        ' description for a new product.
        txtsearch.Focus()
    End Sub

End Class
