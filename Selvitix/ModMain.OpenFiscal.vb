Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Form code of the inventory statistics (ReporteDeInventario...): 0, 5 and 9 add the line,
    ''' brand and commission columns. Nothing sets another value yet, so the full columns are used.
    ''' </summary>
    Friend LocalDefaultFormCod As Integer = 0

    ''' <summary>
    ''' Reads the fiscal printer options that Conffiscal saves in RutaLocal\Center\PF.ini: one line
    ''' "#0|f1|f2|f3|f4|f5|f6|codigo|f7|f8|0|0", each flag 1 when checked. Without the file the
    ''' options keep their values.
    ''' </summary>
    Friend Sub OpenFiscalIconf()
        Dim LArch As String = RutaLocal.ToString & "Center\PF.ini"
        If My.Computer.FileSystem.FileExists(LArch) = False Then Exit Sub
        Dim nFiled As Short = FreeFile()
        Dim Linea As String = ""
        Try
            FileOpen(nFiled, LArch, OpenMode.Input)
            If Not EOF(nFiled) Then Linea = LineInput(nFiled)
            FileClose(nFiled)
        Catch ex As Exception
            FileClose(nFiled)
            Errores_locales(Err.Number, ex.Message, "Leyendo configuración de impresora fiscal")
            Exit Sub
        End Try
        Dim b() As String = Split(Linea, "|")
        If UBound(b) < 9 Then Exit Sub
        Fis1 = (Val(b(1)) = 1)
        Fis2 = (Val(b(2)) = 1)
        Fis3 = (Val(b(3)) = 1)
        Fis4 = (Val(b(4)) = 1)
        Fis5 = (Val(b(5)) = 1)
        Fis6 = (Val(b(6)) = 1)
        CodPartfis = CShort(Val(b(7)))
        Fis7 = (Val(b(8)) = 1)
        Fis8 = (Val(b(9)) = 1)
    End Sub

    ''' <summary>
    ''' True when the order already has payments of this document type in ispagos, so an empty
    ''' order with payments is not taken again as a free one.
    ''' </summary>
    Friend Function VerificarSiexisteMediodePagoPrevio(ByVal Npedido As Integer, ByVal stipoDocumento As Byte) As Boolean
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Comando As New MySqlCommand("select count(*) from ispagos where sidped=@sidped and stipodoc=@stipodoc", CoN)
        Comando.Parameters.AddWithValue("@sidped", Npedido)
        Comando.Parameters.AddWithValue("@stipodoc", stipoDocumento)
        Try
            Dim Cuantos As Integer = CInt(Comando.ExecuteScalar())
            CN_Close(CoN)
            Return Cuantos > 0
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Verificando pagos del pedido " & Npedido)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Token "01" of fijos.holddbname: purchases not fully paid (buy_total above buy_pagado) that
    ''' have no payable yet become rows of deudasupplierlist, as compraspro creates them.
    ''' </summary>
    Friend Sub MigrarCuentasxPagarAnteriores()
        CrearVarios("INSERT INTO deudasupplierlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidreferencia,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) " &
                    "SELECT 1,buy_idprov,0,buy_tipo,LEFT(buy_numerof,20),buy_fecha,buy_fechavence,buy_moneda,buy_total,buy_pagado,buy_tasacambio,0,buy_codigo,buy_fecha,0,LEFT(buy_usuario,50),LEFT(CONCAT('Compra Doc Nro.',buy_numerof),30),0 " &
                    "FROM lista_compras WHERE buy_total>buy_pagado AND buy_codigo NOT IN (SELECT lidreferencia FROM deudasupplierlist)", 0)
    End Sub

    ''' <summary>
    ''' Drops the company database (code 26 of the advanced functions).
    ''' </summary>
    Friend Function Dkill_dBase(ByVal Nbase As String) As Boolean
        Return CrearVarios("DROP DATABASE `" & Replace(Nbase, "`", "") & "`", 1)
    End Function

    ''' <summary>
    ''' Stores one line of a sold document in docventas, the inverse of the reading in ModMain.6
    ''' (grid column by column). Dates go as dates, every value as a parameter.
    ''' </summary>
    Friend Function Inst_Add_ProdVentas(ByVal dv_idpedido As Integer, ByVal dv_code As String, ByVal dv_ref As String, ByVal dv_qty As Double, ByVal dv_details As String, ByVal dv_priceunit As Double,
                                        ByVal dv_taxid As Integer, ByVal dv_medida As Integer, ByVal dv_garantia As String, ByVal dv_extras As String, ByVal dv_iddeparta As Integer, ByVal dv_idsupdep As Integer,
                                        ByVal dv_seriales As String, ByVal dv_costo As Double, ByVal dv_obliga As Double, ByVal dv_cce As Double, ByVal dv_vencelote As Date, ByVal dv_ubica As Double,
                                        ByVal dv_dctos As Double, ByVal dv_comision As Double, ByVal dv_lotes As String, ByVal dv_fechalote As Date, ByVal dv_talla As Double, ByVal dv_color As Double,
                                        ByVal dv_empaque As String, ByVal dv_qtyemp As Double, ByVal dv_utcode As String, ByVal dv_taxvalue As Double, ByVal dv_msellers As Double, ByVal dv_thirds As Double,
                                        ByVal dv_devueltos As Double, ByVal dv_dateseals As Date, ByVal dv_litros As Double, ByVal dv_grados As Double, ByVal dv_especie As String, ByVal dv_idthirds As Integer,
                                        ByVal dv_freenow As Integer, ByVal dv_globaldesc As Double, ByVal dv_tasac1 As Double, ByVal dv_ndocstyle As Byte, ByVal dv_qtypiezas As Double) As Boolean
        Dim Valores As Object() = {dv_code, dv_details, dv_medida, dv_iddeparta, dv_idsupdep, dv_qty, dv_dateseals, dv_freenow, dv_cce, dv_idpedido, dv_idthirds, dv_qtypiezas, dv_priceunit, dv_taxid,
                                   dv_taxvalue, dv_costo, dv_dctos, dv_globaldesc, dv_tasac1, dv_ndocstyle, dv_utcode, dv_garantia, dv_extras, dv_seriales, dv_obliga, dv_vencelote, dv_ubica,
                                   dv_comision, dv_lotes, dv_fechalote, dv_talla, dv_color, dv_empaque, dv_qtyemp, dv_msellers, dv_thirds, dv_ref, dv_devueltos, dv_litros, dv_grados, dv_especie}
        Dim Campos As String = "dv_code,dv_details,dv_medida,dv_iddeparta,dv_idsupdep,dv_qty,dv_dateseals,dv_freenow,dv_cce,dv_idpedido,dv_idthirds,dv_qtypiezas,dv_priceunit,dv_taxid," &
                               "dv_taxvalue,dv_costo,dv_dctos,dv_globaldesc,dv_tasac1,dv_ndocstyle,dv_utcode,dv_garantia,dv_extras,dv_seriales,dv_obliga,dv_vencelote,dv_ubica," &
                               "dv_comision,dv_lotes,dv_fechalote,dv_talla,dv_color,dv_empaque,dv_qtyemp,dv_msellers,dv_thirds,dv_ref,dv_devueltos,dv_litros,dv_grados,dv_especie"
        Dim Marcas As String = "@p0"
        For i As Integer = 1 To Valores.Length - 1
            Marcas &= ",@p" & i
        Next
        Return EjecutarConParametros("INSERT INTO docventas(" & Campos & ") VALUES(" & Marcas & ")", Valores)
    End Function

    Friend Function Get_StrucForCreateClientes(ByVal Nrif As String) As String
        Return InsertDesdeFilaLocal("clientes", "crif", Nrif)
    End Function

    Friend Function Get_StrucForCreateProveedores(ByVal Nrif As String) As String
        Return InsertDesdeFilaLocal("proveedores", "srif", Nrif)
    End Function

    Friend Function Get_StrucForCreateServicios(ByVal Ncodigo As String) As String
        Return InsertDesdeFilaLocal("servicios", "scode", Ncodigo)
    End Function
End Module
