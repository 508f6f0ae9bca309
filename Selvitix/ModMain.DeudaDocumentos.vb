' Reads and writes the customer and supplier debt-per-document records in deudacustomerlist and
' deudasupplierlist, and also checks the clientes table and lays out the columns of a sales-line
' grid. Each writer builds one SQL statement and passes it to CrearVarios, which decides the
' Boolean result. Some readers use the shared module objects MyCommand, MyAdapter and MyData on
' the CoN connection that ConectaLe opens and CN_Close closes, so their state carries from one
' call to the next. Other readers open their own MySqlConnection and do not touch that shared
' state. Debt rows are addressed by lyo, and an id of 0 means "create" wherever the writers accept
' one.
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Text
Imports DPFP
Imports DPFP.Capture
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf
Imports System.Windows.Forms
Imports iTextSharp.text
Imports System.Web.Script.Serialization
Partial Module ModMain

    ''' <summary>
    ''' Returns True when at least one clientes row has caaparte equal to ilon. It returns False for
    ''' no match, for a failed connection and for a query error alike, so a caller cannot tell these
    ''' apart. The shared connection is closed on both the success and the error path.
    ''' </summary>
    Friend Function CheckIndiceApartado(ilon As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' ilon is an Integer, so concatenating it puts only numeric text into the query.
            MyCommand.CommandText = "select caaparte from clientes where caaparte=" & ilon & ""
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                Dim webo As Boolean = False
                If MyData.Rows.Count > 0 Then
                    webo = True
                End If
                CN_Close(CoN)
                Return webo
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Builds the 39 columns of a sales-line grid once, sets which are visible from the touch-menu
    ''' settings, then sizes them from a local widths file or from built-in defaults. Later code
    ''' reads cells by these column indexes, so the order of the Add calls must stay fixed.
    ''' </summary>
    Friend Sub ELocal_inicia(obji As Object)
        Dim grilla As DataGridView = DirectCast(obji, DataGridView)
        ' A grid with more than one column counts as already set up, so calling this again keeps
        ' its columns, widths and visibility unchanged.
        If grilla.ColumnCount > 1 Then Exit Sub
        grilla.Columns.Clear()
        grilla.Columns.Add(0, "Cantidad")
        grilla.Columns.Add(1, "Codigo")
        grilla.Columns.Add(2, "Detalle")
        grilla.Columns.Add(3, "Precio " & Mone.ToString)
        grilla.Columns.Add(4, "Sub Total " & Mone.ToString)
        grilla.Columns.Add(5, "Impuesto")
        grilla.Columns.Add(6, "Medida")
        grilla.Columns.Add(7, GarantiaCampo.ToString)
        grilla.Columns.Add(8, "Departamento")
        grilla.Columns.Add(9, "Otros")
        grilla.Columns.Add(10, "Seriales")
        grilla.Columns.Add(11, "Costo")
        grilla.Columns.Add(12, "Obligar")
        grilla.Columns.Add(13, "CCE")
        grilla.Columns.Add(14, "VenceLote")
        grilla.Columns.Add(15, "Ubica")
        grilla.Columns.Add(16, "Desc")
        grilla.Columns.Add(17, "Comi")
        grilla.Columns.Add(18, "Lote")
        grilla.Columns.Add(19, "F.Lote")
        grilla.Columns.Add(20, "T")
        grilla.Columns.Add(21, "C")
        grilla.Columns.Add(22, "Pres")
        grilla.Columns.Add(23, "Qty")
        grilla.Columns.Add(24, "Utcode")
        grilla.Columns.Add(25, "VTax")
        grilla.Columns.Add(26, "IDMultiSell")
        grilla.Columns.Add(27, "Thirds")
        grilla.Columns.Add(28, "Referencia")
        grilla.Columns.Add(29, "Sub-Departamento")
        grilla.Columns.Add(30, "Devuelto")
        grilla.Columns.Add(31, "Litros")
        grilla.Columns.Add(32, "Grado")
        grilla.Columns.Add(33, "Especie")

        ' Price and total in the second currency (Monex1); only the touch-menu branch below can
        ' make them visible.
        grilla.Columns.Add(34, "Precio Full " & Monex1.ToString)
        grilla.Columns.Add(35, "Total Full " & Monex1.ToString)

        grilla.Columns.Add(36, "MonedaApartConsigna")

        grilla.Columns.Add(37, "IdSignatureItem")
        grilla.Columns.Add(38, "Qty Piezas")

        ' Columns 37 and 38 carry data only and are hidden in every mode.
        grilla.Columns(37).Visible = False
        grilla.Columns(38).Visible = False

        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' In touch-menu mode, columns 6–10, 15–18 and 22–26 are hidden, and the second-currency
        ' pair follows PvpEnOtraMOneda. In the other mode the pair is always hidden and those
        ' detail columns stay visible.
        If PermitirMenuTactil Then
            grilla.Columns(34).Visible = PvpEnOtraMOneda
            grilla.Columns(35).Visible = PvpEnOtraMOneda
            grilla.Columns(6).Visible = False
            grilla.Columns(7).Visible = False
            grilla.Columns(8).Visible = False
            grilla.Columns(9).Visible = False
            grilla.Columns(10).Visible = False
            grilla.Columns(15).Visible = False
            grilla.Columns(16).Visible = False
            grilla.Columns(17).Visible = False
            grilla.Columns(18).Visible = False
            grilla.Columns(22).Visible = False
            grilla.Columns(23).Visible = False
            grilla.Columns(24).Visible = False
            grilla.Columns(25).Visible = False
            grilla.Columns(26).Visible = False
        Else
            grilla.Columns(34).Visible = False
            grilla.Columns(35).Visible = False
        End If
        ' Hidden whatever the mode; these columns hold values for the row, not for display.
        grilla.Columns(11).Visible = False
        grilla.Columns(12).Visible = False
        grilla.Columns(13).Visible = False
        grilla.Columns(14).Visible = False
        grilla.Columns(19).Visible = False
        grilla.Columns(20).Visible = False
        grilla.Columns(21).Visible = False
        grilla.Columns(27).Visible = False
        grilla.Columns(28).Visible = False
        grilla.Columns(29).Visible = False
        grilla.Columns(30).Visible = False
        grilla.Columns(31).Visible = False
        grilla.Columns(32).Visible = False
        grilla.Columns(33).Visible = False
        grilla.Columns(36).Visible = False
        ' The widths file holds one number per line, in column order. nfil has 39 slots (indexes 0
        ' to 38), one per column. A 40th line would raise IndexOutOfRange, and the Catch would
        ' then apply the default widths instead.
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString & "B2S1LI.DAT") Then
            Dim nfil() As Integer = New Integer(38) {}
            Dim idx As Integer
            Try
                FileOpen(1, RutaLocal.ToString & "B2S1LI.DAT", OpenMode.Input)
                idx = 0
                Do Until EOF(1)
                    ' Val turns a line that is not numeric into 0. Columns with no line in the
                    ' file also keep 0, so such columns end up with zero width.
                    nfil(idx) = Val(LineInput(1))
                    idx = idx + 1
                Loop
                For idx = 0 To grilla.ColumnCount - 1
                    grilla.Columns(idx).Width = Val(nfil(idx))
                Next
                FileClose(1)
            Catch ex As Exception
                ' Fallback widths cover only columns 0 to 20; columns 21 to 38 keep whatever width
                ' the grid already had. Columns 11 and 15–20 are set to 0 here.
                grilla.Columns(0).Width = 100
                grilla.Columns(1).Width = 50
                grilla.Columns(2).Width = 220
                grilla.Columns(3).Width = 100
                grilla.Columns(4).Width = 50
                grilla.Columns(5).Width = 70
                grilla.Columns(6).Width = 60
                grilla.Columns(7).Width = 100
                grilla.Columns(8).Width = 100
                grilla.Columns(9).Width = 100
                grilla.Columns(10).Width = 100
                grilla.Columns(11).Width = 0
                grilla.Columns(12).Width = 50
                grilla.Columns(13).Width = 50
                grilla.Columns(14).Width = 50
                grilla.Columns(15).Width = 0
                grilla.Columns(16).Width = 0
                grilla.Columns(17).Width = 0
                grilla.Columns(18).Width = 0
                grilla.Columns(19).Width = 0
                grilla.Columns(20).Width = 0
            Finally
                ' Runs after both the normal read and the fallback, so file number 1 is closed on
                ' either path.
                FileClose(1)
            End Try
        End If
    End Sub

