Imports MySql.Data.MySqlClient

Partial Public Class TiendaVirtualForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the connection data to Rutaprofilemain, one value per line behind a one-character
    ''' marker, in the order PedidosRemotos.OpenConfgWebAqui reads it back: server, password, user,
    ''' database and port.
    ''' </summary>
    Function GuardaConfigAqui() As Boolean
        Try
            FileOpen(1, Rutaprofilemain, OpenMode.Output)
            PrintLine(1, "x" + txtweb1.Text)
            PrintLine(1, "x" + txtpass1.Text)
            PrintLine(1, "x" + txtuser1.Text)
            PrintLine(1, "x" + txtdatabase1.Text)
            PrintLine(1, "x" + txtport1.Text)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the connection data saved by GuardaConfigAqui. Without the file the fields stay empty.
    ''' </summary>
    Sub OpenConfgAqui()
        If My.Computer.FileSystem.FileExists(Rutaprofilemain) = False Then Exit Sub
        Dim SavedAs(10) As String
        Dim MyNfile As Short = FreeFile()
        Try
            Dim n1 As Integer = 0
            FileOpen(MyNfile, Rutaprofilemain, OpenMode.Input)
            Do Until EOF(MyNfile)
                SavedAs(n1) = Mid(LineInput(MyNfile), 2)
                n1 = n1 + 1
            Loop
            FileClose(MyNfile)
            txtweb1.Text = SavedAs(0)
            txtpass1.Text = SavedAs(1)
            txtuser1.Text = SavedAs(2)
            txtdatabase1.Text = SavedAs(3)
            txtport1.Text = SavedAs(4)
        Catch ex As Exception
            FileClose(MyNfile)
        End Try
    End Sub

    ''' <summary>
    ''' Shows in the statistics grid the update log of the current month that ActualizarX writes:
    ''' date, time, result, user and station.
    ''' </summary>
    Sub Openestadisctis()
        Dim vpath As String = RutaMain.ToString & EmpFolder & "Cuentas\" & "UpdaVirstorLog" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log"
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Hora")
        db1.Columns.Add(2, "Actualización")
        db1.Columns.Add(3, "Usuario")
        db1.Columns.Add(4, "Equipo")
        If My.Computer.FileSystem.FileExists(vpath) = False Then Exit Sub
        For Each linea As String In System.IO.File.ReadAllLines(vpath)
            Dim vector() As String = Split(linea, vbTab, -1)
            If vector.Length > 4 Then db1.Rows.Add(vector(0), vector(1), vector(2), vector(3), vector(4))
        Next
    End Sub

    ''' <summary>
    ''' Runs one statement on the web-store database with its values as parameters @p0, @p1…
    ''' </summary>
    Private Function EjecutarEnTienda(ByVal Nsentencia As String, ByVal ParamArray valores() As Object) As Boolean
        If ConectaLeVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text) = False Then Return False
        Dim Comando As New MySqlCommand(Nsentencia, CoNsus)
        For i As Integer = 0 To valores.Length - 1
            Comando.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Try
            Comando.ExecuteNonQuery()
            CN_Close(CoNsus)
            Return True
        Catch ex As Exception
            CN_Close(CoNsus)
            Errores_locales(Err.Number, ex.Message, Nsentencia)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads a whole web-store table. An empty table comes back when the store can't be reached.
    ''' </summary>
    Private Function LeerTablaTienda(ByVal Ntabla As String) As DataTable
        Dim MyData1 As New DataTable
        If ConectaLeVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text) = False Then Return MyData1
        Try
            Dim MyAdapter1 As New MySqlDataAdapter("select * from " & Ntabla, CoNsus)
            MyAdapter1.Fill(MyData1)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, Ntabla)
        End Try
        CN_Close(CoNsus)
        Return MyData1
    End Function

    ''' <summary>
    ''' Looks for a value in a web-store table: 1 when a row has it, 2 when none has, 0 when the
    ''' store cannot be reached or the query fails.
    ''' </summary>
    Friend Function VerificarALGO_en_VirtualStore(Cserver As String, Cuser As String, Cport As String, Cpassword As String, CDataBase As String, Ntabla As String, Ncampo As String, Nvalor As String) As Short
        If ConectaLeVirtualStore(Cserver, Cuser, Cport, Cpassword, CDataBase) = False Then Return 0
        Dim Comando As New MySqlCommand("select " & Ncampo & " from " & Ntabla & " where " & Ncampo & "=@valor limit 1", CoNsus)
        Comando.Parameters.AddWithValue("@valor", Nvalor)
        Try
            Dim Hay As Boolean
            Using Lector As MySqlDataReader = Comando.ExecuteReader
                Hay = Lector.Read
            End Using
            CN_Close(CoNsus)
            If Hay Then Return 1
            Return 2
        Catch ex As Exception
            CN_Close(CoNsus)
            Errores_locales(Err.Number, ex.Message, "Tienda Virtual " & Ntabla)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the local rows of a query into a table of its own.
    ''' </summary>
    Private Function LeerTablaLocal(ByVal Nsentencia As String) As DataTable
        Dim MyData1 As New DataTable
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return MyData1
        Try
            Dim MyAdapter1 As New MySqlDataAdapter(Nsentencia, CoN)
            MyAdapter1.Fill(MyData1)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, Nsentencia)
        End Try
        CN_Close(CoN)
        Return MyData1
    End Function

    ''' <summary>
    ''' Sends the departments (mlinea type 0) to the web table txtd0: id in txtd1, name in txtd2.
    ''' A department already there is renamed, a new one inserted. Returns the rows sent.
    ''' </summary>
    Friend Function ActualizaD() As Integer
        ActualizaD = 0
        pict4.Image = My.Resources._error
        lblstatusdeparta.Text = "Preparando"
        Dim Departas As DataTable = LeerTablaLocal("select lcodigo,llinea from mlinea where ltipolinea=0 order by llinea asc;")
        pb1.Maximum = Departas.Rows.Count : pb1.Value = 0
        For fila As Integer = 0 To Departas.Rows.Count - 1
            Dim elid As Integer = Val(Departas.Rows(fila).Item("lcodigo").ToString)
            Dim elnombre As String = Strings.Left(Departas.Rows(fila).Item("llinea").ToString, 70)
            Dim der As Short = VerificarALGO_en_VirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, txtd0.Text.Trim, txtd1.Text.Trim, elid)
            Dim sent As Boolean = False
            If der = 2 Then
                sent = EjecutarEnTienda("Insert Into " & txtd0.Text.Trim & "(" & txtd1.Text.Trim & "," & txtd2.Text.Trim & ") VALUES(@p0,@p1);", elid, elnombre)
            ElseIf der = 1 Then
                sent = EjecutarEnTienda("Update " & txtd0.Text.Trim & " SET " & txtd2.Text.Trim & "=@p1 where " & txtd1.Text.Trim & "=@p0;", elid, elnombre)
            End If
            If sent Then ActualizaD = ActualizaD + 1
            pb1.Value = fila + 1
        Next
        If ActualizaD > 0 Then
            pict4.Image = My.Resources.accept
            lblstatusdeparta.Text = "Actualizado"
        End If
    End Function

    Private Const SelectProductosWeb As String = "select pcode,pdescribe,pventa1,pventa2,pventa3,pventa4,pmoneydif,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10 from productos where pden<>3 and plock=0 order by pdescribe asc;"

    ''' <summary>
    ''' The four web prices of a product row, turned into the web currency as ActualizaProductos
    ''' does: price 1 is the level chosen in cmbtipodeprecio.
    ''' </summary>
    Private Function PreciosWeb(ByVal Prod As DataRow) As Double()
        Dim Prix(3) As Double
        For n As Integer = 0 To 3
            Prix(n) = Reemplazardecimales(Prod.Item("pventa" & (n + 1)).ToString)
        Next
        If cmbtipodeprecio.Text = "Precio 2" Then Prix(0) = Prix(1)
        If cmbtipodeprecio.Text = "Precio 3" Then Prix(0) = Prix(2)
        If cmbtipodeprecio.Text = "Precio 4" Then Prix(0) = Prix(3)
        Dim ValorCambio As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(Prod.Item("pmoneydif").ToString)))
        For n As Integer = 0 To 3
            Prix(n) = PriceInDifMoneyUPS(Prix(n), ValorCambio)
        Next
        If cmbmonedainweb.Text <> Mone.ToString Then
            Dim IDMonexs As Integer = 0
            If cmbmonedainweb.Text = Monex1.ToString Then IDMonexs = 1
            If cmbmonedainweb.Text = Monex2.ToString Then IDMonexs = 2
            ValorCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(IDMonexs))
            For n As Integer = 0 To 3
                Prix(n) = PriceInDifMoneyDownS(Prix(n), ValorCambio)
            Next
        End If
        Return Prix
    End Function

    ''' <summary>
    ''' Stock sent to the web: pexiste plus the ten deposits.
    ''' </summary>
    Private Function ExistenciaWeb(ByVal Prod As DataRow) As Double
        ExistenciaWeb = CDbl(Reemplazardecimales(Prod.Item("pexiste").ToString))
        For n As Integer = 1 To 10
            ExistenciaWeb += CDbl(Reemplazardecimales(Prod.Item("pdeposito" & n).ToString))
        Next
    End Function

    ''' <summary>
    ''' Sends only the four prices and the stock of every product to the web table; products not
    ''' in the web table are left out. Returns the rows sent.
    ''' </summary>
    Friend Function ActualizaProductosExisteyPrice() As Integer
        ActualizaProductosExisteyPrice = 0
        pict2.Image = My.Resources._error
        lblstatusprod.Text = "Preparando"
        Dim Prods As DataTable = LeerTablaLocal(SelectProductosWeb)
        pb1.Maximum = Prods.Rows.Count : pb1.Value = 0
        For fila As Integer = 0 To Prods.Rows.Count - 1
            Dim Prix() As Double = PreciosWeb(Prods.Rows(fila))
            If EjecutarEnTienda("Update " & txti0.Text.Trim & " SET " & Txtprecio1.Text.Trim & "=@p0," & Txtprecio2.Text.Trim & "=@p1," & Txtprecio3.Text.Trim & "=@p2," & Txtprecio4.Text.Trim & "=@p3," & txtexistencia.Text.Trim & "=@p4 where " & txtcode.Text.Trim & "=@p5;", _
                                Prix(0), Prix(1), Prix(2), Prix(3), ExistenciaWeb(Prods.Rows(fila)), Prods.Rows(fila).Item("pcode").ToString) Then
                ActualizaProductosExisteyPrice = ActualizaProductosExisteyPrice + 1
            End If
            pb1.Value = fila + 1
        Next
        If ActualizaProductosExisteyPrice > 0 Then
            pict2.Image = My.Resources.accept
            lblstatusprod.Text = "Actualizado"
        End If
    End Function

    ''' <summary>
    ''' Compares the local product list with the web one and sends, through ActualizaProductos,
    ''' only the products that are missing on the web or whose description, price 1 or stock differ
    ''' there. Returns the rows sent.
    ''' </summary>
    Friend Function ActualizaProductosFromListados() As Integer
        ActualizaProductosFromListados = 0
        Dim EnWeb As DataTable = LeerTablaTienda(txti0.Text.Trim)
        Dim Webs As New Dictionary(Of String, DataRow)
        For Each wrow As DataRow In EnWeb.Rows
            Webs(wrow.Item(txtcode.Text.Trim).ToString) = wrow
        Next
        Dim Prods As DataTable = LeerTablaLocal(SelectProductosWeb)
        For fila As Integer = 0 To Prods.Rows.Count - 1
            Dim codep As String = Prods.Rows(fila).Item("pcode").ToString
            Dim Cambio As Boolean = True
            If Webs.ContainsKey(codep) Then
                Dim wrow As DataRow = Webs(codep)
                Cambio = wrow.Item(txtdescribe.Text.Trim).ToString <> Strings.Left(Prods.Rows(fila).Item("pdescribe").ToString, 200) _
                    Or Math.Abs(If(IsDBNull(wrow.Item(Txtprecio1.Text.Trim)), 0, CDbl(wrow.Item(Txtprecio1.Text.Trim))) - PreciosWeb(Prods.Rows(fila))(0)) > 0.001 _
                    Or Math.Abs(If(IsDBNull(wrow.Item(txtexistencia.Text.Trim)), 0, CDbl(wrow.Item(txtexistencia.Text.Trim))) - ExistenciaWeb(Prods.Rows(fila))) > 0.001
            End If
            If Cambio Then ActualizaProductosFromListados += ActualizaProductos(codep, False)
        Next
    End Function

    ''' <summary>
    ''' Compares the local customers with the web table TxtCustomer by identification: a customer
    ''' missing there is inserted, one whose name, address, phone or e-mail differ is updated.
    ''' Returns the rows sent.
    ''' </summary>
    Friend Function ActualizaClientesFromListados() As Integer
        ActualizaClientesFromListados = 0
        PictCustomers.Image = My.Resources._error
        LblStatusClientes.Text = "Preparando"
        Dim EnWeb As DataTable = LeerTablaTienda(TxtCustomer.Text.Trim)
        Dim Webs As New Dictionary(Of String, DataRow)
        For Each wrow As DataRow In EnWeb.Rows
            Webs(wrow.Item(TxtRifCustomer.Text.Trim).ToString) = wrow
        Next
        Dim Clis As DataTable = LeerTablaLocal("select crif,cnombre,cdireccion,ctelefono,ccorreo from clientes where crif<>'' order by cnombre asc;")
        pb1.Maximum = Clis.Rows.Count : pb1.Value = 0
        For fila As Integer = 0 To Clis.Rows.Count - 1
            Dim crif As String = Strings.Left(Clis.Rows(fila).Item("crif").ToString, 15)
            Dim Datos() As String = {Strings.Left(Clis.Rows(fila).Item("cnombre").ToString, 100), Strings.Left(Clis.Rows(fila).Item("cdireccion").ToString, 150), _
                                     Strings.Left(Clis.Rows(fila).Item("ctelefono").ToString, 70), Strings.Left(Clis.Rows(fila).Item("ccorreo").ToString, 100)}
            Dim Campos() As String = {TxtNombreCustomer.Text.Trim, TxtDireccCustomer.Text.Trim, TxtPhoneCustomer.Text.Trim, TxtEmalCustomer.Text.Trim}
            Dim sent As Boolean = False
            If Not Webs.ContainsKey(crif) Then
                sent = EjecutarEnTienda("Insert Into " & TxtCustomer.Text.Trim & "(" & TxtRifCustomer.Text.Trim & "," & String.Join(",", Campos) & ") VALUES(@p0,@p1,@p2,@p3,@p4);", crif, Datos(0), Datos(1), Datos(2), Datos(3))
            Else
                Dim Cambio As Boolean = False
                For n As Integer = 0 To 3
                    If Webs(crif).Item(Campos(n)).ToString <> Datos(n) Then Cambio = True
                Next
                If Cambio Then sent = EjecutarEnTienda("Update " & TxtCustomer.Text.Trim & " SET " & Campos(0) & "=@p1," & Campos(1) & "=@p2," & Campos(2) & "=@p3," & Campos(3) & "=@p4 where " & TxtRifCustomer.Text.Trim & "=@p0;", crif, Datos(0), Datos(1), Datos(2), Datos(3))
            End If
            If sent Then ActualizaClientesFromListados = ActualizaClientesFromListados + 1
            pb1.Value = fila + 1
        Next
        If ActualizaClientesFromListados > 0 Then
            PictCustomers.Image = My.Resources.accept
            LblStatusClientes.Text = "Actualizado"
        End If
    End Function

End Class
