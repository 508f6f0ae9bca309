Imports System.Text
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes the loaded product's code in productos first. Only if that update succeeds does it
    ''' carry the change to movements, the matching files on disk, the linked combo, lot,
    ''' size/colour and pseudoprod rows, and branch sync. Every check and prompt before the update
    ''' can end the handler with nothing changed.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        ' cmdsalvar is enabled while the form is in edit mode, because Inv_bloqCotroles enables it
        ' together with the editable fields. The code therefore cannot be changed in the middle of
        ' an edit.
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If KeepLock = True Then
            MsgBox("¡No está autorizado para Editar el producto actual!", MsgBoxStyle.Exclamation, "No autorizado a Editar")
            Exit Sub
        End If
        'busco si la existencia comprometida, producida o apartada está en cero para poder modificar el código
        FindProduct(txtcode.Text)
        ' CDbl throws on a blank or non-numeric box, and there is no handler here. Or evaluates
        ' all three conditions, so any one of the three amounts above zero blocks the change.
        If CDbl(txtcomprometido.Text) > 0 Or CDbl(txtenproduce.Text) > 0 Or CDbl(txtapartadoe.Text) > 0 Then
            MsgBox("¡No puede modificar el codigo de este producto mientras la existencia esté: comprometida, apartada o en producción", MsgBoxStyle.Exclamation, "Inventarios")
            Exit Sub
        End If
        'Si el producto aún no está comprometido, produciendo o apartado, puede cambiarle el código.
        If RevisarInProduce(txtcode.Text) = True Then
            MsgBox("¡Este producto esta Incluido en una o más formulas de produccion, No puede cambiar su código!", MsgBoxStyle.Critical, "Producto vinculado a formula de produccion")
            Exit Sub
        End If
        ' This is evaluated before any update, while the combo tables still hold the old code. Its
        ' result later decides whether combosS.ccode2 is renamed.
        Dim CombIsCode1 As Boolean = RevisarinComb(txtcode.Text, "<> 4") '<> 4 = para revisar en las tres tablas de los combos
        ' The MsgBox result is stored in a String. The comparison with 7 below works through
        ' implicit conversion. The description shown is cut to 30 characters.
        Dim DaRespuesta As String = MsgBox("¿Desea Cambiar el codigo a este producto ?" & vbNewLine & "(" & txtcode.Text & ") , " & Strings.Left(txtdescribe.Text, 30) & "...", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar Código")
        ' 7 is the No result of a Yes/No box.
        If DaRespuesta = 7 Then Exit Sub
        ' HrespA is reset before Seguro, and Seguro must set it to True for the change to go on.
        ' Without the reset, a True left from an earlier call would let this one through.
        HrespA = False
        Seguro(43, "Producto, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        If HrespA = False Then Exit Sub
        Dim NuevoCod As String
        NuevoCod = InputBox("¡Introduzca un nuevo código!", "Cambio de código de producto")
        ' InputBox returns an empty string both on Cancel and on an empty entry, so both are
        ' rejected.
        If NuevoCod = vbNullString Then
            MsgBox("¡Codigo invalido!", MsgBoxStyle.Information, "Codigo incorrecto")
            Exit Sub
        End If
        If FindInvalidCharacters(NuevoCod) > 0 Then
            MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", MsgBoxStyle.Exclamation, "Código Incorrecto")
            Exit Sub
        End If
        ' Example: "ab.c'd" becomes "AB.C'D", then "AB.CD" once the quote is removed, then "AB,CD"
        ' once the dot is replaced.
        NuevoCod = Replace(Replace(Replace(Replace(NuevoCod.ToUpper, "'", ""), "/", ""), "\", ""), ".", ",")
        ' The code is cut to 15 characters and then trimmed. The SQL below applies the same Left
        ' and Trim again, which leaves the value unchanged.
        NuevoCod = Trim(Strings.Left(NuevoCod, 15))
        ' The old code is kept in Tag for every WHERE clause below. This is needed because
        ' FindProduct(NuevoCod) replaces txtcode.Text before the branch sync and the final clear.
        txtcode.Tag = txtcode.Text
        ' This update is the gate. If it fails, no other table or file is touched.
        If CrearVarios("update productos set pcode='" & Trim(Strings.Left(NuevoCod, 15)) & "' where pcode='" & txtcode.Tag & "'", 0) = True Then
            ' Only movement rows with mprser = 0 take the new code. All other movement rows keep
            ' the old one.
            CrearVarios("update moveproducts set mcode='" & Trim(Strings.Left(NuevoCod, 15)) & "' where mcode='" & txtcode.Tag & "' and mprser=0;", 0)
            ' All renames share one Try. An exception stops the remaining renames, but the
            ' database updates already made stay, and the handler continues after the message.
            Try
                ' txtcode.Text still holds the old code at this point. RenameFile takes only the
                ' new file name, so the file stays in the same folder.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x") = True Then
                    My.Computer.FileSystem.RenameFile(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x", NuevoCod & ".d3x")
                End If
                ' The loop adds 1 before each use. For a year Y in Main.LblFecaja, the eleven
                ' names tried therefore run from code & (Y-9) to code & (Y+1). If CDate fails, the
                ' error lands in the Catch above.
                Dim ThisYear As Integer = CInt(Val(CDate(Main.LblFecaja.Text).Year) - 10)
                For Va As Integer = 0 To 10
                    ThisYear += 1
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ThisYear & ".d3x") = True Then
                        My.Computer.FileSystem.RenameFile(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ThisYear & ".d3x", NuevoCod & ThisYear & ".d3x")
                    End If
                Next
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg") = True Then
                    My.Computer.FileSystem.RenameFile(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg", NuevoCod & ".jpg")
                End If
            Catch ex As Exception
                MsgBox("¡No se pudieron renombrar los archivos asociados al producto!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Modificar Código")
            End Try
            ' Type 1 is the case that ToolStripMenuItem2 treats as a composite. Its code is
            ' renamed in ccode1. Other types are renamed in ccode2 only when CombIsCode1 was True.
            If Val(DevTipoProdINT(cmbtipoA.Text)) = 1 Then
                'verificar si hay un codigo en comboS y renombrarlo
                CrearVarios("UPDATE combosS set ccode1='" & NuevoCod & "' where ccode1='" & txtcode.Tag & "';", 0)
            Else
                If CombIsCode1 = True Then CrearVarios("UPDATE combosS set ccode2='" & NuevoCod & "' where ccode2='" & txtcode.Tag & "';", 0)
            End If
            ' Lot rows are renamed only when the lot box is checked. Size/colour rows likewise
            ' depend on chktallas.
            If chklotes.CheckState = CheckState.Checked Then
                'verificar si hay un codigo en lotes y renombrarlo
                CrearVarios("UPDATE lotes set lpcode='" & NuevoCod & "' where lpcode='" & txtcode.Tag & "';", 0)
            End If
            If chktallas.CheckState = CheckState.Checked Then
                'verificar si hay un codigo en tallas y colores y renombrarlo
                CrearVarios("UPDATE tycolorfull set tcfcod='" & NuevoCod & "' where tcfcod='" & txtcode.Tag & "';", 0)
            End If
            ' pseudoprod is updated whatever the product's type or options.
            CrearVarios("UPDATE pseudoprod set pcodemain='" & NuevoCod & "' where pcodemain='" & txtcode.Tag & "';", 0)
            ' Reloading under the new code refreshes the form. From here on txtcode.Text is the
            ' new code and txtcode.Tag the old one.
            FindProduct(NuevoCod)
            MsgBox("¡Código Cambiado!", MsgBoxStyle.Information, "Producto Modificado")
            txtsearch.Clear()
            ' Only the productos statement, with the old code, is passed to
            ' EntornoSucursalPrepara. The other table updates are not passed on.
            If SucurYes = 1 Then
                EntornoSucursalPrepara(2, txtcode.Tag, "update productos set pcode='" & Trim(Strings.Left(NuevoCod, 15)) & "' where pcode='" & txtcode.Tag & "'", 0, False)
            End If
            txtcode.Tag = ""
        Else
            MsgBox("¡No se pudo cambiar el código!", MsgBoxStyle.Exclamation, "Imposible realizar")
        End If
    End Sub
    ''' <summary>
    ''' Releases the product's whole committed amount, but only when Get_ListProductosinPedidos
    ''' reports no orders holding it. A negative result is treated as a data error. A positive count
    ''' offers the list of orders instead.
    ''' </summary>
    Private Sub DescomprometerExistenciasDeEsteCodiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then
            MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia= 0")
            Exit Sub
        End If
        FindProduct(txtcode.Text)
        ' Nothing is done when nothing is committed. CDbl throws if the refreshed box is not
        ' numeric.
        If CDbl(txtcomprometido.Text) = 0 Then Exit Sub
        Dim bII As Integer = Get_ListProductosinPedidos(txtcode.Text, DevTipoProdINT(cmbtipoA.Text))
        Dim DaRespuesta As Short
        If bII < 0 Then
            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
        ElseIf bII = 0 Then
            DaRespuesta = MsgBox("¿Seguro que desea Descomprometer este producto?" & vbNewLine & txtcode.Text & " - " & Strings.Left(txtdescribe.Text, 70), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Corregir existencias")
            If DaRespuesta = vbNo Then Exit Sub
            HrespA = False
            Seguro(56, "")
            If HrespA = False Then Exit Sub
            Dim DevDESCOMMprometio As Integer
            'Descomprometio
            Dim xSAV1 As New Stock
            ' Type 1 goes through Des_Combos_Compromete, all others through
            ' Des_ComprometeProducts. Each receives the full committed amount. Only a return of 1
            ' counts as success, and the product is then reloaded to show the new amount.
            If Val(DevTipoProdINT(cmbtipoA.Text)) = 1 Then
                DevDESCOMMprometio = xSAV1.Des_Combos_Compromete(txtcode.Text, CDbl(txtcomprometido.Text), 0)
            Else
                DevDESCOMMprometio = xSAV1.Des_ComprometeProducts(txtcode.Text, CDbl(txtcomprometido.Text), 0)
            End If
            If DevDESCOMMprometio = 1 Then
                MsgBox("¡Modificación Satisfactoria!", MsgBoxStyle.Information, "Modificado= OK")
                FindProduct(txtcode.Text)
            Else
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
            End If
        Else
            ' bII is the count of orders or consignments holding the product. Releasing stock here
            ' is refused so each order can be returned on its own.
            MsgBox("¡Este producto aparece en comprometido mas " & bII & " veces, No es posible Descomprometer por este módulo, Abra los pedidos o Consignaciones existentes y devuelva los productos comprometidos", MsgBoxStyle.Exclamation, "Descomprometer producto")
            DaRespuesta = MsgBox("¿Desea ver en que pedidos se encuentra comprometido este producto?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Listado de pedidos vinculados")
            If DaRespuesta = vbNo Then Exit Sub
            Dim GListaped As String = EListadoProductsInPedidos(txtcode.Text, DevTipoProdINT(cmbtipoA.Text))
            MsgBox("Producto comprometido en " & bII & " Pedidos" & vbNewLine & GListaped, MsgBoxStyle.Exclamation, "Listado Copiado en el portapapeles")
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the image existed and was deleted. A missing file and a failed delete
    ''' both return False, so callers cannot tell the two apart.
    ''' </summary>
    Private Function EliminarImagen() As Boolean
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg") = True Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg")
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The prompt appears only when the image exists. If EliminarImagen returns False, no message
    ''' is shown.
    ''' </summary>
    Private Sub DesaspciarImagenDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesaspciarImagenDeProductoToolStripMenuItem.Click
        If txtcode.Text = "" Then Exit Sub
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg") = True Then
            Dim respuesta As Short = MsgBox("¿Desea eliminar la Imagen Asociada al Producto: " & txtcode.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Imagen")
            If respuesta = vbNo Then Exit Sub
            If EliminarImagen() = True Then
                MsgBox("¡Imagen Eliminada satisfactoriamente!", MsgBoxStyle.Information, "Eliminar Imagen Asociada")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only while a new product is being created, that is with cmdsalvar enabled and Esnuevo =
    ''' 1. Nimagenfile is a "|"-separated record. Fields 0 to 37 and 46 to 49 are used and 38 to 45
    ''' are skipped. The record therefore needs at least 50 fields, or indexing throws with no
    ''' handler.
    ''' </summary>
    Private Sub DuplicarImagenDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicarImagenDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled And Esnuevo = 1 Then
            If Nimagenfile.Length = 0 Then
                MsgBox("¡No hay Data anterior para Duplicar!", MsgBoxStyle.Exclamation, "Sin Data Anterior")
            Else
                ' A non-blank description blocks copying, so text already typed is not
                ' overwritten.
                If txtdescribe.Text <> "" Then
                    MsgBox("¡Ya Existen datos de descripción!" & vbNewLine & "Borre la descripción para poder Traer los datos Previos", MsgBoxStyle.Exclamation, "Duplicar Datos (producto Anterior)")
                    Exit Sub
                End If
                MsgBox("¡Recuerde Modificar La Descripción Para evitar valores Duplicados!", MsgBoxStyle.Information, "Duplicar Datos")
                Dim Obvar1() As String
                Obvar1 = Strings.Split(Nimagenfile.ToString, "|")
                txtdescribe.Text = Obvar1(0)
                txtiddep.Text = Obvar1(1)
                txtdepartamento.Text = Obvar1(2)
                txtidsublinea.Text = Obvar1(3)
                TxtsubDepartamento.Text = Obvar1(4)
                txtidmarca.Text = Obvar1(5)
                txtmarca.Text = Obvar1(6)
                txtidprovee.Text = Obvar1(7)
                txtprovee.Text = Obvar1(8)
                txtgarantia.Text = Obvar1(9)
                txtextras.Text = Obvar1(10)
                txtclasificacion.Text = Obvar1(11)
                lblCostoOtrMoney.Text = Obvar1(12)
                txtprecio1.Text = Obvar1(13)
                txtpr1.Text = Obvar1(14)
                txtprecio2.Text = Obvar1(15)
                txtpr2.Text = Obvar1(16)
                txtprecio3.Text = Obvar1(17)
                txtpr3.Text = Obvar1(18)
                txtprecio4.Text = Obvar1(19)
                txtpr4.Text = Obvar1(20)
                txtprecio5.Text = Obvar1(21)
                txtpr5.Text = Obvar1(22)
                txt2mas.Text = Obvar1(23)
                txt3mas.Text = Obvar1(24)
                txtagotado.Text = Obvar1(25)
                cmbuni.Text = Obvar1(26)
                cmbiva.Text = Obvar1(27)
                ' Val of field 28 becomes the CheckState: 0 unchecked, 1 checked, 2 indeterminate.
                chkrestringe.CheckState = CInt(Val(Obvar1(28)))
                txtpzmax.Text = Obvar1(29)
                txtmaxdesc.Text = Obvar1(30)
                txtmaxcomis.Text = Obvar1(31)
                ' Fields 32 to 34 fall back to 0 when not numeric so the CDbl calls below cannot
                ' throw. Field 46 has no such guard, while Val on fields 47 and 49 yields 0 for
                ' text.
                If IsNumeric(Obvar1(32)) = False Then Obvar1(32) = 0
                If IsNumeric(Obvar1(33)) = False Then Obvar1(33) = 0
                If IsNumeric(Obvar1(34)) = False Then Obvar1(34) = 0
                txtcostfact.Text = CDbl(Obvar1(32))
                txtprcosto1.Text = CDbl(Obvar1(33))
                txtprcosto2.Text = CDbl(Obvar1(34))
                cmbempaque.Text = Obvar1(35)
                cmbqtyempaque.Text = Obvar1(36)
                ' Field 37 is a currency id, turned into its display name by DevMonedaSTR.
                cmbmonedappal.Text = DevMonedaSTR(CInt(Val(Obvar1(37))))
                txtlitros.Text = CDbl(Obvar1(46))
                txtgrado.Text = Val(Obvar1(47))
                txtespecie.Text = Obvar1(48)
                txtidsublineaA.Text = Val(Obvar1(49))
                ' Runs only after every price and cost box is filled, since the recalculation
                ' works on those values.
                CalcularVmonedas()
                txtdescribe.Focus()
            End If
        Else
            MsgBox("¡Función para duplicar los datos de un producto existente, En uno nuevo!", MsgBoxStyle.Exclamation, "Solo Disponibe al Crear")
        End If
    End Sub
    ''' <summary>
    ''' The menu item's own text stores the state. The exact string "Desbloquear campo de Porcentaje
    ''' de Ganancia" makes the margin boxes editable and the prices read-only. Any other text does
    ''' the reverse, so editing that string breaks the toggle.
    ''' </summary>
    Private Sub DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia" Then
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
            txtpr3.ReadOnly = False
            txtpr4.ReadOnly = False
            txtpr5.ReadOnly = False
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            txtprecio3.ReadOnly = True
            txtprecio4.ReadOnly = True
            txtprecio5.ReadOnly = True
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de de Precios de venta"
            ' The hint label is switched together with the menu text so it always names the field
            ' the next toggle will unlock.
            lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Precio de Venta"
        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtpr3.ReadOnly = True
            txtpr4.ReadOnly = True
            txtpr5.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            txtprecio3.ReadOnly = False
            txtprecio4.ReadOnly = False
            txtprecio5.ReadOnly = False
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia"
            lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Porcentaje de Ganancia"
        End If
    End Sub
    ''' <summary>
    ''' Opens the combo editor only for a type 1 product that has no committed units. Both other
    ''' branches show the same "not composite" message.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        If KeepLock = True Then
            MsgBox("¡No está autorizado para Editar el producto actual!", MsgBoxStyle.Exclamation, "No autorizado a Editar")
            Exit Sub
        End If
        If Val(DevTipoProdINT(cmbtipoA.Text)) = 1 Then
            ' This reads the committed amount from the last load. Unlike the code change above,
            ' FindProduct is not called again first.
            If CDbl(txtcomprometido.Text) > 0 Then
                MsgBox("¡El producto " & txtcode.Text & ", Tiene articulos comprometidos actualmente!", MsgBoxStyle.Critical, "Producto comprometido")
            Else
                With frmcombo
                    ' The combo form is initialised with code, description, both costs and
                    ' currency id before it is shown modally.
                    .IniciarlosCombos(txtcode.Text, txtdescribe.Text, 0, CDbl(txtprcosto1.Text), CDbl(txtprcosto2.Text), DevMonedaID(cmbmonedappal.Text))
                    .btnsearch.Focus()
                    .ShowDialog()
                End With
            End If
        ElseIf Val(DevTipoProdINT(cmbtipoA.Text)) = 2 Then
            MsgBox("¡Este producto No es Compuesto!", MsgBoxStyle.Exclamation, "Productos Compuestos")
        Else
            MsgBox("¡Este producto No es Compuesto!", MsgBoxStyle.Exclamation, "Productos Compuestos")
        End If
    End Sub
    ''' <summary>
    ''' Nothing is created here. The user is sent to the search box, where entering a code starts
    ''' creation. Nothing happens while an edit is open.
    ''' </summary>
    Private Sub NuevoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        MsgBox("¡Escriba el Código del Producto a Crear en el Campo de Busqueda y Pulse Enter!", MsgBoxStyle.Information, "Crear Producto Nuevo")
        txtsearch.Focus()
    End Sub
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' The button reuses the menu handler, so both entry points go through the same edit-mode
        ' check.
        NuevoToolStripMenuItem.PerformClick()
    End Sub
End Class
