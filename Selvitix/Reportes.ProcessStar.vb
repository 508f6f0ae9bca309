Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Text
Imports CrystalDecisions.Shared

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the report chosen by key1. Day and month reports use only fecha1; range reports use
    ''' fecha1 to fecha2; branches that need neither ignore both dates. No return type is declared,
    ''' so the result is an Object holding a Boolean. It is True once the report form has been shown
    ''' or handed its data. It is False when a gate, a pick or the data load fails. Keys with no
    ''' branch, such as 58, 59 or anything above 131, reach the final Return False without any
    ''' message.
    ''' </summary>
    Private Function AMake_ProcessStar(key1 As Integer, priv As Int16, fecha1 As Date, fecha2 As Date)

        ' Both gates run only when priv is 1; any other value skips them. When Soy_Sucursal and
        ' WhereIam are both True, the branch-office check runs first, and its failure returns
        ' before the remote check is reached.
        If priv = 1 And Soy_Sucursal = True Then
            ' The result of CheckRutaMainInSucursales alone decides this gate. A failure returns
            ' before lblmor is cleared further down, so Lreports keeps the text and Tag the
            ' previous report left there, and no report routine is run.
            If CheckRutaMainInSucursales() = False Then
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
                Return False
            End If
        End If
        ' This gate does not depend on the branch-office one. It runs whenever priv is 1 and
        ' WhereIam is True, whatever Soy_Sucursal holds, as long as the first gate has not already
        ' returned False.
        If priv = 1 And WhereIam = True Then
            If CheckRutaMaininRemote() = False Then
                ' The message title appends Ser_localHost, so the refused server name is part of
                ' what the user sees. As with the first gate, nothing on Lreports is touched on
                ' this path.
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
                Return False
            End If
        End If

        ' Lreports is reused between calls, so a hint left by an earlier report would otherwise
        ' appear on this one. Only Text is cleared here. lblmor.Tag keeps its last value and is
        ' assigned again only in the branches that call Rep_PrepararPropositoDiario or
        ' Rep_EpropositoMensual.
        Lreports.lblmor.Text = "" 'limpiando info para el reuso
        ' rr is the single key variable shared by the date-keyed branches. Each branch that reads
        ' it first assigns a month key, a day key or "Itempo", so the empty starting value is
        ' never passed to Aloma.
        Dim rr As String = ""
        ' The keys are tested one after another in this ElseIf chain, and a matching branch
        ' returns from inside itself. Key 1 builds only a month key, so neither fecha1's day nor
        ' fecha2 has any effect on this report.
        If key1 = 1 Then
            ' Keys passed to Aloma are built from fecha1. Month keys have the form "MM-yyyy" and
            ' day keys "dd-MM-yyyy", both zero-padded. Day 7 of month 9 gives "09-" plus the year
            ' as the month key and "07-09-" plus the year as the day key. Calls that use another
            ' shape are noted where they occur.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' When Istodaymismo is True, the date key is dropped for the literal "Itempo". The
            ' matching routine, here ReportedeInventarios, is then run with that same key before
            ' the Aloma call reads it. The two calls must stay in this order and share the key,
            ' because on this path the Aloma call never sees the date. The branches below repeat
            ' this pattern with their own routine.
            If Istodaymismo Then
                rr = "Itempo"
                ' The routine is invoked with Call, so whatever it returns is discarded. Success
                ' of the branch is decided only by the Inf_InvMensual result on the next step,
                ' even if this preparation did nothing.
                Call ReportedeInventarios(rr, False)
            End If
            ' When Inf_InvMensual returns False, the branch returns False without a message of its
            ' own, and Lreports is neither titled nor shown. The other Aloma-driven branches below
            ' follow the same rule.
            If Aloma.Inf_InvMensual(rr, 0) = True Then
                ' The report title is copied from this form's lbltitulo at call time, so that
                ' label must already hold the wanted caption before AMake_ProcessStar is called.
                ' Branches for a picked user or client append the pick after it.
                Lreports.lbltitulor.Text = lbltitulo.Text
                ' Setting MdiParent before Show makes Lreports open as a child window of Main
                ' instead of as a separate top-level form.
                Lreports.MdiParent = Main
                ' Label1 carries a numeric code as text for Lreports to read. Keys 1, 14 and 28,
                ' which all end in Inf_InvMensual, use the same code "0".
                Lreports.Label1.Text = "0"
                ' Show is modeless, so True is returned while the report stays open. The function
                ' does not wait for the user to close it.
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 2 Then
            ' Key 2 uses the zero-padded day key. The 7th of month 9 gives "07-09-" followed by
            ' the year, and fecha2 is not read.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                ' For today, the sold-products routine prepares the data under "Itempo" before
                ' Inf_ProdVendidosporDia reads it, and its own result is discarded. Keys 45, 46,
                ' 47, 60 and 65 prepare today's data with this same routine.
                Call ReportedeProductosVendidosDiario(rr)
            End If
            ' The second argument is 0 here. Keys 45, 46 and 47 pass 1, 2 and 3 with the same key
            ' and the same preparation routine, so only this number separates those four reports.
            If Aloma.Inf_ProdVendidosporDia(rr, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code "1" is shared by keys 2, 9, 11, 12, 45, 46 and 47.
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 3 Then
            ' Range reports pass both dates as "dd-MM-yyyy". The two trailing numbers select the
            ' variant and differ between keys 3, 33, 34, 67, 92, 93, 105 and 112.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 2, 1) = True Then
                ' Key 3 reads both dates, and each is formatted on its own. The 7th of month 9
                ' through the 3rd of month 10 gives "07-09-" and "03-10-", each followed by its
                ' own year.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code "3" is used by each branch that ends in Inf_RepExhautivoNuevo or
                ' Inf_EPrepareRangoFullEditado: keys 3, 33, 34, 35, 67, 82, 83, 92, 93, 103, 104,
                ' 105 and 112.
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 4 Then
            ' Key 4 is the first of four daily branches, 4, 5, 6 and 118. They differ in the
            ' number passed to the department routines, which is 3, 2, 1 and 0.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                ' ReportePorDepartDiario runs only for today, with the same number that
                ' Inf_DepMarProv_diario receives next. A past day's key goes straight to
                ' Inf_DepMarProv_diario with no preparation.
                Call ReportePorDepartDiario(rr, 3)
            End If
            If Aloma.Inf_DepMarProv_diario(rr, 3) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code "16" is shared by the daily department keys 4, 5, 6 and 118 and by the
                ' monthly ones 17, 18, 19 and 117.
                Lreports.Label1.Text = "16"
                ' For today, the sold-products routine is run as well, after the department
                ' routine, because Rep_PrepararPropositoDiario below gets the same "Itempo" key.
                ' For a past day nothing is run here.
                If rr = "Itempo" Then
                    Call ReportedeProductosVendidosDiario(rr)
                End If
                ' Failing this step does not stop the report. Lreports still opens, only without
                ' the double-click hint and without a new lblmor.Tag.
                If Aloma.Rep_PrepararPropositoDiario(rr, 0) = True Then
                    ' lblmor.Tag gets the same number passed to ReportePorDepartDiario and
                    ' Inf_DepMarProv_diario in this branch.
                    Lreports.lblmor.Tag = 3
                    ' The hint is written only when Rep_PrepararPropositoDiario succeeds. Because
                    ' lblmor.Text was cleared at the start, a failure leaves the label empty
                    ' rather than showing a hint from an earlier report.
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                ' Show runs after the optional hint step, so the report opens whether or not that
                ' step succeeded, and the branch then returns True.
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 5 Then
            ' Key 5 repeats key 4 with the number 2 in all three places: the department routine,
            ' Inf_DepMarProv_diario and lblmor.Tag.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartDiario(rr, 2)
            End If
            If Aloma.Inf_DepMarProv_diario(rr, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                ' As in key 4, the sold-products routine runs here only for today. It comes after
                ' the department routine and before Rep_PrepararPropositoDiario reads "Itempo".
                If rr = "Itempo" Then
                    Call ReportedeProductosVendidosDiario(rr)
                End If
                If Aloma.Rep_PrepararPropositoDiario(rr, 0) = True Then
                    Lreports.lblmor.Tag = 2
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 6 Then
            ' Key 6 repeats key 4 with the number 1 in the department routine, in
            ' Inf_DepMarProv_diario and in lblmor.Tag.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartDiario(rr, 1)
            End If
            If Aloma.Inf_DepMarProv_diario(rr, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                If rr = "Itempo" Then
                    Call ReportedeProductosVendidosDiario(rr)
                End If
                If Aloma.Rep_PrepararPropositoDiario(rr, 0) = True Then
                    Lreports.lblmor.Tag = 1
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 7 Then
            ' Keys 7 and 26 pass a day key with 0 as the second argument, while keys 20 and 27
            ' pass a month key with 1. The third argument is 0 for keys 7 and 20 and 1 for keys 26
            ' and 27.
            If Aloma.Inf_RemovidosFromSeald(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, 0, 0) = True Then
                ' Code "27" is shared by keys 7, 20, 26 and 27, the four branches that end in
                ' Inf_RemovidosFromSeald.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "27"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 8 Then
            ' The sales viewer gets its dates as "dd-MM-yyyy" strings, used both as the picker
            ' values and as the CargarRepDocs arguments.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' Key 8 is a range, with o as the start and p as the end, each zero-padded. The 7th of
            ' month 9 through the 3rd of month 10 gives "07-09-" and "03-10-", each followed by
            ' its year.
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            ' The window title names only the start date o, even though the loaded range runs to
            ' p.
            RventasNew.Text = "Reporte de Ventas del día " & o
            ' Both pickers are enabled on the viewer. CmbMoving is disabled, so the user cannot
            ' switch it away from the range mode written below.
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.CmbMoving.Enabled = False
            ' InicioReporte runs before the criteria and dates are assigned, so the values set on
            ' the next lines replace anything it put in those controls. In this branch CmbMoving
            ' is disabled before InicioReporte; the other viewer branches disable it afterwards.
            RventasNew.InicioReporte()
            ' The mode and criteria are written into controls and then read back from those same
            ' controls as CargarRepDocs arguments, so the controls hold exactly what the load
            ' used.
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            ' Date1.Value is a Date, so this string is converted under the current culture. The
            ' day-first order of o and p yields the intended date only where the culture reads the
            ' day before the month.
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                ' MdiParent is set only after a successful load. When CargarRepDocs returns False,
                ' the viewer keeps the title, dates and mode written above but is not shown.
                RventasNew.MdiParent = Main
                RventasNew.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 9 Then
            ' This key has no separators: day 7 of month 9 gives "0709" followed by the year.
            If Aloma.Inf_VendedoresDiario(Format(fecha1.Day, "00") & Format(fecha1.Month, "00") & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 10 Then
            ' Key 10 loads the same range as key 8 and then uses the loaded rows only to drive a
            ' menu item.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Ventas del día " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            ' Here InicioReporte runs before CmbMoving is disabled. Keys 16, 21, 22, 31, 55, 122
            ' and 123 use this same order.
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                ' Keys 10, 16, 22, 55, 122 and 123 load the viewer only to drive one of its menu
                ' items. With no rows, nothing is shown and RventasNew is left loaded but neither
                ' shown nor disposed. Otherwise the viewer is shown, the menu item's click is
                ' raised, and the viewer is then closed and disposed. Whatever the click opens
                ' must therefore not rely on RventasNew staying open.
                If RventasNew.Db1.Rows.Count > 0 Then
                    ' The viewer is shown before PerformClick, so the menu item acts on a visible
                    ' form that already holds the rows CargarRepDocs loaded.
                    RventasNew.Show()
                    RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
                    ' After Close and Dispose, the next branch that touches RventasNew works on a
                    ' new default instance, so nothing from this load carries over.
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    ' A load that succeeds but yields no rows returns False with no message, and
                    ' the menu item is never clicked.
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 11 Then
            ' Keys 11 and 12 use the same day-key shape as key 2. For today they prepare returned
            ' products and returned services respectively, each with its own routine.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReporteDevueltos_ProductosVendidosDiario(rr)
            End If
            ' Inf_ProdDevueltosporDia takes only the key, with no mode number, so this report has
            ' a single variant.
            If Aloma.Inf_ProdDevueltosporDia(rr) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 12 Then
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReporteDevueltos_ServiciosVendidosDiario(rr)
            End If
            If Aloma.Inf_ServiciosDevueltosporDia(rr) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 13 Then
            ' Keys 13 and 29 run identical code: the day key, the sold-services routine for today,
            ' Inf_ServiciosVendidosporDia and code "18".
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeServiciosVendidosDiario(rr)
            End If
            If Aloma.Inf_ServiciosVendidosporDia(rr) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code "18" is shared by keys 13, 15 and 29.
                Lreports.Label1.Text = "18"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 14 Then
            ' Key 14 uses a month key, so for any day of month 9 the key is "09-" followed by the
            ' year, and fecha1's day is ignored.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeInventarios(rr, False)
            End If
            ' The key and routine are the same as key 1; only Inf_InvMensual's second argument
            ' differs, 1 instead of 0.
            If Aloma.Inf_InvMensual(rr, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "0"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 15 Then
            ' Key 15 uses a month key like key 14, but for today it prepares the data with
            ' ReportedeServicios instead of the inventory routine.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeServicios(rr)
            End If
            If Aloma.Inf_de_Servicios(rr) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "18"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 16 Then
            ' Key 16 repeats key 10's range load and drives the departments menu item instead of
            ' the utility one.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Ventas del día " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    ' Only the menu item differs among keys 10, 16, 22, 55, 122 and 123. The load,
                    ' the row check and the close and dispose steps are the same in all of them.
                    RventasNew.DepartamentosToolStripMenuItem.PerformClick()
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 17 Then
            ' Keys 17, 18, 19 and 117 are the monthly counterparts of keys 4, 5, 6 and 118. They
            ' pass 3, 2, 1 and 0, with ReportePorDepartamento as the routine for today.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartamento(rr, 3)
            End If
            ' Inf_DepMarProv_mensual gets the month key, or "Itempo" for today, together with the
            ' same number given to ReportePorDepartamento above.
            If Aloma.Inf_DepMarProv_mensual(rr, 3) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                ' The monthly branches call Rep_EpropositoMensual with the month key directly.
                ' Unlike the daily branches, no sold-products routine is run first for today.
                If Aloma.Rep_EpropositoMensual(rr, 0) = True Then
                    ' lblmor.Tag is 3 here, matching the number passed to both department calls in
                    ' this branch.
                    Lreports.lblmor.Tag = 3
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 18 Then
            ' Key 18 repeats key 17 with the number 2 in each of the three places.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartamento(rr, 2)
            End If
            If Aloma.Inf_DepMarProv_mensual(rr, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                If Aloma.Rep_EpropositoMensual(rr, 0) = True Then
                    Lreports.lblmor.Tag = 2
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 19 Then
            ' Key 19 repeats key 17 with the number 1 in each of the three places.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartamento(rr, 1)
            End If
            If Aloma.Inf_DepMarProv_mensual(rr, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                If Aloma.Rep_EpropositoMensual(rr, 0) = True Then
                    Lreports.lblmor.Tag = 1
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 20 Then
            ' Key 20 passes a month key with 1 as the second argument. Key 27 passes the same
            ' month key with 1, 1.
            If Aloma.Inf_RemovidosFromSeald(Format(fecha1.Month, "00") & "-" & fecha1.Year, 1, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "27"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 21 Then
            ' Key 21 starts the range on fecha1 as given. Unlike key 74, the day is not forced to
            ' 01, so a start on the 15th stays on the 15th.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' The title says "del mes" but shows the full start date o.
            RventasNew.Text = "Reporte de Ventas del mes " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            ' Date1 is set before the end date is computed. Date2 gets its value only after the
            ' end has been capped.
            RventasNew.Date1.Value = o
            ' fecha2 is replaced here, so any value passed in is ignored. One month is added to
            ' fecha1 and one day taken off, each step going through a string and back to Date.
            ' From the 1st of month 3 this gives the 31st of month 3, a full calendar month. From
            ' the 15th of month 3 it gives the 14th of month 4. From day 31 of month 1, DateAdd
            ' stops at the last day of month 2 before the day is taken off.
            fecha2 = DateAdd(DateInterval.Month, 1, fecha1).ToString
            fecha2 = DateAdd(DateInterval.Day, -1, fecha2).ToString
            ' p is first built from the computed fecha2, and the next lines may replace it with
            ' the cash date.
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            ' Main.LblFecaja.Text is converted to a Date. When the computed end falls after it,
            ' the range ends on that date instead, so a month still in progress is cut at that
            ' day.
            Dim hadhoy As Date = Main.LblFecaja.Text
            ' The comparison is strict, so an end equal to the cash date leaves p unchanged. From
            ' the 1st of month 3 with the cash date on the 20th of month 3, the computed end is
            ' the 31st and p becomes "20-03-" plus the year.
            If fecha2 > hadhoy Then
                p = Format(hadhoy.Day, "00") & "-" & Format(hadhoy.Month, "00") & "-" & hadhoy.Year
            End If
            ' Date2 receives p, which is the capped end when the cap applied, so the picker and
            ' the CargarRepDocs end argument always match.
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                RventasNew.MdiParent = Main
                RventasNew.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 22 Then
            ' Key 22 computes the same month-long, capped range as key 21, then drives the utility
            ' menu item as key 10 does.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            RventasNew.Text = "Reporte de Ventas del día " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            ' The end is computed exactly as in key 21: one month added to fecha1, one day taken
            ' off, then a cap at Main.LblFecaja.Text.
            fecha2 = DateAdd(DateInterval.Month, 1, fecha1).ToString
            fecha2 = DateAdd(DateInterval.Day, -1, fecha2).ToString
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            Dim hadhoy As Date = Main.LblFecaja.Text
            If fecha2 > hadhoy Then
                p = Format(hadhoy.Day, "00") & "-" & Format(hadhoy.Month, "00") & "-" & hadhoy.Year
            End If
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 23 Then
            ' Key 23 uses a month key and, for today, prepares the data with the inventory
            ' routine. Key 32 runs the same steps but passes False instead of True to
            ' Inf_ProductosMostSealedMonth.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeInventarios(rr, False)
            End If
            If Aloma.Inf_ProductosMostSealedMonth(rr, True) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code "10" is shared by keys 23, 32, 60 and 65.
                Lreports.Label1.Text = "10"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 24 Then
            ' Libros gets the "Reporte remoto" Tag before anything else is set, and key 30 sets
            ' the same Tag.
            Libros.Tag = "Reporte remoto"
            ' Only date1 is assigned in this branch. date2 keeps whatever Libros already held, and
            ' fecha2 is not used.
            Libros.date1.Value = fecha1
            ' The mode string written here is read back from cmbmoving as the argument of both
            ' calls below, so the combo text and the arguments cannot differ.
            Libros.cmbmoving.Text = "Mes"
            Libros.cmbmodo.Text = "Completo"
            ' Libros always counts as a success, since no result from PreparoCriterio or
            ' Mostrardato is checked. PreparoCriterio is called before Mostrardato, and both get
            ' the mode just written to cmbmoving: "Mes" here and "Rango" under key 30, which also
            ' sets date2.
            Libros.PreparoCriterio(Libros.cmbmoving.Text)
            Libros.Mostrardato(Libros.cmbmoving.Text)
            ' Libros becomes an MDI child of Main and is shown modeless, and True is returned at
            ' once.
            Libros.MdiParent = Main
            Libros.Show()
            Return True
        ElseIf key1 = 25 Then
            ' Inf_Seguridad takes a month key with no separator, so month 9 gives "09" plus the
            ' year. Key 68 adds a "dd/MM/yyyy" day, and keys 72 and 73 add the picked user.
            If Aloma.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, "", "") = True Then
                ' Code "11" is shared by keys 25, 68, 72, 73 and 113.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 26 Then
            ' Key 26 is key 7 with 1 as the third argument.
            If Aloma.Inf_RemovidosFromSeald(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, 0, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "27"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 27 Then
            ' Key 27 is key 20 with 1 as the third argument.
            If Aloma.Inf_RemovidosFromSeald(Format(fecha1.Month, "00") & "-" & fecha1.Year, 1, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "27"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 28 Then
            ' Key 28 builds a day key, not a month key, even though it ends in the same
            ' Inf_InvMensual used by the monthly keys 1 and 14.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeInventarios("Dai-imag" & rr, False)
            End If
            ' The "Dai-imag" prefix goes on both the routine's key and Inf_InvMensual's key. For
            ' today both use "Dai-imagItempo"; for a past day the key is "Dai-imag" followed by
            ' the "dd-MM-yyyy" day key. Unlike keys 1 and 14, this is a day key.
            If Aloma.Inf_InvMensual("Dai-imag" & rr, 0) = True Then
                ' Lreports gets the same title source and code "0" as keys 1 and 14.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "0"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 29 Then
            ' Same calls as key 13.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeServiciosVendidosDiario(rr)
            End If
            If Aloma.Inf_ServiciosVendidosporDia(rr) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "18"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 30 Then
            ' Key 30 passes both dates to Libros and selects "Rango" mode. Apart from that, it
            ' runs the same steps as key 24.
            Libros.Tag = "Reporte remoto"
            Libros.date1.Value = fecha1
            Libros.date2.Value = fecha2
            Libros.cmbmoving.Text = "Rango"
            Libros.cmbmodo.Text = "Completo"
            Libros.PreparoCriterio(Libros.cmbmoving.Text)
            Libros.Mostrardato(Libros.cmbmoving.Text)
            Libros.MdiParent = Main
            Libros.Show()
            Return True
        ElseIf key1 = 31 Then
            ' Key 31 loads the same range as key 8 and shows the viewer itself. Only the title
            ' wording and the point where CmbMoving is disabled differ.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Ventas del Rango " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                RventasNew.MdiParent = Main
                RventasNew.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 32 Then
            ' Key 32 matches key 23 except for the False passed to Inf_ProductosMostSealedMonth.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeInventarios(rr, False)
            End If
            If Aloma.Inf_ProductosMostSealedMonth(rr, False) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "10"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 33 Then
            ' Key 33 passes 1, 0 as the trailing pair.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 1, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 34 Then
            ' Key 34 passes 2, 0, the same pair as key 105, so both keys load the same report.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 2, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 35 Then
            ' Key 35 runs Inf_EPrepareRangoFullEditado with an empty code and mode 2. Keys 82, 83,
            ' 103 and 104 pass a picked code in that slot instead.
            If Aloma.Inf_EPrepareRangoFullEditado(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, "", "", 2, 0, "", 0) = True Then
                ' Key 35 takes its title from lbltitulo and uses code "3", like the
                ' Inf_RepExhautivoNuevo keys.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 36 Then
            ' Inf_Prod_Ing_Ajus takes a month key with no separator. Keys 36 to 39 pass modes 3,
            ' 1, 0 and 2 with an empty day string. Keys 40 to 43 repeat those modes in the same
            ' order with a "dd/MM/yyyy" day string.
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 3, "") = True Then
                ' Code "4" is shared by keys 36 to 43, all of which end in Inf_Prod_Ing_Ajus.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 37 Then
            ' Mode 1 with an empty day string; key 41 pairs this mode with a day string.
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 1, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 38 Then
            ' Mode 0 with an empty day string; key 42 pairs this mode with a day string.
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 0, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 39 Then
            ' Mode 2 with an empty day string; key 43 pairs this mode with a day string.
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 2, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 40 Then
            ' Two shapes of the same date go in together. For the 7th of month 9, the month key is
            ' "09" followed by the year and the day string is "07/09/" followed by the year.
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 3, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 41 Then
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 1, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 42 Then
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 0, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 43 Then
            If Aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 2, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "4"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 44 Then
            ' com is the dashed month key, so month 9 gives "09-" plus the year.
            Dim com As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' comand uses slashes, so the 7th of month 9 gives "07/09/" plus the year.
            Dim comand As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            ' Inf_de_ServiciosCTRLS takes a "MM-yyyy" month key and a "dd/MM/yyyy" day string. Key
            ' 51 passes the same strings with mode 2, and key 53 passes "" for the day.
            If Aloma.Inf_de_ServiciosCTRLS(com, comand, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code "14" is shared by keys 44, 51 and 53.
                Lreports.Label1.Text = "14"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 45 Then
            ' Keys 45, 46 and 47 repeat key 2 with modes 1, 2 and 3.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeProductosVendidosDiario(rr)
            End If
            If Aloma.Inf_ProdVendidosporDia(rr, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 46 Then
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeProductosVendidosDiario(rr)
            End If
            If Aloma.Inf_ProdVendidosporDia(rr, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 47 Then
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeProductosVendidosDiario(rr)
            End If
            If Aloma.Inf_ProdVendidosporDia(rr, 3) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "1"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 48 Then
            ' This list is only offered for the current day. For any other date the function
            ' returns False without a message, and the dates are not used. Keys 49, 50, 52, 54, 71
            ' and 100 follow the same rule.
            If Istodaymismo = False Then
                Return False
            End If
            ' Both flags are True here and both are False under key 49. Code "9" is shared by keys
            ' 48, 49, 50 and 52.
            If Aloma.Rep_LotesAll_List(True, True) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "9"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 49 Then
            If Istodaymismo = False Then
                Return False
            End If
            If Aloma.Rep_LotesAll_List(False, False) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "9"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 50 Then
            If Istodaymismo = False Then
                Return False
            End If
            ' Mode 0 here and 1 under key 52.
            If Aloma.Rep_Product_VenceAgota_list(0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "9"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 51 Then
            ' Key 51 builds the same two strings as key 44 and differs only in passing mode 2.
            Dim com As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim comand As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Aloma.Inf_de_ServiciosCTRLS(com, comand, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "14"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 52 Then
            If Istodaymismo = False Then
                Return False
            End If
            If Aloma.Rep_Product_VenceAgota_list(1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "9"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 53 Then
            Dim com As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' Key 53 passes the month key with an empty day string and mode 0.
            If Aloma.Inf_de_ServiciosCTRLS(com, "", 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "14"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 54 Then
            If Istodaymismo = False Then
                Return False
            End If
            ' This list is called only with mode 0, and only for the current day.
            If Aloma.Rep_TallasyColores_List(0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' An Integer assigned to Text is converted to its string, so 25 here is the same
                ' as "25". Several branches below assign numbers this way.
                Lreports.Label1.Text = 25
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 55 Then
            ' Key 55 loads the range like key 10 and drives the classification menu item. The
            ' title names only the start date.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Clasificación " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    RventasNew.ClasificaciónToolStripMenuItem.PerformClick()
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 56 Then
            ' Inf_PreparaGerenAdmin receives only the dashed day key built from fecha1, and code
            ' "5" is used by no other branch.
            If Aloma.Inf_PreparaGerenAdmin(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "5"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 57 Then
            ' An open Rfinanciero is closed and disposed first, so SetDatosIniciales runs on a new
            ' default instance, which VB creates on the next access after disposal. This branch
            ' always returns True.
            If FormIsOpenYet("Rfinanciero") = True Then
                Rfinanciero.Close()
                Rfinanciero.Dispose()
            End If
            ' SetDatosIniciales gets two empty strings, both dates in "dd/MM/yyyy" form, the
            ' caption "Reporte Financiero", three zeros and two False flags.
            Rfinanciero.SetDatosIniciales("", "", Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year, Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year, "Reporte Financiero", 0, 0, 0, False, False)
            Rfinanciero.MdiParent = Main
            Rfinanciero.Show()
            Return True
        ElseIf key1 = 60 Then
            ' Keys 60 and 65 use the day key and the sold-products routine, and they pass True and
            ' False respectively to Inf_ProductosMostSealedDay.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeProductosVendidosDiario(rr)
            End If
            If Aloma.Inf_ProductosMostSealedDay(rr, True) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "10"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 61 Then
            ' Key 61 uses a month key, with the production inventory routine run for today.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeProduccionInventarios(rr)
            End If
            ' ReportedeProduccionInventarios runs again with "temp1" whatever the date, after the
            ' optional "Itempo" run. Its result decides whether Inf_InvProduccMensual runs at all.
            If ReportedeProduccionInventarios("temp1") = True Then
                ' Both calls must succeed. A failure of the "temp1" run or of
                ' Inf_InvProduccMensual returns False with no message. Code "8" belongs to this
                ' key only.
                If Aloma.Inf_InvProduccMensual(rr, 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "8"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 62 Then
            ' The first argument is 0 here and 1 under key 63; both keys pass the day as
            ' "dd-MM-yyyy".
            If Aloma.Inf_PreparaGerenAdmiSaldos(0, Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year) = True Then
                ' Code "44" is shared by keys 62 and 63.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "44"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 63 Then
            If Aloma.Inf_PreparaGerenAdmiSaldos(1, Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "44"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 64 Then
            ' An empty day string is passed here; key 66 passes the day as "dd/MM/yyyy" with the
            ' same month key.
            If Aloma.Inf_EspecialesAll(Format(fecha1.Month, "00") & "-" & fecha1.Year, "") = True Then
                ' Code "12" is shared by keys 64 and 66.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "12"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 65 Then
            ' Key 65 is key 60 with False in place of True.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeProductosVendidosDiario(rr)
            End If
            If Aloma.Inf_ProductosMostSealedDay(rr, False) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "10"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 66 Then
            ' The day string uses slashes. The 7th of month 9 gives "07/09/" plus the year,
            ' alongside the month key "09-" plus the year.
            If Aloma.Inf_EspecialesAll(Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "12"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 67 Then
            ' Key 67 passes 2, 2. Keys 34, 3 and 67 pass 2 with 0, 1 and 2 respectively.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 2, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 68 Then
            ' Key 68 adds the day filter to key 25's month key and still passes no user.
            If Aloma.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 69 Then
            ' Key 69 passes the day as "dd/MM/yyyy"; key 70 passes "" with the same month key.
            If Aloma.Rep_ConsumosPropios(Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                ' Code "19" is shared by keys 69 and 70.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "19"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 70 Then
            If Aloma.Rep_ConsumosPropios(Format(fecha1.Month, "00") & "-" & fecha1.Year, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "19"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 71 Then
            If Istodaymismo = False Then
                Return False
            End If
            ' Rep_Product_AuditoriaEXT takes no arguments, so neither date affects this report.
            ' Code "21" is used only here.
            If Aloma.Rep_Product_AuditoriaEXT() = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "21"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 72 Then
            ' Yumanyitemp is cleared before the dialog, so a value left from an earlier pick is
            ' not taken as this one. It is non-empty afterwards only if the list set it.
            Yumanyitemp = ""
            ' List number 12 is the one used by keys 72, 73, 80, 84 and 94 to 99. Key 81 uses 9,
            ' and keys 103 and 104 use 22.
            If Listasimple.PrepararListados(12) = True Then
                ' If PrepararListados returns False, the dialog is not shown, Yumanyitemp stays
                ' empty, and the else branch reports that nothing was selected.
                Listasimple.ShowDialog()
            End If
            ' The pick is checked after the optional dialog, whether or not it was shown.
            If Yumanyitemp <> "" Then
                ' The day string and the picked user are both passed, together with the
                ' unseparated month key.
                If Aloma.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year, Yumanyitemp) = True Then
                    ' The title is not extended with the user here, while key 73 appends it.
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "11"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                ' Listasimple is disposed only on this path; after a successful pick it is left
                ' open to reuse.
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 73 Then
            ' Key 73 repeats key 72 with an empty day string in place of the day.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                If Aloma.Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, "", Yumanyitemp) = True Then
                    ' The picked user is appended to the title after a space.
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "11"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If

        ElseIf key1 = 74 Then
            ' The start is forced to day 01 of fecha1's month, in "dd/MM/yyyy" form. The end is
            ' whatever Fin_del_Mes returns for fecha2. Key 75 passes both chosen dates unchanged.
            Dim o As String = "01/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            ' The end date is the string Fin_del_Mes returns for fecha2, so its format is decided
            ' there.
            Dim ea As String = Fin_del_Mes(fecha2)
            ' Rep_XZ receives the start, the end, two empty strings and the currency from Mone.
            ' Code "28" is shared with key 75.
            If Aloma.Rep_XZ(o, ea, "", "", Mone.ToString) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "28"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 75 Then
            ' Key 75 formats both chosen dates with slashes and makes no adjustment. The 7th of
            ' month 9 through the 3rd of month 10 gives "07/09/" and "03/10/", each followed by
            ' its year.
            Dim o As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim ea As String = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Aloma.Rep_XZ(o, ea, "", "", Mone.ToString) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "28"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 76 Then
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                ' For today, the routine's result is discarded, and Rep_GerencialInventarioAll
                ' reads "Itempo".
                Call ReporteGerencialInventarioAll(rr)
            Else
                ' For a past date this report is refused with a message. Key 77 opens the same
                ' report by month key without running ReporteGerencialInventarioAll first.
                MsgBox("Este reporte solo aplica al dia de hoy o mensual, no disponible para dias anteriores", MsgBoxStyle.Exclamation, "Reporte fuera de fecha")
                Return False
            End If

            ' Under key 76, only the "Itempo" key reaches this call.
            If Aloma.Rep_GerencialInventarioAll(rr) = True Then
                ' This report opens in web1 rather than Lreports, so Lreports' title and Label1
                ' are left as they were. Of Lreports, only lblmor.Text was cleared at the start.
                web1.MdiParent = Main
                web1.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 77 Then
            ' Key 77 passes the month key directly for any date, with no preparation routine.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Aloma.Rep_GerencialInventarioAll(rr) = True Then
                web1.MdiParent = Main
                web1.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 78 Then
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' An empty day string is passed here. Key 79 passes the day as "dd-MM-yyyy", with a
            ' dash rather than the slash most day filters use.
            If Aloma.Inf_RepTranscajasMoney(rr, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code 30 is shared by keys 78, 79, 80 and 81.
                Lreports.Label1.Text = 30
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 79 Then
            ' dt uses dashes. The 7th of month 9 gives "07-09-" plus the year, passed along with
            ' the month key "09-" plus the year.
            Dim dt As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Aloma.Inf_RepTranscajasMoney(rr, dt) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 30
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 80 Then
            ' seleccionValida becomes False only when the list was shown and nothing was picked. If
            ' PrepararListados returns False, seleccionValida stays True and the report runs with an empty
            ' Yumanyitemp. Keys 81 and 84 follow the same rule.
            Dim seleccionValida As Boolean = True
            ' Yumanyitemp is cleared so that a value left by an earlier pick cannot pass the
            ' emptiness check below.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
                If Yumanyitemp = "" Then
                    seleccionValida = False
                End If
            End If
            If seleccionValida = True Then
                Dim dt As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
                ' Mode 0 here and 1 under key 81. Both pass the dashed day key and the pick.
                If Aloma.Inf_RepVitacoPorCajasUserMoneyI(dt, Yumanyitemp, 0) = True Then
                    ' When the list could not be prepared, Yumanyitemp is empty and the title gets
                    ' only a trailing space.
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 30
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 81 Then
            Dim seleccionValida As Boolean = True
            Yumanyitemp = ""
            ' List 9 is used only by this key, and its failure message names a device rather than
            ' a user.
            If Listasimple.PrepararListados(9) = True Then
                Listasimple.ShowDialog()
                If Yumanyitemp = "" Then
                    seleccionValida = False
                End If
            End If
            If seleccionValida = True Then
                Dim dt As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Aloma.Inf_RepVitacoPorCajasUserMoneyI(dt, Yumanyitemp, 1) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 30
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un Equipo válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 82 Then
            Yumanyitemp = ""
            ' The checkbox caption is set before the dialog opens. No prepare step comes first
            ' here, so the dialog is always shown.
            listaClientes.chkopcion.Text = "Agregar Resultados a Reportes H"
            listaClientes.ShowDialog()
            ' The extra "|" guarantees at least two parts, so s(1) exists even when nothing was
            ' picked. "" gives ("", ""), "A" gives ("A", ""), and "A|B" gives ("A", "B", ""). s(0)
            ' goes to the report as the code and s(1) is appended to the title.
            Dim s() = Split(Yumanyitemp & "|", "|")
            ' Only the code part is checked. An empty name part still lets the report run, with a
            ' title that ends in a space.
            If s(0) <> "" Then
                ' Modes 0, 0 are passed here with s(0) as the code. Key 35 passes mode 2 and an
                ' empty code, and keys 103 and 104 pass the picked seller.
                If Aloma.Inf_EPrepareRangoFullEditado(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, "", "", 0, 0, s(0), 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & s(1)
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                ' listaClientes is disposed only when no client was picked. After a pick it is
                ' left loaded.
                listaClientes.Dispose()
                MsgBox("¡No se pudo seleccionar un Cliente específico!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 83 Then
            ' Same steps as key 82.
            Yumanyitemp = ""
            listaClientes.chkopcion.Text = "Agregar Resultados a Reportes H"
            listaClientes.ShowDialog()
            Dim s() = Split(Yumanyitemp & "|", "|")
            If s(0) <> "" Then
                If Aloma.Inf_EPrepareRangoFullEditado(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, "", "", 0, 0, s(0), 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & s(1)
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                listaClientes.Dispose()
                MsgBox("¡No se pudo seleccionar un Cliente específico!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 84 Then
            Dim seleccionValida As Boolean = True
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
                If Yumanyitemp = "" Then
                    seleccionValida = False
                End If
            End If
            If seleccionValida = True Then
                ' A new Espreports instance is created here rather than a default instance, and it
                ' is used only for the VitacoradeUsuario call.
                Dim vo As New Espreports
                Dim dt As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
                ' This call loads the report data into Lreports' labels, which the record below
                ' reads.
                If Aloma.Inf_RepVitacoPorCajasUserMoneyI(dt, Yumanyitemp, 0) = True Then
                    ' VitacoradeUsuario reads this pipe-separated record by position, so the
                    ' fields must keep this order: "Histórico", the day, lblp4 to lblp19, a
                    ' literal 0, lblp20 to lblp22, then lblp1 to lblp3. That is 25 fields in all,
                    ' with lblp1 at position 22 counting from 0. The labels are read right after
                    ' Inf_RepVitacoPorCajasUserMoneyI succeeds, and Lreports itself is never shown
                    ' on this path.
                    Dim s As String = "Histórico|" & dt & "|" & Lreports.lblp4.Text & "|" & Lreports.lblp5.Text & "|" & Lreports.lblp6.Text & "|" & Lreports.lblp7.Text & "|" & Lreports.lblp8.Text & "|" & Lreports.lblp9.Text & "|" & Lreports.lblp10.Text & "|" & Lreports.lblp11.Text & "|" & Lreports.lblp12.Text & "|" & Lreports.lblp13.Text & "|" & Lreports.lblp14.Text & "|" & Lreports.lblp15.Text & "|" & Lreports.lblp16.Text & "|" & Lreports.lblp17.Text & "|" & Lreports.lblp18.Text & "|" & Lreports.lblp19.Text & "|" & 0 & "|" & Lreports.lblp20.Text & "|" & Lreports.lblp21.Text & "|" & Lreports.lblp22.Text & "|" & Lreports.lblp1.Text & "|" & Lreports.lblp2.Text & "|" & Lreports.lblp3.Text
                    ' Dashes become slashes for VitacoradeUsuario, so "07-09-" plus the year
                    ' becomes "07/09/" plus the year.
                    vo.VitacoradeUsuario(Yumanyitemp, Yumanyitemp, Replace(dt, "-", "/"), s)
                    ' True is returned without checking any result from VitacoradeUsuario.
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un Operador o Equipo válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If

        ElseIf key1 = 85 Then
            ' dt here is the dashed month key, so month 9 gives "09-" plus the year.
            Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' Inf_RepTasasChange takes a "MM-yyyy" month key; key 86 adds a "dd/MM/yyyy" day.
            If Aloma.Inf_RepTasasChange(dt, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                ' Code 32 is shared by keys 85 to 91.
                Lreports.Label1.Text = 32
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 86 Then
            Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim dt2 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Aloma.Inf_RepTasasChange(dt, dt2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 32
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 87 Then
            ' Key 87 passes both dates with slashes and mode 0. Code 33 belongs to this key only.
            Dim dt As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim dt2 As String = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Aloma.Inf_ReporteDescuentosGral(dt, dt2, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 33
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 88 Then
            ' Keys 88 and 89 call Inf_EntradaLiquor, and keys 90 and 91 call Inf_SalidaLiquor.
            ' Each pair passes first an empty day and then a "dd/MM/yyyy" day, with the same month
            ' key.
            Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Aloma.Inf_EntradaLiquor(dt, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 32
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 89 Then
            Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim dt2 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Aloma.Inf_EntradaLiquor(dt, dt2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 32
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 90 Then
            Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Aloma.Inf_SalidaLiquor(dt, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 32
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 91 Then
            Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim dt2 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            If Aloma.Inf_SalidaLiquor(dt, dt2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 32
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 92 Then
            ' Key 92 passes 1, 1.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 1, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 93 Then
            ' Key 93 passes 1, 2. With keys 33 and 92, this gives 0, 1 and 2 under first value 1.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 1, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 94 Then
            ' Keys 94 to 99 share one shape: a picked user, a dashed month key and a mode. Keys
            ' 94, 95 and 96 pass modes 0, 1 and 2 with no day, and keys 97, 98 and 99 repeat those
            ' modes with a "dd/MM/yyyy" day.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Aloma.Inf_RepPayOtherListUser(dt, Yumanyitemp, "", 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    ' Code 20 is shared by keys 94 to 99.
                    Lreports.Label1.Text = 20
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 95 Then
            ' Key 95 is key 94 with mode 1.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Aloma.Inf_RepPayOtherListUser(dt, Yumanyitemp, "", 1) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 20
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 96 Then
            ' Key 96 is key 94 with mode 2.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
                If Aloma.Inf_RepPayOtherListUser(dt, Yumanyitemp, "", 2) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 20
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 97 Then
            ' Key 97 is key 94 with the day string added.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim dt2 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
                If Aloma.Inf_RepPayOtherListUser(dt, Yumanyitemp, dt2, 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 20
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 98 Then
            ' Key 98 is key 95 with the day string added.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim dt2 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
                If Aloma.Inf_RepPayOtherListUser(dt, Yumanyitemp, dt2, 1) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 20
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 99 Then
            ' Key 99 is key 96 with the day string added.
            Yumanyitemp = ""
            If Listasimple.PrepararListados(12) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                Dim dt As String = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim dt2 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
                If Aloma.Inf_RepPayOtherListUser(dt, Yumanyitemp, dt2, 2) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 20
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 100 Then
            If Istodaymismo = False Then
                Return False
            End If
            ' Rep_Product_ByDetermination takes no arguments, and code 34 belongs to this key
            ' only.
            If Aloma.Rep_Product_ByDetermination() = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 34
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 101 Then
            ' Key 101 passes both dates with slashes and mode 0, and key 102 passes mode 1. Code
            ' 26 is shared by the two.
            Dim dt1 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim dt2 As String = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Aloma.Inf_ReporteDctoComisionesXProductos(dt1, dt2, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 26
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 102 Then
            Dim dt1 As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            Dim dt2 As String = Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year
            If Aloma.Inf_ReporteDctoComisionesXProductos(dt1, dt2, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 26
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 103 Then
            Yumanyitemp = ""
            ' List 22 is used only by keys 103 and 104, and their failure message names a seller.
            If Listasimple.PrepararListados(22) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                ' Keys 103 and 104 differ only in the fifth argument, 0 and 1. The picked value is
                ' passed as the code and also appended to the title.
                If Aloma.Inf_EPrepareRangoFullEditado(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, "", "", 0, 1, Yumanyitemp, 0) = True Then
                    ' The picked value is used as it stands, both as the code and in the title,
                    ' with no split on "|" as in keys 82 and 83.
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un Vendedor válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 104 Then
            Yumanyitemp = ""
            If Listasimple.PrepararListados(22) = True Then
                Listasimple.ShowDialog()
            End If
            If Yumanyitemp <> "" Then
                If Aloma.Inf_EPrepareRangoFullEditado(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, "", "", 1, 1, Yumanyitemp, 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text & " " & Yumanyitemp
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Listasimple.Dispose()
                MsgBox("¡No se pudo seleccionar un Vendedor válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf key1 = 105 Then
            ' Same call as key 34.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 2, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

        ElseIf key1 = 106 Then
            ' Key 106 ignores both dates and opens no report window.
            Dim vo As New Espreports
            ' Espreports prepares the mail here. No result is checked, and True is always
            ' returned.
            vo.PrepararElCorreoaEnviar(False)
            Return True
        ElseIf key1 = 107 Then
            ' Rep_GerencialValorizadoInventarAll takes no arguments, and code "35" belongs to this
            ' key only.
            If Aloma.Rep_GerencialValorizadoInventarAll() = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "35"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 108 Then
            ' Rep_ClientesAll_List gets the fixed value 3 and no dates. Code "36" belongs to this
            ' key only.
            If Aloma.Rep_ClientesAll_List(3) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "36"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 109 Then
            ' Both dates go in with slashes, along with the currency from Mone. Code "38" belongs
            ' to this key only.
            If Aloma.Inf_ReporteDocsIGTF(Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year, Format(fecha2.Day, "00") & "/" & Format(fecha2.Month, "00") & "/" & fecha2.Year, Mone.ToString) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "38"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 110 Then
            ' Both dates go in with dashes, followed by an empty third argument and the currency.
            ' Code "39" belongs to this key only.
            If Aloma.Rep_ReportedeProductosAndServicesVendidosInDoc(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, "", Mone.ToString) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "39"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 111 Then
            ' Both dates go in with dashes, plus the currency. Code "43" belongs to this key only.
            If Aloma.Rep_SaldosInventariosDiariosContinued(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, Mone.ToString) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "43"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 112 Then
            ' Key 112 passes 0, 0, the only pair here with 0 first.
            If Aloma.Inf_RepExhautivoNuevo(Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year, Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year, 0, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "3"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 113 Then
            ' This key is not padded. It is fecha1.Year, then the month with no leading zero, then
            ' YoSoy, so month 3 gives the year, "3", then YoSoy.
            If Aloma.Inf_ErroresFact(fecha1.Year & fecha1.Month & YoSoy) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 114 Then
            ' Key 114 uses a month key, with ReportedeTrasladosRecibido as the routine for today.
            ' Code "45" belongs to this key only.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportedeTrasladosRecibido(rr)
            End If
            If Aloma.Inf_InvTrasladoRecibido(rr, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "45"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 115 Then
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' Key 115 passes the dashed month key with an empty day, and key 116 adds a
            ' "dd/MM/yyyy" day. Both use code "15".
            If Aloma.Inf_TicketsDesgloseSinProcesar(rr, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "15"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 116 Then
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Aloma.Inf_TicketsDesgloseSinProcesar(rr, Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "15"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 117 Then
            ' Key 117 passes 0 to both department calls but sets lblmor.Tag to 1 when the hint
            ' step succeeds.
            rr = Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartamento(rr, 0)
            End If
            If Aloma.Inf_DepMarProv_mensual(rr, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                If Aloma.Rep_EpropositoMensual(rr, 0) = True Then
                    Lreports.lblmor.Tag = 1
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 118 Then
            ' Key 118 passes 0 to both daily department calls, while the lblmor.Tag it sets below
            ' is 3.
            rr = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            If Istodaymismo Then
                rr = "Itempo"
                Call ReportePorDepartDiario(rr, 0)
            End If
            If Aloma.Inf_DepMarProv_diario(rr, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = "16"
                If rr = "Itempo" Then
                    Call ReportedeProductosVendidosDiario(rr)
                End If
                If Aloma.Rep_PrepararPropositoDiario(rr, 0) = True Then
                    Lreports.lblmor.Tag = 3
                    Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                End If
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 119 Then
            ' As in key 84, a new Espreports is created for this call only.
            Dim jum As New Espreports
            Dim dt As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            ' An empty user and mode 0 are passed, so the record below is written with no
            ' operator.
            If Aloma.Inf_RepVitacoPorCajasUserMoneyI(dt, "", 0) = True Then
                ' Same record layout as key 84, so a change to one must be made to both. Here no
                ' operator is picked, and "" goes in every user slot of both calls.
                Dim s As String = "Histórico|" & dt & "|" & Lreports.lblp4.Text & "|" & Lreports.lblp5.Text & "|" & Lreports.lblp6.Text & "|" & Lreports.lblp7.Text & "|" & Lreports.lblp8.Text & "|" & Lreports.lblp9.Text & "|" & Lreports.lblp10.Text & "|" & Lreports.lblp11.Text & "|" & Lreports.lblp12.Text & "|" & Lreports.lblp13.Text & "|" & Lreports.lblp14.Text & "|" & Lreports.lblp15.Text & "|" & Lreports.lblp16.Text & "|" & Lreports.lblp17.Text & "|" & Lreports.lblp18.Text & "|" & Lreports.lblp19.Text & "|" & 0 & "|" & Lreports.lblp20.Text & "|" & Lreports.lblp21.Text & "|" & Lreports.lblp22.Text & "|" & Lreports.lblp1.Text & "|" & Lreports.lblp2.Text & "|" & Lreports.lblp3.Text
                jum.VitacoradeUsuario("", "", Replace(dt, "-", "/"), s)
                ' True is returned without checking VitacoradeUsuario, and Lreports is not shown.
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 120 Then
            ' The dates go in as Date values. The third argument is 0 here and 1 under key 121.
            If Aloma.Inf_ProductosMasVendidosInDoc(fecha1, fecha2, 0, Mone.ToString) = True Then
                ' Code 46 is shared by keys 120 and 121.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 46
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 121 Then
            If Aloma.Inf_ProductosMasVendidosInDoc(fecha1, fecha2, 1, Mone.ToString) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 46
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 122 Then
            ' Key 122 loads the range like key 10 and drives the brands menu item.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Marcas " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    RventasNew.MarcasToolStripMenuItem.PerformClick()
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 123 Then
            ' Key 123 loads the range like key 10 and drives the sub-department menu item.
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            RventasNew.Text = "Reporte de Sub Departamentos " & o
            RventasNew.Date1.Enabled = True
            RventasNew.Date2.Enabled = True
            RventasNew.InicioReporte()
            RventasNew.CmbMoving.Enabled = False
            RventasNew.CmbMoving.Text = "POR RANGO"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = o
            RventasNew.Date2.Value = p
            If RventasNew.CargarRepDocs("Todos", "", o, p, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) = True Then
                If RventasNew.Db1.Rows.Count > 0 Then
                    RventasNew.Show()
                    RventasNew.SubDepartamentosToolStripMenuItem.PerformClick()
                    RventasNew.Close()
                    RventasNew.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 124 Then
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            ' Yumanyitemp is cleared before the search, so only a pick made in this dialog counts.
            Yumanyitemp = ""
            ' ShowDialog throws for a form that is already visible, so an open Busqueda makes this
            ' return False without a message.
            If FormIsOpenYet("Busqueda") = True Then
                Return False
            Else
                ' lblllamada is set to "hist1" and tLadd is enabled before the dialog opens, so
                ' both are in place when the search starts.
                Busqueda.lblllamada.Text = "hist1"
                Busqueda.tLadd.Enabled = True
                Busqueda.TextBox1.Focus()
                ' ShowDialog blocks until the search closes, so Yumanyitemp is read only after the
                ' user is done.
                Busqueda.ShowDialog()
                ' Closing the search without a pick leaves Yumanyitemp empty and returns False.
                If Yumanyitemp = "" Then
                    Return False
                End If
                ' The dates go to Inf_ProductoVendidoenRango as Date values, not as formatted
                ' strings.
                If Aloma.Inf_ProductoVendidoenRango(fecha1, fecha2, Yumanyitemp, Mone.ToString) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Code 47 belongs to this key only.
                    Lreports.Label1.Text = 47
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            End If
        ElseIf key1 = 125 Then
            ' The month comes first with no leading zero, then the year, then "0". Month 3 gives
            ' "3" plus the year plus "0", and month 11 gives "11" plus the year plus "0". Keys 126
            ' and 127 build the same shape.
            If Aloma.Inf_TrazasLog(fecha1.Month & fecha1.Year & "0", "", "") = True Then
                ' Code 48 is shared by keys 125, 126 and 127.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 48
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 126 Then
            ' doss uses slashes, so the 7th of month 9 gives "07/09/" plus the year.
            Dim doss As String = Format(fecha1.Day, "00") & "/" & Format(fecha1.Month, "00") & "/" & fecha1.Year
            ' Key 126 adds the day as "dd/MM/yyyy", where key 125 passes "".
            If Aloma.Inf_TrazasLog(fecha1.Month & fecha1.Year & "0", doss, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 48
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 127 Then
            ' Key 127 sends the same unpadded key shape as key 125 to Inf_auditoriadeCambios, with
            ' no day or other arguments.
            If Aloma.Inf_auditoriadeCambios(fecha1.Month & fecha1.Year & "0") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 48
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 128 Then
            ' Keys 128 and 129 pass both dates as Date values. Code 49 is shared by the two.
            If Aloma.Inf_auditoriaBaseDatosOutside(fecha1, fecha2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 49
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 129 Then
            If Aloma.Inf_auditoriaBaseDatosOutsideCriticos(fecha1, fecha2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 49
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 130 Then
            ' Only fecha1 is passed, as a Date. Code 50 is shared with key 131.
            If Aloma.Inf_ProductConteoManualDiario(fecha1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 50
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 131 Then
            Dim o As String = Format(fecha1.Day, "00") & "-" & Format(fecha1.Month, "00") & "-" & fecha1.Year
            Dim p As String = Format(fecha2.Day, "00") & "-" & Format(fecha2.Month, "00") & "-" & fecha2.Year
            ' The dates reach Inf_ProductSealedEstruturated as Date values.
            If Aloma.Inf_ProductSealedEstruturated(fecha1, fecha2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.MdiParent = Main
                Lreports.Label1.Text = 50
                Lreports.Show()
                Return True
            Else
                Return False
            End If

        End If
        ' Reached only when no branch matches key1.
        Return False


    End Function

End Class
