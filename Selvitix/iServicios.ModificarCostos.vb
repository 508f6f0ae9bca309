' Handles editing actions on the services inventory form: switching a loaded service into edit
' mode, renaming its code in the database and in its image files, exporting the services table to
' a tab-separated text file, copying previous data into a new record, switching which price fields
' are editable, and recalculating costs as the user types. cmdsalvar.Enabled acts as the edit-mode
' flag. Several handlers exit while it is enabled, and others require it. Cost entry runs from
' txtcostfact and the two percentage boxes into calcularElCosto, which fills the derived labels,
' converts them to the selected currency and then calls CalculoPreciosVenta. esnuevo, imagenfile
' and ultimocosto are form-level state shared between handlers.
Imports System.Data
Imports System.IO.Ports
Imports TfhkaNET
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the loaded service into edit mode. It does nothing if editing is already on or no code
    ''' is loaded. esnuevo = 0 marks this as an edit of an existing record, not a creation.
    ''' </summary>
    Private Sub ModificarYAgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        esnuevo = 0
        cmdsalvar.Enabled = True
        Inv_bloqCotroles(False, 0)
        llamalistaSTR()
        ' Unless PvpEnOtraMOneda is set, the currency combo stays locked, so the currency cannot
        ' change during the edit.
        If PvpEnOtraMOneda = False Then
            cmbmonedappal.Enabled = False
        End If
        ' The exchange-rate label is refreshed from the current rate of the selected currency only
        ' when it already holds a positive value and per-product rates are enabled.
        If CDbl(lblbcambio.Text) > 0 And SiTasaCambioxprod = True Then
            lblbcambio.Text = My_Formati(DevMonedaValorcambioInternaDBL(cmbmonedappal.Text), DecTot, 1)
        End If
        ' Keeps the full cost as it was before any edit is made.
        ultimocosto = CDbl(lblcostofullMain.Text)
        txtdescribe.Focus()
    End Sub
    ''' <summary>
    ''' Writes every row of servicios, sorted by description, to nfile as tab-separated text under a
    ''' company header. It uses VB file number 1 in Output mode, so an existing file is overwritten.
    ''' Finally closes both the connection and the file on every exit path.
    ''' </summary>
    Private Sub ExportarReporteSS(ByVal nfile As String)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM servicios Order By sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para Exportar")
                CN_Close(CoN)
                Exit Sub
            End If
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            PrintLine(1, vbNewLine)
            PrintLine(1, "Inventario de Servicios")
            PrintLine(1, vbNewLine)
            ' The header columns must stay in the same order as the fields written for each row
            ' below.
            PrintLine(1, "#" & vbTab & "CODIGO" & vbTab & "DESCRIPCION" & vbTab & "DEPARTAMENTO" & vbTab & "GARANTIA" & vbTab & "EXTRAS" & vbTab &
                      "P. COSTO" & vbTab & "PRECIO 1" & vbTab & "PRECIO 2" & vbTab & "PRECIO 3" & vbTab & "PRECIO 4" + vbTab + "MEDIDA" + vbTab + "IVA" + vbTab + _
                    "SALIDA" & vbTab & "SALIDA EN " + Mone.ToString & vbTab & "COSTO DE SALIDA " + Mone.ToString)
            For i = 0 To MyData.Rows.Count - 1
                ' Only PRECIO 1 is converted, using PriceInDifMoneyUPS with the rate of the row's
                ' smoneydif currency. The other prices go out as stored after Reemplazardecimales.
                ' The last column is always written as 0.
                PrintLine(1, CStr(i + 1) & vbTab & MyData.Rows(i).Item("Scode").ToString & vbTab & MyData.Rows(i).Item("sdescribe").ToString &
                      vbTab & MyData.Rows(i).Item("sdepartamento").ToString & vbTab & MyData.Rows(i).Item("sgarantia").ToString & vbTab &
                      MyData.Rows(i).Item("sextras").ToString & vbTab & Reemplazardecimales(MyData.Rows(i).Item("scosto").ToString) & vbTab &
                      PriceInDifMoneyUPS(CDbl(Reemplazardecimales(MyData.Rows(i).Item("sventa1").ToString)), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(MyData.Rows(i).Item("smoneydif").ToString)))) & vbTab &
                      Reemplazardecimales(MyData.Rows(i).Item("sventa2").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("sventa3").ToString) &
                      vbTab & Reemplazardecimales(MyData.Rows(i).Item("sventa4").ToString) & vbTab & MyData.Rows(i).Item("smedida").ToString + vbTab + DevTaxNameSTR(Val(MyData.Rows(i).Item("siva").ToString)) + vbTab +
                      Reemplazardecimales(MyData.Rows(i).Item("ssalidasx").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("stotalsalidas").ToString) & vbTab & 0)
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
        Catch ex As Exception
            ' The error is logged and shown. Finally still runs afterwards and closes the
            ' connection and the file.
            Errores_locales(Err.Number, ex.Message, "Exportar informe de servicios")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Exportar informe de servicios")
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Renames a service code. The steps run in this order: confirm, check authorization, ask for
    ''' the new code, validate it, normalize it, update servicios, then update the service rows in
    ''' moveproducts, rename the image files, reload the record and propagate the change to the
    ''' branches.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Dim Rp As String = MsgBox("¿Desea Cambiar el codigo a este Servicio?" & vbCrLf & "(" & txtcode.Text & ") , " + Strings.Left(txtdescribe.Text, 30) + "...", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar Código")
        ' MsgBox returns a MsgBoxResult. It is stored as a String and converted back with CDbl so
        ' it can be compared with vbNo.
        If CDbl(Rp) = vbNo Then Exit Sub
        ' HrespA is cleared before Seguro runs and checked after it. The rename continues only if
        ' HrespA has become True.
        HrespA = False
        Seguro(43, "Servicio, Cod; (" + txtcode.Text + " " + txtdescribe.Text + ")")
        If HrespA = False Then Exit Sub
        Dim nvocod As String = InputBox("¡Introduzca un nuevo código!", "Cambio de código de Servicio")
        ' InputBox returns an empty string when the user cancels or enters nothing.
        If nvocod = vbNullString Then
            MsgBox("¡Codigo invalido!", vbInformation, "Codigo incorrecto")
            Exit Sub
        End If
        Dim Vr As Integer = FindInvalidCharacters(nvocod)
        If Vr > 0 Then
            MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", vbExclamation, "Código Incorrecto")
            Exit Sub
        End If
        ' Normalizes the code: uppercase, apostrophes and slashes removed, dots turned into
        ' commas, cut to 15 characters and trimmed. For example "ab.c/1" becomes "AB,C1".
        nvocod = Trim(Strings.Left(Replace(Replace(Replace(Replace(nvocod.ToUpper, "'", ""), "/", ""), "\", ""), ".", ","), 15))
        ' The old code is kept in Tag and in codAnterior, because FindServicio later reloads
        ' txtcode with the new code. codAnterior is escaped before it is put into SQL.
        txtcode.Tag = txtcode.Text
        Dim codAnterior As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(txtcode.Tag))
        Dim sql As String = "update servicios set scode ='" + Trim(Strings.Left(nvocod, 15)) + "' where scode ='" & codAnterior & "'"
        ' Movements and files are changed only after the servicios update succeeds. The
        ' moveproducts update is limited to rows with mprser = 1.
        If CrearVarios(sql, 0) = True Then
            'Cambiar el codigo en los movimientos de... servicios
            CrearVarios("update moveproducts set mcode='" + Trim(Strings.Left(nvocod, 15)) + "' where mcode='" & codAnterior & "' and mprser=1;", 0)
            'renombra las fotografias que existan si hubiere
            Try
                'primeramente cambia el codigo de la imagen principal
                If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Data\inh\s\" & txtcode.Text & ".d3x") = True Then
                    ' RenameFile takes only the new file name, so the file stays in the same
                    ' folder. txtcode.Text still holds the old code at this point.
                    My.Computer.FileSystem.RenameFile(RutaMain.ToString + EmpFolder + "Data\inh\s\" & txtcode.Text & ".d3x", nvocod & ".d3x")
                End If
                ' Per-year images are named as the code followed by a year. yrest is increased
                ' before each check and Counter runs from 0 to 10, so for a cash-date year Y the
                ' years checked are Y-9 through Y+1.
                Dim yrest As Integer = Val(CDate(My.Forms.Main.LblFecaja.Text).Year) - 10
                Dim Counter As Integer = 0
                Counter = 0
                Do
                    yrest += 1
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Data\inh\s\" & txtcode.Text & yrest & ".d3x") = True Then
                        My.Computer.FileSystem.RenameFile(RutaMain.ToString + EmpFolder + "Data\inh\s\" & txtcode.Text & yrest & ".d3x", nvocod & yrest & ".d3x")
                    End If
                    Counter = Counter + 1
                Loop While Counter <= 10
            Catch ex As Exception
                ' A failed file rename does not undo the database updates that already succeeded.
                MsgBox("¡No se pudieron renombrar los archivos asociados al servicio!" & vbNewLine & ex.Message, vbExclamation, "Modificar Código")
            End Try
            ' Reloads the record under the new code, which also refreshes txtcode.Text.
            FindServicio(nvocod)
            MsgBox("¡Código Cambiado!", vbInformation, "Servicio Modificado")
            txtsearch.Clear()
            ' When SucurYes = 1, only the servicios update is passed to EntornoSucursalPrepara,
            ' together with the reloaded code. The moveproducts change is not passed.
            If SucurYes = 1 Then EntornoSucursalPrepara(2, txtcode.Text, "update servicios set scode='" & Trim(Strings.Left(nvocod, 15)) &
                                                        "' where scode ='" & codAnterior & "'", 0, False)
            txtcode.Tag = ""
        Else
            MsgBox("¡No se pudo cambiar el código!", vbExclamation, "Imposible realizar")
        End If
    End Sub

    ''' <summary>
    ''' Toolbar shortcut that runs the same code-change handler.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ModificarCódigoDeProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' A new service is started by typing its code in the search box. This is blocked while an edit
    ''' is in progress.
    ''' </summary>
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        MsgBox("¡Escriba el Código del Servicio a Crear en el Campo de Busqueda y Pulse Enter!", vbInformation, "Crear Producto Nuevo")
        txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' Locks the controls again. For an edit of an existing record (esnuevo &lt;&gt; 1) it reloads
    ''' the service from the database, which discards the unsaved changes. A new record has nothing
    ''' to reload.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Inv_bloqCotroles(True, 0)
        MsgBox("¡Se ha cancelado el Proceso!", vbExclamation, "Proceso Cancelado")
        If esnuevo <> 1 Then
            If txtcode.Text <> vbNullString Then
                FindServicio(txtcode.Text)
            End If
        End If
        esnuevo = 0
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' Reloads the current service from the database. It works only outside edit mode.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        FindServicio(txtcode.Text)
    End Sub

    Private Sub btninicia_Click(sender As Object, e As EventArgs) Handles btninicia.Click
        DuplicarImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Works only while a new record is being created (cmdsalvar enabled and esnuevo = 1).
    ''' imagenfile holds the previous record as pipe-separated fields in a fixed order. The
    ''' description box must be empty, so data the user has already typed is not overwritten.
    ''' </summary>
    Private Sub DuplicarImagenDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicarImagenDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True And esnuevo = 1 Then
            If imagenfile.Length = 0 Then
                MsgBox("¡No hay Data anterior para Duplicar!", vbExclamation, "Sin Data Anterior")
                Exit Sub
            End If
            If txtdescribe.Text <> vbNullString Then
                MsgBox("¡Ya Existen datos de descripción!" + vbCrLf + "Borre la descripción para poder Traer los datos Previos", vbExclamation, "Duplicar Datos (producto Anterior)")
                Exit Sub
            End If
            MsgBox("¡Recuerde Modificar La Descripción Para evitar valores Duplicados!", vbInformation, "Duplicar Datos")
            ' Expects at least 17 fields, indices 0 to 16, in exactly the order assigned below.
            Dim Sdata() As String = Split(imagenfile.ToString, "|")
            txtdescribe.Text = Sdata(0)
            txtgarantia.Text = Sdata(1)
            txtextras.Text = Sdata(2)
            lblCostoOtrMoney.Text = Sdata(3)
            txtprecio1.Text = Sdata(4)
            txtpr1.Text = Sdata(5)
            txtprecio2.Text = Sdata(6)
            txtpr2.Text = Sdata(7)
            txtprecio3.Text = Sdata(8)
            txtpr3.Text = Sdata(9)
            txtprecio4.Text = Sdata(10)
            txtpr4.Text = Sdata(11)
            cmbiva.Text = Sdata(12)
            txtmaxdesc.Text = Sdata(13)
            txtmaxcomis.Text = Sdata(14)
            chkcomifull.CheckState = Val(Sdata(15))
            ' Field 16 holds a currency id, which is turned into the currency name for the combo.
            cmbmonedappal.Text = DevMonedaSTR(Val(Sdata(16)))
            ' Recalculates the currency-dependent values from the prices that were just loaded.
            CalcularVmonedas()
            txtdescribe.Focus()
        Else
            MsgBox("¡Función Solo para duplicar Los Datos de Un Producto Previo, En Uno Nuevo!", vbExclamation, "Solo Disponibe al Crear")
        End If
    End Sub

    ''' <summary>
    ''' Switches editing between the four profit-percentage boxes and the four price boxes, so only
    ''' one of the two sets is editable at a time. It works only in edit mode with a code loaded.
    ''' </summary>
    Private Sub DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        ' The menu caption itself holds the toggle state. Changing either caption text without
        ' changing this comparison would break the switch.
        If DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia" Then
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
            txtpr3.ReadOnly = False
            txtpr4.ReadOnly = False
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            txtprecio3.ReadOnly = True
            txtprecio4.ReadOnly = True
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de de Precios de venta"
            lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Precio de Venta"
        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtpr3.ReadOnly = True
            txtpr4.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            txtprecio3.ReadOnly = False
            txtprecio4.ReadOnly = False
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia"
            lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Porcentaje de Ganancia"
        End If
    End Sub

    ''' <summary>
    ''' Always resets the two averages to 0. When replyd is True it computes the average cost per
    ''' exit as lblcostosalidas / lblsalidas, the real sold cost as full cost × exits, and the
    ''' average exit as real sold cost / exits. For example, full cost 5 and 4 exits give 20 and 5.
    ''' lblcostorealvendido is not reset, so it keeps its previous value when its conditions fail.
    ''' </summary>
    Private Sub IEstadistica(ByVal replyd As Boolean)
        lblpromedcost.Text = 0
        lblprosalida.Text = 0
        If replyd = True Then
            Try
                If IsNumeric(lblcostosalidas.Text) = True And IsNumeric(lblsalidas.Text) Then
                    If CDbl(lblcostosalidas.Text) > 0 Then
                        lblpromedcost.Text = My_Formati(CDbl(lblcostosalidas.Text) / CDbl(lblsalidas.Text), DecTot, 1)
                    End If
                End If
                If IsNumeric(lblcostofullMain.Text) = True And IsNumeric(lblsalidas.Text) Then
                    If CDbl(lblcostofullMain.Text) > 0 And CDbl(lblsalidas.Text) > 0 Then
                        lblcostorealvendido.Text = My_Formati(CDbl(lblcostofullMain.Text) * CDbl(lblsalidas.Text), DecTot, 1)
                    End If
                End If
                If IsNumeric(lblcostorealvendido.Text) = True And IsNumeric(lblsalidas.Text) Then
                    If CDbl(lblcostorealvendido.Text) > 0 And CDbl(lblsalidas.Text) > 0 Then
                        lblprosalida.Text = My_Formati(CDbl(lblcostorealvendido.Text) / CDbl(lblsalidas.Text), DecTot, 1)
                    End If
                End If
            Catch ex As Exception
                lblpromedcost.Text = 0
                lblprosalida.Text = 0
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Before the filter, a dot or comma is converted by Cambiadecimales. The Case Else replaces
    ''' every character except digits, separators, Backspace and Enter. Enter continues the entry
    ''' chain txtcostfact → txtprcosto1 → txtprcosto2.
    ''' </summary>
    Private Sub Txtprcosto1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprcosto1.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar

            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c

            Case Else
                e.KeyChar = ""

        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            txtprcosto2.Focus()
        End If

    End Sub

    Private Sub Txtprcosto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprcosto2.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar

            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c

            Case Else
                e.KeyChar = ""

        End Select

        ' Enter moves to whichever field of the first price row is currently editable, as set by
        ' the toggle menu.
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtprecio1.ReadOnly = False Then
                txtprecio1.Focus()
            Else
                txtpr1.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs only while the user is typing in the box. The code that sets this text from
    ''' calcularElCosto does not trigger a recalculation.
    ''' </summary>
    Private Sub Txtprcosto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprcosto1.TextChanged
        If txtprcosto1.Focused = False Then Exit Sub
        txtprcosto1.Text = Reemplazardecimales(txtprcosto1.Text)
        calcularElCosto(True)
    End Sub

    Private Sub Txtprcosto2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprcosto2.TextChanged
        If txtprcosto2.Focused = False Then Exit Sub
        txtprcosto2.Text = Reemplazardecimales(txtprcosto2.Text)
        calcularElCosto(True)
    End Sub
    ''' <summary>
    ''' Uses the same key filter as the percentage boxes. Enter moves to the first percentage box.
    ''' </summary>
    Private Sub Txtcostfact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcostfact.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar

            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c

            Case Else
                e.KeyChar = ""

        End Select

        If e.KeyChar = Chr(Keys.Enter) Then
            txtprcosto1.Focus()
        End If
    End Sub

    Private Sub Txtcostfact_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcostfact.MouseHover
        tpl1.SetToolTip(txtcostfact, "Representa el costo expresado en la factura de compra")
        tpl1.ToolTipTitle = "Costo de Factura"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
    ''' <summary>
    ''' KeepCostoOriginal runs before each recalculation triggered by typing in the invoice cost.
    ''' </summary>
    Private Sub Txtcostfact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcostfact.TextChanged
        If txtcostfact.Focused = False Then Exit Sub
        txtcostfact.Text = Reemplazardecimales(txtcostfact.Text)
        KeepCostoOriginal()
        calcularElCosto(True)
    End Sub
    ''' <summary>
    ''' Replaces non-numeric inputs with 0. An invalid invoice cost also zeroes both percentages.
    ''' Each surcharge is invoice cost × percentage / 100. With evalor True the total becomes
    ''' lblCostoOtrMoney. With evalor False the second surcharge is worked out backwards as the
    ''' remainder of that total. Both costs are then converted to the selected currency, and the
    ''' sale prices are recalculated.
    ''' </summary>
    Private Sub calcularElCosto(ByVal evalor As Boolean)
        If Not IsNumeric(txtcostfact.Text) Then
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            lblprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto2.Text = 0
        End If
        If Not IsNumeric(txtprcosto1.Text) Then
            txtprcosto1.Text = 0
            lblprcosto1.Text = 0
        End If
        If Not IsNumeric(txtprcosto2.Text) Then
            txtprcosto2.Text = 0
            lblprcosto2.Text = 0
        End If
        If Not IsNumeric(lblcostofullMain.Text) Then lblcostofullMain.Text = 0
        If Not IsNumeric(lblCostoOtrMoney.Text) Then lblCostoOtrMoney.Text = 0
        ' The percentage is rounded to two decimals through Format. For example, cost 200 at 10%
        ' and 5% gives surcharges of 20 and 10.
        lblprcosto1.Text = My_Formati(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00")) / 100, DecTot, 0)
        lblprcosto2.Text = My_Formati(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00")) / 100, DecTot, 0)
        Dim CostoTotal As Double
        If evalor = True Then
            ' With both invoice cost and total at zero there is nothing to convert, so the method
            ' exits before CalculoPreciosVenta.
            If CDbl(txtcostfact.Text) = 0 And CDbl(lblCostoOtrMoney.Text) = 0 Then Exit Sub
            CostoTotal = CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text) + CDbl(lblprcosto2.Text)
            ' If the inputs add up to zero but a positive total exists, the invoice cost takes
            ' that total. For example, 200 + 20 + 10 gives 230.
            If CDbl(lblCostoOtrMoney.Text) > 0 And CostoTotal = 0 Then txtcostfact.Text = lblCostoOtrMoney.Text : CostoTotal = CDbl(lblCostoOtrMoney.Text)
            lblCostoOtrMoney.Text = My_Formati(CostoTotal, DecTot, 1)
        Else
            CostoTotal = CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text)
            ' The second surcharge balances the total. For example, total 230 with cost 200 and
            ' first surcharge 20 gives 10.00.
            lblprcosto2.Text = Format((CDbl(lblCostoOtrMoney.Text) - CostoTotal), "0.00")
        End If
        ' The invoice cost and the full cost are both converted with the exchange rate of the
        ' currency chosen in cmbmonedappal before the sale prices are recomputed.
        Dim iDp As Integer = DevMonedaID(cmbmonedappal.Text)
        lblpcosto1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtcostfact.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(iDp))), DecTot, 1)
        lblcostofullMain.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lblCostoOtrMoney.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(iDp))), DecTot, 1)
        CalculoPreciosVenta()
    End Sub
End Class
