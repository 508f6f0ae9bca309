' Saves the virtual store's table and column names to a text file with one value per line, and
' reloads them, falling back to built-in defaults when the file is missing. It also uses those
' names to create, fill and drop the store's MySQL tables. GuardaConfigB and OpenConfgB share a
' fixed layout in the file at RutaprofilemainSet, so a value's line index is its only key.
' Tlexample_Click must run first: it builds the CREATE TABLE statements into the lblsql labels and
' txtsqlcosas, and enables the replicate and drop buttons. Both database handlers send each
' statement separately through CrearVariosVirtualStore, using the connection values in txtweb1,
' txtuser1, txtport1, txtpass1 and txtdatabase1.
Imports MySql.Data.MySqlClient

Partial Public Class TiendaVirtualForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes 69 lines, each value prefixed with "x" so OpenConfgB can strip the first character
    ''' with Mid(...,2). Positions are fixed: 0-6 general settings, 7-20 blank, 21-39 products,
    ''' 40-41 blank, 42-49 orders, 50-54 order items, 55 blank, 56-65 departments and customers,
    ''' 66-68 blank. Adding a field means taking a blank slot or shifting every later index in both
    ''' methods.
    ''' </summary>
    Function GuardaConfigB() As Boolean
        'guaradar todas las validaciones 
        Try
            ' OpenMode.Output replaces the whole file, so every value, including the blank
            ' reserved lines, is written again on each save.
            FileOpen(1, RutaprofilemainSet, OpenMode.Output)
            PrintLine(1, "x" + txtp0.Text)
            PrintLine(1, "x" + txtp1.Text)
            PrintLine(1, "x" + txtp2.Text)
            PrintLine(1, "x" + txtp3.Text)
            PrintLine(1, "x" + txtp4.Text)
            PrintLine(1, "x" + txtp5.Text)
            PrintLine(1, "x" + cmbmonedainweb.Text)
            'Dejas libre para el futuros 14 espacios
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            'Configuracion de Productos
            PrintLine(1, "x" + txti0.Text)
            PrintLine(1, "x" + txtcode.Text)
            PrintLine(1, "x" + txtdescribe.Text)
            PrintLine(1, "x" + txtdepartamento.Text)
            PrintLine(1, "x" + txtsubdepart.Text)
            PrintLine(1, "x" + txtclasifica.Text)
            PrintLine(1, "x" + txtmarca.Text)
            PrintLine(1, "x" + txtextras.Text)
            PrintLine(1, "x" + Txtprecio1.Text)
            PrintLine(1, "x" + txtexistencia.Text)
            PrintLine(1, "x" + txttax.Text)
            PrintLine(1, "x" + cmbtipodeprecio.Text)
            PrintLine(1, "x" + txtobserva.Text)
            PrintLine(1, "x" + txtum.Text)
            PrintLine(1, "x" + txtref.Text)
            PrintLine(1, "x" + txtgarantia.Text)
            PrintLine(1, "x" + Txtprecio2.Text)
            PrintLine(1, "x" + Txtprecio3.Text)
            PrintLine(1, "x" + Txtprecio4.Text)
            ' Indices 40 and 41 are reserved; orders start at 42.
            PrintLine(1, "x")
            PrintLine(1, "x")
            'Configuracion de Pedidos
            PrintLine(1, "x" + TxtTablaPedidos.Text)
            PrintLine(1, "x" + Txtidepedido.Text)
            PrintLine(1, "x" + TxtidentificaclientePedido.Text)
            PrintLine(1, "x" + TxtclientePedido.Text)
            PrintLine(1, "x" + TxtDirePedido.Text)
            PrintLine(1, "x" + TxtPhonePedido.Text)
            PrintLine(1, "x" + TxtEmailPedido.Text)
            PrintLine(1, "x" + TxtVendedorPedido.Text)
            'Items del pedido
            PrintLine(1, "x" + txte0.Text)
            PrintLine(1, "x" + txtecode.Text)
            PrintLine(1, "x" + txtecantidad.Text)
            PrintLine(1, "x" + txteprecio.Text)
            PrintLine(1, "x" + txtepedido.Text)
            ' Index 55 is reserved between order items (50-54) and departments (56).
            PrintLine(1, "x")
            'Departamentos
            PrintLine(1, "x" + txtd0.Text)
            PrintLine(1, "x" + txtd1.Text)
            PrintLine(1, "x" + txtd2.Text)
            PrintLine(1, "x" + TxtCustomer.Text)
            PrintLine(1, "x" + TxtIdCustomer.Text)
            PrintLine(1, "x" + TxtRifCustomer.Text)
            PrintLine(1, "x" + TxtNombreCustomer.Text)
            PrintLine(1, "x" + TxtDireccCustomer.Text)
            PrintLine(1, "x" + TxtPhoneCustomer.Text)
            PrintLine(1, "x" + TxtEmalCustomer.Text)
            ' Trailing indices 66-68 are reserved, giving 69 lines in total, within the 73 slots
            ' OpenConfgB allocates.
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")

            FileClose(1)
            Return True
        Catch ex As Exception
            ' Any exception while opening or writing, such as an unwritable path, makes the save
            ' report False.
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the file was read and applied. False means either that defaults were
    ''' loaded because the file was missing, or that reading failed, so callers cannot tell those
    ''' cases apart from the result.
    ''' </summary>
    Function OpenConfgB() As Boolean
        If My.Computer.FileSystem.FileExists(RutaprofilemainSet) = False Then
            GetDefault()
            Return False

        End If

        ' 73 slots, 0 to 72. A file longer than 73 lines overruns the array inside the Try and
        ' returns False before any control is changed.
        Dim itemdata(72) As String
        Dim filenumA As Short
        ' FreeFile picks an unused file number rather than a fixed one.
        filenumA = FreeFile()
        Try
            Dim i As Integer = 0
            FileOpen(CInt(filenumA), RutaprofilemainSet, OpenMode.Input)
            Do Until EOF(CInt(filenumA))
                ' Mid from position 2 drops the "x" prefix, so "xw_products" becomes "w_products"
                ' and a bare "x" becomes an empty string. A shorter file leaves the later itemdata
                ' entries as Nothing.
                itemdata(i) = Mid(LineInput(CInt(filenumA)), 2)
                i += 1
            Loop
            txtp0.Text = itemdata(0)
            txtp1.Text = itemdata(1)
            txtp2.Text = itemdata(2)
            txtp3.Text = itemdata(3)
            txtp4.Text = itemdata(4)
            txtp5.Text = itemdata(5)
            cmbmonedainweb.Text = itemdata(6)
            'Configuracion de productos
            txti0.Text = itemdata(21)
            txtcode.Text = itemdata(22)
            txtdescribe.Text = itemdata(23)
            txtdepartamento.Text = itemdata(24)
            txtsubdepart.Text = itemdata(25)
            txtclasifica.Text = itemdata(26)
            txtmarca.Text = itemdata(27)
            txtextras.Text = itemdata(28)
            Txtprecio1.Text = itemdata(29)
            txtexistencia.Text = itemdata(30)
            txttax.Text = itemdata(31)
            cmbtipodeprecio.Text = itemdata(32)
            txtobserva.Text = itemdata(33)
            txtum.Text = itemdata(34)
            txtref.Text = itemdata(35)
            txtgarantia.Text = itemdata(36)
            Txtprecio2.Text = itemdata(37)
            Txtprecio3.Text = itemdata(38)
            Txtprecio4.Text = itemdata(39)
            'Configuracion de Pedidos
            TxtTablaPedidos.Text = itemdata(42)
            Txtidepedido.Text = itemdata(43)
            TxtidentificaclientePedido.Text = itemdata(44)
            TxtclientePedido.Text = itemdata(45)
            TxtDirePedido.Text = itemdata(46)
            TxtPhonePedido.Text = itemdata(47)
            TxtEmailPedido.Text = itemdata(48)
            TxtVendedorPedido.Text = itemdata(49)
            'Configuracion de items del pedido
            txte0.Text = itemdata(50)
            txtecode.Text = itemdata(51)
            txtecantidad.Text = itemdata(52)
            txteprecio.Text = itemdata(53)
            txtepedido.Text = itemdata(54)
            'Configuracion de Departamentos
            txtd0.Text = itemdata(56)
            txtd1.Text = itemdata(57)
            txtd2.Text = itemdata(58)
            TxtCustomer.Text = itemdata(59)
            TxtIdCustomer.Text = itemdata(60)
            TxtRifCustomer.Text = itemdata(61)
            TxtNombreCustomer.Text = itemdata(62)
            TxtDireccCustomer.Text = itemdata(63)
            TxtPhoneCustomer.Text = itemdata(64)
            TxtEmalCustomer.Text = itemdata(65)


            FileClose(CInt(filenumA))


            Return True

        Catch ex As Exception
            FileClose(CInt(filenumA))

            Return False
        End Try

    End Function


    ''' <summary>
    ''' Fills every mapped control with a default table or column name; these are the names
    ''' Tlexample_Click turns into CREATE TABLE statements when no file exists. Only the currency
    ''' combo depends on runtime state, taken from Mone.
    ''' </summary>
    Sub GetDefault()
        txtp0.Text = "w_settings"
        txtp1.Text = "wmone_main"
        txtp2.Text = "wmone_a"
        txtp3.Text = "wmone_b"
        txtp4.Text = "wexchang_a"
        txtp5.Text = "wexchang_b"
        cmbmonedainweb.Text = Mone.ToString
        txti0.Text = "w_products"
        txtcode.Text = "wpcode"
        txtdescribe.Text = "wdesc"
        txtdepartamento.Text = "wdepart"
        txtsubdepart.Text = "wsubdepart"
        txtclasifica.Text = "wclasifica"
        txtmarca.Text = "wmarca"
        txtextras.Text = "wextras"
        Txtprecio1.Text = "wprice"
        Txtprecio2.Text = "wprice2"
        Txtprecio3.Text = "wprice3"
        Txtprecio4.Text = "wprice4"
        txtexistencia.Text = "wexiste"
        txttax.Text = "wtax"
        cmbtipodeprecio.Text = "Precio 1"
        txtobserva.Text = "wdetails"
        txtum.Text = "wmedida"
        txtref.Text = "wref"
        txtgarantia.Text = "wgarantia"
        TxtTablaPedidos.Text = "w_pedidos"
        Txtidepedido.Text = "widpedido"
        TxtidentificaclientePedido.Text = "wcicust"
        TxtclientePedido.Text = "wnamecust"
        TxtDirePedido.Text = "wdircust"
        TxtPhonePedido.Text = "wphonecust"
        TxtEmailPedido.Text = "wemailcust"
        TxtVendedorPedido.Text = "wsealerfromweb"
        txte0.Text = "w_ipedidos"
        txtecode.Text = "wpcode"
        txtecantidad.Text = "wpqty"
        txteprecio.Text = "wprice"
        txtepedido.Text = "wpediditems"
        'departamentos
        txtd0.Text = "w_departa"
        txtd1.Text = "wid"
        txtd2.Text = "wdepart"
        'Customers
        TxtCustomer.Text = "w_customers"
        TxtIdCustomer.Text = "widcustomer"
        TxtRifCustomer.Text = "wrifcustomer"
        TxtNombreCustomer.Text = "wnamecustomer"
        TxtDireccCustomer.Text = "wdircustomer"
        TxtPhoneCustomer.Text = "wphonecustomer"
        TxtEmalCustomer.Text = "wemailcustomer"


    End Sub


    ''' <summary>
    ''' Returns the toolbar to its browsing state without saving; values already edited in the
    ''' controls are not reloaded here.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        DesbloquearaQUI(True)
        tlsave.Enabled = False
        tlcancel.Enabled = False
        tlmodif.Enabled = True
        tlconect.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds one CREATE TABLE statement per table from the trimmed names in the text boxes. Each
    ''' statement is kept in its lblsql label for tlreplicar_Click and shown with a // header in
    ''' txtsqlcosas. The labels are cleared first so no statement from an earlier run is left
    ''' behind.
    ''' </summary>
    Private Sub Tlexample_Click(sender As Object, e As EventArgs) Handles tlexample.Click

        txtsqlcosas.Text = ""
        txtsqlcosas.Text += "//Ejemplos de las tablas en el servidor Web" & vbNewLine
        lblsql1.Text = ""
        lblsql2.Text = ""
        lblsql3.Text = ""
        lblsql4.Text = ""
        lblsql5.Text = ""
        LblSql6.Text = ""
        txtsqlcosas.Text += "//TABLA DE PARAMETROS DE CONFIGURACIÓN  (las monedas deben ser valor numericos 0 para moneda principal, 1 para moneda secundaria, double para valores monetarios)" & vbNewLine

        ' With the defaults this gives CREATE TABLE w_settings(wmone_main INT,wmone_a INT,wmone_b
        ' INT,wexchang_a DOUBLE,wexchang_b DOUBLE).
        lblsql1.Text = "CREATE TABLE " + txtp0.Text.Trim + "(" + txtp1.Text.Trim + " INT," + txtp2.Text.Trim + " INT," + txtp3.Text.Trim + " INT," + txtp4.Text.Trim + " DOUBLE," + txtp5.Text.Trim + " DOUBLE)"
        txtsqlcosas.Text += vbNewLine + lblsql1.Text + vbNewLine & vbNewLine
        txtsqlcosas.Text += "//TABLA DE Productos (Impuestos del 0 al 5 exento 0, tax 1, tax 2,etc.. Depart solo Id, moneda solo numerico 0 moneda ppal, 1 moneda b, etc.)" & vbNewLine
        lblsql2.Text = "CREATE TABLE " + txti0.Text.Trim + "(" + txtcode.Text.Trim + " VARCHAR(15) PRIMARY KEY NOT NULL," + txtdescribe.Text.Trim + " VARCHAR(200)," + txtdepartamento.Text.Trim + " VARCHAR(70)," + txtsubdepart.Text.Trim + " VARCHAR(70)," + txtclasifica.Text.Trim + " VARCHAR(70)," + txtmarca.Text.Trim + " VARCHAR(70)," + txtextras.Text.Trim + " VARCHAR(100)," + Txtprecio1.Text.Trim + " DOUBLE," _
            + Txtprecio2.Text.Trim + " DOUBLE," + Txtprecio3.Text.Trim + " DOUBLE," + Txtprecio4.Text.Trim + " DOUBLE," + txtexistencia.Text.Trim + " DOUBLE," + txttax.Text.Trim + " INT," + txtobserva.Text.Trim + " VARCHAR(250)," + txtum.Text.Trim + " INT," + txtref.Text.Trim + " VARCHAR(15)," + txtgarantia.Text.Trim + " VARCHAR(50))"
        txtsqlcosas.Text += vbNewLine + lblsql2.Text + vbNewLine & vbNewLine
        txtsqlcosas.Text += "//TABLA DE Pedidos del Cliente ()" & vbNewLine
        lblsql3.Text = "CREATE TABLE " + TxtTablaPedidos.Text.Trim + "(" + Txtidepedido.Text.Trim + " INT AUTO_INCREMENT primary key NOT NULL," + TxtidentificaclientePedido.Text.Trim + " VARCHAR(15)," + TxtclientePedido.Text.Trim + " VARCHAR(100)," + TxtDirePedido.Text.Trim + " VARCHAR(150)," + TxtPhonePedido.Text.Trim + " VARCHAR(70)," + TxtEmailPedido.Text.Trim + " VARCHAR(100)," + TxtVendedorPedido.Text.Trim + " VARCHAR(70))"
        txtsqlcosas.Text += vbNewLine + lblsql3.Text + vbNewLine & vbNewLine
        txtsqlcosas.Text += "//TABLA DE Items Del Pedido ()" & vbNewLine
        ' Order items go into lblsql5 and departments into lblsql4; the replicate handler runs
        ' lblsql5 before lblsql4, so items are created before departments.
        lblsql5.Text = "CREATE TABLE " + txte0.Text.Trim + "(" + txtecode.Text.Trim + " VARCHAR(15)," + txtecantidad.Text.Trim + " DOUBLE," + txteprecio.Text.Trim + " DOUBLE," + txtepedido.Text.Trim + " INT)"
        txtsqlcosas.Text += vbNewLine + lblsql5.Text + vbNewLine & vbNewLine
        txtsqlcosas.Text += "//TABLA DE DEPARTAMENTOS ()" & vbNewLine
        lblsql4.Text = "CREATE TABLE " + txtd0.Text.Trim + "(" + txtd1.Text.Trim + " INT," + txtd2.Text.Trim + " VARCHAR(70))"
        txtsqlcosas.Text += vbNewLine + lblsql4.Text + vbNewLine & vbNewLine
        txtsqlcosas.Text += "//TABLA DE Clientes ()" & vbNewLine
        LblSql6.Text = "CREATE TABLE " + TxtCustomer.Text.Trim + "(" + TxtIdCustomer.Text.Trim + " INT AUTO_INCREMENT primary key NOT NULL," + TxtRifCustomer.Text.Trim + " VARCHAR(15)," + TxtNombreCustomer.Text.Trim + " VARCHAR(100)," + TxtDireccCustomer.Text.Trim + " VARCHAR(150)," + TxtPhoneCustomer.Text.Trim + " VARCHAR(70)," + TxtEmalCustomer.Text.Trim + " VARCHAR(100))"
        txtsqlcosas.Text += vbNewLine + LblSql6.Text + vbNewLine & vbNewLine
        ' The statements now exist, so they can be run or the tables dropped.
        tlreplicar.Enabled = True
        tlkillall.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs the generated statements against the store database after the confirmation from Seguro.
    ''' It continues only when HrespA is True.
    ''' </summary>
    Private Sub tlreplicar_Click(sender As Object, e As EventArgs) Handles tlreplicar.Click
        If txtsqlcosas.Text = "" Then Exit Sub

        Seguro(103, "Redefinir datos de Tienda Virtual")
        If HrespA = False Then Exit Sub

        Dim cuantoscreo As Int16 = 0
        If lblsql1.Text <> "" Then
            ' The settings table counts as created only if both its CREATE and the INSERT of its
            ' single row succeed; when the CREATE fails, the INSERT is not attempted.
            If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, lblsql1.Text) = True Then
                ' Row values: currency IDs from DevMonedaID for Mone, Monex1 and Monex2 go into
                ' the three INT columns. The amounts Vmonexa1 and Vmonexa2, formatted by
                ' PrepararMontosDBLparaDB, go into the two DOUBLE columns.
                Dim sqlc1 As String = "Insert Into " + txtp0.Text.Trim + "(" + txtp1.Text.Trim + "," + txtp2.Text.Trim + "," + txtp3.Text.Trim + "," + txtp4.Text.Trim + "," + txtp5.Text.Trim + ") VALUES(" & DevMonedaID(Mone.ToString) & "," & DevMonedaID(Monex1.ToString) & "," & DevMonedaID(Monex2.ToString) & "," + PrepararMontosDBLparaDB(Vmonexa1) + "," + PrepararMontosDBLparaDB(Vmonexa2) + ");"
                If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
            End If
        End If
        ' Each remaining table counts on its own, so one failure does not stop the rest. For
        ' example, if only the settings INSERT fails, the message reports 5.
        If lblsql2.Text <> "" Then If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, lblsql2.Text) = True Then cuantoscreo += 1
        If lblsql3.Text <> "" Then If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, lblsql3.Text) = True Then cuantoscreo += 1
        If lblsql5.Text <> "" Then If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, lblsql5.Text) = True Then cuantoscreo += 1
        If lblsql4.Text <> "" Then If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, lblsql4.Text) = True Then cuantoscreo += 1
        If LblSql6.Text <> "" Then If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, LblSql6.Text) = True Then cuantoscreo += 1
        If cuantoscreo > 0 Then
            MsgBox("Creadas " & cuantoscreo & " Tablas en la tienda Satisfcatoriamente", MsgBoxStyle.Information, "Proceso Cumplido")
        Else
            MsgBox("No se pudieron crear las tablas en la tienda", MsgBoxStyle.Exclamation, "Proceso incompleto")
        End If
        ' Clearing the labels means another run needs Tlexample_Click again, which also re-enables
        ' this button.
        tlreplicar.Enabled = False
        lblsql1.Text = ""
        lblsql2.Text = ""
        lblsql3.Text = ""
        lblsql4.Text = ""
        lblsql5.Text = ""
        LblSql6.Text = ""
    End Sub

    ''' <summary>
    ''' Drops six tables using the names currently in the text boxes, not the lblsql labels, so
    ''' renaming a box after generating the example targets the new name.
    ''' </summary>
    Private Sub Tlkillall_Click(sender As Object, e As EventArgs) Handles tlkillall.Click
        If txtsqlcosas.Text = "" Then Exit Sub
        Seguro(103, "Eliminar todos los datos de la tienda virtual")
        If HrespA = False Then Exit Sub
        Dim cuantoscreo As Int16 = 0
        Dim sqlc1 As String = "Drop table " & txtp0.Text.Trim & ";"
        ' A DROP is counted only when CrearVariosVirtualStore returns True, and the later drops
        ' still run after one fails.
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
        sqlc1 = "Drop table " & txti0.Text.Trim & ";"
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
        sqlc1 = "Drop table " & TxtTablaPedidos.Text.Trim & ";"
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
        sqlc1 = "Drop table " & txte0.Text.Trim & ";"
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
        sqlc1 = "Drop table " & TxtCustomer.Text.Trim & ";"
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
        sqlc1 = "Drop table " & txtd0.Text.Trim & ";"
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, sqlc1) = True Then cuantoscreo += 1
        If cuantoscreo > 0 Then
            MsgBox("Eliminadas " & cuantoscreo & " Tablas en la tienda Satisfcatoriamente", MsgBoxStyle.Information, "Proceso Cumplido")
        Else
            MsgBox("No se pudieron eliminar las tablas en la tienda", MsgBoxStyle.Exclamation, "Proceso incompleto")
        End If
        ' Only this button is turned off. The lblsql labels and txtsqlcosas are kept, so
        ' tlreplicar_Click can still recreate the tables while its button is enabled.
        tlkillall.Enabled = False

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Each link passes its own code to ActualizarX. The codes don't follow the link numbers;
        ' for example LinkLabel5 passes 8 and LinkLabel3 passes 2.
        ActualizarX(1)
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ActualizarX(8)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ActualizarX(3)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ActualizarX(4)
    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ActualizarX(5)
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        ActualizarX(6)
    End Sub

    Private Sub LinkCustomers_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkCustomers.LinkClicked
        ActualizarX(7)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ActualizarX(2)
    End Sub

End Class
