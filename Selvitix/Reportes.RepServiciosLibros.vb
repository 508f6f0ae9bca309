' Fills the LvReportes list view with report entries for services, books and security, one method
' per category, each called with a mode string. "Mes" picks the monthly set, "Rango" the
' date-range set, and any other value the daily set; each mode also sets the window title. Every
' entry becomes one row made of the category's image index, a label, a numeric code, a description
' and a trailing "1". Each method first clears the shared Istodaymismo flag, then may set it by
' comparing the date picker with the date in Main.LblFecaja, so the method that ran last decides
' the flag.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the service rows for the chosen mode: three monthly, seven range and five daily. Rows
    ''' are reached through the counter _rw rather than through the item Items.Add returns, so
    ''' LvReportes must be empty on entry; otherwise the subitems would attach to rows already in
    ''' the list.
    ''' </summary>
    Public Sub Rep_Servicios(ByVal sel_cmd As String)
        Dim _rw As Int32          'controlador de filas
        ' Cleared first so the flag is True only when the current mode's date check passes; the
        ' range branch makes no check, so it stays False there.
        Istodaymismo = False
        ' The date chosen in this form's picker, compared below with the reference date.
        Dim DiaSist As DateTime = date1.Value
        ' The label text becomes a DateTime by implicit conversion; text that does not parse as a
        ' date raises InvalidCastException before any row is added.
        Dim DiaTOP As DateTime = Main.LblFecaja.Text
        ' Image index passed with every row of this method, so all service entries share one icon
        ' from the list view's image list.
        Const iconItem As Int16 = 2

        _rw = 0
        ' Only the exact strings "Mes" and "Rango" select those sets; every other value falls
        ' through to the daily branch.
        If sel_cmd = "Mes" Then
            ' Monthly match needs equal month and year and ignores the day, e.g. picker 3 May and
            ' reference 28 May of the same year give True, while May of two different years gives
            ' False.
            If DiaSist.Month = DiaTOP.Month And DiaSist.Year = DiaTOP.Year Then Istodaymismo = True
            Text = "Reportes Mensuales"
            LvReportes.Items.Add("Servicios Vendidos - Todos", iconItem)
            ' The Integer is turned into text for SubItems.Add, so this column holds "15"; every
            ' numeric code below is stored the same way.
            LvReportes.Items(_rw).SubItems.Add(15)
            LvReportes.Items(_rw).SubItems.Add("Muestra el listado de todos los productos de Servicio (No Fisicos) vendidos agrupados por cantidad")
            ' Each row in this file gets "1" as its last column.
            LvReportes.Items(_rw).SubItems.Add("1")
            ' Moves to the new row's index so the next Items.Add and its subitems line up;
            ' dropping an increment would stack two rows' subitems on one item and leave the next
            ' row bare.
            _rw = _rw + 1
            LvReportes.Items.Add("Otros Servicios Vendidos por CTRL+S", iconItem)
            LvReportes.Items(_rw).SubItems.Add(53)
            LvReportes.Items(_rw).SubItems.Add("Muestra el listado de todos los Servicios (CTRL+S) vendidos agrupados por cantidad")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Servicios Removidos o Devueltos desde Ventas/Pedidos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(27)
            LvReportes.Items(_rw).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Ventas/Pedidos (Que No se Facturaron)")
            LvReportes.Items(_rw).SubItems.Add("1")
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango"
            LvReportes.Items.Add("Exhaustivo solo Servicios en todos los documentos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(34)
            LvReportes.Items(_rw).SubItems.Add("Prepara una lista de Servicios vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos)")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Exhaustivo solo Servicios (discriminado por Facturas)", iconItem)
            LvReportes.Items(_rw).SubItems.Add(3)
            LvReportes.Items(_rw).SubItems.Add("Prepara una lista de Servicios vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos) diferenciado por el tipo de documento")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Exhaustivo solo Servicios (discriminado por Notas de Entrega)", iconItem)
            LvReportes.Items(_rw).SubItems.Add(67)
            LvReportes.Items(_rw).SubItems.Add("Prepara una lista de Servicios vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos) diferenciado por el tipo de documento")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Los 20 Servicios mas Vendidos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(121)
            LvReportes.Items(_rw).SubItems.Add("Muestra un Reporte con los 20 Productos mas vendidos organizados en tres esquemas")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Servicios Vendidos a Cliente Específico", iconItem)
            LvReportes.Items(_rw).SubItems.Add(83)
            LvReportes.Items(_rw).SubItems.Add("Prepara una lista de Servicios Registrados en el inventario de Servicio vendidos y agrupados por cantidades en un rango específico y lo vincula a un cliente determinado")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Servicios Vendidos por un vendedor Específico (todos los documentos)", iconItem)
            LvReportes.Items(_rw).SubItems.Add(104)
            LvReportes.Items(_rw).SubItems.Add("Prepara una lista de Servicios Registrados en el inventario de Servicio vendidos y agrupados por cantidades en un rango específico viculados a un vendedor determinado")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            ' Same CTRL+S topic as the monthly and daily entries, but with its own code 105, so
            ' the three modes never share a code for it.
            LvReportes.Items.Add("Servicios Vendidos por CTRL+S", iconItem)
            LvReportes.Items(_rw).SubItems.Add(105)
            LvReportes.Items(_rw).SubItems.Add("Prepara una lista de Servicios vendidos y los agrupa por cantidades en un rango específico")
            LvReportes.Items(_rw).SubItems.Add("1")
        Else
            ' Reached for any mode string other than the two tested above.
            Text = "Reportes diarios"
            ' Daily match needs day, month and year all equal, so picker 3 May against reference 4
            ' May of the same year leaves the flag False.
            If DiaSist.Day = DiaTOP.Day And DiaSist.Month = DiaTOP.Month And DiaSist.Year = DiaTOP.Year Then Istodaymismo = True
            LvReportes.Items.Add("Servicios Vendidos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(13)
            LvReportes.Items(_rw).SubItems.Add("Muestra el listado de todos los Servicios vendidos agrupados por cantidad")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Otros Servicios Vendidos por CTRL+S", iconItem)
            LvReportes.Items(_rw).SubItems.Add(44)
            LvReportes.Items(_rw).SubItems.Add("Muestra el total de los Servicios que se realizaron por CTRL+S")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Servicios Descartados por Devolución o Anulación", iconItem)
            LvReportes.Items(_rw).SubItems.Add(12)
            LvReportes.Items(_rw).SubItems.Add("Muestra un Reporte con los Servicios que se Descartaron cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Otros Servicios (por CTRL+S) Descartados por Devolución o Anulación", iconItem)
            LvReportes.Items(_rw).SubItems.Add(51)
            LvReportes.Items(_rw).SubItems.Add("Muestra un Reporte con los Servicios realizado por CTRL+S que se Descartaron cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            ' This label also appears in monthly mode with code 27; here it carries 26, so the
            ' code column, not the label, tells the two entries apart.
            LvReportes.Items.Add("Servicios Removidos o Devueltos desde Ventas/Pedidos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(26)
            LvReportes.Items(_rw).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Ventas/Pedidos (Que No se Facturaron)")
            LvReportes.Items(_rw).SubItems.Add("1")
        End If

    End Sub

    ''' <summary>
    ''' Adds exactly one books row in every mode, with image index 0; only the code, description,
    ''' title and the date check change between modes.
    ''' </summary>
    Public Sub Rep_Libros(ByVal sel_cmd As String)
        Dim _rw As Int32
        Istodaymismo = False
        Dim DiaSist As DateTime = date1.Value
        ' Same implicit conversion as in the services method, so an unparsable label raises
        ' InvalidCastException here too.
        Dim DiaTOP As DateTime = Main.LblFecaja.Text
        Const iconItem As Int16 = 0

        _rw = 0
        If sel_cmd = "Mes" Then
            ' Month and year comparison identical to the services monthly check.
            If DiaSist.Month = DiaTOP.Month And DiaSist.Year = DiaTOP.Year Then Istodaymismo = True
            Text = "Reportes Mensuales"
            LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", iconItem)
            LvReportes.Items(_rw).SubItems.Add(24)
            LvReportes.Items(_rw).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen del periodo")
            LvReportes.Items(_rw).SubItems.Add("1")
            ' The counter is advanced after the single row, ending at 1; it is local, so the value
            ' goes no further.
            _rw = _rw + 1
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango"
            LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", iconItem)
            ' Range mode has no date check, so Istodaymismo stays False after this branch.
            LvReportes.Items(_rw).SubItems.Add(30)
            LvReportes.Items(_rw).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen en un Rango")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
        Else
            Text = "Reportes diarios"
            ' Daily mode requires the full date to match before the flag turns True.
            If DiaSist.Day = DiaTOP.Day And DiaSist.Month = DiaTOP.Month And DiaSist.Year = DiaTOP.Year Then Istodaymismo = True
            LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", iconItem)
            ' The daily row gets the same code 30 and range description as the Rango branch; only
            ' the title and the date check differ.
            LvReportes.Items(_rw).SubItems.Add(30)
            LvReportes.Items(_rw).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen en un Rango")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
        End If

    End Sub
    ''' <summary>
    ''' Builds security and audit rows with image index 4: eight monthly, two range and six daily.
    ''' Codes 128 and 129 appear with the same label and text in all three modes, so those two
    ''' entries look identical wherever the list is opened.
    ''' </summary>
    Public Sub Rep_Seguridad(ByVal sel_cmd As String)
        Dim _rw As Int32
        Istodaymismo = False
        Dim DiaSist As DateTime = date1.Value
        Dim DiaTOP As DateTime = Main.LblFecaja.Text
        ' Shared icon index for every security row.
        Const iconItem As Int16 = 4

        _rw = 0
        If sel_cmd = "Mes" Then
            ' Monthly flag check, ignoring the day as in the other two methods.
            If DiaSist.Month = DiaTOP.Month And DiaSist.Year = DiaTOP.Year Then Istodaymismo = True
            Text = "Reportes Mensuales"
            LvReportes.Items.Add("Informe de Seguridad", iconItem)
            ' Given as the string "25" rather than a number; the column text is the same either
            ' way.
            LvReportes.Items(_rw).SubItems.Add("25")
            LvReportes.Items(_rw).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Informe de Seguridad por usuario", iconItem)
            LvReportes.Items(_rw).SubItems.Add(73)
            LvReportes.Items(_rw).SubItems.Add("Muestra todos los accesos de un usuario específico y los parametros que afectaron en el mes.")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Informe de Errores de facturación", iconItem)
            ' Codes 113 and 127 appear only in monthly mode; the daily set has no counterpart for
            ' them.
            LvReportes.Items(_rw).SubItems.Add(113)
            LvReportes.Items(_rw).SubItems.Add("Muestra la linea de facturación desde el inicio hasta el final para detectar errores")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Informe de Errores de Tickets Desglosados", iconItem)
            LvReportes.Items(_rw).SubItems.Add(115)
            LvReportes.Items(_rw).SubItems.Add("Muestra los Items no procesados que se mantuvieron en el servidor sin movimiento")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Trazas de Procesos y Acciones", iconItem)
            LvReportes.Items(_rw).SubItems.Add(125)
            LvReportes.Items(_rw).SubItems.Add("Muestra información de operaciones para determinar errores o fallas en los procesos")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Reporte de Auditoría de Cambios importantes", iconItem)
            LvReportes.Items(_rw).SubItems.Add(127)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de los cambios de configuración o criticos en el Sistema")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(128)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(129)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items(_rw).SubItems.Add("1")
        ElseIf sel_cmd = "Rango" Then
            Text = "Reportes por Rango"
            ' The range set holds only the two device and database audit rows, reusing the monthly
            ' codes unchanged.
            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(128)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(129)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items(_rw).SubItems.Add("1")
        Else
            ' Set before the title here, unlike the other branches; the order has no effect since
            ' neither statement reads the other.
            If DiaSist.Day = DiaTOP.Day And DiaSist.Month = DiaTOP.Month And DiaSist.Year = DiaTOP.Year Then Istodaymismo = True
            Text = "Reportes diarios"
            LvReportes.Items.Add("Informe de Seguridad", iconItem)
            ' The daily security rows use different codes from their monthly twins (68 and 25, 72
            ' and 73, 116 and 115, 126 and 125), so the code, not the label, separates daily from
            ' monthly.
            LvReportes.Items(_rw).SubItems.Add(68)
            LvReportes.Items(_rw).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron en un día específico")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Informe de Seguridad por usuario", iconItem)
            LvReportes.Items(_rw).SubItems.Add(72)
            LvReportes.Items(_rw).SubItems.Add("Muestra todos los accesos de un usuario específico y los parametros que afectaron en día determinado")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Informe de Errores de Tickets Desglosados", iconItem)
            LvReportes.Items(_rw).SubItems.Add(116)
            LvReportes.Items(_rw).SubItems.Add("Muestra los Items no procesados que se mantuvieron en el servidor sin movimiento")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Trazas de Procesos y Acciones", iconItem)
            LvReportes.Items(_rw).SubItems.Add(126)
            LvReportes.Items(_rw).SubItems.Add("Muestra información de operaciones para determinar errores o fallas en los procesos")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", iconItem)
            ' Same code and text as the monthly and range entries for this audit.
            LvReportes.Items(_rw).SubItems.Add(128)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items(_rw).SubItems.Add("1")
            _rw = _rw + 1
            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", iconItem)
            LvReportes.Items(_rw).SubItems.Add(129)
            LvReportes.Items(_rw).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items(_rw).SubItems.Add("1")
        End If
    End Sub

End Class
