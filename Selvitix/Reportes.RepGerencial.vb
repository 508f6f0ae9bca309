' Builds the list of available reports in the LvReportes list view for three report groups, and
' runs the report the user picks. Each Rep_ method fills the list for a period mode: "Mes",
' "Rango", or any other value, which gives the daily list. It also sets the form caption and sets
' the shared Istodaymismo flag by comparing date1 with the cash date shown in Main.LblFecaja.
' Every row holds its display text, an image index and three subitems: a numeric report code, a
' description and a "1"/"0" flag. Clicking a row or moving the selection copies those subitems
' into labels through PrimeraMuestra, and a double click or the Enter key runs SegundaMuestra,
' which reads the labels back to launch the report.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the management report list for the period in sel_cmd. The same title can get a
    ''' different code in each period: "Reporte de Ventas por Documentos" is 21 for "Mes", 31 for
    ''' "Rango" and 8 in the daily case. The discount, commission and IGTF rows reuse 87, 101, 102
    ''' and 109 in all three modes.
    ''' </summary>
    Public Sub Rep_Gerencial(ByVal sel_cmd As String)

        ' Row index used to reach the item just added. It starts at 0 and is advanced before each
        ' later Items.Add, and this method never clears LvReportes, so subitems land on the right
        ' row only when the list is empty on entry.
        Dim FilaX As Integer = 0
        ' Reset first so that the "Rango" branch, which compares no dates, leaves the flag False.
        Istodaymismo = False
        Dim Tf As Date = date1.Value
        ' CDate parses the label text using the current culture and throws InvalidCastException if
        ' the text is not a valid date.
        Dim Fx As Date = CDate(Main.LblFecaja.Text)
        ' Image index into the list view's image list, shared by every row this method adds; the
        ' other two groups use index 1.
        Dim Fotor As Short = 7

        ' Any value other than "Mes" or "Rango", including an empty string, falls through to the
        ' daily list.
        If sel_cmd = "Mes" Then

            ' Only month and year are compared, so date1 on the 28th and a cash date on the 2nd of
            ' the same month and year set the flag True.
            If Tf.Month = Fx.Month And Tf.Year = Fx.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales"

            LvReportes.Items.Add("Contenido de Items en Documentos - Todos", Fotor)
            ' The Integer code is converted to its text, here "110". PrimeraMuestra later copies
            ' this subitem, index 1, into lblprivilegio, and SegundaMuestra turns it back into the
            ' report number.
            LvReportes.Items(FilaX).SubItems.Add(110)
            LvReportes.Items(FilaX).SubItems.Add("Prepara un listado de contenido de Items vendidos en un documento en un Mes determinado")
            ' Subitem 3 is the flag that SegundaMuestra passes as the detallado argument; in the
            ' monthly list only the first three rows carry "1".
            LvReportes.Items(FilaX).SubItems.Add("1")

            FilaX = FilaX + 1
            ' Code 56 appears only in the monthly list.
            LvReportes.Items.Add("Reporte Administrativo Gerencial Resumido", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(56)
            LvReportes.Items(FilaX).SubItems.Add("Resumen con todos los detalles de ventas, compras e inventarios asi como cuentas pendientes o pagadas en el periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte Administrativo Gerencial de Saldos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(62)
            LvReportes.Items(FilaX).SubItems.Add("Resumen con detalles de Gastos,inventarios,ventas de contado, credito y otros saldos")
            LvReportes.Items(FilaX).SubItems.Add("1")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Ventas por Documentos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(21)
            LvReportes.Items(FilaX).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Ganancias por Ventas", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(22)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Uso/Consumos Propios", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(70)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte con los productos o servicios consumidos y autorizados por los usuarios avanzados en el mes")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            ' The monthly Z report is code 74, while the range and daily lists both use 75.
            LvReportes.Items.Add("Reporte Rápido estilo Z", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(74)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte Global resumido con las movimientos financieros al estilo Z o X")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            ' The monthly inventory cost report is code 77, while the daily one is 76.
            LvReportes.Items.Add("Informe Gerencial de costo de Inventario", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(77)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de costos y calculos sobre todas las existencias")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Tasas de Cambio", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(85)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas las tasas de cambio modificadas")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Descuentos Generales", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(87)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Descuentos por Productos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(101)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento por productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Comisiones por Productos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(102)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas las comisiones totales otorgadas al total del documento por productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Documentos con IGTF", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(109)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF")
            LvReportes.Items(FilaX).SubItems.Add("0")

        ElseIf sel_cmd = "Rango" Then
            ' This branch makes no date comparison, so Istodaymismo stays False here.
            Text = "Reportes por Rango"

            LvReportes.Items.Add("Reporte de Ventas por Documentos", Fotor)
            ' Same title as the monthly row with code 21, but the range version launches code 31.
            LvReportes.Items(FilaX).SubItems.Add(31)
            LvReportes.Items(FilaX).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte Rápido estilo Z", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(75)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte resumido con las movimientos financieros al estilo Z o X, dentro de un rango")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Descuentos Generales", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(87)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Descuentos por Productos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(101)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento por productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Comisiones por Productos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(102)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas las comisiones totales otorgadas al total del documento por productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Documentos con IGTF", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(109)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF")
            LvReportes.Items(FilaX).SubItems.Add("0")

        Else

            ' Day, month and year must all match, so any date1 other than the exact cash date
            ' leaves the flag False.
            If Tf.Day = Fx.Day And Tf.Month = Fx.Month And Tf.Year = Fx.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios"
            LvReportes.Items.Add("Reporte de Ventas por Documentos", Fotor)
            ' Most daily codes are used only in this list (8, 10, 69, 71, 76, 86), while rows such
            ' as the Z report (75) share the range code.
            LvReportes.Items(FilaX).SubItems.Add(8)
            LvReportes.Items(FilaX).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Ganancias por Ventas", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(10)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Uso/Consumos Propios", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(69)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte con los productos o servicios consumidos y autorizados por los usuarios avanzados en el día")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Auditoria de Existencias", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(71)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de auditoria de todas las existencias y sus movimientos a la fecha de hoy")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte Rápido estilo Z", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(75)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte resumido con las movimientos financieros al estilo Z o X")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Informe Gerencial de costo de Inventario", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(76)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de costos y calculos sobre todas las existencias")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Tasas de Cambio", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(86)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas las tasas de cambio modificadas")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Descuentos Generales", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(87)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Descuentos por Productos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(101)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento por productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Comisiones por Productos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(102)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas las comisiones totales otorgadas al total del documento por productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            ' Codes 106, 107 and 108 appear only in the daily list.
            LvReportes.Items.Add("Reporte Gerencial enviado al correo", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(106)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Informe Gerencial Valorizado de Inventario específico", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(107)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de costos valorizado en otras monedas sobre todos los productos")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte Administrativo Gerencial de Saldos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(63)
            LvReportes.Items(FilaX).SubItems.Add("Resumen con detalles de Gastos,inventarios,ventas de contado, credito y otros saldos")
            ' The only daily row flagged "1", so SegundaMuestra passes detallado = 1 for code 63
            ' and 0 for every other daily row.
            LvReportes.Items(FilaX).SubItems.Add("1")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Clientes con Deudas y Saldo a Favor", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(108)
            LvReportes.Items(FilaX).SubItems.Add("Muestra el listado de clientes con Deudas y saldo a favor, aplica solo para el dia de hoy")
            LvReportes.Items(FilaX).SubItems.Add("0")

            FilaX = FilaX + 1
            LvReportes.Items.Add("Reporte de Documentos con IGTF", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(109)
            LvReportes.Items(FilaX).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF")
            LvReportes.Items(FilaX).SubItems.Add("0")
        End If

    End Sub

    ''' <summary>
    ''' Same row layout as Rep_Gerencial, for the payments and collections group. Every mode shows
    ''' the financial report with code 57 and flag "1", and only "Mes" adds the issued-cheques list
    ''' with code 58.
    ''' </summary>
    Public Sub Rep_PagosyCobros(ByVal Sel_cmd As String)
        Dim FilaX As Integer = 0
        Istodaymismo = False
        Dim Tf As Date = date1.Value
        Dim Fx As Date = CDate(Main.LblFecaja.Text)
        ' Image index 1 for every row in this group.
        Dim Fotor As Short = 1
        If Sel_cmd = "Mes" Then

            If Tf.Month = Fx.Month And Tf.Year = Fx.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales"
            LvReportes.Items.Add("Reporte financiero", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(57)
            LvReportes.Items(FilaX).SubItems.Add("Muestra los medios de pagos y cobros del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")
            FilaX = FilaX + 1
            LvReportes.Items.Add("Listado de Cheques Emitidos", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(58)
            LvReportes.Items(FilaX).SubItems.Add("Listado de cheques emitidos en el periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")

        ElseIf Sel_cmd = "Rango" Then
            Text = "Reportes por Rango"


            ' Same row as in the monthly and daily branches, so the code is 57 whatever the mode.
            LvReportes.Items.Add("Reporte financiero", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(57)
            LvReportes.Items(FilaX).SubItems.Add("Muestra los medios de pagos y cobros del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")

        Else

            If Tf.Day = Fx.Day And Tf.Month = Fx.Month And Tf.Year = Fx.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes diarios"
            LvReportes.Items.Add("Reporte financiero", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(57)
            LvReportes.Items(FilaX).SubItems.Add("Muestra los medios de pagos y cobros del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")

        End If
    End Sub

    ''' <summary>
    ''' Liquor entry and exit books, all flagged "1": monthly codes 88 and 90, daily codes 89 and
    ''' 91. The "Rango" mode adds no rows and only changes the caption.
    ''' </summary>
    Public Sub Rep_LicoresAll(ByVal sel_cmd As String)
        Dim FilaX As Integer = 0
        Istodaymismo = False
        Dim Tf As Date = date1.Value
        Dim Fx As Date = CDate(Main.LblFecaja.Text)
        ' As in the other Rep_ methods, FilaX indexes rows from 0, so this method also expects an
        ' empty list on entry.
        Dim Fotor As Short = 1

        If sel_cmd = "Mes" Then
            If Tf.Month = Fx.Month And Tf.Year = Fx.Year Then
                Istodaymismo = True
            End If
            Text = "Reportes Mensuales"
            LvReportes.Items.Add("Entradas de Licores", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(88)
            LvReportes.Items(FilaX).SubItems.Add("Libro de entrada de Licores del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")
            FilaX = FilaX + 1
            LvReportes.Items.Add("Salida de Licores", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(90)
            LvReportes.Items(FilaX).SubItems.Add("Libro de salida de Licores del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")
            ' The counter ends one past the last row and is not read again.
            FilaX = FilaX + 1
        ElseIf sel_cmd = "Rango" Then
            ' No rows are added in this mode; only the caption changes.
            Text = "Reportes por Rango"
        Else
            If Tf.Day = Fx.Day And Tf.Month = Fx.Month And Tf.Year = Fx.Year Then
                Istodaymismo = True

            End If
            Text = "Reportes diarios"
            LvReportes.Items.Add("Entradas de Licores", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(89)
            LvReportes.Items(FilaX).SubItems.Add("Libro de entrada de Licores del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")
            FilaX = FilaX + 1
            LvReportes.Items.Add("Salida de Licores", Fotor)
            LvReportes.Items(FilaX).SubItems.Add(91)
            LvReportes.Items(FilaX).SubItems.Add("Libro de salida de Licores del periodo seleccionado")
            LvReportes.Items(FilaX).SubItems.Add("1")
            FilaX = FilaX + 1

        End If
    End Sub

    ''' <summary>
    ''' A click and a selection change both refresh the detail labels, so keyboard navigation
    ''' updates them as well as the mouse does.
    ''' </summary>
    Private Sub LvReportes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.Click
        PrimeraMuestra()
    End Sub
    Private Sub LVreportes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.SelectedIndexChanged
        PrimeraMuestra()
    End Sub
    ''' <summary>
    ''' Guarded by the item count, so a double click on an empty list launches nothing.
    ''' </summary>
    Private Sub LvReportes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.DoubleClick
        If LvReportes.Items.Count > 0 Then
            SegundaMuestra()
        End If
    End Sub

    Private Sub LVreportes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LvReportes.KeyPress
        ' Keys.Enter is 13, the carriage-return character that KeyPress reports for the Enter key.
        ' This path runs SegundaMuestra with whatever values the labels currently hold.
        If e.KeyChar = ChrW(Keys.Enter) Then
            SegundaMuestra()
        End If
    End Sub

    ''' <summary>
    ''' Copies the focused row into the labels that SegundaMuestra reads later, so those labels are
    ''' the only link between the list and the launch step.
    ''' </summary>
    Public Sub PrimeraMuestra()
        If LvReportes.Items.Count > 0 Then
            ' The title is the row text in upper case, then a space, then the text of
            ' lblinformate; for example "REPORTE DE TASAS DE CAMBIO " followed by that label's
            ' text.
            lbltitulo.Text = LvReportes.FocusedItem.Text.ToUpper & " " & lblinformate.Text
            ' Subitem 2 is the description, 1 the report code and 3 the flag, matching the order
            ' in which the Rep_ methods add them.
            lbldetalla.Text = LvReportes.FocusedItem.SubItems(2).Text
            lblprivilegio.Text = LvReportes.FocusedItem.SubItems(1).Text
            lblloubica.Text = LvReportes.FocusedItem.SubItems(3).Text
        End If
    End Sub
    ''' <summary>
    ''' Launches the report whose code and flag PrimeraMuestra left in the labels, and picks one of
    ''' two launch routines depending on whether lbldondel holds text.
    ''' </summary>
    Public Sub SegundaMuestra()
        ' Val reads the leading number and returns 0 for empty or non-numeric text, so an unfilled
        ' label gives report 0 rather than an exception.
        Dim Reporteseleccionado As Integer = CInt(Val(lblprivilegio.Text))

        ' When lbldondel is empty, the combo text and the code go to AReportes_List; otherwise the
        ' code, the flag and both dates go to AMake_ProcessStar.
        If lbldondel.Text = "" Then
            AReportes_List(cmbramgo.Text, Reporteseleccionado)
        Else
            ' The "1" or "0" from subitem 3 becomes 1 or 0; for example, the daily Z report row
            ' gives code 75 and detallado 0.
            Dim detallado As Short = CShort(Val(lblloubica.Text))
            ' A False result is the only failure signal handled here, and the message names the
            ' report through lblinformate.
            If AMake_ProcessStar(Reporteseleccionado, detallado, date1.Value, date2.Value) = False Then
                MsgBox("¡No se encuentra el Reporte Solicitado " & lblinformate.Text & "!", MsgBoxStyle.Exclamation, "Sin Respuesta del Reporte")
            End If
        End If
    End Sub
    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        ' The handler exits unless the picker has focus, so only a user edit calls SiSeleccionar;
        ' setting Value from code while focus is elsewhere does not.
        If Not date1.Focused Then Exit Sub
        SiSeleccionar()
    End Sub
    Private Sub date2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        If Not date2.Focused Then Exit Sub
        SiSeleccionar()
    End Sub
    ''' <summary>
    ''' Same focus rule as for the two date pickers.
    ''' </summary>
    Private Sub cmbramgo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbramgo.SelectedIndexChanged
        If Not cmbramgo.Focused Then Exit Sub
        SiSeleccionar()
    End Sub
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' Forwards to the exit menu item, so its Click handler runs exactly as if the menu item
        ' were chosen.
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VToolStripMenuItem.Click
        ' These menu handlers only switch the list view's display mode; rows and labels are left
        ' as they are.
        LvReportes.View = View.Details
    End Sub
    Private Sub VistaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaToolStripMenuItem.Click
        LvReportes.View = View.LargeIcon
    End Sub

    Private Sub IconosPequeñosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconosPequeñosToolStripMenuItem.Click
        LvReportes.View = View.SmallIcon
    End Sub

    Private Sub ListaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaToolStripMenuItem.Click
        LvReportes.View = View.List
    End Sub

    Private Sub TileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileToolStripMenuItem.Click
        LvReportes.View = View.Tile
    End Sub
    Private Sub Tlrestar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlrestar.Click
        ' Clearing lbldondel sends the next SegundaMuestra to the AReportes_List branch, and
        ' SiSeleccionar then runs as it does after the user changes a date or the range.
        lbldondel.Tag = 0
        lbldondel.Text = ""
        SiSeleccionar()
    End Sub
End Class
