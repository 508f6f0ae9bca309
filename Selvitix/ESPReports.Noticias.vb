' Builds two HTML pages for the Espreports class: a limited-edition notice with tutorial links,
' and a daily report e-mail that combines company data, report sections chosen by ParamEmailSends,
' and license and pending-order notices. Files are written through HTM_print in a fixed order:
' StarHTM opens the file, PrintHTM adds each block, and EndtHTM closes it. A page is shown in the
' shared web1 window, as an MDI child of Main, only when both StarHTM and EndtHTM return True.
' Both methods read the program date and day state from labels on Main.
Imports System.Data.OleDb
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types


Partial Public Class Espreports


#Region "Reportes Locales"



    ''' <summary>
    ''' Writes and shows the notice only when its HTML file does not exist yet, so the file acts as
    ''' a marker that the notice was already produced for that key.
    ''' </summary>
    Friend Sub RepNoticiasfindDemoFree()
        'este aviso aparece cada vez que abre el sistema FREE


        Dim ntabla As Integer = 0
        Dim objfile As New HTM_print
        ' The key is the company id plus the first two characters of LblFecaja, with "/" and "-"
        ' removed. For example, RifEmpresa "J-12" and a date starting "05" give "J-12 05", which
        ' becomes Update\tdnwfreeJ12 05.htm. The notice therefore appears again only when that
        ' prefix or the company id changes.
        Dim fichero As String = RutaLocal.ToString & "Update\tdnwfree" & Replace(Replace(RifEmpresa.ToString & " " & Left(Main.LblFecaja.Text, 2), "/", ""), "-", "") + ".htm"

        ' An existing file means this key was already handled, so nothing is written or shown.
        If My.Computer.FileSystem.FileExists(fichero) Then

            Exit Sub

        End If


        ' If the file cannot be started, the method stops silently and no window opens.
        Dim ermess As Boolean = objfile.StarHTM(fichero)
        If ermess = False Then
            Exit Sub

        End If

        ''inicio
        objfile.PrintHTM("Saludos cordiales estimado emprendedor, hoy es " & Main.LblFecaja.Text, "span", 1, True, "<br />")
        ' The image is read from the local Ayuda folder under RutaLocal, so the page only renders
        ' it on this machine.
        objfile.PrintHTM("<img src=" & Chr(34) & RutaLocal.ToString & "/Ayuda/pi0.png" & Chr(34) & " align=" & Chr(34) & "top" & Chr(34) & ">", "span", 3, True, "<br />")
        objfile.PrintHTM("Usted está disfrutando de Talvera Soft - Selvitix  en versión LIMITADA para Emprendedores.", "span", 3, False, "<br />")
        objfile.PrintHTM("Adquiera su Licencia Original Completa de Talvera Soft - Selvitix  al mejor precio.", "span", 3, False, "<br />")
        objfile.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=" & Chr(34) & "http://www.talverasoft.example" & Chr(34) & ">www.talverasoft.example</a>", "span", 5, True, "<br />")

        ' When the program date and the computer date labels differ, an alert is added. Its
        ' wording depends on whether lblestado reads "Iniciado" (day already started) or not.
        If Main.LblFecaja.Text <> Main.Lblfecat.Text Then
            objfile.PrintHTM("<br />Lo primero al usar este sistema en Modo Gratuito es tener la fecha del PC iniciada correctamente", "span", 2, True, "<br />")
            objfile.PrintHTM("<br />Alerta en fecha del Programa", "span", 3, True, "<br />")
            If Main.lblestado.Text = "Iniciado" Then
                objfile.PrintHTM("La fecha de la computadora no coincide con la fecha del programa, debe finalizar e iniciar el día", "span", 3, True, "<br />")

            Else
                objfile.PrintHTM("Debe iniciar el día, para poder comenzar con los demas procesos", "span", 3, True, "<br />")
            End If

        End If


        ' The tutorial links below are plain anchors. The text asks the user to copy them into a
        ' browser.
        objfile.PrintHTM("Copie los enlaces de YouTube en su Navegador y aprenda como usar este producto de manera productiva y eficiente....", "span", 3, True, "<br />")

        objfile.PrintHTM("<br />Aprenda a crear productos en el inventario", "span", 1, True, "<br />")
        objfile.PrintHTM("<a href=" & Chr(34) & "https://www.youtube.com/watch?v=3AfWBBQnrWk" & Chr(34) & ">https://www.youtube.com/watch?v=3AfWBBQnrWk</a>", "span", 2, False, "<br />")

        objfile.PrintHTM("<br />Aprenda a hacer ventas de los productos previamente creados", "span", 1, True, "<br />")
        objfile.PrintHTM("<a href=" & Chr(34) & "https://www.youtube.com/watch?v=6Cm_rNIl2yI&t=3s" & Chr(34) & ">https://www.youtube.com/watch?v=6Cm_rNIl2yI&t=3s</a>", "span", 2, False, "<br />")

        objfile.PrintHTM("<br />Aprenda a Vender un Servicios previamente creados", "span", 1, True, "<br />")
        objfile.PrintHTM("<a href=" & Chr(34) & "https://www.youtube.com/watch?v=BjzKRPfqwGE" & Chr(34) & ">https://www.youtube.com/watch?v=BjzKRPfqwGE</a>", "span", 2, False, "<br />")

        objfile.PrintHTM("<br />Aprenda a disminuir las existencias del Inventario por ajustes", "span", 1, True, "<br />")
        objfile.PrintHTM("<a href=" & Chr(34) & "https://www.youtube.com/watch?v=8Sbf9P676Io&t=5s" & Chr(34) & ">https://www.youtube.com/watch?v=8Sbf9P676Io&t=5s</a>", "span", 2, False, "<br />")


        ''fin del html
        Dim rethtml As Boolean = objfile.EndtHTM


        ' The window is navigated to the file just written and reused for every notice, so its
        ' caption and bar settings are reset each time.
        If rethtml = True Then
            web1.Text = "Notificaciones y Alertas"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(fichero)
            web1.MdiParent = Main
            web1.Show()
        End If


    End Sub


    ''' <summary>
    ''' Assembles the report HTML in memory. When nenviar is True it is mailed through Correo;
    ''' otherwise it is saved to a preview file and opened in web1.
    ''' </summary>
    Friend Sub PrepararElCorreoaEnviar(ByVal nenviar As Boolean)
        Dim xx As New System.Text.StringBuilder
        Dim orden As Integer
        xx.Length = 0

        xx.Append("<h1>Reportes Requeridos del " & Main.LblFecaja.Text & "</h1>")
        xx.Append("<h2>" & NombreEmpresa.ToString & "</h2>")
        xx.Append("<p>" & IDpais.ToString & ": <strong>" & RifEmpresa.ToString & "</strong> <br>")
        xx.Append("Dirección: <strong>" & DirEmpresa.ToString & "</strong> <br>")
        xx.Append("Fecha:<strong>" & Main.LblFecaja.Text & "</strong> <br>")
        xx.Append("Estaciones: <strong>Todos</strong> <br>")
        xx.Append("Operadores: <strong>Todos</strong> <br>")
        ' The time is passed through PrepararFormatoTimeFree before it is embedded.
        xx.Append("Hora: <strong>" & PrepararFormatoTimeFree(Main.lblhora.Text) & "</strong> <br></strong>")
        ' A rate line is added only for each configured foreign currency (Monex1, Monex2). The
        ' rate is formatted with DecTot decimals by My_Formati.
        If Monex1.ToString <> "" Then xx.Append("Valor de Cambio de " & Monex1.ToString & " en " & Mone.ToString & ": <strong>" & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1) & "</strong> <br></strong>")
        If Monex2.ToString <> "" Then xx.Append("Valor de Cambio de " & Monex2.ToString & " en " & Mone.ToString & ": <strong>" & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1) & "</strong> <br></strong>")


        xx.Append("</p>")

        ''aqui preparar los reportes del correo
        Try


            ' Each position n of ParamEmailSends switches one report on when it reads 1. An
            ' exception in any report stops the remaining reports, but the sections already
            ' appended, a notice of the missing sections, the footer and the send still go ahead.
            If DevuelveParametroEmailstoSend(1, ParamEmailSends.ToString) = 1 Then xx.Append(RepWeb_MovimientosDiarios())
            ' Sections are appended in a fixed order, 1 to 7, so the e-mail layout follows the
            ' parameter positions rather than the order they were enabled.
            If DevuelveParametroEmailstoSend(2, ParamEmailSends.ToString) = 1 Then xx.Append(RepWeb_Administrativo())
            If DevuelveParametroEmailstoSend(3, ParamEmailSends.ToString) = 1 Then xx.Append(RepWeb_MovimientosDepart())
            If DevuelveParametroEmailstoSend(4, ParamEmailSends.ToString) = 1 Then xx.Append(RepWeb_ProdAgotados())
            ' Position 5 is the only switch that adds two sections: expired products and expired
            ' product lots.
            If DevuelveParametroEmailstoSend(5, ParamEmailSends.ToString) = 1 Then
                xx.Append(RepWeb_ProdVencidos())
                xx.Append(RepWeb_LotesProdVencidos())
            End If
            If DevuelveParametroEmailstoSend(6, ParamEmailSends.ToString) = 1 Then xx.Append(RepWeb_ctasPorCobrar())
            If DevuelveParametroEmailstoSend(7, ParamEmailSends.ToString) = 1 Then xx.Append(RepWeb_security())


        Catch ex As Exception
            ' The exception text is placed in the e-mail body, so the recipient sees why sections
            ' are missing.
            xx.Append("<p><strong>Atención: el informe está incompleto, no se pudieron generar todas las secciones solicitadas.</strong><br>")
            xx.Append("Detalle: " & ex.Message & "</p>")

        End Try



        ''aqui poner el pie de pagina

        xx.Append("<span>Versión del Programa Talvera Soft - Selvitix </span><span><strong>1.1.35</strong><br /></span>")
        ' The footer has three variants. With Ltrue it links to the version notes. Otherwise, when
        ' LdemoX is above 1, it adds the DemMensajeTipo text for that value before the purchase
        ' notice. In all other cases it shows only the purchase notice.
        If Ltrue = True Then
            xx.Append("<span>Para conocer los ultimos cambios de esta versión visite <a href=" & Chr(34) & "http://www.talverasoft.example" & Chr(34) & ">www.talverasoft.example</a></span><br />")
        Else
            If LdemoX > 1 Then
                ' Unlike the local notice, the e-mail loads its image from a web address, because
                ' the recipient cannot reach RutaLocal.
                xx.Append("<span><img src=" & Chr(34) & "http://talverasoft.example/ve/productos/pi0.png" & Chr(34) & " align=" & Chr(34) & "top" & Chr(34) & "></span><br />")
                xx.Append("<span>" & DemMensajeTipo(LdemoX) & "</span><br />")
                xx.Append("<span>Adquiera su Licencia Original de Talvera Soft - Selvitix  al mejor precio.</span><br />")
                xx.Append("<span>Contacte a su distribuidor de confianza o consulte a traves de <a href=" & Chr(34) & "http://www.talverasoft.example" & Chr(34) & ">www.talverasoft.example</a></span><br />")
            Else
                xx.Append("<span><img src=" & Chr(34) & "http://talverasoft.example/ve/productos/pi0.png" & Chr(34) & " align=" & Chr(34) & "top" & Chr(34) & "></span><br />")
                xx.Append("<span>Adquiera su Licencia Original de Talvera Soft - Selvitix  al mejor precio.</span><br />")
                xx.Append("<span>Contacte a su distribuidor de confianza o consulte a traves de <a href=" & Chr(34) & "http://www.talverasoft.example" & Chr(34) & ">www.talverasoft.example</a></span><br />")
            End If
        End If


        ' Any pending message stored in the Tag of lblcaptions on Main is forwarded as an
        ' important notice.
        If Main.lblcaptions.Tag <> "" Then
            xx.Append("<span><br />Notificación Importante</span><br />")
            xx.Append("<span>" & Main.lblcaptions.Tag & "</span><br />")
        End If

        ' BuscarPedidosConProductos returns how many stored orders still hold committed inventory.
        ' The warning is added only when that count is positive.
        orden = BuscarPedidosConProductos()
        If orden > 0 Then
            xx.Append("<span><br />Pedidos Almacenados con productos comprometidos</span><br />")
            xx.Append("<span>Existen " & orden & " Pedidos que contienen productos o servicios comprometidos del inventario, es necesario abrir esos pedidos y delvolverlos o facturarlos!</span><br />")

        End If
        ' Today.Date is the computer's date, which can differ from the program date in LblFecaja
        ' used in the header.
        xx.Append("<p><strong>Informe Preparado el d&iacute;a " & Today.Date & "</strong> </p><br>")
        xx.Append("<span style=" & Chr(34) & "font-size:10px" & Chr(34) & "></br>Talvera Soft - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.talverasoft.example</span></br>")

        If nenviar = True Then
            Dim envio As New Correo
            ' The subject combines the program date, the company name and YoSoy, so reports from
            ' different stations can be told apart.
            envio.Enviar_correo("", "Informe " & Main.LblFecaja.Text & " (" & NombreEmpresa.ToString & " - " & YoSoy & ")", xx.ToString, "", "")

        Else
            Dim tfile As New HTM_print
            ' The preview always uses the same fixed path under Update, unlike the notice, which
            ' uses a per-key name.
            Dim fichero As String = RutaLocal.ToString & "Update\TestMail.htm"
            Dim ermess As Boolean = tfile.StarHTM(fichero)
            If ermess = False Then Exit Sub

            ' The finished report is written in a single PrintHTM call, wrapped in one span.
            tfile.PrintHTM(xx.ToString, "span", 1, False, "<br />")

            Dim rethtml As Boolean = tfile.EndtHTM


            ' The preview opens only after EndtHTM succeeds, using the same web1 window as the
            ' notice.
            If rethtml = True Then
                web1.Text = "Vista previa del Correo a enviar"
                web1.EsconderBarra(False)
                web1.wbro1.Navigate(fichero)
                web1.MdiParent = Main
                web1.Show()
            End If
        End If
    End Sub

#End Region


End Class
