' Sets up, fills and saves the layout of the accounts listing window. PreparaEntornodeCuentas must
' run before the form loads, because it sets the window title, the single-party filter and the
' period code that Cuenta_Load branches on. Load picks the listing from that title, fills Db1,
' stores a layout prefix in ToolStrip2.Tag and calls Local_inicia to restore column widths from
' the file named by that prefix. On closing, Local_Cierra writes the current widths back to the
' same file, so the prefix must not change while the form is open. Prepararlas is the fallback
' layout when the file yields nothing usable.
Partial Public Class Cuenta
    Inherits System.Windows.Forms.Form

#Region "INI y LOAD y CIERRE"
    Private Sub Cuenta_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The widths are saved before Dispose while Db1 still has its columns, and the Tag prefix
        ' picks which layout file is written.
        Local_Cierra(ToolStrip2.Tag)
        Me.Dispose()
    End Sub
    Private Sub Cuenta_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.LblOpcione.BackColor = MyColorDordaBex
        ' The label text is converted to a Date, so both pickers start on the date that label
        ' shows.
        Me.Date1.Value = Main.LblFecaja.Text
        Me.Date2.Value = Main.LblFecaja.Text
        'Si la cuenta son SOBRE CLIENTES ver estos menues menues
        Me.tlvencidos.Visible = False
        Me.tlsinvencer.Visible = False
        Me.tlfvence.Visible = False
        'Si la cuenta son SOBRE CLIENTES ver estos OTROS ITEMS
        Me.tlcliente.Visible = False
        Me.tlvendedor.Visible = False


        Me.tlgrupo.Visible = False
        Me.tlporproveedor.Visible = False
        Me.ToolStrip2.Tag = ""
        InicioReporte()
        InicioKitMonedas()


        Me.CmbMoving.Text = "HOY"
        ' The Select below overrides this line for every code above zero: 1 gives MES ACTUAL, 2
        ' AÑO ACTUAL, 3 MES ANTERIOR and 99 COMPLETO. Any other code keeps what this line set, so
        ' 0 or 4 shows HOY.
        If Me.nPeriodoSEarch = 1 Then Me.CmbMoving.Text = "AÑO ACTUAL" Else If Me.nPeriodoSEarch = 2 Then Me.CmbMoving.Text = "RANGO"
        If Me.nPeriodoSEarch > 0 Then
            Select Case Me.nPeriodoSEarch
                Case 0 : Me.CmbMoving.Text = "HOY"
                Case 1 : Me.CmbMoving.Text = "MES ACTUAL"
                Case 2 : Me.CmbMoving.Text = "AÑO ACTUAL"
                Case 3 : Me.CmbMoving.Text = "MES ANTERIOR"
                Case 99 : Me.CmbMoving.Text = "COMPLETO"
                Case Else
            End Select
        End If

        ' The branch is chosen by the exact title that PreparaEntornodeCuentas set. With the title
        ' for account type 3 no branch matches, Tag stays empty and the layout file name is just
        ' the bare suffix.
        If Me.Text = "Cuentas por cobrar a clientes" Then
            LblOpcione.Text = "Listado de Cuentas por Cobrar - CLIENTES"
            'Ampliar Selecciones en el MENU DE OPCIONES
            Me.tlvencidos.Visible = True
            Me.tlsinvencer.Visible = True
            Me.tlfvence.Visible = True
            Me.tlcliente.Visible = True
            Me.tlvendedor.Visible = True
            Me.tlgrupo.Visible = True

            CuentasxCobrar_Clientes(Date1.Value, Date2.Value, Me.Lblmoneda.Text)
            Me.ToolStrip2.Tag = "cpcc"
        ElseIf Me.Text = "Cuentas por pagar a clientes" Then
            LblOpcione.Text = "Listado de Cuentas por Pagar - CLIENTES"
            CuentasxPagar_Clientes(Me.Lblmoneda.Text)
            ' This listing reads current client balances with no date filter, so the period and
            ' start date controls are disabled.
            Me.CmbMoving.Enabled = False : Me.Date1.Enabled = False
            Me.ToolStrip2.Tag = "cppc"
            Me.ImprimirListadoCategorizadoToolStripMenuItem.Visible = False
        ElseIf Me.Text = "Cuentas por pagar a proveedores" Then
            LblOpcione.Text = "Listado de Cuentas por Pagar - PROVEEDORES"
            'Ampliar Selecciones en el MENU DE OPCIONES
            Me.tlporproveedor.Visible = True
            Me.tlvencidos.Visible = True
            Me.tlsinvencer.Visible = True
            Me.tlfvence.Visible = True
            CuentasxPagar_Proveedores(Date1.Value, Date2.Value, Me.Lblmoneda.Text)
            ' The two payable listings share the prefix cppc, so they read and write the same
            ' column-width file.
            Me.ToolStrip2.Tag = "cppc"
            Me.ImprimirListadoCategorizadoToolStripMenuItem.Visible = False
        End If

        ' This runs after the branch above has filled the grid, so the saved widths are applied to
        ' the columns that listing just created.
        Local_inicia(ToolStrip2.Tag)

        Me.LblOpcione.Tag = LblOpcione.Text

        Me.Location = New System.Drawing.Point(4, 6)
    End Sub
    ''' <summary>
    ''' Only stores settings and fills labels; the window is built later in Cuenta_Load. An id of
    ''' zero means no single client or supplier is chosen.
    ''' </summary>
    Friend Function PreparaEntornodeCuentas(ntipoCuentas As Byte, nidProveedorCustomerLocal As Integer, nnombreprovee As String, ndondeRespondo As Byte, nperiodo As Byte) As Boolean
        'ntipoCuentas = 0 'Cuentas por cobrar a CLIENTES
        'ntipoCuentas = 1 'Cuentas por pagar a CLIENTES
        'ntipoCuentas = 2 'Cuentas por pagar a PROVEEDORES
        'ntipoCuentas = 3 'Cuentas por cobrar a PROVEEDORES
        Me.nidProveeOrCustomer = nidProveedorCustomerLocal
        Me.nRespuestas = ndondeRespondo
        Me.nPeriodoSEarch = nperiodo 'Cero es hoy!
        If ntipoCuentas = 0 Then
            Me.Text = "Cuentas por cobrar a clientes"
            If Me.nidProveeOrCustomer > 0 Then
                Me.lblcriterio.Text = "Por Cliente"

            End If
        ElseIf ntipoCuentas = 1 Then
            Me.Text = "Cuentas por pagar a clientes"
            If Me.nidProveeOrCustomer > 0 Then
                Me.lblcriterio.Text = "Por Cliente"

            End If
        ElseIf ntipoCuentas = 2 Then
            Me.Text = "Cuentas por pagar a proveedores"
            If Me.nidProveeOrCustomer > 0 Then
                Me.lblcriterio.Text = "Por proveedor"
            End If
        ElseIf ntipoCuentas = 3 Then
            Me.Text = "Cuentas por cobrar a proveedores"
            If Me.nidProveeOrCustomer > 0 Then
                Me.lblcriterio.Text = "Por proveedor"
            End If
        End If
        ' When one party is chosen, its id goes in the label Tag and its name in the text, and the
        ' options strip is disabled.
        If Me.nidProveeOrCustomer > 0 Then
            Me.LblCriterioFinal.Tag = Me.nidProveeOrCustomer
            Me.LblCriterioFinal.Text = nnombreprovee
            Me.TlOpciones.Enabled = False
        End If
    End Function
    Private Sub Local_Cierra(nprefijo As String)
        Try
            ' Writes one line per column, in column order, as ".*" followed by the width in
            ' pixels; a hidden column is written as 0. Example: widths 120, hidden and 80 give
            ' ".*120", ".*0" and ".*80".
            FileOpen(1, RutaLocal.ToString & nprefijo & "1LI.DAT", OpenMode.Output)
            Dim CaminoX As String = RutaLocal.ToString & nprefijo & "1LI.DAT"
            'Registro de Anchos de las Columnas del Listado
            Dim R As Integer = 0 'Registro de Columnas
            Dim A As Integer 'Registro del ancho de la columna en Pixeles
            For R = 0 To Db1.Columns.Count - 1
                A = Val(Db1.Columns(R).Width)
                If Db1.Columns(R).Visible = False Then : A = 0 : End If
                PrintLine(1, ".*" & A)
            Next
            FileClose(1)
        Catch ex As Exception
            ' Releases file number 1 after any failure so that Local_inicia can open it again
            ' later.
            FileClose(1)
        End Try
    End Sub

    Public Sub Local_inicia(ByVal nprefijo As String) 'Al CARGAR
        Dim Estefichero As String = RutaLocal.ToString & nprefijo & "1LI.DAT"
        If Not My.Computer.FileSystem.FileExists(Estefichero) Then Exit Sub
        Dim r As Integer
        Dim Arreglo() As String
        Dim c As Integer
        Dim pl As Integer
        Try
            r = Db1.Columns.Count
            ' The array has one slot more than there are columns. Each line of the file takes the
            ' next slot, so a file with more lines than that raises an error and the catch applies
            ' the default layout.
            ReDim Arreglo(r)
            FileOpen(1, Estefichero, OpenMode.Input)
            Dim cadena As String
            While Not EOF(1)
                cadena = LineInput(1)

                If Microsoft.VisualBasic.Left(cadena, 2) = ".*" Then
                    Arreglo(c) = Val(Mid(cadena, 3))
                Else
                    ' A "#|" line sets pl from its single character after the marker, but still
                    ' uses up a slot in the array.
                    If Microsoft.VisualBasic.Left(cadena, 2) = "#|" Then
                        pl = Val(Mid(cadena, 3, 1))
                    Else
                        Arreglo(c) = Val(cadena)
                    End If
                End If
                c = c + 1
            End While
            Dim A As Integer
            Dim B As Integer
            A = 0
            B = 0
            For A = 0 To Db1.Columns.Count - 1
                ' An empty or zero entry hides the column; any other value becomes its width. With
                ' the example file, column 1 is hidden and the others get widths 120 and 80.
                If Val(Arreglo(A)) = Nothing Then
                    Db1.Columns.Item(A).Visible = False
                    B = B + 1
                Else
                    Db1.Columns.Item(A).Visible = True
                    Db1.Columns.Item(A).Width = Val(Arreglo(A))
                End If
            Next
            FileClose(1)
            ' If every column ended up hidden, the file had nothing usable, so the defaults are
            ' applied.
            If B = A Then 'No habia nada en el local
                Prepararlas()
            End If
        Catch ex As Exception
            Prepararlas()
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Default layout: every column is visible and 100 pixels wide.
    ''' </summary>
    Public Sub Prepararlas()
        Try
            Dim A As Integer
            A = 0
            For A = 0 To Db1.Columns.Count - 1
                Db1.Columns.Item(A).Width = 100
                Db1.Columns.Item(A).Visible = True
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CuentasxPagar_Clientes(ByVal Nmoneda As String)
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "ID Cliente")
        Db1.Columns.Add(1, "Cliente")
        ' Column 2 is headed with IDpais but holds crif, because the rows below are added in the
        ' order cid, cnombre, crif.
        Db1.Columns.Add(2, IDpais.ToString)
        Db1.Columns.Add(3, "Saldo a Favor (" & Mone.ToString & ") " & Nmoneda)
        Db1.Columns.Add(4, "Saldo a Favor (" & Monex1.ToString & ") " & Nmoneda)
        Db1.Columns.Add(5, "Saldo a Favor (" & Monex2.ToString & ") " & Nmoneda)
        Db1.Columns.Add(6, "Tasa de Cambio " & Mone.ToString)

        Db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'MontooEntrada
        Db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'MontooEntrada
        Db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'MontooEntrada
        Db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'MontooEntrada

        SumarClientesCtasporPagar()
        Dim Ok As Boolean = ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)
        ' If the connection fails, the grid keeps its new empty columns and no rows are added.
        If Ok = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim XCriterioGrupo As String = ""
        If Me.nidProveeOrCustomer > 0 Then
            ' An id above zero limits the query to that one client.
            XCriterioGrupo = XCriterioGrupo & " AND cid=" & Me.nidProveeOrCustomer
        End If

        Dim XQuery As String
        Try
            ' A client is listed if any of its three balance columns is above zero.
            XQuery = "select cid,crif,cnombre,ciafavor,ciafavor1,ciafavor2 from clientes where (ciafavor>0 or ciafavor1>0 or ciafavor2>0)" & XCriterioGrupo
            MyCommand.CommandText = XQuery
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Db1.Rows.Clear()
            Dim Fila As New System.Text.StringBuilder
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                Dim NvVel As Double
                Dim FoundRows() As DataRow
                For i = 0 To MyData.Rows.Count - 1

                    ' The value for the display currency is the same for every row and is shown in
                    ' column 6.
                    NvVel = ModMain.DevMonedaValorcambioInternaDBL(Nmoneda)
                    Dim nFav As Double, nFav1 As Double, nFav2 As Double
                    nFav = MyData.Rows(i)("ciafavor").ToString
                    nFav1 = MyData.Rows(i)("ciafavor1").ToString
                    ' Each extra balance is scaled by the rate of its own currency. If the display
                    ' currency is not Mone, all three are then divided by the display rate.
                    nFav1 = nFav1 * ModMain.DevMonedaValorcambioInternaDBL(Monex1.ToString)
                    nFav2 = MyData.Rows(i)("ciafavor2").ToString
                    nFav2 = nFav2 * ModMain.DevMonedaValorcambioInternaDBL(Monex2.ToString)
                    ' Example: a display currency whose value is 4 turns a base balance of 100
                    ' into 25, rounded by My_Formati to DecTot decimals. When the display currency
                    ' is Mone, the values are left as they are.
                    If Not Nmoneda = Mone.ToString Then 'Sólo en Proveedores y en clientes no aplica!!!!
                        nFav = My_Formati(CDbl(nFav / NvVel), DecTot, 0)
                        nFav1 = My_Formati(CDbl(nFav1 / NvVel), DecTot, 0)
                        nFav2 = My_Formati(CDbl(nFav2 / NvVel), DecTot, 0)
                    End If

                    Db1.Rows.Add(MyData.Rows(i)("cid").ToString, MyData.Rows(i)("cnombre").ToString, MyData.Rows(i)("crif").ToString, _
                                 My_Formati(nFav, DecTot, 1), My_Formati(nFav1, DecTot, 1), My_Formati(nFav2, DecTot, 1), My_Formati(NvVel, DecTot, 1))
                Next
            End If
            ' The connection is closed on both the success path and the error path. After an
            ' error, the rows already added stay in the grid and the message is shown.
            CN_Close(CoN)
            SumarClientesCtasporPagar()
        Catch ex As Exception
            CN_Close(CoN)
            SumarClientesCtasporPagar()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region
End Class