#Region "Deudas X Documento"


    ''' <summary>
    ''' Creates a customer debt row when idCuenta is 0; otherwise it rewrites every listed column of
    ''' the row whose lyo equals idCuenta. In text fields, apostrophes are removed, the value is cut
    ''' to length (document number and operator to 50 characters, observations to 30) and then
    ''' escaped. CampoVacioINt is stored in lvinculo.
    ''' </summary>
    Public Function Inst_CrearEditarDeudaClientexDocs(idCuenta As Integer, tipoDeuda As Byte, idCliente As Integer, pedidoNro As Integer, itipodoc As Byte, nroDoc As String, fechaEmite As String, fechaVence As String,
                                           monedaDeuda As Byte, TotalDeuda As Double, TotalPagado As Double, TasaCambioV As Double, lstatus As Byte, idvendedor As Integer, fechaUltimoPago As String,
                                           idCaja As Integer, NombreOperador As String, CampoVacioINt As Integer, observacionesDetalle As String) As Boolean
        If fechaEmite = "" Then fechaEmite = DateDefault
        ' Empty dates are filled in this order: emission becomes DateDefault, the due date copies
        ' emission, and last payment becomes DateDefault. So with both first dates empty, both end
        ' up as DateDefault.
        If fechaVence = "" Then fechaVence = fechaEmite
        If fechaUltimoPago = "" Then fechaUltimoPago = DateDefault
        Dim update As String = ""
        ' A Nothing operator name becomes empty text before .Replace is called on it below.
        If NombreOperador = Nothing Then NombreOperador = ""

        If idCuenta = 0 Then
            update = "INSERT INTO deudacustomerlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) VALUES(" & tipoDeuda & "," & idCliente & "," & pedidoNro & "," & itipodoc & ",'" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "'," & monedaDeuda & "," & PrepararMontosDBLparaDB(TotalDeuda) & "," & PrepararMontosDBLparaDB(TotalPagado) & "," & PrepararMontosDBLparaDB(TasaCambioV) & "," & lstatus & "," & idvendedor & ",'" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "'," & idCaja & ",'" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "'," & CampoVacioINt & ")"
        Else
            ' The update also overwrites ltotalpagado with TotalPagado, so the caller must pass
            ' the amount already paid to keep it.
            update = "UPDATE deudacustomerlist Set lidtipodeuda=" & tipoDeuda & ",lidcliente=" & idCliente & ",lpedidodoc=" & pedidoNro & ",ltipodoc=" & itipodoc & ",ldocnumber='" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "',lfecha='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "',lfechavence='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "',lmonedeuda=" & monedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambioV) & ",lstatus=" & lstatus & ",lidvendedor=" & idvendedor & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lidcaja=" & idCaja & ",loperador='" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "',lobservaciones='" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "',lvinculo=" & CampoVacioINt & " WHERE lyo=" & idCuenta
        End If
        Return CrearVarios(update, 1)
    End Function

    ''' <summary>
    ''' Overwrites only the currency, total, paid amount and exchange rate of row lyo = idCuenta;
    ''' the dates, status and other fields stay as stored.
    ''' </summary>
    Public Function Inst_AjustarSaldoDeudaClientexDocs(idCuenta As Integer, TotalDeuda As Double, TotalPagado As Double, TasaCambiov As Double, LmonedaDeuda As Byte) As Boolean
        Dim update As String = "UPDATE deudacustomerlist Set lmonedeuda=" & LmonedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambiov) & " WHERE lyo=" & idCuenta
        Return CrearVarios(update, 1)
    End Function

    ''' <summary>
    ''' Changes the stored paid amount in SQL rather than replacing it: nhacer True adds
    ''' TotalAbonado and False subtracts it. The stored value is rounded to 2 decimals first, e.g.
    ''' 100.004 with a payment of 50 becomes 150.00. It also sets the last-payment date and resets
    ''' lstatus to 0.
    ''' </summary>
    Public Function Inst_AbonarDevolverDeudaClientexDocs(idCuenta As Integer, TotalAbonado As Double, fechaUltimoPago As String, nhacer As Boolean) As Boolean
        If fechaUltimoPago = "" Then fechaUltimoPago = DateDefault
        Dim Ad As Char = "+"
        If Not nhacer Then Ad = "-"
        Dim update As String = "UPDATE deudacustomerlist Set ltotalpagado=round(ltotalpagado,2)" & Ad & PrepararMontosDBLparaDB(TotalAbonado) & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lstatus=0 WHERE lyo=" & idCuenta
        Return CrearVarios(update, 1)
    End Function
    Friend Function DevDocumentoIDCreditoClientes(idcliente As Integer, ndoc As String, nfecha As String) As Integer
        If idcliente = 0 Then Return 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Dim identcredito As Integer
        Dim concatfecha As String = " and ldocnumber=@ndoc"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select lyo from deudacustomerlist where lidcliente=" & idcliente & concatfecha
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ndoc", Replace(ndoc, "'", ""))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' lyo is read as text and converted implicitly to Integer; with no rows, identcredito
            ' keeps its default of 0.
            If MyData.Rows.Count > 0 Then identcredito = MyData.Rows(0)("lyo").ToString
            CN_Close(CoN)
            Return identcredito
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        Finally
            ' Runs even after the Return statements, so @ndoc is removed from the shared MyCommand
            ' before any later query reuses it.
            MyCommand.Parameters.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Supplier version of the create-or-edit writer, working on deudasupplierlist.
    ''' idReferenciaCompraVenta fills lidreferencia where the customer version stores the seller id.
    ''' Unlike the customer version, the update branch leaves ltotalpagado unchanged; TotalPagado
    ''' only takes effect on insert.
    ''' </summary>
    Public Function Inst_CrearEditarDeudaSupplierxDocs(idCuenta As Integer, tipoDeuda As Byte, idCliente As Integer, pedidoNro As Integer, itipodoc As Byte, nroDoc As String, fechaEmite As String, fechaVence As String,
                                           monedaDeuda As Byte, TotalDeuda As Double, TotalPagado As Double, TasaCambioV As Double, lstatus As Byte, idReferenciaCompraVenta As Integer, fechaUltimoPago As String,
                                           idCaja As Integer, NombreOperador As String, CampoVacioINt As Integer, observacionesDetalle As String) As Boolean
        If fechaEmite = "" Then fechaEmite = DateDefault
        If fechaVence = "" Then fechaVence = fechaEmite
        If fechaUltimoPago = "" Then fechaUltimoPago = DateDefault
        Dim update As String = ""
        If NombreOperador = Nothing Then NombreOperador = ""

        If idCuenta = 0 Then
            update = "INSERT INTO deudasupplierlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidreferencia,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) VALUES(" & tipoDeuda & "," & idCliente & "," & pedidoNro & "," & itipodoc & ",'" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "'," & monedaDeuda & "," & PrepararMontosDBLparaDB(TotalDeuda) & "," & PrepararMontosDBLparaDB(TotalPagado) & "," & PrepararMontosDBLparaDB(TasaCambioV) & "," & lstatus & "," & idReferenciaCompraVenta & ",'" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "'," & idCaja & ",'" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "'," & CampoVacioINt & ")"
        Else
            update = "UPDATE deudasupplierlist Set lidtipodeuda=" & tipoDeuda & ",lidcliente=" & idCliente & ",lpedidodoc=" & pedidoNro & ",ltipodoc=" & itipodoc & ",ldocnumber='" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "',lfecha='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "',lfechavence='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "',lmonedeuda=" & monedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambioV) & ",lstatus=" & lstatus & ",lidreferencia=" & idReferenciaCompraVenta & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lidcaja=" & idCaja & ",loperador='" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "',lobservaciones='" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "',lvinculo=" & CampoVacioINt & " WHERE lyo=" & idCuenta
        End If
        Return CrearVarios(update, 1)
    End Function


    ''' <summary>
    ''' Supplier counterpart of the balance adjustment: overwrites currency, total, paid amount and
    ''' rate of row lyo = idCuenta.
    ''' </summary>
    Public Function Inst_AjustarSaldoDeudaSupplierxDocs(idCuenta As Integer, TotalDeuda As Double, TotalPagado As Double, TasaCambiov As Double, LmonedaDeuda As Byte) As Boolean
        Dim update As String = "UPDATE deudasupplierlist Set lmonedeuda=" & LmonedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambiov) & " WHERE lyo=" & idCuenta
        Return CrearVarios(update, 1)
    End Function

    ''' <summary>
    ''' Supplier counterpart of the payment writer: TruePagaFalseResta True adds TotalAbonado to the
    ''' rounded stored paid amount and False subtracts it. It also sets the last-payment date and
    ''' resets lstatus to 0.
    ''' </summary>
    Public Function Inst_AbonarDevolverDeudaSupplierDocs(idCuenta As Integer, TotalAbonado As Double, fechaUltimoPago As String, TruePagaFalseResta As Boolean) As Boolean
        If fechaUltimoPago = "" Then fechaUltimoPago = DateDefault
        Dim Ad As Char = "+"
        If Not TruePagaFalseResta Then Ad = "-"
        Dim update As String = "UPDATE deudasupplierlist Set ltotalpagado=round(ltotalpagado,2)" & Ad & PrepararMontosDBLparaDB(TotalAbonado) & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lstatus=0 WHERE lyo=" & idCuenta
        Return CrearVarios(update, 1)
    End Function

#End Region

    ''' <summary>
    ''' Returns a two-element array holding lyo and lmonedeuda for the supplier row matching
    ''' idSupplier and NroReferencia. When several rows match, each Read overwrites the array, so
    ''' the last row read wins. No match or an exception returns {0, 0}. It uses its own connection
    ''' with a 240-second timeout, so the shared MyCommand state is not involved.
    ''' </summary>
    Friend Function DevIDCreditoSupplierAndMoneda(idSupplier As Integer, NroReferencia As Integer) As Integer()
        Dim identcredito(1) As Integer
        Try
            Dim cb As New MySqlConnectionStringBuilder With {.Server = Ser_localHost, .Database = DBGlobal, .UserID = UserDordaBexRoot, .Password = PassDordaBexRoot, .ConnectionTimeout = 240}

            Using newconnection As MySqlConnection = New MySqlConnection(cb.ToString)
                newconnection.Open()

                Dim campoRef As String = " and lidreferencia=" & NroReferencia
                Dim qselect As String = "select lyo,lmonedeuda from deudasupplierlist where lidcliente=" & idSupplier & campoRef
                Dim qcodename As New MySqlCommand(qselect, newconnection)
                Using datacodename As MySqlDataReader = qcodename.ExecuteReader
                    While datacodename.Read()
                        identcredito(0) = datacodename.GetInt32("lyo")
                        identcredito(1) = datacodename.GetInt32("lmonedeuda")
                    End While
                    newconnection.Close()
                End Using
            End Using
            Return identcredito
        Catch ex As Exception
            Return New Integer(1) {}
        End Try
    End Function

    ''' <summary>
    ''' Returns the ltasacambio stored for supplier debt row lyo, using its own connection. A
    ''' missing row and an exception both return 0, the same as a stored rate of 0.
    ''' </summary>
    Friend Function DevTasaCambioSupplierOriginal(lyo As Integer) As Double
        Try
            Dim cb As New MySqlConnectionStringBuilder With {.Server = Ser_localHost, .Database = DBGlobal, .UserID = UserDordaBexRoot, .Password = PassDordaBexRoot, .ConnectionTimeout = 240}
            Dim TasaCambioV As Double = 0
            Using newconnection As MySqlConnection = New MySqlConnection(cb.ToString)
                newconnection.Open()

                Dim qselect As String = "select ltasacambio from deudasupplierlist where lyo=" & lyo
                Dim qcodename As New MySqlCommand(qselect, newconnection)
                Using datacodename As MySqlDataReader = qcodename.ExecuteReader
                    While datacodename.Read()
                        TasaCambioV = datacodename.GetDouble("ltasacambio")
                    End While
                    newconnection.Close()
                End Using
            End Using
            Return TasaCambioV
        Catch ex As Exception
            Return 0.00
        End Try
    End Function

End Module
