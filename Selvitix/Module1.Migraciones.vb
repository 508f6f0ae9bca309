Imports MySql.Data.MySqlClient

Partial Module Module1

    ''' <summary>
    ''' Version 218: the credit sales not fully collected (ftotal above fcobros) become rows of the
    ''' new deudacustomerlist, so the receivables kept before it are not lost.
    ''' </summary>
    Friend Function MigrarCuentasporCobrarAnteriores() As Boolean
        Return CrearVarios("INSERT INTO deudacustomerlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) " &
                           "SELECT 1,fclienteid,fpedid,1,LEFT(fnumero,20),fdate,fdate,0,ftotal,fcobros,1,0,fidvende,fdate,0,LEFT(fuser,50),'Migrado',0 FROM ventas WHERE fcondicion='CREDITO' AND ftotal>fcobros", 1)
    End Function

    ''' <summary>
    ''' Version 227: the one-row tables and the code tables get the primary keys the program reads
    ''' them by, where a key is missing. True when every table has its key.
    ''' </summary>
    Friend Function CorregirKeysMain(ByVal Nserver As String) As Boolean
        Dim Claves(,) As String = {{"fijos", "hdecov"}, {"dailydat", "ddecovi"}, {"otrmoney", "vdecov"}, {"productos", "pcode"}, {"servicios", "scode"}}
        Dim Todo As Boolean = True
        For i As Integer = 0 To Claves.GetUpperBound(0)
            If Not ConectaLe(Nserver, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
            Dim Comando As New MySqlCommand("select count(*) from information_schema.TABLE_CONSTRAINTS where TABLE_SCHEMA=@base and TABLE_NAME=@tabla and CONSTRAINT_TYPE='PRIMARY KEY'", CoN)
            Comando.Parameters.AddWithValue("@base", DBGlobal)
            Comando.Parameters.AddWithValue("@tabla", Claves(i, 0))
            Dim Tiene As Integer = 0
            Try
                Tiene = CInt(Comando.ExecuteScalar())
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                Errores_locales(Err.Number, ex.Message, "Verificando clave de " & Claves(i, 0))
                Return False
            End Try
            If Tiene = 0 Then
                If Not CrearVarios("ALTER TABLE " & Claves(i, 0) & " ADD PRIMARY KEY(" & Claves(i, 1) & ")", 1) Then Todo = False
            End If
        Next
        Return Todo
    End Function

    ''' <summary>
    ''' Version 232: deleting sales or purchase documents leaves a line in nauditoria (date, time,
    ''' database user, table, rows, what was deleted), which the formal duties audit lists.
    ''' </summary>
    Friend Sub ImplementTrigers()
        CrearVarios("DROP TRIGGER IF EXISTS audit_del_ventas", 0)
        CrearVarios("CREATE TRIGGER audit_del_ventas AFTER DELETE ON ventas FOR EACH ROW INSERT INTO nauditoria(nfecha,ntime,nusuarioguardia,ntabla,nregistros,ntabaudithas) VALUES(CURDATE(),CURTIME(),LEFT(USER(),30),'ventas',1,LEFT(CONCAT('Eliminado ',OLD.ftipo,' ',OLD.fnumero,' Pedido ',OLD.fpedid),150))", 1)
        CrearVarios("DROP TRIGGER IF EXISTS audit_del_compras", 0)
        CrearVarios("CREATE TRIGGER audit_del_compras AFTER DELETE ON lista_compras FOR EACH ROW INSERT INTO nauditoria(nfecha,ntime,nusuarioguardia,ntabla,nregistros,ntabaudithas) VALUES(CURDATE(),CURTIME(),LEFT(USER(),30),'lista_compras',1,LEFT(CONCAT('Eliminada compra ',OLD.buy_numerof,' ',OLD.buy_provnombre),150))", 1)
    End Sub
End Module
