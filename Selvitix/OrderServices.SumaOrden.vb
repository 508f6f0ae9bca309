' Runs the service order and request screen, where the user picks whether the order is for a
' customer or a supplier, fills in that party's details and adds description lines with an
' estimated cost and a currency to the grid db1. The party can be looked up by tax id, customers
' through ObtenerDatosdeClientes and suppliers through a MySQL query, and either lookup fills the
' same text boxes. SumaOrden recomputes the total label from grid column 2 whenever rows change.
' The toolbar moves the form between a locked browse state and an editable new-order state using
' lockFunciones, lockpanel and the shared EsMuyNuevo flag. The finished order can be written to
' PDF through dPdf or to an HTML page through HTM_print.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Web

Partial Public Class OrderServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the matching picker as a modal dialog for the subject chosen in cmbsujeto, with
    ''' Cliente going to the customer list and anything else to the supplier form. Each branch first
    ''' checks FormIsOpenYet so a second copy is not opened.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Dim sujeto As String = Me.cmbsujeto.Text
        If sujeto = "Cliente" Then
            If FormIsOpenYet("listaClientes") = False Then
                listaClientes.chkopcion.Text = "Agregar Resultados a Ordenes de Servicio"
                listaClientes.ShowDialog()
            Else
                MsgBox("¡Ya esta abierto el módulo de Clientes!", vbExclamation + vbOKOnly, "Clientes")
            End If
        Else
            If FormIsOpenYet("proveedor") = False Then
                ' The supplier form reads this value from its lblaccion label to know which screen
                ' is calling it.
                proveedor.lblaccion.Text = 9
                proveedor.ShowDialog()
            Else
                MsgBox("¡Ya esta abierto el módulo de proveedores!", vbExclamation + vbOKOnly, "Proveedores")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every party field so a failed lookup leaves no details from the previous customer or
    ''' supplier behind.
    ''' </summary>
    Private Sub LimpiarCliente()
        Me.txtidprov.Text = 0
        Me.txtprov.Text = ""
        Me.txtrifprov.Text = ""
        Me.txttelef.Text = ""
        Me.txtidprov.Text = ""
        Me.txtdir.Text = ""
        Me.txtmail.Text = ""
        Me.txtpersoncont.Text = ""
        Me.txtreferencia1.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the grid, the party fields, the order-specific fields and the entry line. It does
    ''' not recompute the total label itself.
    ''' </summary>
    Private Sub LimpiarTodo()
        Me.db1.Rows.Clear()
        LimpiarCliente()
        ClearOrden()
        Me.Clear1()
    End Sub

    ''' <summary>
    ''' The currency combo is filled only after the exchange rates are reloaded. PrepararColumnas
    ''' must run before LimpiarTodo, because LimpiarTodo clears rows of a grid whose columns are
    ''' built here.
    ''' </summary>
    Private Sub OrderServices_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Label19.Text = IDpais.ToString
        Label2.Text = Mone.ToString
        Label5.Text = "Total"
        Me.lblordennro.Text = 0
        Me.Txtordensita.Text = 0
        Me.lbldate.Text = Main.LblFecaja.Text
        Me.Text = "Ordenes y Solicitudes de Servicio"
        ClearTextos()
        ReCargarTasasdeCambio()
        Conf_Local_OPEN()
        cmbtipomenda.Items.Clear()
        cmbtipomenda.Items.Add(Mone.ToString)
        ' The two extra currencies are offered only when they are set, so the combo holds one to
        ' three entries with the base currency always first.
        If Monex1.ToString <> "" Then
            cmbtipomenda.Items.Add(Monex1.ToString)
        End If
        If Monex2.ToString <> "" Then
            cmbtipomenda.Items.Add(Monex2.ToString)
        End If
        cmbtipomenda.Text = Mone.ToString
        ' The Tag keeps the base currency apart from whatever the user selects in the combo later.
        cmbtipomenda.Tag = Mone.ToString
        Me.PrepararColumnas()
        Me.Location = New Point(4, 6)
        Me.lbldate.Text = Main.LblFecaja.Text
        cmbsujeto.Items.Clear()
        cmbsujeto.Items.Add("Cliente")
        cmbsujeto.Items.Add("Proveedor")
        cmbsujeto.Text = "Cliente"
        Me.AbrirPlantillaX()
        Me.LimpiarTodo()
        ' The value loaded here is kept in the shared imaxlejos and passed to MostrarOrdensitas.
        ' Tlcancel_Click later overwrites it with the current order number.
        imaxlejos = Val(LoadSecuencial_Numbers("ñ"c))
        MostrarOrdensitas(imaxlejos)
    End Sub

    ''' <summary>
    ''' One flag drives two opposite groups of controls. True makes the text boxes read-only and
    ''' then, after the flag is inverted, disables the selectors and buttons. False makes the text
    ''' boxes editable and enables the selectors and buttons.
    ''' </summary>
    Sub lockFunciones(ByVal truep As Boolean)
        txtrifprov.ReadOnly = truep
        txtprov.ReadOnly = truep
        txtdir.ReadOnly = truep
        txtmail.ReadOnly = truep
        txttelef.ReadOnly = truep
        txtpersoncont.ReadOnly = truep
        txtreferencia1.ReadOnly = truep
        txte1.ReadOnly = truep
        txte2.ReadOnly = truep
        txte3.ReadOnly = truep
        txte4.ReadOnly = truep
        txte5.ReadOnly = truep
        txte6.ReadOnly = truep
        txte7.ReadOnly = truep
        txte8.ReadOnly = truep
        txtconcepto.ReadOnly = truep
        txtcosto.ReadOnly = truep
        ' From this point truep holds the opposite of the argument, so Enabled becomes False
        ' whenever ReadOnly was set to True.
        If truep = False Then truep = True Else truep = False
        cmbsujeto.Enabled = truep
        cmbtipoorden.Enabled = truep
        cmbtipomenda.Enabled = truep
        Button10.Enabled = truep
        btnlocal.Enabled = truep
        btnadd.Enabled = truep
        If truep = True And Me.db1.Rows.Count = 0 Then
            cmbtipomenda.Enabled = truep
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for clicks and key releases on the grid. It records the selected row index in
    ''' slrow for other code to use.
    ''' </summary>
    Private Sub hacer()
        If Me.db1.Rows.Count = 0 Then Exit Sub
        slrow = Me.db1.CurrentRow.Index
        ' The return button is enabled only while the order is editable, which is the same
        ' condition that enables the save button.
        If tlsave.Enabled = True Then tldevol1.Enabled = True
    End Sub

    Private Sub db1_Click(sender As Object, e As System.EventArgs) Handles db1.Click
        hacer()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub

    ''' <summary>
    ''' Adds up column 2 (Costo Estimado) of every row and writes the formatted result to
    ''' lblfulltotal. For example, rows of 100 and 25.5 give 125.5, shown with DecTot decimals. A
    ''' cell that IsNumeric rejects counts as 0, and an empty grid shows 0.
    ''' </summary>
    Friend Sub SumaOrden()
        Dim xTotal As Double = 0
        Dim i As Int16
        For i = 0 To Me.db1.Rows.Count - 1
            Dim xSubtotal As Double = 0
            Dim xP As Double = 0
            ' The cell already holds the text produced by My_Formati in YesAdd, so it is parsed
            ' back here under the current culture.
            If IsNumeric(Me.db1.Item(2, i).Value) Then
                xP = CDbl(Me.db1.Item(2, i).Value)
            End If
            xTotal += xP
        Next i
        Me.lblfulltotal.Text = My_Formati(xTotal, DecTot, 1)
    End Sub

    Private Sub Txtconcepto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtconcepto.KeyPress
        If e.KeyChar = Chr(13) Then txtcosto.Focus()
    End Sub

    Private Sub cmbtipomenda_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipomenda.KeyPress
        If e.KeyChar = Chr(13) Then btnadd.Focus()
    End Sub

    ''' <summary>
    ''' Cost entry filter. A dot or comma is first mapped through Cambiadecimales, then only digits,
    ''' backspace, Enter, comma and dot are kept and any other key is overwritten. Enter moves on to
    ''' the add button.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcosto.KeyPress
        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = Chr(8) OrElse e.KeyChar = Chr(13) OrElse e.KeyChar = ","c OrElse e.KeyChar = "."c Then Else e.KeyChar = ""
        If e.KeyChar = Chr(13) Then btnadd.Focus()
    End Sub

    ''' <summary>
    ''' Clears only the entry line and returns focus to the description box, ready for the next row.
    ''' </summary>
    Private Sub Clear1()
        Me.txtconcepto.Text = ""
        Me.txtcosto.Text = ""
        txtconcepto.Focus()
    End Sub

    ''' <summary>
    ''' New order. The save prompt appears only when the current order is a new one (EsMuyNuevo =
    ''' 1), has rows and has no number yet. Answering yes requires a party name, and the form is
    ''' reset only when GuardaOrdenCompraAqui succeeds.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles tlnew.Click
        If EsMuyNuevo = 1 And db1.RowCount > 0 And Val(lblordennro.Text) = 0 Then
            Dim dessi As Int16 = MsgBox("¿Desea guardar los cambios en la Orden de Servicios o Solicitud Actual?", vbYesNo + vbApplicationModal + vbQuestion, "Orden de Servicio en proceso")
            If dessi = vbYes Then
                If Me.txtprov.Text = "" Then
                    MsgBox("No puede almacenar una Orden sin datos del proveedor o Cliente", vbExclamation + vbOKOnly, "Datos incompletos")
                    Me.txtrifprov.Focus()
                    Exit Sub
                End If
                If GuardaOrdenCompraAqui() Then
                    MsgBox("¡Orden Guardada Satisfactoriamente!", vbInformation + vbOKOnly, "Orden en Proceso almacenada")
                Else
                    Exit Sub
                End If
            End If
        End If
        ' From here on the form is reset for a new order, unless a save above was tried and failed.
        EsMuyNuevo = 1
        Me.lblordennro.Text = 0
        Me.Txtordensita.Text = 0
        Me.lbldate.Text = Main.LblFecaja.Text
        Me.Text = "Nueva Orden o Solcitud de Servicio en Proceso"
        ClearOrden()
        ' Passing False unlocks the fields and enables the selectors, which puts the form in edit
        ' mode.
        Me.lockFunciones(False)
        Me.lockpanel(False)
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlnew.Enabled = False
        LimpiarTodo()
        ' Reloads the order-type-specific fields for the type currently selected.
        LLenarelTipoorden(cmbtipoorden.Text)
        ' Resets the total label to match the grid LimpiarTodo has just emptied.
        Me.SumaOrden()
        cmbsujeto.Focus()
    End Sub

    ''' <summary>
    ''' Hands the whole order to dPdf.PDFOrdenServicio and returns its result. The eight field
    ''' captions and the eight field values are each sent as one string joined with "|~|", with two
    ''' extra separators at the end. The total is converted back from the formatted lblfulltotal
    ''' text.
    ''' </summary>
    Private Function MyPagina_PDF(ByVal donde As String) As Boolean
        Dim prt As New dPdf
        If prt.PDFOrdenServicio(donde, lblordennro.Text, cmbsujeto.Text, Me.txtrifprov.Text, Me.txtprov.Text.ToUpper, Me.txtdir.Text, Me.txttelef.Text, Me.txtmail.Text, Me.txtpersoncont.Text, Me.txtreferencia1.Text, Me.cmbtipoorden.Text, (Me.lble1.Text & "|~|" & Me.lble2.Text & "|~|" & Me.lble3.Text & "|~|" & Me.lble4.Text & "|~|" & Me.lble5.Text & "|~|" & Me.lble6.Text & "|~|" & Me.lble7.Text & "|~|" & Me.lble8.Text & "|~|" & "|~|") & "", (Me.txte1.Text & "|~|" & Me.txte2.Text & "|~|" & Me.txte3.Text & "|~|" & Me.txte4.Text & "|~|" & Me.txte5.Text & "|~|" & Me.txte6.Text & "|~|" & Me.txte7.Text & "|~|" & Me.txte8.Text & "|~|" & "|~|") & "", Me.db1, CDbl(Me.lblfulltotal.Text), Me.cmbtipomenda.Text, lbldate.Text) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the order as an HTML page to the given path through HTM_print. It returns False when
    ''' the path is empty or StarHTM fails, because an Exit Function in a Boolean function returns
    ''' False; otherwise it returns the result of EndtHTM.
    ''' </summary>
    Private Function MyPagina_webPr(ByVal Ruta_WEB As String) As Boolean
        If Ruta_WEB = "" Then Exit Function
        Dim xHTM As New HTM_print
        Dim namefile = Ruta_WEB
        If xHTM.StarHTM(namefile) = False Then
            Exit Function
        End If
        ' aqui va Encabezado
        Dim Newline As New StringBuilder
        Newline.Length = 0
        Newline.Append("<p><strong>" & NombreEmpresa.ToString & "</strong><br />")
        Newline.Append(IDpais.ToString & ": <strong>" & RifEmpresa.ToString & "</strong><br />")
        Newline.Append("Dirección: <strong>" & DirEmpresa.ToString & "</strong><br />")
        Newline.Append("Teléfono: <strong>" & TelEmpresa.ToString & "</strong></p>")
        xHTM.PrintHTM(Newline.ToString, "", 0, False, "")
        xHTM.PrintHTM("Orden de Servicio # " & Me.lblordennro.Text, "span", 1, True, "<br /><br />")
        xHTM.PrintHTM("Fecha de Orden " & Me.lbldate.Text, "span", 2, False, "<br /><br />")
        xHTM.PrintHTM("Datos del " & Me.cmbsujeto.Text, "span", 1, True, "<br />")
        xHTM.PrintHTM(IDpais.ToString & " ", "span", 4, False, "")
        ' Only the tax id, name, address and row descriptions go through HttpUtility.HtmlEncode.
        ' The other values are written as they are typed.
        xHTM.PrintHTM(HttpUtility.HtmlEncode(Me.txtrifprov.Text), "span", 3, False, "<br />")
        xHTM.PrintHTM("Nombre ", "span", 4, False, "")
        xHTM.PrintHTM(HttpUtility.HtmlEncode(Me.txtprov.Text), "span", 3, False, "<br />")
        xHTM.PrintHTM("Direcci&oacute;n ", "span", 4, False, "")
        xHTM.PrintHTM(HttpUtility.HtmlEncode(Me.txtdir.Text), "span", 3, False, "<br />")
        xHTM.PrintHTM("Telefonos ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txttelef.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM("E-mail ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txtmail.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM("Persona de Contacto ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txtpersoncont.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM("Referencia ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txtreferencia1.Text, "span", 3, False, "<br /><br />")
        xHTM.PrintHTM("Datos del " & Me.cmbtipoorden.Text, "span", 1, True, "<br />")
        xHTM.PrintHTM(Me.lble1.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte1.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble2.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte2.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble3.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte3.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble4.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte4.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble5.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte5.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble6.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte6.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble7.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte7.Text, "span", 3, False, "<br />")
        xHTM.PrintHTM(Me.lble8.Text & " ", "span", 4, False, "")
        xHTM.PrintHTM(Me.txte8.Text, "span", 3, False, "<br /><br />")
        xHTM.PrintHTM("Descripciones y Observaciones " & Me.cmbtipoorden.Text, "span", 1, True, "<br />")
        Newline.Length = 0
        ' The table lists each row as number, description, cost and currency. Cost comes from grid
        ' column 2 and currency from column 1, so the HTML order differs from the grid order.
        Newline.Append("<table width=100% border='1'>")
        Newline.Append("<tr><th bgcolor='#FCCBC6'  scope='col'>#</th><th bgcolor='#FCCBC6'  scope='col'>Descripción</th><th bgcolor='#FCCBC6' align='right' scope='col'>Costo Estimado</th><th bgcolor='#FCCBC6' scope='col'>Moneda</th></tr>")
        Dim slinea As Integer = 0
        For slinea = 0 To Me.db1.Rows.Count - 1
            Newline.Append("<tr>")
            Newline.Append("<td>" & slinea + 1 & "</td><td>" & HttpUtility.HtmlEncode(Convert.ToString(Me.db1.Item(0, slinea).Value)) & "</td>")
            Newline.Append("<td align='right'>" & Me.db1.Item(2, slinea).Value & "</td>")
            Newline.Append("<td>" & Me.db1.Item(1, slinea).Value & "</td>")
            Newline.Append("</tr>")
        Next slinea
        Newline.Append("<tr><td>&nbsp;</td><td align='right'>Total Estimado</td><td align='right'><strong>" & Me.lblfulltotal.Text & "</strong></td><td>&nbsp;</td></tr>")
        Newline.Append("</table>")
        xHTM.PrintHTM(Newline.ToString, "", 0, False, "<br />")
        xHTM.PrintHTM(db1.RowCount & " Descripciones en Orden de Servicio o Solicitud!", "span", 2, True, "<br />")
        If xHTM.EndtHTM = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Looks up a supplier by tax id using the shared connection, command and adapter. Hyphens are
    ''' removed from both the stored and the typed id, so J-1234-5 and J12345 match the same record.
    ''' It returns True only when a row is found, and fills the fields from the first row.
    ''' </summary>
    Friend Function LocalProveedores(ByVal bfind As String) As Boolean
        If bfind = "" Then Return False
        ' If the connection fails, the party fields are cleared, the typed id is kept and False is returned.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Me.LimpiarCliente()
            Me.txtrifprov.Text = bfind
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = _
        "select sproid, snombre, srif, stelefono, sdireccion, scorreo from proveedores where replace(srif,'-','') = @bfind;"
        ' The command object is shared, so parameters from an earlier query are cleared before
        ' this one is bound.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Replace(bfind, "-", ""))
        MyAdapter.SelectCommand = MyCommand
        Dim toReturn As Boolean
        Try
            MyAdapter.Fill(MyData)
            toReturn = False
            ' Fields are cleared before the result is read, so a lookup with no match leaves only
            ' the typed id in place.
            Me.LimpiarCliente()
            Me.txtrifprov.Text = bfind
            If MyData.Rows.Count > 0 Then
                Me.txtrifprov.Text = MyData.Rows(0)("srif").ToString
                Me.txtprov.Text = MyData.Rows(0)("snombre").ToString
                Me.txttelef.Text = MyData.Rows(0)("stelefono").ToString
                Me.txtidprov.Text = Val(MyData.Rows(0)("sproid").ToString)
                Me.txtdir.Text = MyData.Rows(0)("sdireccion").ToString
                Me.txtmail.Text = MyData.Rows(0)("scorreo").ToString
                toReturn = True
            End If
            CN_Close(CoN)
            Return toReturn
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up a customer by tax id after trimming it and removing dots and hyphens. An empty id
    ''' returns False through Exit Function. ObtenerDatosdeClientes returns a pipe-separated string
    ''' of id, name, tax id, address, phone and email, in that order.
    ''' </summary>
    Friend Function LocalCliente(ByVal bfind As String) As Boolean
        If bfind = "" Then Exit Function
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        Try
            Dim reb = ObtenerDatosdeClientes(bfind, 1)
            If reb = "" Then
                LimpiarCliente()
                Me.txtrifprov.Text = bfind
                Return False
            End If
            Dim Sportab() As String
            ' If fewer than six fields come back, the index error is caught below, the fields are
            ' cleared and False is returned.
            Sportab = Split(reb, "|")
            Me.txtidprov.Text = Val(Sportab(0))
            Me.txtprov.Text = Sportab(1)
            Me.txtrifprov.Text = Sportab(2)
            Me.txttelef.Text = Sportab(4)
            Me.txtdir.Text = Sportab(3)
            Me.txtmail.Text = Sportab(5)
            Me.txtpersoncont.Text = ""
            Me.txtreferencia1.Text = ""
            Return True
        Catch EX As Exception
            LimpiarCliente()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Enter runs the lookup that matches the chosen subject and then moves focus. An empty id
    ''' keeps focus on the id box. No match, which leaves txtidprov at 0, sends focus to the name
    ''' box for manual entry. A match skips ahead to the order type.
    ''' </summary>
    Private Sub Txtrifprov_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifprov.KeyPress
        If e.KeyChar = Chr(13) Then
            If Me.cmbsujeto.Text = "Cliente" Then
                If Me.txtrifprov.Text <> "" Then LocalCliente(Me.txtrifprov.Text)
            Else
                If Me.txtrifprov.Text <> "" Then LocalProveedores(Me.txtrifprov.Text)
            End If
            If Me.txtrifprov.Text = "" Then
                Me.txtrifprov.Focus()
            Else
                If Val(Me.txtidprov.Text) = 0 Then
                    Me.txtprov.Focus()
                Else
                    Me.cmbtipoorden.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enter key moves through the party fields in order: name, address, phone, email, contact,
    ''' reference and then order type.
    ''' </summary>
    Private Sub Txtprov_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtdir.Focus()
    End Sub

    Private Sub Txtdir_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then Me.txttelef.Focus()
    End Sub

    Private Sub Txttelef_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttelef.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtmail.Focus()
    End Sub

    Private Sub Txtmail_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtmail.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtpersoncont.Focus()
    End Sub

    Private Sub Txtpersoncont_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtpersoncont.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtreferencia1.Focus()
    End Sub

    Private Sub Txtreferencia1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtreferencia1.KeyPress
        If e.KeyChar = Chr(13) Then Me.cmbtipoorden.Focus()
    End Sub

    Private Sub Txtconcepto_GotFocus(sender As Object, e As System.EventArgs) Handles txtconcepto.GotFocus
        ' The highlight is applied only when the box really holds focus when the event fires.
        If Not txtconcepto.Focused Then Exit Sub
        Me.txtconcepto.BackColor = Color.LightGreen
    End Sub

    Private Sub Txtconcepto_LostFocus(sender As Object, e As System.EventArgs) Handles txtconcepto.LostFocus
        Me.txtconcepto.BackColor = SystemColors.Window ' COLOR POR DEFECTO WINDOWS
    End Sub

    Private Sub orden_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Txtordensita.Focus()
    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it. The toolbar exit button below runs this same handler
    ''' through PerformClick.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens a different picker depending on the order type. The electronic equipment and vehicle
    ''' types open nothing. Products open the search form as a non-modal MDI child of Main, and
    ''' furniture opens its form modally. Both pickers are told the caller through lblllamada.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btnlocal.Click
        If Me.cmbtipoorden.Text = "Equipo Electrónico" Then
        ElseIf Me.cmbtipoorden.Text = "Vehiculo o Transporte" Then
        ElseIf Me.cmbtipoorden.Text = "Producto Particular" Then
            Busqueda.Tag = "28" '28 orden de servicio
            Busqueda.lblllamada.Text = "OrdenSer"
            Busqueda.tLadd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        ElseIf Me.cmbtipoorden.Text = "Mobiliario y Muebles" Then
            muebles.lblllamada.Text = "OrdenSer"
            muebles.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Builds the four grid columns that every other method here depends on by index: 0 is the
    ''' description, 1 the currency, 2 the formatted cost read by SumaOrden and the HTML output, and
    ''' 3 is PR, which YesAdd fills with an empty string.
    ''' </summary>
    Private Sub PrepararColumnas()
        Me.db1.Columns.Clear()
        Me.db1.Columns.Add(0, "Descripción")
        Me.db1.Columns.Add(1, "Moneda")
        Me.db1.Columns.Add(2, "Costo Estimado")
        Me.db1.Columns.Add(3, "PR")
        Me.db1.Columns(2).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(0).Width = 400
        Me.db1.Columns(2).Width = 120
        Me.db1.Rows.Clear()
        SumaOrden()
    End Sub

    ''' <summary>
    ''' Validates the entry line before adding a row. An empty description only moves focus. A
    ''' non-numeric cost is reset to 0 and no row is added, so a second press is needed to add the
    ''' line at zero.
    ''' </summary>
    Private Function YesAdd() As Boolean
        If Me.txtconcepto.Text = "" Then
            Me.txtconcepto.Focus()
        ElseIf IsNumeric(Me.txtcosto.Text) = False Then
            Me.txtcosto.Text = 0
        Else
            Me.db1.Rows.Add(Me.txtconcepto.Text, Me.cmbtipomenda.Text, My_Formati(CDbl(Me.txtcosto.Text), DecTot, 1), "")
            SumaOrden()
            Clear1()
            ' Disabling the currency selector once a row exists keeps later lines in the currency
            ' of the first one until lockFunciones enables it again.
            If Me.db1.RowCount > 0 Then Me.cmbtipomenda.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' Cancel saves the displayed order number in imaxlejos before zeroing it. It then locks the
    ''' form, clears it and restores the browse toolbar. Setting EsMuyNuevo to 0 keeps the next New
    ''' click from offering to save.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As System.Object, e As System.EventArgs) Handles tlcancel.Click
        imaxlejos = Val(Me.lblordennro.Text)
        Me.lblordennro.Text = 0
        Me.Txtordensita.Text = 0
        Me.lockpanel(True)
        Me.lockFunciones(True)
        LimpiarTodo()
        tlsave.Enabled = False
        tlcancel.Enabled = False
        tledit.Enabled = True
        tlnew.Enabled = True
        tldevol1.Enabled = False
        EsMuyNuevo = 0
    End Sub

End Class
