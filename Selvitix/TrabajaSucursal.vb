''' <summary>
''' Pushes one change from the central database to every branch database listed in the Sucursal
''' table, and shows a running log and a progress bar while it works. On load, the branch list is
''' read into the grid db1. On Shown, the grid is walked row by row and the number in lblaqui picks
''' which per-branch routine runs; lblall can narrow the run to a single branch number. The routines
''' read their key value from lblparametros and, where they execute statements, the statement text
''' from lblsentencias, and most of them add failures to the shared errort counter. If the run ends
''' with errors the accept button is enabled so the log can be read; otherwise the form closes and
''' disposes itself.
''' </summary>
Public Class TrabajaSucursal

    ''' <summary>
    ''' Failure count for the whole run. Shown resets it to 0 before the branch loop, the per-branch
    ''' routines add to it, and Shown tests it after the loop to decide between leaving the form
    ''' open and closing it.
    ''' </summary>
    Dim errort As Integer = 0
    Dim idsucursalunica As Boolean = True
    ''' <summary>
    ''' Decides whether the current grid row is processed. It starts True and stays True for every
    ''' row when lblall is 0 or blank. Once lblall holds a positive branch number, it is recomputed
    ''' for each row.
    ''' </summary>
    Dim SucursalIncluida As Boolean = True

    ''' <summary>
    ''' Filling the grid here, before Shown fires, gives Shown its row count so processing can start
    ''' as soon as the form appears.
    ''' </summary>
    Private Sub TrabajaSucursal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.lbltitulo1.BackColor = MyColorDordaBex
        Me.Text = "Aplicando Cambios a Sucursal"
        CArgarSucursales()
    End Sub
    ''' <summary>
    ''' Rebuilds db1 with six columns and one row per Sucursal record, ordered by idsuc. Columns 0
    ''' to 3 (number, name, IP, database) are what Shown later passes to each per-branch routine;
    ''' the folder and notes columns are only displayed. If the central connection cannot be opened,
    ''' no message is shown and the grid keeps its headers with no rows, so Shown reports zero
    ''' branches.
    ''' </summary>
    Private Sub CArgarSucursales()
        ' Set when any branch has an empty IP. It triggers the repair-and-reload step after the
        ' connection is closed.
        Dim ExistenBlancos As Boolean = False
        ' Columns are cleared as well as rows because this method can call itself after a repair;
        ' without this, the reload would add a second set of six columns.
        Me.db1.Columns.Clear()
        Me.db1.Rows.Clear()
        Me.db1.Columns.Add(0, "Nro. Suc.")
        Me.db1.Columns.Add(1, "Nombre Sucursal")
        Me.db1.Columns.Add(2, "Dirección IP")
        Me.db1.Columns.Add(3, "Base de Datos")
        Me.db1.Columns.Add(4, "Ruta de Datos")
        Me.db1.Columns.Add(5, "Observaciones")

        ' Only the name and IP columns are widened; the others keep the grid's default width.
        Me.db1.Columns(1).Width = 150
        Me.db1.Columns(2).Width = 150
        Me.db1.Columns(2).Width = 150

        ' Opens the shared connection CoN against the central host and global database with the
        ' root credentials; the later queries in this method go through that shared connection.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            ' A fresh DataTable on each call keeps rows from an earlier fill, including the one
            ' before a recursive reload, from piling up in the shared MyData.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from Sucursal order by idsuc asc; "
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                Me.db1.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To MyData.Rows.Count - 1
                        ' ToString turns a DBNull suc_ip into an empty string, so a NULL IP is
                        ' counted as blank just like an empty one.
                        Dim localhostx As String = MyData.Rows(i).Item("suc_ip").ToString
                        If localhostx = "" Then
                            ExistenBlancos = True
                        End If

                        ' Forward slashes in suc_folder are shown as backslashes, e.g.
                        ' C:/datos/suc1 appears as C:\datos\suc1. Only the displayed text changes;
                        ' the Sucursal table is not updated here.
                        Me.db1.Rows.Add(MyData.Rows(i).Item("idsuc").ToString, MyData.Rows(i).Item("suc_name").ToString, localhostx, MyData.Rows(i).Item("suc_equipo").ToString, Replace(MyData.Rows(i).Item("suc_folder").ToString, "/", "\"), MyData.Rows(i).Item("suc_observa").ToString)
                    Next
                End If
                ' The connection is closed before the repair and reload, so the recursive call
                ' starts with CoN closed and can reopen it through ConectaLe.
                CN_Close(CoN)
                If ExistenBlancos Then
                    ' ModMain.RepararSucursalesNuevas is called only when at least one IP was
                    ' blank. When it returns True the grid is loaded again, and the reload repeats
                    ' this same check, so the method recurses for as long as blank IPs remain and
                    ' the repair keeps returning True.
                    If ModMain.RepararSucursalesNuevas Then
                        CArgarSucursales()
                    End If
                End If
            Catch ex As Exception
                ' A failure in Fill or while adding rows closes the connection and reports the
                ' message. Rows already added before the failure stay in the grid and will still
                ' be processed by Shown.
                CN_Close(CoN)
                MsgBox("No se pudieron cargar las Sucursales: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole job synchronously on the UI thread as soon as the form first appears. The
    ''' Refresh calls here and in every routine are what repaint the log, labels and progress bar
    ''' while the loop holds the message loop.
    ''' </summary>
    Private Sub TrabajaSucursal_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.txtinforma.Text = ""
        Me.Refresh()
        ' With an empty grid there is nothing to send, so only the accept button is enabled;
        ' errort is not touched and the form stays open until the user closes it.
        If Me.db1.Rows.Count = 0 Then
            Me.lblinforma.Text = "No hay Sucursales Listadas (" & Me.db1.Rows.Count & ")"
            Me.cmdaccept.Enabled = True
        Else
            ' Blocks the UI thread for one second before processing; the form cannot respond to
            ' input during that time.
            Threading.Thread.Sleep(1000)
            Me.txtinforma.Text = ""
            Me.lblinforma.Text = "Sucursales Listadas (" & Me.db1.Rows.Count & ")"
            Me.Refresh()
            Me.pb1.Value = 0
            errort = 0
            ' Maximum is set to the row count and Value is set to the row index after each row,
            ' e.g. with 4 rows the bar takes the values 0, 1, 2 and 3.
            Me.pb1.Maximum = Me.db1.Rows.Count
            Dim i As Integer
            For i = 0 To Me.db1.Rows.Count - 1
                ' Val turns the lblall text into a number and reads blank or non-numeric text as
                ' 0. With a positive value, only the row whose column 0 equals it is processed,
                ' e.g. lblall 3 with branches 1, 2, 3 and 4 runs only branch 3. With 0, every row
                ' runs because SucursalIncluida keeps its initial True.
                If Val(Me.lblall.Text) > 0 Then
                    SucursalIncluida = False
                    If Val(Me.lblall.Text) = Val(Me.db1.Item(0, i).Value) Then
                        SucursalIncluida = True
                    End If
                End If
                If (SucursalIncluida) Then
                    Me.lblinforma.Text = "En Sucursal " & i + 1 & " de " & Me.db1.Rows.Count
                    ' lblaqui selects the routine: 0 create products, 1 edit products, 3 create
                    ' service, 4 edit services, 5 verify product, 6 create client, 7 exchange
                    ' rates, 8 create supplier, 9 create associated code, 10 edit associated code,
                    ' 11 normalize lines. Any other value, including 2, falls through to
                    ' HacerAlgoGeneral. Each routine receives the row's columns 0 to 3 (number,
                    ' name, IP, database), converted to strings on the call.
                    If Val(Me.lblaqui.Text) = 0 Then
                        Me.lbltitulo1.Text = "Crear Productos en Sucursales"
                        CrearProductos(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 1 Then
                        Me.lbltitulo1.Text = "Editar Productos en Sucursales"
                        EditarProductos(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 3 Then
                        Me.lbltitulo1.Text = "Crear Servicio en Sucursales"
                        CrearServicios(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 4 Then
                        Me.lbltitulo1.Text = "Editar Servicios en Sucursales"
                        EditarServicios(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 5 Then
                        ' The title shows the lblall number, which in this mode is the one branch
                        ' being checked when it is positive.
                        Me.lbltitulo1.Text = "Verificar producto en Sucursal ID (" & Val(Me.lblall.Text) & ")"
                        IntegridaddeProducto(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 6 Then
                        Me.lbltitulo1.Text = "Crear Cliente en Sucursales"
                        CrearClientes(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 7 Then
                        Me.lbltitulo1.Text = "Cambiando Tasas de Cambio"
                        CambiarTasasAqui(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 8 Then
                        Me.lbltitulo1.Text = "Crear Proveedor en Sucursales"
                        CrearProveedores(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 9 Then
                        Me.lbltitulo1.Text = "Crear Códigos asociados en Sucursales"
                        CrearCodAsoc(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 10 Then
                        Me.lbltitulo1.Text = "Editar Códigos asociados en Sucursales"
                        EditarCodAsoc(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    ElseIf Val(Me.lblaqui.Text) = 11 Then
                        ' The title shows lblparametros, which CrearEditMarcasDepartAll also maps
                        ' to the numeric line type it copies.
                        Me.lbltitulo1.Text = "Normalizar " & Me.lblparametros.Text & " en Sucursales"
                        CrearEditMarcasDepartAll(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    Else
                        Me.lbltitulo1.Text = "Ejecutando función en Sucursales"
                        HacerAlgoGeneral(Me.db1.Item(0, i).Value, Me.db1.Item(1, i).Value, Me.db1.Item(2, i).Value, Me.db1.Item(3, i).Value)
                    End If
                End If
                Me.pb1.Value = i
            Next
            ' Any counted failure keeps the form open with the log visible; a clean run closes and
            ' disposes the form without waiting for the user.
            If errort > 0 Then
                Me.cmdaccept.Enabled = True
            Else
                ' Close and then Dispose run inside the Shown handler, so no form member may be
                ' used after this branch in any later code added here.
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The only exit offered when the run had errors or found no branches.
    ''' </summary>
    Private Sub cmdaccept_Click(sender As System.Object, e As System.EventArgs) Handles cmdaccept.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Creates the product whose pcode is in lblparametros on one branch, if the branch lacks it.
    ''' The code reads a lookup result of 1 as present, 2 as absent, and any other value as no
    ''' connection. When the product is absent, ModMain.Get_StrucForCreateProductos builds the
    ''' statements, CrearVariosSuc runs them on the branch, and the lookup is repeated to confirm
    ''' the row now exists.
    ''' </summary>
    Private Sub CrearProductos(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        ' cant counts matches against the central host and database name, both compared ignoring
        ' case. Only when both match (cant = 2) is the branch treated as the central database
        ' itself and skipped. A branch on the same host with a different database name gives cant
        ' = 1 and is still processed.
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            ' The skipped branch gets no separator line, so its two header lines run straight into
            ' the next branch's block in the log.
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' The branch is addressed by the row's IP and database name, with the same root
            ' credentials used for the central server.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "productos", "pcode", Me.lblparametros.Text)
            ' A product that already exists is logged as not created, but errort is not increased,
            ' so this outcome alone still lets the form close by itself.
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
                Me.Refresh()
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Me.Refresh()
                Dim sDatosFinal As String = ModMain.Get_StrucForCreateProductos(Me.lblparametros.Text)
                ' An empty structure means there is nothing to send. It is counted as a failure
                ' without running anything on the branch.
                If sDatosFinal <> "" Then
                    ' The trailing 0 is passed the same way in every call to CrearVariosSuc in
                    ' this class.
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        Me.txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                        ' The repeated lookup confirms the insert took effect. A 2 here means the
                        ' statements ran but the row is still not found, and it is counted as an
                        ' error, as is a lost connection.
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "productos", "pcode", Me.lblparametros.Text)
                        If r = 1 Then
                            Me.txtinforma.Text &= "(*) Producto Verificado luego de Creado (OK)." & vbCrLf
                            Me.Refresh()
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar el Producto (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            errort += 1
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                            errort += 1
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            ' The separator closes this branch's block in the log for every outcome except the
            ' skipped central branch.
            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as CrearProductos, but against the pseudoprod table keyed by pcodeasoc, with the
    ''' statements built by Get_StrucForCreatePseudo. Unlike CrearProductos, the check after
    ''' creation only logs its result: neither the not-found nor the no-connection outcome adds to
    ''' errort.
    ''' </summary>
    Private Sub CrearCodAsoc(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' The lookup runs against pseudoprod.pcodeasoc, so an associated code that exists only
            ' as a regular product pcode still reads as absent.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "pseudoprod", "pcodeasoc", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El Código asociado (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
                Me.Refresh()
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El Código asociado (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Me.Refresh()
                Dim sDatosFinal As String = ModMain.Get_StrucForCreatePseudo(Me.lblparametros.Text)
                ' Only a failed build or a failed CrearVariosSuc is counted here; an existing code
                ' is just logged.
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        Me.txtinforma.Text &= "(*) Código asociado (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "pseudoprod", "pcodeasoc", Me.lblparametros.Text)
                        If r = 1 Then
                            Me.txtinforma.Text &= "(*) Código asociado Verificado luego de Creado (OK)." & vbCrLf
                            Me.Refresh()
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar el Código asociado (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Código asociado (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Código asociado (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same flow for clients: the clientes table keyed by crif, with the statements built by
    ''' Get_StrucForCreateClientes. As in CrearCodAsoc, the outcome of the check after creation is
    ''' logged but never counted, so only build, execution and first-lookup connection failures keep
    ''' the form open.
    ''' </summary>
    Private Sub CrearClientes(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf

        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        ELse

            Me.txtinforma.Text &= "... Vericando integridad del Cliente (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' crif from lblparametros is the value compared; the same text is reused in every log
            ' line of this routine.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "clientes", "crif", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El Cliente (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
                Me.Refresh()
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El Cliente (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Me.Refresh()
                Dim sDatosFinal As String = Get_StrucForCreateClientes(Me.lblparametros.Text)
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        Me.txtinforma.Text &= "(*) Cliente (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "clientes", "crif", Me.lblparametros.Text)
                        If r = 1 Then
                            Me.txtinforma.Text &= "(*) Cliente Verificado luego de Creado (OK)." & vbCrLf
                            Me.Refresh()
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar el Cliente (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Cliente (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Cliente (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same flow for suppliers: the proveedores table keyed by srif, with the statements built by
    ''' Get_StrucForCreateProveedores. The check after creation is logged without adding to errort;
    ''' an existing supplier is logged as not created and also not counted.
    ''' </summary>
    Private Sub CrearProveedores(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf

        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        ELse

            Me.txtinforma.Text &= "... Vericando integridad del Cliente (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' The existence test uses srif only, so two suppliers sharing an srif count as the
            ' same one here.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "proveedores", "srif", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El Proveedor (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Proveedor No Creado." & vbCrLf
                Me.Refresh()
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El Proveedor (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Me.Refresh()
                Dim sDatosFinal As String = Get_StrucForCreateProveedores(Me.lblparametros.Text)
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        Me.txtinforma.Text &= "(*) Proveedor (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "proveedores", "srif", Me.lblparametros.Text)
                        If r = 1 Then
                            Me.txtinforma.Text &= "(*) Proveedor Verificado luego de Creado (OK)." & vbCrLf
                            Me.Refresh()
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar el Proveedor (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Proveedor (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Proveedor (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Runs the statements in lblsentencias on one branch after making sure the product exists
    ''' there. If the product is present, the statements run directly. If it is absent, it is first
    ''' created from Get_StrucForCreateProductos and the statements run right after, with no lookup
    ''' in between. Each failure on the way adds one to errort, and so does an unreachable branch.
    ''' </summary>
    Private Sub EditarProductos(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "productos", "pcode", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Editarlo" & vbCrLf
                Me.Refresh()
                ' lblsentencias is executed exactly as it stands. It is the same text for every
                ' branch in the run, so it must not depend on which branch it runs against.
                If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                    Me.txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                    Me.Refresh()
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Dim sDatosFinal As String = Get_StrucForCreateProductos(Me.lblparametros.Text)
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        ' The edit is attempted only after the create call returned True; a failed
                        ' create skips the edit and is reported as a missing product.
                        If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                            Me.txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                            Me.Refresh()
                            errort += 1
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as EditarProductos, applied to the pseudoprod table keyed by pcodeasoc. A missing
    ''' associated code is first created from Get_StrucForCreatePseudo, then lblsentencias runs.
    ''' Create and edit failures each add one to errort.
    ''' </summary>
    Private Sub EditarCodAsoc(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del código asociado (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' The lookup key is the text in lblparametros, the same value the create structure is
            ' built from.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "pseudoprod", "pcodeasoc", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El código asociado (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Editarlo" & vbCrLf
                Me.Refresh()
                If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                    Me.txtinforma.Text &= "(*) código asociado (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                    Me.Refresh()
                Else
                    Me.txtinforma.Text &= "!!! ERROR: código asociado (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El código asociado (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Dim sDatosFinal As String = Get_StrucForCreatePseudo(Me.lblparametros.Text)
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                            Me.txtinforma.Text &= "(*) código asociado (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: código asociado (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                            Me.Refresh()
                            errort += 1
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: código asociado No existente." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: código asociado No existente." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Makes sure a product exists on one branch and reports success by setting the lbltrass1 label
    ''' on the Traslados form to 1. That happens either when the product is found at once or when it
    ''' is found again after being created. Every failure path adds to errort and leaves the label
    ''' as it was, so a caller reading lbltrass1 must set it to something other than 1 before
    ''' opening this form.
    ''' </summary>
    Private Sub IntegridaddeProducto(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "productos", "pcode", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
                Me.txtinforma.Text &= "... Consulta Perfecta" & vbCrLf
                ' Assigning the integer 1 to Text stores the string "1" through implicit
                ' conversion.
                Traslados.lbltrass1.Text = 1
                Me.Refresh()
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Me.Refresh()
                Dim sDatosFinal As String = ModMain.Get_StrucForCreateProductos(Me.lblparametros.Text)
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        Me.txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                        ' This second lookup is the only thing that can turn a freshly created
                        ' product into a success signal for Traslados.
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "productos", "pcode", Me.lblparametros.Text)
                        If r = 1 Then
                            Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
                            Me.txtinforma.Text &= "... Consulta Perfecta" & vbCrLf
                            Traslados.lbltrass1.Text = 1
                            Me.Refresh()
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar el Producto (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            errort += 1
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                            errort += 1
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same create flow for the servicios table keyed by scode, with the statements built by
    ''' Get_StrucForCreateServicios. An existing service is logged but not counted. After creation,
    ''' a not-found check is only logged, while a lost connection is counted.
    ''' </summary>
    Private Sub CrearServicios(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del Servicio (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' The key is compared in servicios.scode; the log text reuses the product wording, but
            ' the data touched here is services only.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "servicios", "scode", Me.lblparametros.Text)
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") ya existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Producto No Creado." & vbCrLf
                Me.Refresh()
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                Me.Refresh()
                Dim sDatosFinal As String = Get_StrucForCreateServicios(Me.lblparametros.Text)
                If sDatosFinal <> "" Then
                    If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, sDatosFinal, 0) Then
                        Me.txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Creado Satisfactoriamente." & vbCrLf
                        Me.Refresh()
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "servicios", "scode", Me.lblparametros.Text)
                        If r = 1 Then
                            Me.txtinforma.Text &= "(*) Producto Verificado luego de Creado (OK)." & vbCrLf
                            Me.Refresh()
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar el Producto (" & Me.lblparametros.Text & ") Creado." & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            Me.Refresh()
                        Else
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                            errort += 1
                        End If
                    Else
                        Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                        Me.Refresh()
                        errort += 1
                    End If
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Runs lblsentencias on one branch only when the service already exists. Unlike
    ''' EditarProductos, a missing service is not created: its absence is logged and counted as an
    ''' error, and the statements are not run on that branch.
    ''' </summary>
    Private Sub EditarServicios(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            Dim r As Short
            ' The lookup result alone decides between editing, counting a missing service, and
            ' counting an unreachable branch.
            r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "servicios", "scode", Me.lblparametros.Text)
            Dim PudoHacer As Boolean = False
            If r = 1 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") si existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
                Me.Refresh()
                ' Execution failure of the statements counts one error for this branch.
                If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                    Me.txtinforma.Text &= "(*) Producto (" & Me.lblparametros.Text & ") Editado Satisfactoriamente." & vbCrLf
                    Me.Refresh()
                Else
                    Me.txtinforma.Text &= "!!! ERROR: Producto (" & Me.lblparametros.Text & ") No Editado" & vbCrLf
                    Me.Refresh()
                    errort += 1
                End If
            ElseIf r = 2 Then
                Me.txtinforma.Text &= "-¡El producto (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                Me.txtinforma.Text &= "!!! ERROR: Producto No existente." & vbCrLf
                Me.Refresh()
                errort += 1
            Else
                Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                errort += 1
            End If

            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Runs the lblsentencias statements on the branch with no existence check; lblparametros
    ''' appears only in the log text. A False from CrearVariosSuc counts one error, and a branch
    ''' matching the central host and database is skipped as in the other routines.
    ''' </summary>
    Private Sub CambiarTasasAqui(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            ' Each branch receives the same statements, so their result on a branch depends only
            ' on that branch's own data.
            If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                Me.txtinforma.Text &= "(*) Comando ejecutado sobre (" & Me.lblparametros.Text & ") Satisfactoriamente." & vbCrLf
                Me.Refresh()
            Else
                Me.txtinforma.Text &= "!!! ERROR: Comando sobre (" & Me.lblparametros.Text & ") No ejecutado" & vbCrLf
                Me.Refresh()
                errort += 1
            End If
            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same body as CambiarTasasAqui. It is the fallback for every lblaqui value that Shown does
    ''' not map, so a new operation code without its own branch in Shown ends up running
    ''' lblsentencias here.
    ''' </summary>
    Private Sub HacerAlgoGeneral(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            ' Success or failure is judged only by the Boolean from CrearVariosSuc; nothing is
            ' read back afterwards.
            If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, Me.lblsentencias.Text, 0) Then
                Me.txtinforma.Text &= "(*) Comando ejecutado sobre (" & Me.lblparametros.Text & ") Satisfactoriamente." & vbCrLf
                Me.Refresh()
            Else
                Me.txtinforma.Text &= "!!! ERROR: Comando sobre (" & Me.lblparametros.Text & ") No ejecutado" & vbCrLf
                Me.Refresh()
                errort += 1
            End If
            Me.txtinforma.Text &= "-----------------------" & vbCrLf
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Copies every line record of one type from the central mlinea table to a branch. Records
    ''' already present, matched by code and type, are updated; missing ones are inserted. The type
    ''' comes from lblparametros, each central row is looked up on the branch and then sent as one
    ''' UPDATE or INSERT built here, and the central connection stays open for the whole loop.
    ''' </summary>
    Private Sub CrearEditMarcasDepartAll(ByVal Sid As String, ByVal Snombre As String, ByVal SmyHost As String, ByVal SMyGlobal As String)
        Dim cant As Integer
        Me.txtinforma.Text &= "Verificando Sucursal (" & Sid & ")" & vbCrLf
        Me.txtinforma.Text &= "*** (" & Snombre & ")***" & vbCrLf
        If SmyHost.ToUpper = Ser_localHost.ToUpper Then
            cant = cant + 1
        End If
        If SMyGlobal.ToUpper = DBGlobal.ToUpper Then
            cant = cant + 1
        End If
        If cant = 2 Then
            Me.txtinforma.Text &= ("!!! ERROR: (Error de Direcciones Globales)!!!") & vbCrLf
            errort &= 1
        Else
            Me.txtinforma.Text &= "... Vericando integridad del producto (" & Me.lblparametros.Text & ")" & vbCrLf
            Me.Refresh()
            ' Exact, case-sensitive text matches: "Marcas" gives 3, "Clasificación" gives 2 and
            ' "Sub-Departamentos" gives 1. Any other text leaves 0, so the query below then
            ' selects rows with ltipolinea=0.
            Dim Tiposelect As Integer = 0
            Select Case Me.lblparametros.Text
                Case "Marcas"
                    Tiposelect = 3
                Case "Clasificación"
                    Tiposelect = 2
                Case "Sub-Departamentos"
                    Tiposelect = 1
            End Select
            ' The central connection is opened inside this per-branch routine, so the central
            ' mlinea table is read again for every branch. If it cannot be opened, nothing is
            ' logged or counted for this branch and no separator is written.
            If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                Dim sql1 As String
                ' Replaces the shared MyData, the same table CArgarSucursales filled; the branch
                ' list itself is already held in db1, so the loop in Shown is unaffected.
                MyData = New DataTable
                MyCommand.Connection = CoN
                ' Tiposelect is a locally chosen integer, so its concatenation into the query
                ' always yields a number.
                sql1 = "select * from mlinea where ltipolinea=" & Tiposelect
                MyCommand.CommandText = sql1 & " order by llinea asc"
                Try
                    MyAdapter.SelectCommand = MyCommand
                    MyAdapter.Fill(MyData)

                    Dim i As Integer
                    For i = 0 To MyData.Rows.Count - 1
                        ' Names are upper-cased before copying, so every branch receives
                        ' upper-case names whatever case the central table uses.
                        Dim code As String = MyData.Rows(i).Item("llinea").ToString.ToUpper
                        ' Val reads blank or non-numeric codes as 0, e.g. "" gives 0 and "12"
                        ' gives 12. Several blank codes would therefore all be looked up and
                        ' written under code 0.
                        Dim assig1 As Integer = Val(MyData.Rows(i).Item("lcodigo").ToString)
                        Dim assigsub As Integer = Val(MyData.Rows(i).Item("lcodigosub").ToString)
                        Dim r As Short
                        ' The key text carries a second quoted condition, e.g. code 7 with type 3
                        ' gives the text 7' and ltipolinea='3. It combines the code with the
                        ' current line type, matching the WHERE clause of the UPDATE below.
                        r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "mlinea", "lcodigo", assig1 & "' and ltipolinea='" & Tiposelect)
                        If r = 1 Then
                            Me.txtinforma.Text &= "-¡El " & Me.lblparametros.Text & " ya existe!" & vbCrLf
                            Me.txtinforma.Text &= "!!! " & Me.lblparametros.Text & " Existente." & vbCrLf
                            Me.Refresh()
                            Dim csql As String
                            ' The UPDATE sets the name and sub-code on the branch row with the
                            ' same code and type; lcodigo is rewritten to its own value. Single
                            ' quotes are removed from the name so it cannot close the SQL literal,
                            ' e.g. O'NEIL is stored as ONEIL.
                            csql = "UPDATE mlinea SET lcodigo=" & assig1 & ",llinea='" & Replace(code, "'", "") & "',lcodigosub=" & assigsub & " where lcodigo=" & assig1 & " and ltipolinea=" & Tiposelect
                            If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, csql, 0) Then
                                Me.txtinforma.Text &= "(*) " & Me.lblparametros.Text & " Cambios Satisfactorios." & vbCrLf
                                Me.Refresh()
                            Else
                                Me.txtinforma.Text &= "!!! ERROR: En (" & Me.lblparametros.Text & ") No Modificado." & vbCrLf
                                Me.Refresh()
                                errort += 1
                            End If
                        ElseIf r = 2 Then
                            Me.txtinforma.Text &= "-¡El (" & Me.lblparametros.Text & ") No existe!" & vbCrLf
                            Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                            Me.Refresh()
                            Dim csql As String
                            ' Numbers go in unquoted and only the name is quoted, with the same
                            ' quote removal as the UPDATE. The branch row keeps the central code
                            ' and sub-code unchanged.
                            csql = "INSERT INTO mlinea(ltipolinea,lcodigo,llinea,lcodigosub) VALUES(" & Tiposelect & "," & assig1 & ",'" & Replace(code, "'", "") & "'," & assigsub & ")"
                            If Module1.CrearVariosSuc(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, csql, 0) Then
                                Me.txtinforma.Text &= "(*) " & Me.lblparametros.Text & " Creado Satisfactoriamente." & vbCrLf
                                Me.Refresh()
                                ' The same composite key is checked again after the insert. A
                                ' not-found result is only logged, while a lost connection is
                                ' counted.
                                r = Module1.VerificarALGO_en_SUC(SmyHost, UserDordaBexRoot, PassDordaBexRoot, SMyGlobal, "mlinea", "lcodigo", assig1 & "' and ltipolinea='" & Tiposelect)
                                If r = 1 Then
                                    Me.txtinforma.Text &= "(*) " & Me.lblparametros.Text & " Verificado luego de Creado (OK)." & vbCrLf
                                    Me.Refresh()
                                ElseIf r = 2 Then
                                    Me.txtinforma.Text &= "!!! ERROR: No se pudo verificar (" & Me.lblparametros.Text & ")." & vbCrLf
                                    Me.txtinforma.Text &= "... Intentando Crearlo" & vbCrLf
                                    Me.Refresh()
                                Else
                                    Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                                    Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                                    errort += 1
                                End If
                            Else
                                Me.txtinforma.Text &= "!!! ERROR: En (" & Me.lblparametros.Text & ") No Creado." & vbCrLf
                                Me.Refresh()
                                errort += 1
                            End If
                        Else
                            ' An unreachable branch is counted once per central record, so a
                            ' branch that is down during a 20-record copy adds 20 to errort.
                            Me.txtinforma.Text &= "!!! ERROR: (No hay comunicación con la Sucursal)!!!" & vbCrLf
                            Me.txtinforma.Text &= "*** (" & Snombre & " - " & SmyHost & ")***" & vbCrLf
                            errort += 1
                        End If
                    Next
                    ' Closed once, after every central row has been sent to this branch.
                    CN_Close(CoN)
                Catch ex As Exception
                    ' An exception from Fill or from inside the loop closes the central connection
                    ' and counts a single error. The rows after the failing one are not sent to
                    ' this branch.
                    CN_Close(CoN)
                    Me.txtinforma.Text &= "!!! ERROR: " & ex.Message & vbCrLf
                    errort += 1
                End Try
                ' The separator is written after both the normal path and the catch, but not when
                ' the central connection could not be opened.
                Me.txtinforma.Text &= "-----------------------" & vbCrLf
                Me.Refresh()
            End If
        End If
    End Sub
End Class
