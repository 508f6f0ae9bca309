' Brings a company database's schema forward from a stored version number to version 241, all
' inside ActualizarBasedeDatos. The function first warns the user and asks for confirmation when
' Ser_localHost is not localhost. It then takes a backup through MakeAccionBackup and runs a chain
' of version-gated blocks, each applied when localver is below its threshold, so an older database
' passes through every later block in ascending order. The steps are SQL statements sent through
' CrearVarios, column checks through CheckNcampo, table builds through MakeTableDataBaseAll and a
' few migration helpers, and each success adds one to a shared counter. At the end it writes 241
' into fijos, shows the counter and returns True only when at least one step succeeded.
Imports System.Data.Odbc
Imports System.Drawing.Imaging
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports System.Threading
Partial Module Module1

    ''' <summary>
    ''' Takes the schema version currently recorded for the database and returns True when at least
    ''' one step, the final version write included, reported success. Cont1 counts every CrearVarios
    ''' call that returns True and every MakeTableDataBaseAll result above 0. It does not count
    ''' version blocks, so a single block can add several. tempnhold collects short text markers
    ''' that are stored in fijos at the end together with the new version.
    ''' </summary>
    Friend Function ActualizarBasedeDatos(ByVal localver As Integer) As Boolean
        Dim Cont1 As Integer
        Dim RETORNO As Boolean
        Dim tempnhold As String = ""

        ' The caption shows the starting version, for example Versión actual 230. The box is
        ' system-modal, so the user must dismiss it before the update goes on.
        MsgBox("¡Se Realizarán una serie de cambios en la Base de datos, esto tardará un momento y es Recomendable Aplicarla desde el equipo Servidor!", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Versión actual " & localver)
        If Ser_localHost.ToUpper <> "LOCALHOST" Then
            Dim Resmensa As Short = MsgBox("¿Desea continuar con la actualización de la Base de Datos desde este Equipo aunque no es el servidor principal?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualización de Base de Datos")
            ' Answering No ends the whole application through End, before any backup or schema
            ' change. Answering Yes falls through to the backup.
            If Resmensa = MsgBoxResult.No Then
                MsgBox("¡El programa se cerrará!", MsgBoxStyle.Exclamation, "Proceso No Autorizado")
                End
                Exit Function
            End If
        End If

        MessageBox.Show("¡Se realizará una copia de seguridad antes de continuar!", "Modificación de Base de Datos en proceso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' The backup runs before any SQL change. Its name joins RifEmpresa, a fixed label and the
        ' first three characters of the current time with its colons removed: a time rendered as
        ' 14:35:07 becomes 143507 and then 143, so the name ends in ANTES-Actualizar-time-143. The
        ' time text follows the current culture's format, so a 12-hour rendering such as 2:35:07
        ' PM yields 235.
        MakeAccionBackup("", DBGlobal, RifEmpresa.ToString & "ANTES-Actualizar-time-" & Microsoft.VisualBasic.Left(Replace(TimeOfDay, ":", ""), 3))
        ' Like every Sleep in this function, this blocks the calling thread for the whole wait.
        ' The pauses add up to many seconds when an old database runs most blocks.
        Threading.Thread.Sleep(400)

        ' Every block is gated on localver being lower than its threshold, and the thresholds
        ' rise. A database at version 230 therefore runs the blocks for 231 through 241 in order
        ' and skips the earlier ones. Later blocks name columns and tables that earlier blocks add
        ' or rename, so the blocks must keep this order.
        If localver < 218 Then
            ' This pattern repeats throughout: name the table and column, run the ALTER only when
            ' CheckNcampo returns 0 for that pair, then fill NULL rows with a default. The
            ' backfill UPDATE sits inside the same check but does not depend on the ALTER's
            ' result, so it is still sent when the ALTER returns False. Each of the two statements
            ' counts separately.
            Dim tblpro As String = "clientes"
            Dim campopro As String = "camonedaapart"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " TINYINT after ctotconsigna", 1) Then Cont1 += 1
                ' Waits 3000 ms between adding the column and backfilling it. Another 3000 ms
                ' follows a successful backfill.
                Threading.Thread.Sleep(3000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL;", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            ' The customer-debt table is created first. MigrarCuentasporCobrarAnteriores runs only
            ' when that CREATE returns True, and lugarprod is dropped only when the migration also
            ' returns True. A failure at either step leaves lugarprod in place. Of the three
            ' steps, only the drop adds to Cont1.
            If CrearVarios("CREATE TABLE deudacustomerlist(lyo INT AUTO_INCREMENT PRIMARY KEY,lidtipodeuda TINYINT,lidcliente INT,lpedidodoc int,ltipodoc TINYINT,ldocnumber varchar(20),lfecha date,lfechavence date,lmonedeuda TINYINT,ltotaldeuda double,ltotalpagado double,ltasacambio DOUBLE,lstatus TINYINT,lidvendedor INT,lfechapagoultima date,lidcaja TINYINT,loperador VARCHAR(50),lobservaciones VARCHAR(30), lvinculo INT)", 1) Then
                If MigrarCuentasporCobrarAnteriores() Then
                    ' The drop passes 0 as the second argument of CrearVarios, while most calls in
                    ' this function pass 1.
                    If CrearVarios("DROP TABLE lugarprod", 0) Then Cont1 += 1
                End If
            End If
        End If

        If localver < 219 Then
            Dim tblpro As String = "pedidos"
            Dim campopro As String = "jmonedaapart"
            ' The jmonedaapart column added here is the anchor that the jidthird column in the 225
            ' block is placed after.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " TINYINT after jespecie", 1) Then Cont1 += 1
                Threading.Thread.Sleep(3000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
        End If

        If localver < 220 Then
            Dim tblpro As String = "correlos"
            Dim campopro As String = "corre21"
            ' Adds corre21 through corre27 to correlos one at a time. Each ALTER places its column
            ' after the one added just before it, so the sequence has to stay in this order.
            ' Reordered, an AFTER clause would name a column that a database lacking all of them
            ' does not have yet.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre20", 1) Then Cont1 += 1
                ' In these correlos steps the pause after the ALTER is 1000 ms, and the pause
                ' after a successful backfill is 3000 ms.
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "corre22"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre21", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "corre23"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre22", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "corre24"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre23", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "corre25"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre24", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "corre26"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre25", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "corre27"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after corre26", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
        End If

        If localver < 221 Then
            ' The sesions table's CREATE counts when it returns True. MigrarSesiones is called
            ' whatever the CREATE returned, and its result only decides an extra one-second pause;
            ' it never adds to Cont1.
            If CrearVarios("CREATE TABLE sesions(sids INT AUTO_INCREMENT PRIMARY KEY, susuario varchar(30),sestacion varchar(30),sfondo1 double,sfondo2 double,sfondo3 double,sstatus TINYINT,sinicio datetime,sfin datetime,skeep TINYINT)", 1) Then Cont1 += 1
            Threading.Thread.Sleep(1000)
            ' MigrarSesiones runs before any fondocajan column is dropped and before that table is
            ' renamed, so fondocajan is still whole and under its old name while it runs.
            If MigrarSesiones() Then
                Threading.Thread.Sleep(1000)
            End If

            ' Each of the seven DROP statements counts on its own success, so a full run adds
            ' seven here. A DROP that returns False adds nothing, and the next one is still sent.
            If CrearVarios("ALTER TABLE fondocajan DROP nusuario", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            If CrearVarios("ALTER TABLE fondocajan DROP nfondo1", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            If CrearVarios("ALTER TABLE fondocajan DROP nfondo2", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            If CrearVarios("ALTER TABLE fondocajan DROP nfondo3", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            If CrearVarios("ALTER TABLE fondocajan DROP ninicio", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            If CrearVarios("ALTER TABLE fondocajan DROP nfin", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            If CrearVarios("ALTER TABLE fondocajan DROP ncontroles1", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            ' The rename comes after the drops because those statements address the table as
            ' fondocajan. After this step the table is reachable only as stations.
            If CrearVarios("RENAME TABLE fondocajan To stations", 1) Then
                Threading.Thread.Sleep(3000)
                Cont1 += 1
            End If
        End If

        If localver < 222 Then
            ' Widens permisos to 200 characters and keeps the column name, because CHANGE repeats
            ' the old name.
            If CrearVarios("ALTER TABLE usuarios CHANGE permisos permisos VARCHAR(200)", 1) Then Cont1 += 1
        End If
        If localver < 223 Then
            ' A result above 0 from MakeTableDataBaseAll counts as success. Here that success also
            ' appends the marker 01x to tempnhold, which the closing UPDATE writes into
            ' fijos.holddbname.
            If MakeTableDataBaseAll("deudasupplierlist") > 0 Then
                Threading.Thread.Sleep(500)
                tempnhold &= "01x"
                Cont1 += 1
            End If
        End If

        If localver < 224 Then
            ' The four tables preten, pivva, peislr and nauditoria are built one after another.
            ' Each counts separately, and a failure in one does not stop the rest.
            If MakeTableDataBaseAll("preten") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("pivva") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("peislr") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("nauditoria") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            ' Widens password to 64 characters. On success the marker 02x is appended, so a
            ' database that also built deudasupplierlist in the 223 block ends with tempnhold
            ' equal to 01x02x.
            If CrearVarios("ALTER TABLE usuarios CHANGE password password VARCHAR(64)", 1) Then
                Cont1 += 1
                tempnhold &= "02x"
            End If
        End If

        If localver < 225 Then
            ' Each CHANGE renames an old ventas column to a new DOUBLE name. Only when the rename
            ' succeeds is the new column set to 0 on every row, which overwrites the old values.
            ' The zeroing UPDATE itself is not counted.
            If CrearVarios("ALTER TABLE ventas CHANGE fiva4 fbase1t DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fbase1t=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE fvaliv4 fbase2t DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fbase2t=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE fmaster fbase3t DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fbase3t=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE fefe fbase4t DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fbase4t=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE ftr1 fexentot DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fexentot=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE ftasac ftotalthirds DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set ftotalthirds=0", 1)
            End If
            ' fempty1, produced here from ftr2, is renamed again to idnamethirds in the 226 block,
            ' which depends on this step.
            If CrearVarios("ALTER TABLE ventas CHANGE ftr2 fempty1 DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fempty1=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE fotr fempty2 DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fempty2=0", 1)
            End If
            If CrearVarios("ALTER TABLE ventas CHANGE fdetallef fempty3 DOUBLE", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set fempty3=0", 1)
            End If
            ' This changes only the type of fmonid to INT and keeps its name.
            If CrearVarios("ALTER TABLE ventas CHANGE fmonid fmonid INT", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            ' Every fdetallepago value is blanked before the column is changed to VARCHAR(64), so
            ' no old content has to fit the new length. This blanking is sent even when the ALTER
            ' that follows fails. None of these three statements adds to Cont1.
            CrearVarios("update ventas set fdetallepago=''", 1)
            If CrearVarios("ALTER TABLE ventas CHANGE fdetallepago fdetallepago VARCHAR(64)", 1) Then
                Threading.Thread.Sleep(500)
                ' Refills fdetallepago with the SHA-256 hex digest of fpedid, an underscore and
                ' ftotal. MySQL's SHA2 with length 256 returns 64 hex characters, exactly the new
                ' column width. A row with fpedid 15 and ftotal 100 hashes the text 15_100.
                CrearVarios("update ventas set fdetallepago=SHA2(CONCAT(fpedid, '_', ftotal), 256)", 1)
            End If

            ' jidthird is placed after jmonedaapart, which the 219 block added. It then serves as
            ' the anchor for jiditem in the 230 block.
            Dim tblpro As String = "pedidos"
            Dim campopro As String = "jidthird"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after jmonedaapart", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            ' dv_idthirds is placed directly after dv_ndocstyle. The 231 block later inserts
            ' dv_qtypiezas at that same spot.
            tblpro = "docventas"
            campopro = "dv_idthirds"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after dv_ndocstyle", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            ' hisdone goes right after holddbname in fijos, the same row and table the closing
            ' UPDATE writes the markers into.
            tblpro = "fijos"
            campopro = "hisdone"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after holddbname", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
        End If

        If localver < 226 Then
            ' Turns the placeholder fempty1 from the 225 block into idnamethirds of type INT and
            ' zeroes it on every row, but only when the rename succeeds.
            If CrearVarios("ALTER TABLE ventas CHANGE fempty1 idnamethirds INT", 1) Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
                CrearVarios("update ventas set idnamethirds=0", 1)
            End If
        End If
        If localver < 227 Then
            ' CorregirKeysMain receives the host name that was checked at the start. A True result
            ' adds one to Cont1.
            If CorregirKeysMain(Ser_localHost) Then Cont1 += 1
            Threading.Thread.Sleep(500)
        End If
        If localver < 228 Then
            ' Blank fidvende values become 0 first, so the column holds no empty text when it is
            ' changed to int. The same two statements repeat in the 229 block.
            If CrearVarios("UPDATE ventas SET fidvende=0 where fidvende=''", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE ventas CHANGE fidvende fidvende int", 1) Then Cont1 += 1
        End If
        If localver < 229 Then
            ' A database at version 228 runs only this copy of the fidvende conversion. One below
            ' 228 runs both copies, and each successful statement counts, so up to four can be
            ' added.
            If CrearVarios("UPDATE ventas SET fidvende=0 where fidvende=''", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE ventas CHANGE fidvende fidvende int", 1) Then Cont1 += 1

            ' Adds descending BTREE indexes on the ventas order and date columns, and indexes on
            ' docventas, lbcompras, iserial and ispagos. Each index statement counts on its own
            ' success.
            If CrearVarios("ALTER TABLE ventas ADD INDEX inx_fpedid(fpedid DESC) USING BTREE", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE ventas ADD INDEX inx_fdate(fdate DESC) USING BTREE", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE docventas ADD INDEX inx_id(dv_idpedido DESC) USING BTREE;", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE lbcompras ADD INDEX inx_fpedid(lbfecha DESC) USING BTREE", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE iserial ADD INDEX inx_is_code(is_code) USING BTREE", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE ispagos ADD INDEX idx_sidped(sidped) USING BTREE", 1) Then Cont1 += 1
        End If
        If localver < 230 Then
            Dim tblpro As String = "nauditoria"
            Dim campopro As String = "ntime"
            ' ntime is placed after nfecha, and nusuarioguardia after ntime. Both are text
            ' columns, so they are backfilled with an empty string instead of 0.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(10) after nfecha", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "nusuarioguardia"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(30) after ntime", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            ' Indexes nfecha in descending order and builds the costosfijos table. Each counts
            ' separately.
            If CrearVarios("ALTER TABLE nauditoria ADD INDEX idx_nfecha(nfecha DESC) USING BTREE", 1) Then Cont1 += 1
            If MakeTableDataBaseAll("costosfijos") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            tblpro = "pedidos"
            campopro = "jiditem"
            ' jiditem follows jidthird from the 225 block, and jqtypiezas then follows jiditem.
            ' Existing rows get the text NA for jiditem and 0 for jqtypiezas.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(20) after jidthird", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='NA' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "jqtypiezas"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after jiditem", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

        End If
        If localver < 231 Then
            Dim tblpro As String = "docventas"
            Dim campopro As String = "dv_qtypiezas"
            If CheckNcampo(campopro, tblpro) = 0 Then
                ' dv_qtypiezas is placed directly after dv_ndocstyle, the same anchor dv_idthirds
                ' used. MySQL inserts it right behind dv_ndocstyle, which shifts dv_idthirds one
                ' position later.
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after dv_ndocstyle", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            ' The retmcpal table built here has two of its columns repurposed in the 233 block.
            If MakeTableDataBaseAll("retmcpal") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("retpermcpal") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If


        End If
        If localver < 232 Then
            ' Widens ntabaudithas to 150 characters and only then calls ImplementTrigers. If the
            ' ALTER fails, the triggers are skipped. Neither the ALTER nor ImplementTrigers adds
            ' to Cont1.
            If CrearVarios("ALTER TABLE nauditoria CHANGE ntabaudithas ntabaudithas VARCHAR(150)", 1) Then ImplementTrigers()

            Dim tblpro As String = "lista_compras"
            Dim campopro As String = "buyplanilla"
            ' lista_compras gets buyplanilla after buypagoscode, then buyexpediente after it.
            ' lbcompras below gets lplanilla after lgasto, then lexpediente. All four are
            ' backfilled with an empty string.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " varchar(20) after buypagoscode", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyexpediente"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " varchar(20) after buyplanilla", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            tblpro = "lbcompras"
            campopro = "lplanilla"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " varchar(20) after lgasto", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lexpediente"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " varchar(20) after lplanilla", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

        End If
        If localver < 233 Then
            ' Repurposes two retmcpal columns: pecode becomes the 100-character pedir, and peempty
            ' becomes the date column pdateentrega. pdateentrega is the anchor the 235 block uses
            ' for pvinculomcpalid.
            If CrearVarios("ALTER TABLE retmcpal CHANGE pecode pedir VARCHAR(100)", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE retmcpal CHANGE peempty pdateentrega date", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            Dim tblpro As String = "preten"
            Dim campopro As String = "imcplestadodia"
            ' Adds a status column and two date columns to preten, each chained after the previous
            ' one. The two dates are backfilled with fixed date literals instead of being left
            ' NULL.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " tinyint after isrlfecha2", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "imcplfecha1"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " date after imcplestadodia", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='2011-04-15' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "imcplfecha2"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " date after imcplfecha1", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='2011-04-30' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
        End If


        '------------- Groupage
        If localver < 234 Then
            ' The steps on gruposcl run in order. The type change, the backfill before the rename,
            ' the truncation before the narrowing and the final drops each count separately.
            If CrearVarios("ALTER TABLE gruposcl CHANGE gestado gestado INT", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            ' gcontacto is overwritten with the current date on every row before it is renamed to
            ' gdate and typed DATE. The conversion therefore meets only valid dates, and the
            ' former contents are lost.
            If CrearVarios("update gruposcl Set gcontacto=CURDATE()", 1) Then
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE gruposcl CHANGE gcontacto gdate DATE", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            ' Names are cut to their first 100 characters before the column is narrowed to
            ' VARCHAR(100). A 120-character name keeps its first 100, so the ALTER finds no value
            ' longer than the new limit.
            If CrearVarios("update gruposcl Set gnombre=left(gnombre,100)", 1) Then
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE gruposcl CHANGE gnombre gnombre VARCHAR(100)", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE gruposcl DROP grif", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE gruposcl DROP gdireccion", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE gruposcl DROP gtelefono", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE gruposcl DROP gvalor", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
        End If

        If localver < 235 Then
            ' EvaluarErroresEnComprasTable runs before the three reference columns are changed to
            ' INT. Its result is neither checked nor counted, and the 241 block calls it again.
            EvaluarErroresEnComprasTable()

            If CrearVarios("ALTER TABLE lista_compras CHANGE buy_codigo buy_codigo INT", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If
            If CrearVarios("ALTER TABLE lista_gastos CHANGE gref gref INT", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            Else
            End If
            If CrearVarios("ALTER TABLE lbcompras CHANGE lbref lbref INT", 1) Then
                Threading.Thread.Sleep(1000)
                Cont1 += 1
            End If

            Dim tblpro As String = ""
            Dim campopro As String = ""
            tblpro = "lista_compras"
            campopro = "buyb1"
            ' Adds the eight amount columns buyb1 through buyiva3 to lista_compras as one chain.
            ' The first follows buyexpediente from the 232 block, and each later one names the
            ' column just added, so reordering them would break the AFTER clauses on a database
            ' that lacks them. Each ALTER is followed by a 2000 ms pause.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyexpediente", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyb2"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyb1", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyb3"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyb2", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyb4"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyb3", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buybex"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyb4", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyiva1"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buybex", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyiva2"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyiva1", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "buyiva3"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after buyiva2", 1) Then Cont1 += 1
                Threading.Thread.Sleep(2000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            '--------------- Columnas para vincular los registros de este documento en los libros de compras, ventas o gastos
            tblpro = "pivva"
            campopro = "pvinculoivaid"
            ' Each of pivva, peislr and retmcpal gets an INT link column after its own anchor:
            ' piempty, peempty and pdateentrega. The 237 block chains pctrldig after each of these
            ' new columns.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after piempty", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            tblpro = "peislr"
            campopro = "pvinculoislrid"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after peempty", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            tblpro = "retmcpal"
            campopro = "pvinculomcpalid"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after pdateentrega", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            ' Builds paysmain, paysinvoice and expedienteimport. The 236 block adds columns to
            ' expedienteimport, so it relies on this step.
            If MakeTableDataBaseAll("paysmain") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("paysinvoice") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("expedienteimport") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If

        End If

        If localver < 236 Then
            ' paysmain and paysinvoice are requested again here. A database at version 235 builds
            ' them only in this block, while one below 235 makes both calls. Each call counts only
            ' when MakeTableDataBaseAll returns above 0.
            If MakeTableDataBaseAll("paysmain") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If
            If MakeTableDataBaseAll("paysinvoice") > 0 Then
                Threading.Thread.Sleep(500)
                Cont1 += 1
            End If

            Dim tblpro As String = ""
            Dim campopro As String = ""
            tblpro = "expedienteimport"
            campopro = "lcliente"
            If CheckNcampo(campopro, tblpro) = 0 Then
                ' The expedienteimport columns do not form a single chain. lcliente follows
                ' lvaciob, lvaluador, lbultos and lotros each follow the column before,
                ' lobservacionesb follows lobservaciones, and lvalorcif and lvalorfob come after
                ' lotros. BOOL columns are backfilled with false, text columns with an empty
                ' string and numbers with 0.
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " BOOL after lvaciob", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=false where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lvaluador"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(30) after lcliente", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lbultos"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after lvaluador", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lotros"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " TINYINT after lbultos", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lobservacionesb"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(70) after lobservaciones", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lvalorcif"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after lotros", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "lvalorfob"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after lvalorcif", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

        End If
        If localver < 237 Then


            Dim tblpro As String = ""
            Dim campopro As String = ""
            tblpro = "pivva"
            campopro = "pctrldig"
            ' Adds the same column name, pctrldig, to three tables. Each goes after the link
            ' column the 235 block gave that table, so it depends on that block.
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(20) after pvinculoivaid", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            tblpro = "peislr"
            campopro = "pctrldig"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(20) after pvinculoislrid", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            tblpro = "retmcpal"
            campopro = "pctrldig"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " VARCHAR(20) after pvinculomcpalid", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "='' where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
        End If
        If localver < 238 Then
            Dim tblpro As String = ""
            Dim campopro As String = ""
            tblpro = "servicios"
            campopro = "sthirdcheck"
            If CheckNcampo(campopro, tblpro) = 0 Then
                ' sthirdcheck is a BOOL placed after stasac and backfilled with false. sthirdid is
                ' an INT that follows it and starts at 0.
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " BOOL after stasac", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=false where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "sthirdid"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " INT after sthirdcheck", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            ' Adds two descending BTREE indexes to moveproducts, one on mcode and one on mdate.
            ' Each counts separately.
            If CrearVarios("ALTER TABLE moveproducts ADD INDEX inx_mcode(mcode DESC) USING BTREE", 1) Then Cont1 += 1
            If CrearVarios("ALTER TABLE moveproducts ADD INDEX inx_mdate(mdate DESC) USING BTREE", 1) Then Cont1 += 1
        End If

        If localver < 239 Then
            Dim tblpro As String = "peislr"
            Dim campopro As String = "petotglobal"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after pctrldig", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                ' petotglobal is backfilled from petotope on the same row, so existing records
                ' start with the two values equal. pesustraendo, added after it, starts at 0.
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=petotope where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
            campopro = "pesustraendo"
            If CheckNcampo(campopro, tblpro) = 0 Then
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " DOUBLE after petotglobal", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=0 where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If
        End If
        ' This block is gated on the module-level TimeOutMainSql instead of a fixed number, so
        ' whether it runs depends on that value at the time of the call. It widens pubicaplace to
        ' 20 characters and builds inproducts.
        If localver < TimeOutMainSql Then
            If CrearVarios("ALTER TABLE productos CHANGE pubicaplace pubicaplace VARCHAR(20)", 1) Then Cont1 += 1
            If MakeTableDataBaseAll("inproducts") > 0 Then Cont1 += 1
        End If
        If localver < 241 Then
            Dim tblpro As String = "fmediospagos"
            Dim campopro As String = "mautopago"
            If CheckNcampo(campopro, tblpro) = 0 Then
                ' mautopago is a BOOL placed after mpemiteorecibe and backfilled with false.
                If CrearVarios("ALTER TABLE " & tblpro & " ADD " & campopro & " BOOL after mpemiteorecibe", 1) Then Cont1 += 1
                Threading.Thread.Sleep(1000)
                If CrearVarios("UPDATE " & tblpro & " SET " & campopro & "=false where " & campopro & " Is NULL", 1) Then
                    Threading.Thread.Sleep(3000)
                    Cont1 += 1
                End If
            End If

            ' EvaluarErroresEnComprasTable runs a second time, after the schema steps of this
            ' block. As in the 235 block, its result is ignored.
            EvaluarErroresEnComprasTable()

        End If

        Dim ExtraSQL As String = ""
        ' holddbname is added to the SET list only when tempnhold holds markers. With both markers
        ' the statement reads UPDATE fijos SET hdbmysqlversion ='241',holddbname='01x02x' where
        ' hdecov=10. With no markers that part is left out, and the column keeps its current
        ' value.
        If tempnhold <> "" Then ExtraSQL = ",holddbname='" & tempnhold & "'"
        ' The version write targets only the fijos row where hdecov is 10. It is sent whether or
        ' not the earlier steps succeeded, and it passes 0 as the second argument.
        If CrearVarios("UPDATE fijos SET hdbmysqlversion ='" & 241 & "'" & ExtraSQL & " where hdecov=10", 0) Then
            Threading.Thread.Sleep(500)
            Cont1 += 1
        End If
        ' The version write itself adds to Cont1. A database at 241 or later, where no gated block
        ' runs, still gets True back when that UPDATE succeeds, after the warning, the backup and
        ' this message. False comes back, with no message, only when no step at all reported
        ' success.
        If Cont1 > 0 Then
            MsgBox("¡Base de Datos actualizada (" & Cont1 & ")!", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Vers. " & 241)
            RETORNO = True
        Else
            RETORNO = False
        End If
        Return RETORNO
    End Function


End Module
