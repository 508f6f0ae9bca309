' Manages the service record on the iServicios form: saving, deleting, and live editing of its
' four prices and percentages. The save handler checks the required fields and turns non-numeric
' amounts into zero. When esnuevo is 1 it creates the record through CrearServicioNuevo; otherwise
' it builds an UPDATE on servicios and runs it through CrearVarios. Either way it may repeat the
' change in linked branches when SucurYes is 1, and it reloads the record with FindServicio. The
' price and percentage boxes share one keystroke filter, recalculate through CalculoPreciosVenta
' only while focused, and chain focus on Enter toward cmbiva.
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    Private Sub GuardarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GuardarToolStripMenuItem.Click
        'veriricar si estan los datos minimos para crear el producto        
        If txtcode.Text = "" Then
            MsgBox("¡Falta el codigo del Servicio a crear!", vbOKOnly + vbExclamation, "Error en campo")
            Exit Sub
        End If
        If txtdescribe.Text = "" Then
            MsgBox("¡Falta la Descripción del Servicio a crear!", vbOKOnly + vbExclamation, "Error en campo")
            txtdescribe.Focus()
            Exit Sub
        End If
        ' Cleaning runs only after both required texts pass, and the description is upper-cased
        ' before it is cleaned.
        txtcode.Text = LimpiarCaracterStrangeSTR(txtcode.Text)
        txtdescribe.Text = LimpiarCaracterStrangeSTR(txtdescribe.Text.ToUpper)
        If cmbiva.Text = "" Then
            MsgBox("¡Debe especificar el Impuesto de este Servicio!", vbOKOnly + vbExclamation, "Error en campo")
            cmbiva.Focus()
            Exit Sub
        End If
        ' A blank department is saved as SERVICIO rather than rejected.
        If txtdepartamento.Text = "" Then txtdepartamento.Text = "SERVICIO"
        ' Non-numeric entries become 0 so the CDbl calls in the comparisons and the save below
        ' do not throw on these fields.
        If Not IsNumeric(txtpr1.Text) Then txtpr1.Text = 0
        If Not IsNumeric(txtpr2.Text) Then txtpr2.Text = 0
        If Not IsNumeric(txtpr3.Text) Then txtpr3.Text = 0
        If Not IsNumeric(txtpr4.Text) Then txtpr4.Text = 0
        If Not IsNumeric(txtmaxcomis.Text) Then txtmaxcomis.Text = 0
        If Not IsNumeric(txtmaxdesc.Text) Then txtmaxdesc.Text = 0
        If Not IsNumeric(lblCostoOtrMoney.Text) Then lblCostoOtrMoney.Text = 0
        If Not IsNumeric(lblcostohistoric.Text) Then lblcostohistoric.Text = 0
        If Not IsNumeric(txtcostfact.Text) Then txtcostfact.Text = 0
        If Not IsNumeric(txtprcosto1.Text) Then txtprcosto1.Text = 0
        If Not IsNumeric(txtprcosto2.Text) Then txtprcosto2.Text = 0
        If Not IsNumeric(txtprecio1.Text) Then txtprecio1.Text = 0
        If Not IsNumeric(txtprecio2.Text) Then txtprecio2.Text = 0
        If Not IsNumeric(txtprecio3.Text) Then txtprecio3.Text = 0
        If Not IsNumeric(txtprecio4.Text) Then txtprecio4.Text = 0
        'ahora verificar que el precio no sea menor al costo 
        If CDbl(lblpreciop1.Text) < CDbl(lblcostofullMain.Text) Or CDbl(lblpreciop2.Text) > 0 And CDbl(lblpreciop2.Text) < CDbl(lblcostofullMain.Text) Or CDbl(lblpreciop3.Text) > 0 And CDbl(lblpreciop3.Text) < CDbl(lblcostofullMain.Text) Or CDbl(lblpreciop4.Text) > 0 And CDbl(lblpreciop4.Text) < CDbl(lblcostofullMain.Text) Then
            MsgBox("¡Existe algún precio de venta inferior al precio de costo!", vbCritical + vbOKOnly, "Control de Perdidas")
        End If
        ' Values above 99 are refused, so 99 is the highest commission or discount accepted, and
        ' 99.5 is rejected.
        If CDbl(txtmaxcomis.Text) > 99 Then
            MsgBox("¡No puede colocar una Comisión Superior al 100 %", vbExclamation + vbOKOnly, "Valores erroneos")
            txtmaxcomis.Focus()
        ElseIf CDbl(txtmaxdesc.Text) > 99 Then
            MsgBox("¡No puede colocar un Descuento Superior al 100 %", vbExclamation + vbOKOnly, "Valores erroneos")
            txtmaxdesc.Focus()
        ElseIf chkcomifull.CheckState = 1 And CDbl(txtmaxcomis.Text) = 0 Then
            MsgBox("¡Debe definir un porcentaje de comisión valido para permitir comisiones independientes", vbExclamation + vbOKOnly, "Valores erroneos")
            txtmaxcomis.Focus()
        Else
            ' Without a kept third party, the ID and name are cleared so the save writes
            ' third-party ID 0.
            If chkKeepThird.Checked = False Then
                lblidTerceros.Text = 0
                lblnameCustomer.Text = ""
            Else
                ' Val gives 0 for blank or non-numeric text, so a missing customer ID stops the
                ' save here.
                If Val(lblidTerceros.Text) = 0 Then
                    MsgBox("¡Debe definir el ID del Cliente que fungura como Tercero de forma automatica", vbExclamation + vbOKOnly, "Falta el Nombre del tercero")
                    Exit Sub
                End If
            End If
            ' esnuevo is set outside this method; 1 means the code is not yet in the table and a
            ' record must be created.
            If esnuevo = 1 Then
                lblcostohistoric.Text = 0
                ' Success is a return value of 1. Any other value shows the error and exits with
                ' the controls still editable, because Inv_bloqCotroles is not reached.
                If CrearServicioNuevo(0, txtcode.Text, txtdescribe.Text, txtdepartamento.Text.ToUpper, txtgarantia.Text, txtextras.Text, lblCostoOtrMoney.Text, txtcostfact.Text, txtprcosto1.Text, txtprcosto2.Text, txtprecio1.Text, txtpr1.Text, txtprecio2.Text, txtpr2.Text, txtprecio3.Text, txtpr3.Text, txtprecio4.Text, txtpr4.Text, DevTaxNameINT(cmbiva.Text), txtmaxdesc.Text, txtmaxcomis.Text, chkcomifull.CheckState, DevMonedaID(cmbmonedappal.Text), 0, chkKeepThird.CheckState, Val(lblidTerceros.Text)) = 1 Then
                    Inv_bloqCotroles(1, 0)
                    ' With linked branches, the question replaces the success message; mode 3
                    ' passes the code upper-cased and no SQL text.
                    If SucurYes = 1 Then
                        Dim q As Short = MsgBox("¿Desea crear este producto en las sucursales vinculadas?", vbQuestion + vbYesNo, "Crear Producto en Sucursales")
                        If q = vbYes Then
                            EntornoSucursalPrepara(3, txtcode.Text.ToUpper, "", 0, False)
                        End If
                    Else
                        MsgBox("Nuevo Producto (" & txtcode.Text & ") Creado Satisfactoriamente", vbInformation + vbOKOnly, "Producto Nuevo")
                    End If
                    ' Reloading through FindServicio refreshes the form from what was stored.
                    FindServicio(txtcode.Text)
                Else
                    MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", vbExclamation + vbOKOnly, "Error general - verificar datos")
                    Exit Sub
                End If
            Else
                ' An existing record takes ultimocosto, held outside this method, as its historic
                ' cost, and it is written to schistoric.
                lblcostohistoric.Text = ultimocosto
                ' Each amount goes through CDbl and then has commas replaced with dots, so the SQL
                ' always gets a dot decimal. In a comma-decimal locale, "12,5" becomes 12.5, whose
                ' text "12,5" is written as 12.5. Text fields have single quotes removed before
                ' escaping, smedida is fixed to UNI, and sthirdcheck is written as the Boolean of
                ' the check state.
                Dim strSQL As String = "UPDATE servicios SET sdescribe='" & MySqlHelper.EscapeString(Replace(txtdescribe.Text, ("'"), (""))) & "', sdepartamento ='" & MySqlHelper.EscapeString(Replace(txtdepartamento.Text.ToUpper, ("'"), (""))) & "', sgarantia ='" & MySqlHelper.EscapeString(txtgarantia.Text.Replace("'", "")) & "', sextras ='" & MySqlHelper.EscapeString(txtextras.Text.Replace("'", "")) & "', scosto =" & Replace(CDbl(lblCostoOtrMoney.Text), ",", ".") & ",scostoreal =" & Replace(CDbl(txtcostfact.Text), ",", ".") & ",sgastos =" & Replace(CDbl(txtprcosto1.Text), ",", ".") & ",sdesc1 =" & Replace(CDbl(txtprcosto2.Text), ",", ".") & ",sventa1 =" & Replace(CDbl(txtprecio1.Text), ",", ".") & ",sporc1 =" & Replace(CDbl(txtpr1.Text), ",", ".") & ",sventa2 =" & Replace(CDbl(txtprecio2.Text), ",", ".") & ",sporc2 =" & Replace(CDbl(txtpr2.Text), ",", ".") & ",sventa3 =" & Replace(CDbl(txtprecio3.Text), ",", ".") & ",sporc3 =" & Replace(CDbl(txtpr3.Text), ",", ".") & ",sventa4 =" & Replace(CDbl(txtprecio4.Text), ",", ".") & ",sporc4 =" & Replace(CDbl(txtpr4.Text), ",", ".") & ",smedida ='UNI', siva=" & DevTaxNameINT(cmbiva.Text) & ", sdescuenta =" & Replace(CDbl(txtmaxdesc.Text), ",", ".") & ",scomision=" & Replace(CDbl(txtmaxcomis.Text), ",", ".") & ",schistoric=" & Replace(CDbl(lblcostohistoric.Text), ",", ".") & ",semptychk=" & chkcomifull.CheckState & ",smoneydif=" & DevMonedaID(cmbmonedappal.Text) & ",sthirdcheck=" & CBool(chkKeepThird.CheckState) & ",sthirdid=" & Val(lblidTerceros.Text) & " WHERE scode='" & MySqlHelper.EscapeString(txtcode.Text) & "';"
                ' CrearVarios returns True when the statement ran; on False the form stays in edit
                ' mode.
                If CrearVarios(strSQL, 0) = True Then
                    MsgBox("Producto de Servicio (" & txtcode.Text & ") Modificado Satisfactoriamente", vbInformation + vbOKOnly, "Producto Guardado")
                    If SucurYes = 1 Then
                        Dim a As Short = MsgBox("¿Desea Modificar este producto en las sucursales vinculadas?", vbQuestion + vbYesNo, "Modificar Producto en Sucursales")
                        If a = vbYes Then
                            ' Mode 4 hands the branches the same UPDATE text that was just run
                            ' locally.
                            EntornoSucursalPrepara(4, txtcode.Text, strSQL, 0, False)
                        End If
                    End If
                    Inv_bloqCotroles(1, 0)
                    FindServicio(txtcode.Text)
                    ' When the code appears in composite products, Exit Sub skips the snapshot
                    ' rebuild and search reset below, so they happen only when no composite uses
                    ' it.
                    If RevisarinComb(txtcode.Text, "= 4") = True Then
                        MsgBox("Este producto Aparece en varios Compuestos debe Abrirlos y Editarlos", vbInformation + vbOKOnly, "Control de Compuestos")
                        Exit Sub
                    End If
                Else
                    MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", vbExclamation + vbOKOnly, "Error general - verificar datos")
                    Exit Sub
                End If
            End If
            ' Clearing before appending keeps only the values of this save.
            imagenfile.Length = 0
            ' Seventeen values joined by pipes in this fixed order, ending with the currency ID.
            ' The tax is stored as the combo text, not the ID from DevTaxNameINT.
            imagenfile.Append(txtdescribe.Text & "|" & txtgarantia.Text & "|" & txtextras.Text & "|" & lblCostoOtrMoney.Text & "|" & txtprecio1.Text & "|" & txtpr1.Text & "|" & txtprecio2.Text & "|" & txtpr2.Text & "|" & txtprecio3.Text & "|" & txtpr3.Text & "|" & txtprecio4.Text & "|" & txtpr4.Text & "|" & cmbiva.Text & "|" & txtmaxdesc.Text & "|" & txtmaxcomis.Text & "|" & chkcomifull.CheckState & "|" & DevMonedaID(cmbmonedappal.Text))
            ' Saving ends editing, so searching is re-enabled and the cursor returns to an empty
            ' search box.
            Button1.Enabled = True
            txtsearch.Enabled = True
            txtsearch.Clear()
            txtsearch.Focus()
        End If
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdcancel.Click
        ' Delegating to the menu item keeps the cancel logic in one handler.
        CancelarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' Same delegation as the cancel button, so the list opens from one place.
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BuscarPorListadoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        ' The list form is configured before Show so its caption and add button are right when it
        ' appears as an MDI child of Main.
        ListadoServicios.lblllamada.Text = "Productos de Servicio"
        ListadoServicios.Text = "Lista de Servicios"
        ListadoServicios.btnadd.Enabled = True
        ListadoServicios.MdiParent = Main
        ListadoServicios.Show()
    End Sub

    ''' <summary>
    ''' The same filter is repeated for every price and percentage box; only the Enter target
    ''' differs.
    ''' </summary>
    Private Sub Txtprecio1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio1.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' The dot or comma is passed to Cambiadecimales, and the returned code becomes the
            ' character actually typed.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            ' Digits, Backspace, Enter and either separator pass unchanged; replacing any other
            ' character with an empty one suppresses the keystroke.
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        ' Enter moves through the sale prices in order: 1, 2, 3, 4, then the tax combo.
        If e.KeyChar = Chr(13) Then
            txtprecio2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Focused check limits recalculation to user typing. When CalculoPreciosVenta or a record
    ''' load writes this box while another has focus, no new calculation starts.
    ''' </summary>
    Private Sub Txtprecio1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtprecio1.TextChanged
        If txtprecio1.Focused = True Then
            ' Price boxes call KeepCostoOriginal before recalculating; the percentage boxes skip
            ' it.
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtpr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        ' The percentage boxes chain the same way: 1, 2, 3, 4, then the tax combo.
        If e.KeyChar = Chr(13) Then
            txtpr2.Focus()
        End If
    End Sub

    Private Sub Txtpr1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a new percentage replace the old one instead of being
    ''' appended.
    ''' </summary>
    Private Sub Txtpr1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr1.GotFocus
        If txtpr1.Text <> "" Then
            txtpr1.SelectionStart = 0
            txtpr1.SelectionLength = Len(txtpr1.Text)
        End If
    End Sub

    Private Sub Txtprecio2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio2.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtprecio3.Focus()
        End If
    End Sub

    Private Sub Txtprecio2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtprecio2.TextChanged
        If txtprecio2.Focused = True Then
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtpr2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr2.GotFocus
        If txtpr2.Text <> "" Then
            txtpr2.SelectionStart = 0
            txtpr2.SelectionLength = Len(txtpr2.Text)
        End If
    End Sub

    Private Sub Txtpr2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr2.TextChanged
        If txtpr2.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtpr2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtpr3.Focus()
        End If
    End Sub

    Private Sub Txtprecio3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio3.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtprecio4.Focus()
        End If
    End Sub

    Private Sub Txtprecio3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtprecio3.TextChanged
        If txtprecio3.Focused = True Then
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtpr3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr3.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtpr4.Focus()
        End If
    End Sub

    Private Sub Txtpr3_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr3.GotFocus
        If txtpr3.Text <> "" Then
            txtpr3.SelectionStart = 0
            txtpr3.SelectionLength = Len(txtpr3.Text)
        End If
    End Sub

    Private Sub Txtpr3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr3.TextChanged
        If txtpr3.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtprecio4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio4.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            ' Price 4 is the end of the price chain, so Enter goes to the tax selection.
            cmbiva.Focus()
        End If
    End Sub

    Private Sub Txtprecio4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtprecio4.TextChanged
        If txtprecio4.Focused = True Then
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtpr4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr4.KeyPress
        'si es punto
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'para aceptar solo los numeros
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, ",", "."
            Case Else
                'si es diferente, lo inhibimos
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            ' The last percentage also goes to the tax selection, just as the last price does.
            cmbiva.Focus()
        End If
    End Sub

    Private Sub Txtpr4_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr4.GotFocus
        If txtpr4.Text <> "" Then
            txtpr4.SelectionStart = 0
            txtpr4.SelectionLength = Len(txtpr4.Text)
        End If
    End Sub

    Private Sub Txtpr4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtpr4.TextChanged
        If txtpr4.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub

    Private Sub Txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        ' Enter walks the descriptive fields: description, then department.
        If e.KeyChar = Chr(13) Then
            txtdepartamento.Focus()
        End If
    End Sub

    Private Sub Txtgarantia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtgarantia.KeyPress
        If e.KeyChar = Chr(13) Then
            txtextras.Focus()
        End If
    End Sub

    Private Sub Txtextras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtextras.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The currency combo is skipped when disabled, and focus goes straight to the invoice
            ' cost.
            If cmbmonedappal.Enabled = True Then
                cmbmonedappal.Focus()
            Else
                txtcostfact.Focus()
            End If
        End If
    End Sub

    Private Sub EliminarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        ' An enabled save button means an edit is in progress, and deletion is refused during it.
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        ' The MsgBox result is held as text and converted back with CDbl to compare it with vbNo.
        Dim aku As String = MsgBox("¿Desea Eliminar este Servicio?" & vbNewLine & "#" & txtcode.Text & ", " & Microsoft.VisualBasic.Left(txtdescribe.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar producto")
        If CDbl(aku) = vbNo Then Exit Sub
        ' HrespA is reset before Seguro, so only a True set by this check, with code 35, lets the
        ' delete run.
        HrespA = False
        Call Seguro(35, "Servicio a eliminar, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        If HrespA = True Then
            ' The delete is keyed on scode alone; mi_carga(0) runs only after CrearVarios reports
            ' success.
            If CrearVarios("DELETE FROM servicios where scode ='" & MySqlHelper.EscapeString(txtcode.Text) & "'", 0) = True Then
                mi_carga(0)
                MsgBox("¡Servicio Eliminado Satisfactoriamente!", vbInformation + vbOKOnly, "Servicio Eliminado")
            Else
                MsgBox("¡Petición no realizada!", vbInformation + vbOKOnly, "Error al Eliminar")
            End If
        End If
    End Sub
End Class
