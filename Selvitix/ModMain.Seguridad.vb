' Gates privileged actions of the application behind one numbered permission check, and writes an
' audit line for each granted or unrecognized request. Callers pass a code and a free-text
' description to Seguridad; the code selects a branch that sets a readable title and asks
' ValidarPrivilegios whether the current user holds that code. Depending on the branch, a granted
' check either sets the shared HrespA flag so the caller carries out the action itself, or opens
' the matching form directly from here. Denials return False after a message box without logging,
' while reaching the end appends a tab-separated line to a monthly log file under the company
' folder.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Imports System.Drawing.Text
Imports System.Drawing
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Partial Module ModMain

    ''' <summary>
    ''' Returns True only when a branch that sets HrespA is reached and its privilege check passes.
    ''' Branches that open a form themselves leave HrespA at False, so for those codes the result is
    ''' False even when access was granted, and the opened form is the real effect. Codes with no
    ''' branch, such as 4, 45, 67, zero, negatives or anything above 121, skip ValidarPrivilegios
    ''' entirely, are still logged with an empty title, and return False.
    ''' </summary>
    Friend Function Seguridad(ByVal CodEA As Int16, ByVal edescribe As String) As Boolean


        ' Stays empty when CodEA matches no branch, so the log line for such a call has only the
        ' parenthesised description in its action column, e.g. "(text)".
        Dim ecamb_EnTitle As String = ""
        ' HrespA is declared outside this function, so it is shared state, and it must be cleared
        ' here because the branches only ever set it to True. Without this reset, a True left by
        ' an earlier successful call would be returned for a later form-opening or unlisted code.
        HrespA = False


        ' Every branch follows the same order: set the title, check the privilege, then act. The
        ' title is assigned before the check so it is ready for the log. ValidarPrivilegios
        ' receives the same CodEA, so the permission numbers and the branch numbers are the same
        ' list.
        If CodEA = 1 Then
            ecamb_EnTitle = "Configuración"
            ' GoTo leaves the If chain and jumps to Acceso_denegado at the end of the function,
            ' which bypasses both the HrespA assignment and the audit log, so a refused attempt
            ' writes no log line here.
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' Grant-only branch: nothing is opened here, and the caller is expected to check for
            ' True and do the work itself.
            HrespA = True
        ElseIf CodEA = 2 Then
            ecamb_EnTitle = "Inventario"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' The form is attached to Main as an MDI child and shown non-modally, so execution
            ' moves straight on to the log write. HrespA is not set, so the function returns False
            ' although access was granted.
            invent.MdiParent = Main
            invent.Show()
        ElseIf CodEA = 3 Then
            ecamb_EnTitle = "Lista de Usuarios"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado

            ' Same pattern as the inventory branch: a non-modal MDI child, and a False result
            ' after success.
            usuariosf.MdiParent = Main
            usuariosf.Show()

        ElseIf CodEA = 5 Then
            ' Code 4 has no branch, so a call with 4 runs through the whole chain unmatched, as
            ' described for unlisted codes.
            ecamb_EnTitle = "Modificar datos del Cliente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 6 Then
            ecamb_EnTitle = "Servidor de Datos Global"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' ShowDialog is modal, so the log line below is written only after the user closes
            ' this dialog. The time recorded is therefore the closing time, not the opening time.
            ConfRut.ShowDialog()

        ElseIf CodEA = 7 Then
            ecamb_EnTitle = "Proveedores "
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 8 Then
            ecamb_EnTitle = "Eliminar Proveedor "
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 9 Then
            ecamb_EnTitle = "Eliminar producto"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 10 Then
            ecamb_EnTitle = "Relacionado a Compras de productos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 11 Then
            ecamb_EnTitle = "Autorizar Ajustes de inventarios"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 12 Then
            ecamb_EnTitle = "Traslado entre depositos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 13 Then
            ecamb_EnTitle = "Incluir / Excluir Saldo a favor Clientes"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 14 Then
            ecamb_EnTitle = "Ingresar a Traslados"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 15 Then
            ecamb_EnTitle = "Editar Precio Manualmente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 16 Then
            ecamb_EnTitle = "Fijar o quitar Precio fijo por Equipos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 17 Then
            ecamb_EnTitle = "Reporte de Ventas diarias y Documentos por Facturar"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 18 Then
            ecamb_EnTitle = "Ingresar a Vendedores y comisiones"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' Non-modal MDI child again. A caller of code 18 gets False back and cannot tell it
            ' from a denial by the return value alone; only a denial also shows the "Acceso
            ' denegado" message.
            Vendedores.MdiParent = Main
            Vendedores.Show()


        ElseIf CodEA = 19 Then
            ecamb_EnTitle = "Entrada de existencias"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 20 Then
            ecamb_EnTitle = "Relacionad con clientes"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 21 Then
            ecamb_EnTitle = "a favor en pagos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 22 Then
            ecamb_EnTitle = "Valida Operador - Ingreso de Caja y Operador"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 23 Then
            ecamb_EnTitle = "Cotizaciones y Presupuestos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 24 Then
            ecamb_EnTitle = "Devoluciones Notas de credito - Usuario"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' Modal like code 6, so the log entry waits until this dialog closes, and the function
            ' still returns False.
            Devolucion.ShowDialog()
        ElseIf CodEA = 25 Then
            ecamb_EnTitle = "Abrir Cajon/Torniquete "
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 26 Then
            ecamb_EnTitle = "Eliminar Base de Datos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' The extra Yes/No confirmation is asked only after the privilege check passes. The
            ' MsgBox result is stored in an Int16 and compared with vbNo on the next line.
            Dim iconfirm As Int16 = MsgBox("¡Quedará un registro almacenado de esta operación!" & vbNewLine & "¿Desea continuar con la eliminación?", vbInformation + vbYesNo, "Eliminar Base de Datos")
            ' Exit Function returns the default False and skips the log, so only confirmed
            ' deletions reach the audit line below.
            If iconfirm = vbNo Then Exit Function
            ' Dkill_dBase receives the global database value. The success message appears only
            ' when it returns True, but either way the branch falls through to the log with HrespA
            ' still False, so the caller gets False after a deletion too.
            If Dkill_dBase(DBGlobal) = True Then MsgBox("Base de Datos Eliminada Satisfactoriamente", MsgBoxStyle.Information + vbSystemModal, "MySql DB")
        ElseIf CodEA = 27 Then
            ecamb_EnTitle = "Funciones avanzadas de Base de Datos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado

            ' The confirmation again follows the privilege check. Answering No skips the dialog
            ' but, unlike code 26, still continues to the log and returns False.
            Dim iconfirm As Int16 = MsgBox("¿Esta seguro que desea ingresar a esta función?", vbYesNo + vbQuestion, "Avanzado de Base de Datos")
            If iconfirm = vbYes Then AvancedDB.ShowDialog()
        ElseIf CodEA = 28 Then
            ecamb_EnTitle = "Importar Base de datos desde archivo"


            ' The privilege check runs before the confirmation, as in codes 26 and 27, so only
            ' authorized users are asked to confirm.
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado

            Dim iconfirm As Int16 = MsgBox("¿Esta seguro de realizar esta operación?", vbYesNo + vbQuestion, "Importar Base de Datos")
            ' Only Yes opens the import form as a non-modal MDI child; No simply falls through to
            ' the log.
            If iconfirm = vbYes Then
                Ajlistados.MdiParent = Main
                Ajlistados.Show()
            End If


        ElseIf CodEA = 29 Then
            ecamb_EnTitle = "Eliminar Deuda de cliente sin reflejar"

            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 30 Then
            ecamb_EnTitle = "Exportar Lista de Precios"

            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 31 Then
            ecamb_EnTitle = "Abrir gastos y servicios"

            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 32 Then
            ecamb_EnTitle = "Modificar Gastos y Servicios"

            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 33 Then
            ecamb_EnTitle = "Eliminar Gasto del listado"

            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 34 Then
            ecamb_EnTitle = "Productos de Servicios"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' Non-modal MDI child; the caller gets False and the form itself carries on with the
            ' work.
            iServicios.MdiParent = Main
            iServicios.Show()
        ElseIf CodEA = 35 Then
            ecamb_EnTitle = "Eliminar Servicio"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 36 Then
            ecamb_EnTitle = "Edición avanzada de inventarios o Servicios"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 37 Then
            ecamb_EnTitle = "Reportes generales"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 38 Then
            ecamb_EnTitle = "Libros de Venta, Compras y Resumen"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 39 Then
            ecamb_EnTitle = "Modificar grupo de clientes"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 40 Then
            ecamb_EnTitle = "Grupo de clientes"


            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' The caption is set in code before showing, overriding whatever caption the form had,
            ' so it reads the same each time it is opened from here.
            grupos.Text = "Grupo de clientes"
            grupos.MdiParent = Main
            grupos.Show()
        ElseIf CodEA = 41 Then
            ecamb_EnTitle = "Autorizar descuentos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 42 Then
            ecamb_EnTitle = "Modificar o devolver productos en venta"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 43 Then
            ecamb_EnTitle = "Modificar codigo de producto o servicio"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 44 Then
            ecamb_EnTitle = "Modificar, ajustar deuda o productos en Apartados"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True


        ElseIf CodEA = 46 Then
            ' Code 45 has no branch either, so it behaves like any other unlisted code.
            ecamb_EnTitle = "Imprimir Lista de Cliente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 47 Then
            ecamb_EnTitle = "Eliminar Cliente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 48 Then
            ecamb_EnTitle = "Eliminar Vendedores"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 49 Then
            ecamb_EnTitle = "Ingresar a Sucursales o empresas filiales"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 50 Then
            ecamb_EnTitle = "Eliminar Sucursales"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 51 Then
            ecamb_EnTitle = "Eliminar tarjeta de cuenta"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 52 Then
            ecamb_EnTitle = "Eliminar pedido del listado"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True


        ElseIf CodEA = 53 Then
            ecamb_EnTitle = "Bancos, cuentas y conciliaciones"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado

            ' Non-modal MDI child; the log line is written as soon as the form is shown.
            Bancos.MdiParent = Main
            Bancos.Show()
        ElseIf CodEA = 54 Then
            ecamb_EnTitle = "Conectar a Sucursales"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 55 Then
            ecamb_EnTitle = "Elimnar y Desaplicar una compra"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 56 Then
            ecamb_EnTitle = "Descomprometer productos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 57 Then
            ecamb_EnTitle = "Administración de Recolección de Datos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 58 Then
            ecamb_EnTitle = "Eliminar Comisiones"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 59 Then
            ecamb_EnTitle = "Anular documento"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 60 Then
            ecamb_EnTitle = "Abrir ajuste mediante Listados de Productos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 61 Then
            ecamb_EnTitle = "Pagar factura de proveedor"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 62 Then
            ecamb_EnTitle = "Modificar datos de proveedor"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 63 Then
            ' IVApais is appended through ToString, so the logged title changes with that value; a
            ' value of 16 would log "Retenciones de 16".
            ecamb_EnTitle = "Retenciones de " & IVApais.ToString
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 64 Then
            ecamb_EnTitle = "Realizar Copia de seguridad"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 65 Then
            ecamb_EnTitle = "Traslado manual a Sucursal"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 66 Then
            ecamb_EnTitle = "Cambio de Moneda para Facturar"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True


        ElseIf CodEA = 68 Then
            ' Code 67 has no branch and behaves like any other unlisted code.
            ecamb_EnTitle = "Agregar Nota de Debito"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True


        ElseIf CodEA = 69 Then
            ecamb_EnTitle = "Eliminar activación Actual"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 70 Then
            ecamb_EnTitle = "Empleados"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            Empleados.MdiParent = Main
            Empleados.Show()


        ElseIf CodEA = 71 Then
            ecamb_EnTitle = "Corregir Libros"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 72 Then
            ecamb_EnTitle = "Eliminar Cuenta"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 73 Then
            ecamb_EnTitle = "Eliminar Empleado"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 74 Then
            ecamb_EnTitle = "Reporte de Ganancias"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 75 Then
            ecamb_EnTitle = "Ingreso a por Cuentas Clientes y Proveedores"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True


        ElseIf CodEA = 76 Then
            ecamb_EnTitle = "Finalizar el día u operaciones con impresoras fiscales"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 77 Then
            ecamb_EnTitle = "Soporte de Producto"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 78 Then
            ecamb_EnTitle = "Selección de Empresa"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 79 Then
            ecamb_EnTitle = "Agregar Nueva Base"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 80 Then
            ecamb_EnTitle = "Reporte de Ventas Consolidado por Empresas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            RepCempresas.MdiParent = Main
            RepCempresas.Show()

        ElseIf CodEA = 81 Then
            ecamb_EnTitle = "Apartados en Clientes"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 82 Then
            ecamb_EnTitle = "Reestablecer costos de Salida a Costo Full"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 83 Then
            ecamb_EnTitle = "Movimiento de Cuenta Mes/Año anterior"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 84 Then
            ecamb_EnTitle = "Eliminar Color vinculado a talla"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 85 Then
            ecamb_EnTitle = "Configuración de Bpaid"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            ' Modal dialog: its log line is written only after it closes, and the function returns
            ' False.
            bPaid.ShowDialog()
        ElseIf CodEA = 86 Then
            ecamb_EnTitle = "Guardar un Pedido Manualmente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 87 Then
            ecamb_EnTitle = "Convertir Presupuesto a pedido de Venta"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 88 Then
            ecamb_EnTitle = "Forzar cierre de Retenciones de Periodos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 89 Then
            ecamb_EnTitle = "Modificar datos de Equipo de Mobiliario"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 90 Then
            ecamb_EnTitle = "Eliminar datos de Equipo de Mobiliario"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 91 Then
            ecamb_EnTitle = "Ingresar en Equipos, inmuebles y Mobiliario"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 92 Then
            ecamb_EnTitle = "Ingresar a Retenciones de ISLR emitidas o recibidas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 93 Then
            ecamb_EnTitle = "Eliminar retenciones de ISLR recibidas por ventas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 94 Then
            ecamb_EnTitle = "Procesos de Producción"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            Produce.MdiParent = Main
            Produce.Show()
        ElseIf CodEA = 95 Then
            ecamb_EnTitle = "Eliminar Formula de producción"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 96 Then
            ecamb_EnTitle = "Eliminar producción existente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 97 Then
            ecamb_EnTitle = "Cupones de descuento"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            CuponOferta.MdiParent = Main
            CuponOferta.Show()
        ElseIf CodEA = 98 Then
            ecamb_EnTitle = "Eliminar cupón de descuento existente"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 99 Then
            ecamb_EnTitle = "Ventas por Consignación"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 100 Then
            ecamb_EnTitle = "Permitir Bloqueo por deuda de Consignación"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 101 Then
            ecamb_EnTitle = "Modificar Saldos de Efectivo"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 102 Then
            ecamb_EnTitle = "Balance Admnistrativo de empresa"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 103 Then
            ecamb_EnTitle = "Cambiar valor de tasa de cambio otras monedas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 104 Then
            ecamb_EnTitle = "Autorizar facturación a pesar de documentos pendientes"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 105 Then
            ecamb_EnTitle = "Redefinir saldos y deudas de clientes"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 106 Then
            ecamb_EnTitle = "Ingreso al módulo de funciones Merchant"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 107 Then
            ecamb_EnTitle = "Modificar secuencia de Referencias de Gastos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 108 Then
            ecamb_EnTitle = "Departamentos, Lineas y marcas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 109 Then
            ecamb_EnTitle = "Limpiar saldo de cuentas de valores acumulados"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 110 Then
            ecamb_EnTitle = "Relacionado con fondos y Valores acumulados - Caja Chica"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 111 Then
            ecamb_EnTitle = "Relacionado con fondos de caja y Operadores"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 112 Then
            ecamb_EnTitle = "Aplicar Compra de productos"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 113 Then
            ecamb_EnTitle = "Eliminar Departamentos, Lineas y marcas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 114 Then
            ecamb_EnTitle = "Recepción de Mercancia de inventario"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 115 Then
            ecamb_EnTitle = "Editar compras sin almacenar"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 116 Then
            ecamb_EnTitle = "Ingresar a Ordenes de Compra"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 117 Then
            ecamb_EnTitle = "Editar, eliminar Ordenes de compras"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 118 Then
            ecamb_EnTitle = "Autorizar Cambio / Vuelto en Pago Movil"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 119 Then
            ecamb_EnTitle = "Cambiar ubicación de existencias en ventas"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True

        ElseIf CodEA = 120 Then
            ecamb_EnTitle = "Autorizar Cambio / Vuelto"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        ElseIf CodEA = 121 Then
            ' 121 is the highest handled code. Anything above it, and any code no branch matches,
            ' reaches the log with an empty title.
            ecamb_EnTitle = "Autorizar envios Masivos de SMS"
            If ValidarPrivilegios(CodEA) = False Then GoTo Acceso_denegado
            HrespA = True
        End If


        ' Appends one line to a log file named after the cash-date label. Mid from the fourth
        ' character drops the day and the first separator, and Replace removes the remaining
        ' slash, so a label shaped dd/mm/yyyy gives Logmmyyyy.log, one file per month. The fields
        ' are tab-separated, with a trailing tab: full label date, current time, user in memory,
        ' shift operator, YoSoy, the title with the caller's description in parentheses, and the
        ' Windows user. This runs for granted codes, for confirmed or declined codes 27 and 28,
        ' and for unlisted codes, but not after a denial or a cancelled code 26.
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & ecamb_EnTitle & "(" & edescribe & ")" & vbTab & UsuarioWin & vbTab)
        ' HrespA is read only here, after any modal dialog has closed, so its value reflects the
        ' branch taken above.
        Seguridad = HrespA

' Without this Exit Function, execution would fall into the Acceso_denegado label, and every
' granted call would also show the denial message and return False.
Exit Function
' Reached only through the GoTo statements after a failed ValidarPrivilegios call. HrespA is left
' at the False set on entry.
Acceso_denegado:
        Seguridad = False
        ' This message is the only sign of a denial, since nothing is logged on this path and the
        ' False result is the same one that form-opening codes return.
        MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
        Exit Function

    End Function

End Module
