' Holds the query filters, exports and report launches for the sales-document report window. Menu
' items set the criterion label, the criterion text, the currency and the document type, and each
' raises the ContenidofueCambiado flag. TlConsultar_Click checks those choices, clears the flag
' and reloads the results through CargarRepDocs. Each export and most report handlers first call
' VerificarConten, which reruns the query when the flag is set. They then work on Db1, or pass the
' current dates and currency to report builders that fill the shared Lreports form.
' ListarOperadores and InicioKitMonedas set up the user combo and the currency buttons that the
' query reads.
Partial Class RventasNew
    Inherits System.Windows.Forms.Form


    Public Sub ListarOperadores()


        Dim cnn1 As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder

        cnn1.Server = Ser_localHost
        cnn1.Database = DBGlobal
        cnn1.UserID = UserDordaBexRoot
        cnn1.Password = PassDordaBexRoot

        ' The timeout is in seconds, so a slow server gets up to four minutes to accept the
        ' connection.
        cnn1.ConnectionTimeout = 240


        ' The combo is cleared before the query runs, so calling this again rebuilds the list
        ' instead of adding duplicate names.
        Me.CmbUsuario.Items.Clear()
        Me.CmbUsuario.Items.Add("Todos")
        Try


            Using dbq As New MySql.Data.MySqlClient.MySqlConnection(cnn1.ToString)
                dbq.Open()


                Dim sqlCmb As String = "select user from usuarios order by user asc"


                Dim cdC As New MySql.Data.MySqlClient.MySqlCommand(sqlCmb, dbq)

                ' The Using blocks dispose the reader and the connection even when the loop
                ' throws. The explicit Close only ends the connection a little earlier.
                Using dbrC As MySql.Data.MySqlClient.MySqlDataReader = cdC.ExecuteReader
                    Do While dbrC.Read = True

                        Me.CmbUsuario.Items.Add(dbrC.GetString("user"))


                    Loop

                    dbq.Close()

                End Using


            End Using


        Catch ex As Exception
            MsgBox("¡Imposible cargar la lista de usuarios!" & vbNewLine & ex.Message, vbExclamation, "Error de Datos")

        End Try

    End Sub

    ''' <summary>
    ''' Records which tab is active in Dondeestoy and then reruns the query. The rerun goes through
    ''' the same validation as a manual click.
    ''' </summary>
    Private Sub TabPage5_Enter(sender As Object, e As EventArgs)
        Dondeestoy = 1
        TlConsultar.PerformClick()
    End Sub

    ''' <summary>
    ''' Same as the other tab handler, but sets Dondeestoy to 0.
    ''' </summary>
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs)
        Dondeestoy = 0
        TlConsultar.PerformClick()
    End Sub

    Private Sub ExportarElContenidoDeCadaDocumentoEnUnArchivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarElContenidoDeCadaDocumentoEnUnArchivoToolStripMenuItem.Click

        ' The refresh has to come before the row check, so a stale or changed filter is applied
        ' before deciding there is nothing to export.
        VerificarConten()
        If Db1.Rows.Count = 0 Then Exit Sub

        Dim df As New SaveFileDialog

        Dim fhs As Date = Date1.Value : Dim fhx As Date = Date2.Value

        ' The question box returns the button pressed, and answering No cancels before any file
        ' dialog appears.
        Dim wdp As Int16 = MsgBox("¡Este reporte puede tardar dependiendo del rango solicitado!" & vbNewLine & "¿Desea preparar este reporte de todas formas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reporte Especial")
        If wdp = vbNo Then Exit Sub

        df.Title = "Exportar Contenido de todos los documentos en un archivo"
        ' The filter offers .csv and .txt, but only the chosen file name is passed on. The export
        ' routine is not told which filter was picked.
        df.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Try
            If df.ShowDialog = Windows.Forms.DialogResult.OK Then


                ' ExportarH1 returns True on success. Its title carries the current period label,
                ' and the footnote states that the country tax named by IVApais is excluded from
                ' unit prices and subtotals.
                If ExportarH1(Db1, "Contenido de los documentos - (" & lblOpcione.Text & ") ", df.FileName, vbNewLine & "**   El " & IVApais.ToString & " No está incluido en los PRECIOS UNITARIOS Y Sub TOTALES") = True Then MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar") Else MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoQueEstoyViendoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoQueEstoyViendoToolStripMenuItem.Click
        VerificarConten()

        If Db1.Rows.Count = 0 Then Exit Sub

        Dim df As New SaveFileDialog

        df.Title = "Exportar Reporte "

        df.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Try
            If df.ShowDialog = Windows.Forms.DialogResult.OK Then


                ' Exports the visible grid with lblOpcione as its title, an empty footer and a tab
                ' separator. The tab separator is used whether a .csv or a .txt name was chosen.
                If ExportarReporteS(Db1, lblOpcione.Text, df.FileName, "", vbTab, False) = True Then MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar") Else MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuexport_indiv_Click(sender As Object, e As EventArgs) Handles mnuexport_indiv.Click
        VerificarConten()
        If Db1.Rows.Count = 0 Then Exit Sub

        Dim alto As New FolderBrowserDialog
        alto.RootFolder = Environment.SpecialFolder.MyComputer

        alto.Reset()

        ' The dialog result is not read. A cancel leaves SelectedPath empty, and the check that
        ' follows catches it, because comparing a String to Nothing in VB is also true for "".
        alto.ShowDialog()

        ''''''''''''''''''''''''''

        If alto.SelectedPath = Nothing Then Exit Sub

        Dim RutaCarpeta As String = alto.SelectedPath

        ' Makes sure the folder ends with a backslash, so file names can be appended directly. For
        ' example, "C:\Reportes" becomes "C:\Reportes\", while a drive root like "C:\" is left
        ' unchanged.
        If RutaCarpeta <> Nothing And Strings.Right(RutaCarpeta, 1) <> "\" Then RutaCarpeta &= "\"

        If RutaCarpeta <> Nothing Then _
           ExportarDocumentosIndividuales(RutaCarpeta)


    End Sub

    ''' <summary>
    ''' Real-time mode turns on the tmrefresh timer, and it is only accepted when the period combo
    ''' reads "HOY".
    ''' </summary>
    Private Sub Tlvrealtime_Click(sender As Object, e As EventArgs) Handles tlvrealtime.Click
        If CmbMoving.Text <> "HOY" Then MsgBox("¡La vista de Reporte en tiempo real solo esta permitida para Hoy!", vbExclamation, "Vista de Reporte en Tiempo Real") : Exit Sub
        tlver.Text = tlvrealtime.Text : tmrefresh.Enabled = True

    End Sub

    Private Sub Tlverstat_Click(sender As Object, e As EventArgs) Handles tlverstat.Click
        ' Leaving real-time mode stops the timer and turns the period label yellow.
        tlver.Text = tlverstat.Text : tmrefresh.Enabled = False : lblOpcione.ForeColor = Color.Yellow

    End Sub

    Private Sub tlimpreso_Click_(sender As Object, e As EventArgs) Handles tlimpreso.Click
        ' lblmodea drives the print handlers: when it reads "Impreso" they pass True for modo, and
        ' any other text passes False.
        lblmodea.Text = tlimpreso.Text
    End Sub

    Private Sub tlpreview_Click(sender As Object, e As EventArgs) Handles tlpreview.Click
        lblmodea.Text = tlpreview.Text

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        lblCriterio.Text = "Todos" : TxtCriterio.Enabled = False : TxtCriterio.Text = "" : TlFiltros.Enabled = False : ContenidofueCambiado = True
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' Cliente enables the text box and the TlFiltros picker, so a client can be typed or
        ' chosen from the client list.
        lblCriterio.Text = "Cliente" : TxtCriterio.Enabled = True : TxtCriterio.Text = "" : TlFiltros.Enabled = True : ContenidofueCambiado = True : TxtCriterio.Focus()

    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        lblCriterio.Text = "Documento #" : TxtCriterio.Text = "" : TxtCriterio.Enabled = True : ContenidofueCambiado = True : TxtCriterio.Focus()

    End Sub

    Private Sub PorVendedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorVendedorToolStripMenuItem.Click
        lblCriterio.Text = "Vendedor" : TxtCriterio.Text = "" : ContenidofueCambiado = True : TlFiltros.Enabled = True

    End Sub

    Private Sub FacturasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturasToolStripMenuItem.Click
        ' Each document-type item writes its type code straight into TxtCriterio. That satisfies
        ' the empty-text check for "Documento Tipo" in TlConsultar_Click without any typing.
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "FCT" : ContenidofueCambiado = True

    End Sub

    Private Sub NotasDeCréditoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeCréditoToolStripMenuItem.Click
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "NCD" : ContenidofueCambiado = True

    End Sub

    Private Sub NotasDeDébitoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeDébitoToolStripMenuItem.Click
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "NDB" : ContenidofueCambiado = True

    End Sub

    Private Sub CobrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CobrosToolStripMenuItem.Click
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "COB" : ContenidofueCambiado = True

    End Sub
    Private Sub AbonosDeApartadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbonosDeApartadosToolStripMenuItem.Click
        ' Uses the same "COB" code as the Cobros item, so both items produce the same filter.
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "COB" : ContenidofueCambiado = True

    End Sub

    Private Sub SalidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalidasToolStripMenuItem.Click
        ' Sets "ADM" as the type code for the Salidas item.
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "ADM" : ContenidofueCambiado = True

    End Sub

    Private Sub NotasDeEntregaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeEntregaToolStripMenuItem.Click
        lblCriterio.Text = "Documento Tipo" : TxtCriterio.Text = "NTE" : ContenidofueCambiado = True

    End Sub

    Private Sub TlFiltros_Click(sender As Object, e As EventArgs) Handles TlFiltros.Click
        ' Opens a picker that matches the current criterion. Cliente opens the client list without
        ' blocking, while Equipo and Vendedor open Listasimple with list codes 13 and 14. Any
        ' other criterion does nothing.
        Select Case lblCriterio.Text
            Case "Cliente"
                listaClientes.chkopcion.Text = "Agregar Resultados a rventasnew" : listaClientes.TextBox1.Focus() : listaClientes.Show()

            Case "Equipo"
                ' On a False result, everything after Else runs together: the form is disposed and
                ' the message is shown.
                If Listasimple.PrepararListados(13) = True Then Listasimple.ShowDialog() Else Listasimple.Dispose() : MsgBox("¡No existen Vendedores disponibles!", vbExclamation, "Error de Datos")

            Case "Vendedor"
                If Listasimple.PrepararListados(14) = True Then Listasimple.ShowDialog() Else Listasimple.Dispose() : MsgBox("¡No existen Vendedores disponibles!", vbExclamation, "Error de Datos")

        End Select

    End Sub

    ''' <summary>
    ''' Checks that the chosen criterion has usable text, then clears the changed flag. A
    ''' rejected criterion exits with the flag still set, so VerificarConten will rerun the
    ''' query on the next report or export.
    ''' </summary>
    Private Sub TlConsultar_Click(sender As Object, e As EventArgs) Handles TlConsultar.Click

        ''''''''''''''''''''''''''''''''comprobar que todo este como se quiere para la consulta

        '''''''''''''''''''''''''''''''''revisar contenido
        If lblCriterio.Text = "Cliente" And TxtCriterio.Text = "" Then MsgBox("¡Especifique el " & IDpais.ToString & " del Cliente!", vbExclamation, "Falta Criterio de Busqueda") : TxtCriterio.Focus() : Exit Sub
        If lblCriterio.Text = "Documento #" And TxtCriterio.Text = "" Then MsgBox("¡Especifique el Numero de Documento a Buscar!", vbExclamation, "Falta Criterio de Busqueda") : TxtCriterio.Focus() : Exit Sub
        If lblCriterio.Text = "Documento Tipo" And TxtCriterio.Text = "" Then MsgBox("¡Especifique el Tipo de documento a Buscar!", vbExclamation, "Tipos: FCT, NCD, NDB, COB, SAL, PAG") : TxtCriterio.Focus() : Exit Sub
        If lblCriterio.Text = "Vendedor" And TxtCriterio.Text = "" Then MsgBox("¡Especifique el Nombre del Vendedor a Buscar!", vbExclamation, "Falta Criterio de Busqueda") : TxtCriterio.Focus() : Exit Sub


        If lblCriterio.Text = "Dirección" And TxtCriterio.Text = "" Then MsgBox("¡Especifique los datos de busqueda en la dirección!", vbExclamation, "Falta Criterio de Busqueda") : TxtCriterio.Focus() : Exit Sub

        If lblCriterio.Text = "Monto Determinado" Then
            Dim MontoLimite As Double = 0
            ' Text that is not numeric leaves the limit at 0, which is then rejected. For example,
            ' "abc" becomes 0 and "-5" becomes -5, and both stop here, while "150.5" passes.
            If IsNumeric(TxtCriterio.Text) = True Then MontoLimite = CDbl(TxtCriterio.Text)

            If MontoLimite <= 0 Then MsgBox("¡Especifique un monto Limite Válido para consultar!", vbExclamation, "Monto Limite incorrecto") : TxtCriterio.Focus() : Exit Sub

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ContenidofueCambiado = False

        ' Turns the document-type label back into a code by comparing it with
        ' OpcionesGlobalesDetalleStr: 1 for sales, 2 for administrative, and 0 for anything else.
        ' That code goes to CargarRepDocs along with the user, cash register, dates, period,
        ' criterion and currency.
        Dim tpd As Byte = 0
        '''''''''''''''''''''''''''''''
        If LblTipoDocs.Text = OpcionesGlobalesDetalleStr(1) Then tpd = 1 Else If LblTipoDocs.Text = OpcionesGlobalesDetalleStr(2) Then tpd = 2
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''

        CargarRepDocs(CmbUsuario.Text, CmbCaja.Text, Date1.Value, Date2.Value, CmbMoving.Text, lblCriterio.Text, False, False, Lblmoneda.Text, tpd)


        ' When digital invoicing is active and Fctdicsindec is positive after the load, the user
        ' is warned how many contingency invoices still have to be applied on the platform.
        If UsingDigInvoice = True And Fctdicsindec > 0 Then MsgBox("¡Existen " & Fctdicsindec & " Facturas de Contingencia No registradas en la Plataforma!", vbExclamation, "Debe Abrir el documento y Aplicarlo en la Plataforma")

    End Sub

    Public Function OpcionesGlobalesDetalleStr(ByVal nx As Byte) As String
        If nx = 1 Then Return "Documentos de Venta" Else If nx = 2 Then Return "Documentos Administrativos" Else Return "Todos los Documentos"

    End Function

    Private Sub VentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentasToolStripMenuItem.Click
        LblTipoDocs.Text = OpcionesGlobalesDetalleStr(1)
        ' Switches to the first tab before querying, so the reload matches the selected document
        ' group.
        TabControl1.SelectTab(0) : TlConsultar.PerformClick()

    End Sub

    Private Sub AdmnistrativoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdmnistrativoToolStripMenuItem.Click
        LblTipoDocs.Text = OpcionesGlobalesDetalleStr(2)
        TabControl1.SelectTab(1) : TlConsultar.PerformClick()

    End Sub

    Private Sub TodoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TodoToolStripMenuItem1.Click
        LblTipoDocs.Text = OpcionesGlobalesDetalleStr(0)
        ' The all-documents option also shows the second tab, the same tab the administrative
        ' option uses.
        TabControl1.SelectTab(1) : TlConsultar.PerformClick()

    End Sub

    Private Sub ReporteDeDocumentosConIGTFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeDocumentosConIGTFToolStripMenuItem.Click
        VerificarConten() ''''''''''''''''''''''''''''''''''''''''''''''y solo puede verse todo los documentos para visualizar todo

        ' Forces the all-documents view and its query before the IGTF report is built, so the grid
        ' matches the report's scope.
        Call TodoToolStripMenuItem1.PerformClick()

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '''''''''''''''''''''''''''''''''''''''
        Dim puntero As New ReportsAll
        ''''''''''''''''''''''''''''''''''''''

        If puntero.Inf_ReporteDocsIGTF(Date1.Value, Date2.Value, Lblmoneda.Text) = True Then

            ' The report form takes its title from the period tag in CmbMoving.Tag and a numeric
            ' report code in Label1, and it opens as a child of Main.
            Lreports.lbltitulor.Text = "Reporte de Documentos con IGTF " & CmbMoving.Tag : Lreports.MdiParent = Main : Lreports.Label1.Text = 38 : Lreports.Show()
            '''''''''''''''''''''''''

        Else
            MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")
            '''''''''''''''''''''''''''''
        End If

    End Sub

    Private Sub Mnuseeproductos_Click(sender As Object, e As EventArgs) Handles Mnuseeproductos.Click
        VerificarConten()
        If Db1.RowCount = 0 Then Exit Sub

        ' Builds the items-in-documents report for the current currency, with an empty first
        ' argument. Only when it returns True is Lreports titled, coded 39 and shown.
        If Otr_ReportedeProductosAndServicesVendidosInDoc("", Lblmoneda.Text) = True Then Lreports.lbltitulor.Text = "Reporte de Items en Documentos - Todos " & CmbMoving.Tag : Lreports.MdiParent = Main : Lreports.Label1.Text = 39 : Lreports.Show() Else MsgBox("¡No se encuentran los soportes para preparar el reporte solicitado!", vbExclamation, "Reportes")

    End Sub

    Private Sub MnuSeeRepdocall0_Click(sender As Object, e As EventArgs) Handles MnuSeeRepdocall0.Click

        VerificarConten()

        ' Seleccionar(True) runs only on success, before the shared report form is filled and
        ' shown with code 40.
        If Otr_ReporteVentaseIngresos(Lblmoneda.Text) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte de Ventas, Devoluciones e Ingresos " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 40 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")

    End Sub

    Private Sub Tlmonea_Click(sender As Object, e As EventArgs) Handles tlmonea.Click
        ' Changing the currency marks the content as changed, because CargarRepDocs and the report
        ' builders all take Lblmoneda.Text.
        Lblmoneda.Text = tlmonea.Text : ContenidofueCambiado = True
    End Sub

    Private Sub Tlmoneb_Click(sender As Object, e As EventArgs) Handles tlmoneb.Click
        Lblmoneda.Text = tlmoneb.Text : ContenidofueCambiado = True
    End Sub

    Private Sub Tlmonec_Click(sender As Object, e As EventArgs) Handles tlmonec.Click
        Lblmoneda.Text = tlmonec.Text : ContenidofueCambiado = True
    End Sub

    Private Sub Tlmoned_Click(sender As Object, e As EventArgs) Handles tlmoned.Click
        Lblmoneda.Text = tlmoned.Text : ContenidofueCambiado = True
    End Sub
    Public Sub InicioKitMonedas()

        ' The first button always shows the base currency, which is also the starting selection.
        tlmonea.Text = Mone.ToString : Lblmoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        tlmoned.Text = Monex3.ToString

        ' Hides a secondary currency button when its name is empty or its exchange value is 0, so
        ' no currency without a rate can be chosen. The currency selector is disabled entirely
        ' when PvpEnOtraMOneda is False.
        If Monex1.ToString = "" Or (DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0) Then tlmoneb.Visible = False
        If Monex2.ToString = "" Or (DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0) Then tlmonec.Visible = False
        If Monex3.ToString = "" Or (DevMonedaValorcambioDeCobroDBL(Monex3.ToString) = 0) Then tlmoned.Visible = False
        If PvpEnOtraMOneda = False Then Tlmonsel.Enabled = False
    End Sub

    Private Sub ReporteDeUtilidadOGananciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeUtilidadOGananciaToolStripMenuItem.Click

        VerificarConten()

        ' Same pattern as the other summary reports: build first, and only on success mark the
        ' selection and show Lreports with code 41.
        If Otr_ReportedeUtilidad(Lblmoneda.Text) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte de Utilidad o Ganancia " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 41 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")

    End Sub

    Private Sub ReporteDeDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeDocumentosToolStripMenuItem.Click

        ''''''''''''''''''''''''''''''debemos asegurarnos que en las consultas solicitudes
        VerificarConten()
        '''''''''''''''''pasar el reporte solicitado
        If Db1.Rows.Count = 0 Then Exit Sub

        ' This report goes through ImprimirAlla with 0, while the total, standard and minimum
        ' reports below call ImprimirAqui with 2, 3 and 4.
        Dim modo As Boolean = False : If lblmodea.Text = "Impreso" Then modo = True
        ImprimirAlla(0, modo)
    End Sub

    Private Sub ReporteDeTotalGeneralYFiscalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeTotalGeneralYFiscalToolStripMenuItem.Click

        VerificarConten()


        '''''''''''''''''pasar el reporte solicitado
        If Db1.Rows.Count = 0 Then Exit Sub
        ' modo starts as False, its Boolean default, so any text other than "Impreso" produces the
        ' preview path.
        Dim modo As Boolean : If lblmodea.Text = "Impreso" Then modo = True
        ImprimirAqui(2, modo)


    End Sub

    Private Sub MinimoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimoToolStripMenuItem.Click
        'minimo 4

        '''''''''''''''''''''''''''''''''''''''''''''debemos asegurarnos que en las consultas solicitudes
        VerificarConten()
        '''''''''''''''''pasar el reporte solicitado
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim modo As Boolean : If lblmodea.Text = "Impreso" Then modo = True
        ImprimirAqui(4, modo)

    End Sub

    Private Sub EstandarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstandarToolStripMenuItem.Click
        '''''''''''''''''''''''''''debemos asegurarnos que en las consultas solicitudes
        VerificarConten()
        '''''''''''''''''pasar el reporte solicitado
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim modo As Boolean : If lblmodea.Text = "Impreso" Then modo = True
        ImprimirAqui(3, modo)

    End Sub

    Private Sub TodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodoToolStripMenuItem.Click
        '''''''''''''''''''''''''''''''''''''''''''debemos asegurarnos que en las consultas solicitudes
        VerificarConten()
        '''''''''''''''''pasar el reporte solicitado

        If Otr_ReportedeMovtoProdServ(Lblmoneda.Text) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte Resumido de Movimiento de Productos y Servicios " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 42 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")

    End Sub

    Private Sub DepartamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepartamentosToolStripMenuItem.Click

        VerificarConten()

        ' The second argument picks the grouping: 1 for departments here and 2 for sub-departments
        ' in the next handler. The movement reports all share report code 42.
        If Otr_ReportedeMovtoProdServDepAndSub(Lblmoneda.Text, 1) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte de Movimiento de Productos y Servicios por Departamentos " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 42 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")


    End Sub

    Private Sub SubDepartamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubDepartamentosToolStripMenuItem.Click
        VerificarConten()

        If Otr_ReportedeMovtoProdServDepAndSub(Lblmoneda.Text, 2) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte de Movimiento de Productos y Servicios por Sub Departamentos " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 42 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")


    End Sub

    Private Sub MarcasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcasToolStripMenuItem.Click
        'Marcas 0, Clasificación 1
        VerificarConten()
        ' The second argument picks marcas with 0 and clasificación with 1, as the comment above
        ' notes.
        If Otr_ReportedeMovtoProdMarcasClasffi(Lblmoneda.Text, 0) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte de Movimiento de Productos y Servicios por Marcas " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 42 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")


    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Any open Rfinanciero instance is closed and disposed first, so the financial report
        ' always starts from the initial data set next.
        If FormIsOpenYet("Rfinanciero") = True Then Rfinanciero.Close() : Rfinanciero.Dispose()


        ' Passes the date pickers' display text rather than their Date values, along with a fixed
        ' title and the flags this form uses.
        Rfinanciero.SetDatosIniciales("", "", Date1.Text, Date2.Text, "Reporte Financiero agrupado por documentos", 0, 0, 0, True, False)
        Rfinanciero.ShowDialog()


    End Sub

    Private Sub ClasificaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClasificaciónToolStripMenuItem.Click
        VerificarConten()
        If Otr_ReportedeMovtoProdMarcasClasffi(Lblmoneda.Text, 1) = True Then Call Seleccionar(True) : Lreports.lbltitulor.Text = "Reporte de Movimiento de Productos y Servicios por Clasificación " & lblOpcione.Text.ToUpper : Lreports.MdiParent = Main : Lreports.Label1.Text = 42 : Lreports.Show() Else MsgBox("¡No existe información para la fecha solicitada!", vbExclamation, "Reportes")


    End Sub

    Public Sub VerificarConten()
        ' Reruns the query only when a filter changed. Callers then read Db1, so if validation in
        ' TlConsultar_Click rejects the criterion, they carry on with the previous results.
        If ContenidofueCambiado = True Then MsgBox("¡Han sido cambiados los parametros de consulta!", vbInformation, "Actualizando contenido") : TlConsultar.PerformClick()
    End Sub
    Private Sub RventasNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the shared theme color to the layout panel when the form loads.
        TableLayoutPanel6.BackColor = MyColorDordaBex
    End Sub

    Private Sub PorDatosEnDirecciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorDatosEnDirecciónToolStripMenuItem.Click
        ' Address search enables the text box and the picker button, and TlConsultar_Click rejects
        ' it while the text is empty.
        lblCriterio.Text = "Dirección" : TxtCriterio.Enabled = True : TxtCriterio.Text = "" : TlFiltros.Enabled = True : ContenidofueCambiado = True : TxtCriterio.Focus()

    End Sub
End Class
