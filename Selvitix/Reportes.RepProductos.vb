' Builds the product section of the report picker on the Reportes form. SiSeleccionar reacts to
' the period chosen in cmbramgo: it rewrites the caption in lblinformate, adjusts date1 and date2,
' and then reloads a list through AMainReportes_List or AReportes_List, depending on whether
' lbldondel has text. Rep_Productos fills the LvReportes list view with one row per product report
' for a monthly, range or daily period. It also sets Istodaymismo by comparing date1 with the date
' shown in Main.LblFecaja. Both methods read date1 as their reference date, so it must hold the
' intended date before either runs.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-applies the period selected in cmbramgo. date2 is disabled first and enabled again only
    ''' in range mode, so the end date cannot be edited in month or single-date mode. The list
    ''' refresh at the end comes after the pickers are adjusted, so the dates are already final when
    ''' the list routine is called.
    ''' </summary>
    Private Sub SiSeleccionar()
        Dim Feci As DateTime
        ' Captured before the month branch overwrites date1, so the caption's month and year come
        ' from the date the user picked rather than from the adjusted value.
        Feci = date1.Value
        date2.Enabled = False
        ' Compares the combo's displayed text with the literals Mes and Rango; any other text,
        ' including an empty one, falls to the final branch.
        If cmbramgo.Text = "Mes" Then
            ' The month number of the picked date goes to ModMain.Dev_Mes for the caption text,
            ' followed by the year of the same date.
            Me.lblinformate.Text = "Del Mes " & ModMain.Dev_Mes(Val(Feci.Month)) & " - " & Feci.Year
            ' Both pickers are reset from the results of Inicio_del_Mes and Fin_del_Mes. Those
            ' helpers receive the picked date as text through CStr, so the text follows the
            ' current culture's date format.
            date1.Value = Inicio_del_Mes(CStr(Feci))
            date2.Value = Fin_del_Mes(CStr(Feci))
        ElseIf cmbramgo.Text = "Rango" Then
            ' The range caption embeds both picker values as they are at this moment. date2 is
            ' enabled right after so the user can move the end date, but the caption is not
            ' rebuilt here if the date changes later.
            Me.lblinformate.Text = "Por Rango Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
            date2.Enabled = True
        Else
            ' The single-date caption reuses the combo text itself as the period word, followed by
            ' date1's value in parentheses; date2 stays disabled.
            Me.lblinformate.Text = "Del " & cmbramgo.Text & " (" & date1.Value & ")"
        End If
        ' Returns keyboard focus to the start date, the one picker that is editable in every mode.
        date1.Focus()
        ' An empty lbldondel selects the main report list; any text in it switches to the filtered
        ' list keyed by its Tag.
        If Me.lbldondel.Text = "" Then
            AMainReportes_List()
        Else
            ' The period text and the Tag converted with Val are passed together. Val yields 0 for
            ' text without a leading number, so a non-numeric Tag still produces a call with 0.
            AReportes_List(Me.cmbramgo.Text, Val(Me.lbldondel.Tag))
        End If
    End Sub
    ''' <summary>
    ''' Appends product report rows to LvReportes for the period named by sel_cmd: Mes adds 17 rows,
    ''' Rango adds 15 and any other value adds 26 daily rows. Each row gets image index cIcon and
    ''' then three subitems: a numeric identifier, a description and the text 1. Entries with the
    ''' same title do not always share an identifier across periods. For example, sub-department
    ''' sales use 17 monthly, 123 for ranges and 4 daily, while 16 and 124 appear in all three
    ''' periods.
    ''' </summary>
    Public Sub Rep_Productos(ByVal sel_cmd As String)
        ' Index of the row most recently added. Subitems are attached through Items.Item(cBepro),
        ' which reaches the new row only because counting starts at 0. LvReportes must therefore
        ' be empty when this method starts; otherwise the columns are attached to earlier rows.
        Dim cBepro As Integer = 0
        Dim Feci, Fecid As DateTime
        ' Image index shared by every row, so all product reports show the same icon from the list
        ' view's image list.
        Dim cIcon As Short = 3
        ' Cleared on each call and set again only in the Mes and daily branches, so a Rango
        ' listing always leaves it False.
        Istodaymismo = False
        Feci = date1.Value
        ' Reference date read from the text of Main.LblFecaja. CDate raises an exception if that
        ' label does not hold a valid date, and this happens before any row is added.
        Fecid = CDate(Main.LblFecaja.Text)
        ' sel_cmd is compared against the same two literals, Mes and Rango, that SiSeleccionar
        ' checks in cmbramgo.
        If sel_cmd = "Mes" Then
            ' Month mode matches on month and year only. A date1 in the same month as the label
            ' date but on another day still sets Istodaymismo to True.
            If Feci.Month = Fecid.Month And Feci.Year = Fecid.Year Then
                Me.Istodaymismo = True
            End If
            ' The window caption changes with the period, so the form title shows which set of
            ' reports is listed.
            Me.Text = "Reportes Mensuales"
            ' The first row lands at index 0. Each block adds the row, fills its three subitems at
            ' index cBepro and then increments, so the last monthly row sits at index 16.
            Me.LvReportes.Items.Add("Productos (Entradas, Salidas y Ajustes)", cIcon)
            ' Integer identifiers become their string form when added as subitems, so this column
            ' holds the same text a quoted literal would give.
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(1)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios desde el Inicio al Fin del mes")
            ' The fourth column is the literal 1 in every row this method builds, whatever the
            ' period.
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Compuestos (Entradas, Salidas y Ajustes)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(14)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Movimiento de Inventario (Solo Productos Compuestos) Especificando detalle de Inventarios desde el Inicio al Fin del mes")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos involucrados en Producciones", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(61)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Movimiento de productos de Inventarios involucrados en procesos de producciones")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Creados Nuevos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(36)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Vendidos por Departamentos Convencional", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(117)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los productos vendidos por los distintos Departamentos organizado de manera convencional")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Vendidos resumidos por Departamentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(16)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Vendidos por Sub Departamentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(17)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Sub Departamentos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Vendidos por Proveedores", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(18)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Vendidos por Marcas", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(19)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Marcas")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos mas Vendidos", cIcon)
            ' The identifier is written as a string literal here; the stored text is 23, just as
            ' if the integer had been passed.
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("23")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos No Vendidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(32)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra un Reporte con los Productos No vendidos en mayor cantidad organizados de mayor a menor")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos con Modificaciones", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(37)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos con Ingreso de Existencias", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(38)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos con Salidas de Existencias", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(39)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Removidos o Devueltos desde Ventas/Pedidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(20)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Ventas/Pedidos (Que No se Facturaron)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            Me.LvReportes.Items.Add("Productos Recibidos y aplicados mediante traslados remotos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(114)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de productos que se recibieron desde sedes remotas - sucursales")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1
            ' Last monthly entry. No increment follows because no further row is added in this
            ' branch.
            Me.LvReportes.Items.Add("Producto Especifico con su movimiento de Venta", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(124)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el movimiento por ventas de un producto especifico en el periodo determinado")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")

        ElseIf sel_cmd = "Rango" Then
            ' Range mode changes only the caption and the rows; no date comparison is made, so
            ' Istodaymismo keeps the False set at the start.
            Me.Text = "Reportes por Rango"
            cBepro = 0

            ' Range reports occupy indexes 0 to 14, 15 rows in total.
            Me.LvReportes.Items.Add("Exhaustivo de todos los Items en todos los documentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(112)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Exhaustivo solo Productos en todos los documentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(33)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Exhaustivo solo Productos (discriminado por Facturas)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(92)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos) diferenciado por el tipo de documento")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Exhaustivo solo Productos (discriminado por Notas de Entrega)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(93)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos) diferenciado por el tipo de documento")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Los 20 Productos mas Vendidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(120)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra un Reporte con los 20 Productos mas vendidos organizados en tres esquemas")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            ' The department summary keeps identifier 16, the same value used in the monthly and
            ' daily lists.
            Me.LvReportes.Items.Add("Productos Vendidos resumidos por Departamentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(16)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos resumidos por Sub-Departamentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(123)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Sub-Departamentos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos Vendidos resumidos por Marcas", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(122)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Marcas")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos por Clasificación (todos los documentos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(55)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por el Código de Clasificación)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos con Diferentes Precios (todos los documentos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(35)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades y diferentes precios en un rango específico (Revisando uno a uno los Documentos)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos a Cliente Específico (todos los documentos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(82)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico vinculado a un cliente determinado")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos por un vendedor Específico (todos los documentos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(103)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico viculados a un vendedor determinado")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos por determinación para estadística", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(131)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos a fin de procesar calculos estadísticos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            ' Identifier 124 is reused for the specific-product movement entry in all three
            ' periods.
            Me.LvReportes.Items.Add("Producto Especifico con su movimiento de Venta", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(124)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el movimiento por ventas de un producto especifico en el periodo determinado")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            ' Final range row, at index 14; no increment follows.
            Me.LvReportes.Items.Add("Saldos totales de movimiento de inventario diario", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(111)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Totales de saldo por Movimiento de Inventario")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
        Else
            ' Default branch: any sel_cmd other than Mes or Rango, including an empty string,
            ' produces the daily list.
            Me.Text = "Reportes diarios"
            ' Daily mode needs day, month and year to match the label date. A date1 that is one
            ' day away leaves Istodaymismo False, even though month mode would have set it True.
            If Feci.Day = Fecid.Day And Feci.Month = Fecid.Month And Feci.Year = Fecid.Year Then
                Me.Istodaymismo = True
            End If

            ' Daily rows run from index 0 to 25, 26 in total. Unlike the other branches, the last
            ' block here also increments, which leaves cBepro at 26.
            Me.LvReportes.Items.Add("Productos Vendidos (Todos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(2)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de los productos (Todos) vendidos y agrupados por cantidad")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos (Solo Productos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(45)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de los productos del Tipo (Productos) vendidos y agrupados por cantidad")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos (Solo Compuestos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(46)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de los productos del Tipo (Compuestos) vendidos y agrupados por cantidad")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos Vendidos (Solo Materia Prima)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(47)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de los productos del Tipo (Materia Prima) vendidos y agrupados por cantidad")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            ' The department summary reuses 16 in the daily list as well, while its neighbouring
            ' conventional listing changes identifier between periods.
            Me.LvReportes.Items.Add("Productos Vendidos resumidos por Departamentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(16)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            ' The conventional department listing uses 118 here and 117 in the monthly list, so
            ' the two rows share a title while their identifiers differ.
            Me.LvReportes.Items.Add("Productos Vendidos por Departamentos Convencional", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(118)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los productos vendidos por los distintos Departamentos organizado de manera convencional")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1



            ' Sub-department, supplier and brand sales use 4, 5 and 6 daily, against 17, 18 and 19
            ' in the monthly list.
            Me.LvReportes.Items.Add("Productos Vendidos por Sub-Departamentos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(4)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Sub Departamentos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos Vendidos por Proveedores", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(5)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vendidos por Marcas", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(6)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Marcas")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos mas Vendidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(60)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos No Vendidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(65)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra un Reporte con los Productos No vendidos en mayor cantidad organizados de mayor a menor")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            ' The entry for stock returned through returns or voids exists only in the daily list.
            Me.LvReportes.Items.Add("Productos Reingresados por Devoluciones", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(11)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra un Reporte con los productos que se devolvieron al Inventario cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos Creados Nuevos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(40)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos con Modificaciones", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(41)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos con Ingreso de Existencias", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(42)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos con Salidas de Existencias", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(43)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Productos Removidos o Devueltos desde Ventas/Pedidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(7)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Ventas/Pedidos (Que No se Facturaron)")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            ' Several daily entries describe themselves as prepared for the current day only. That
            ' wording is only description text; nothing in this method ties those rows to the
            ' selected date.
            Me.LvReportes.Items.Add("Productos Agotados (Definidos por existencia minima)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(50)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Listado de todos los productos que alcanzaron la existencia minima definida, Reporte preparado al dia de hoy solamente.")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos Vencidos o por Vencer", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(52)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Listado de todos los productos Vencidos o por vencer en los proximos 3 meses, Reporte preparado al dia de hoy solamente.")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Productos con determinación de Ganancia o Perdida", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(100)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Listado de todos los productos detallando el margen de ganancia estructurado entre precio de costo y venta")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            ' The same title, description and identifier 124 as in the other two periods, so this
            ' row looks identical whichever period is listed.
            Me.LvReportes.Items.Add("Producto Especifico con su movimiento de Venta", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(124)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el movimiento por ventas de un producto especifico en el periodo determinado")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            Me.LvReportes.Items.Add("Reporte de conteo manual de productos vendidos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(130)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Muestra el resultado del conteo diario aplicado por el operador de forma diaria")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            ' The inventory-to-date entry appears only in the daily list, with identifier 28.
            Me.LvReportes.Items.Add("Inventario de Productos a la Fecha", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(28)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios al dia seleccionado")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            ' The two lot entries, 48 for expired lots and 49 for all lots, appear only in the
            ' daily list.
            Me.LvReportes.Items.Add("Lotes de Productos a la Fecha (Vencidos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(48)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de los Lotes de productos vencidos o por vencer en los proximos 3 meses, Reporte preparado al dia de hoy solamente.")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

            Me.LvReportes.Items.Add("Lotes de Productos a la Fecha (Todos)", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(49)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de Todos los Lotes de productos al dia de hoy solamente")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1


            ' Sizes and colors entry, also daily only. It is the last row, and its increment is
            ' not read afterwards.
            Me.LvReportes.Items.Add("Tallas y Colores en Productos", cIcon)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add(54)
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("Reporte de los productos con sus tallas y colores, preparado al dia de hoy solamente.")
            Me.LvReportes.Items.Item(cBepro).SubItems.Add("1")
            cBepro = cBepro + 1

        End If


    End Sub
End Class
