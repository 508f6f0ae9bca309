Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Runs one statement on the shared connection with its values as parameters @p0, @p1, … in
    ''' the order given. Returns False when the connection or the statement fails.
    ''' </summary>
    Friend Function EjecutarConParametros(ByVal Nsentencia As String, ByVal ParamArray Valores() As Object) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand(Nsentencia, CoN)
            For i As Integer = 0 To Valores.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Guardando datos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the rows of one query with its values as parameters @p0, @p1, …; an empty table when
    ''' the connection or the query fails.
    ''' </summary>
    Friend Function LeerConParametros(ByVal Nsentencia As String, ByVal ParamArray Valores() As Object) As DataTable
        Dim Tabla As New DataTable
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return Tabla
        Try
            Dim Comando As New MySqlCommand(Nsentencia, CoN)
            For i As Integer = 0 To Valores.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Tabla)
        Catch ex As Exception
        End Try
        CN_Close(CoN)
        Return Tabla
    End Function

    ''' <summary>
    ''' Leaves a line in the audit of changes for every stock movement the screens post: entries
    ''' (tipo 0), exits (2) and production use (5), with the product, the quantity, its unit cost,
    ''' the currency and who made it.
    ''' </summary>
    Friend Sub InformaAlModificarInventario(ByVal Nfecha As String, ByVal Ntipo As Integer, ByVal Ncodigo As String, ByVal Ndescribe As String, ByVal Ncantidad As Double, ByVal Nprecio As Double,
                                            ByVal Ncosto As Double, ByVal NfechaReg As String, ByVal Nhora As String, ByVal Nconcepto As String, ByVal Nusuario As String, ByVal Nequipo As String,
                                            ByVal Nremoto As Boolean, ByVal Nmoneda As Integer)
        Dim Proceso As String = "Entrada"
        If Ntipo = 2 Then Proceso = "Salida"
        If Ntipo = 5 Then Proceso = "Salida a Producción"
        AuditoriadeCambiosMakes("Inventario|" & Proceso & "|" & Nconcepto & ": " & Ncodigo & " " & Ndescribe & ", Cant. " & Ncantidad & ", Costo " & Ncosto & " (" & Nmoneda & "), " & Nfecha & " " & Nhora & ", " & Nusuario)
    End Sub

    ''' <summary>
    ''' Creates the header of a stock adjustment in trajustes, or rewrites it when its number is
    ''' already there. AjustesAll lists trcant as entries and trcosto as exits, and trorigen "2" as
    ''' an incomplete adjustment.
    ''' </summary>
    Friend Function Inst_CrearEditarAjusteAuto(ByVal trasref As Integer, ByVal tras_fecha As String, ByVal trmotivo As String, ByVal trextras As String, ByVal trresponsable As String, ByVal Nusuario As String,
                                               ByVal trorigen As String, ByVal Ntipo As String, ByVal Ndepartamento As String, ByVal trcant As Double, ByVal trcosto As Double, ByVal NtotalEntradas As Double,
                                               ByVal NtotalSalidas As Double, ByVal Nvacio As String, ByVal trequipo As String, ByVal trvacio As String, ByVal Nvacio2 As String, ByVal trst As Integer) As Boolean
        If LeerConParametros("SELECT trasref FROM trajustes WHERE trasref=@p0", trasref).Rows.Count > 0 Then
            Return EjecutarConParametros("UPDATE trajustes SET tras_fecha=@p1,trmotivo=@p2,trextras=@p3,trresponsable=@p4,trorigen=@p5,trcant=@p6,trcosto=@p7,trequipo=@p8,trvacio=@p9,trst=@p10 WHERE trasref=@p0",
                                         trasref, FechaFormatedYMD(tras_fecha), trmotivo, trextras, trresponsable, trorigen, trcant, trcosto, trequipo, trvacio, trst)
        End If
        Return EjecutarConParametros("INSERT INTO trajustes(trasref,tras_fecha,trmotivo,trextras,trresponsable,trorigen,trcant,trcosto,trequipo,trvacio,trst) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)",
                                     trasref, FechaFormatedYMD(tras_fecha), trmotivo, trextras, trresponsable, trorigen, trcant, trcosto, trequipo, trvacio, trst)
    End Function

    ''' <summary>
    ''' Frees every payment of an order and document type the way Inst_Borrar_Pago frees one: the
    ''' rows are blanked with sfree=0 and sidped=0, so new payments reuse them.
    ''' </summary>
    Friend Sub Inst_Borrar_TodoslosPagosVinculadosPedido(ByVal sIDped As Integer, ByVal stipoDocumento As Byte)
        EjecutarConParametros("UPDATE ispagos SET sidped=0,sidvinccpay=0,stipopago=0,smoneda=0,smontoa=0,smontob=0,stcambio=0,sambito=0,sstatuspayme=0,sdebehaber=0,scontar=0,sref='',sdeta='',sdetb='',sphone='',sfree=0,sinborrable=0,stipodoc=0,sidcomplent=0,sidrelation=0 WHERE sidped=@p0 AND stipodoc=@p1",
                              sIDped, stipoDocumento)
    End Sub

    ''' <summary>
    ''' Enters a purchase document in the purchase book (lbcompras), the rows Libros reads back.
    ''' lbtipo is 0 for an invoice, 1 for a credit note and 4 for a debit note; the amounts come
    ''' signed by the caller.
    ''' </summary>
    Friend Function Inst_Add_LibroCompras(ByVal lbref As Integer, ByVal lbfecha As String, ByVal lbfechaa As String, ByVal lbrif As String, ByVal lbnombre As String, ByVal lbnfac As String,
                                          ByVal lbnnc As String, ByVal lbctrl As String, ByVal lbtipo As Integer, ByVal Nvacio As Integer, ByVal lbnafec As String, ByVal lbtotal As Double,
                                          ByVal Nimportado As Double, ByVal lbexento As Double, ByVal lbbase1 As Double, ByVal lbiva1 As Double, ByVal lbbase2 As Double, ByVal lbiva2 As Double,
                                          ByVal lbbase3 As Double, ByVal lbiva3 As Double, ByVal lbvaliv1 As Double, ByVal lbvaliv2 As Double, ByVal lbvaliv3 As Double, ByVal NbaseInafecta As Double,
                                          ByVal NivaInafecto As Double, ByVal Nvacio2 As Double, ByVal Npercibido As Double, ByVal Nigtf As Double, ByVal Nvacio3 As String, ByVal Nvacio4 As String,
                                          ByVal NidCaja As Integer, ByVal lplanilla As String, ByVal lexpediente As String) As Boolean
        If Not IsDate(lbfechaa) Then lbfechaa = lbfecha
        Return EjecutarConParametros("INSERT INTO lbcompras(lbref,lbfecha,lbfechaa,lbrif,lbnombre,lbnfac,lbnnc,lbctrl,lbtipo,lbnafec,lbtotal,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbvaliv1,lbvaliv2,lbvaliv3,lplanilla,lexpediente) " &
                                     "VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22)",
                                     lbref, FechaFormatedYMD(lbfecha), FechaFormatedYMD(lbfechaa), Replace(lbrif, "-", ""), Left(lbnombre, 140), lbnfac, lbnnc, lbctrl, lbtipo, lbnafec, lbtotal, lbexento,
                                     lbbase1, lbiva1, lbbase2, lbiva2, lbbase3, lbiva3, lbvaliv1, lbvaliv2, lbvaliv3, Left(lplanilla, 20), Left(lexpediente, 20))
    End Function

    ''' <summary>
    ''' Raises ("+") or lowers ("-") the petty-cash fund, the vcash columns of the fondocajachican row
    ''' vdecovi=10 that CajaChica shows, one amount per currency (Mone, Monex1, Monex2). With
    ''' Nverificar 1 a fund that would fall below zero is refused.
    ''' </summary>
    Friend Function AddFondoValor(ByVal Nsigno As String, ByVal Monto1 As Double, ByVal Monto2 As Double, ByVal Monto3 As Double, ByVal Nvacio As Double, ByVal Nconcepto As String, ByVal Nverificar As Integer) As Boolean
        If Nsigno <> "-" Then Nsigno = "+"
        Dim Fondo As DataTable = LeerConParametros("SELECT vcash1,vcash2,vcash3 FROM fondocajachican WHERE vdecovi=10")
        If Fondo.Rows.Count = 0 Then
            If EjecutarConParametros("INSERT INTO fondocajachican(vdecovi) VALUES(10)") = False Then Return False
        ElseIf Nverificar = 1 And Nsigno = "-" Then
            If Val(Replace(Fondo.Rows(0).Item("vcash1").ToString, ",", ".")) < Monto1 Or Val(Replace(Fondo.Rows(0).Item("vcash2").ToString, ",", ".")) < Monto2 Or Val(Replace(Fondo.Rows(0).Item("vcash3").ToString, ",", ".")) < Monto3 Then
                MsgBox("¡El fondo de Caja Chica no alcanza para esta disminución!", MsgBoxStyle.Exclamation, "Caja Chica")
                Return False
            End If
        End If
        If EjecutarConParametros("UPDATE fondocajachican SET vcash1=vcash1" & Nsigno & "@p0,vcash2=vcash2" & Nsigno & "@p1,vcash3=vcash3" & Nsigno & "@p2 WHERE vdecovi=10", Monto1, Monto2, Monto3) = False Then Return False
        AuditoriadeCambiosMakes("Caja Chica|" & Nsigno & "|" & Nconcepto)
        ' The month's transactions that CajaChica lists (Servicios\fvcce10_MM-yyyy.hab), a line per currency moved.
        Dim Dia As Date = FechaDelDiaLog()
        Dim Monedas() As String = {Mone.ToString, Monex1.ToString, Monex2.ToString}
        Dim Montos() As Double = {Monto1, Monto2, Monto3}
        For i As Integer = 0 To 2
            If Montos(i) <> 0 Then GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Servicios\fvcce10_" & Format(Dia.Month, "00") & "-" & Dia.Year & ".hab",
                                                               "Ü" & Nsigno & "|" & Format(Dia, "dd/MM/yyyy") & "|" & Nconcepto & "|" & Monedas(i) & "|" & Montos(i) & "|0|" & UsuarioEnMemoriaTemporal)
        Next
        Return True
    End Function

    ''' <summary>
    ''' True when a sales document already carries this control number (ventas.fnfact2, where
    ''' Inst_int_Ventas stores it), so the pre-printed form is not used twice. A failed
    ''' connection or query gives no row at all, and the number then counts as used.
    ''' </summary>
    Friend Function CheckNroControlNoRepeat(ByVal NControl As String) As Boolean
        If Trim(NControl) = "" Then Return False
        Dim Tabla As DataTable = LeerConParametros("SELECT COUNT(*) FROM ventas WHERE fnfact2=@p0", Trim(NControl))
        Return Tabla.Rows.Count = 0 OrElse Val(Tabla.Rows(0).Item(0).ToString) > 0
    End Function
End Module
