Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.Common

Partial Module ModMain

    Public Function ReturnImage(ByVal icode As String, ByVal rutaca As String, ByVal eformat As String) As Image
        Try
            If My.Computer.FileSystem.FileExists(rutaca & icode & eformat) Then
                ' The image reads from its own copy of the bytes, so the file is not held open.
                ReturnImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(rutaca & icode & eformat)))
            Else
                ReturnImage = Nothing
            End If
        Catch ex As Exception
            ReturnImage = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads an encrypted file in the company's Ventas folder. If the file is absent, the sub
    ''' returns at once and nothing changes. Every line is decrypted, but only the last one survives
    ''' the loop. That line is split on tabs into field 0, a date; field 1, an unlock key; and field
    ''' 2, a contact text shown to the user. If the date is later than today nothing happens;
    ''' otherwise the sales, cash, search and report menus are hidden until the matching key is
    ''' typed.
    ''' </summary>
    Friend Sub Cobremos()
        Dim Disk_file_n1 As String = RutaMain.ToString & EmpFolder & "Ventas\fxm2124.cts"

        If My.Computer.FileSystem.FileExists(Disk_file_n1) = False Then Exit Sub
        Try
            ' Uses file number 1, like LeerInicio and the other readers in this module, so it must
            ' not run while another routine holds file 1 open.
            FileOpen(1, Disk_file_n1, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Dim MyDecrypr As New Correo
            Dim temp As String = ""
            Do Until EOF(1)
                temp = MyDecrypr.DesEncriptarCadena(LineInput(1))
            Loop

            Dim elemento4(4) As String

            elemento4 = Split(temp, vbTab)
            FileClose(1)
            ' The stored date goes through EformatTime before CDate. A date equal to today already
            ' counts as expired, because only a strictly later date skips the lock.
            If CDate(EformatTime(elemento4(0))) > Today.Date Then
            Else
                Main.mnuventas.Visible = False
                Main.mnucaja.Visible = False
                Main.mnubuscarT.Visible = False
                Main.mnureportes.Visible = False
                MsgBox("¡Su programa ha sido bloqueado por falta de pago!" & vbCrLf & "Comuniquese con: " & vbCrLf & elemento4(2), MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.Question, "Licencia Bloqueda por pago")
                Dim ent As String = InputBox("¡Introduzca su clave de desbloqueo!", "Programa Bloqueado por falta de pago")
                ' The comparison ignores case, so "abc" matches "ABC". On a match the file is
                ' deleted, so later calls return at the first check.
                If ent.ToUpper = elemento4(1).ToUpper Then
                    Main.mnuventas.Visible = True
                    Main.mnucaja.Visible = True
                    Main.mnubuscarT.Visible = True
                    Main.mnureportes.Visible = True
                    MsgBox("¡Programa desbloqueado satisfactoriamente!", MsgBoxStyle.SystemModal + MsgBoxStyle.Information, "Programa Desbloqueado")
                    My.Computer.FileSystem.DeleteFile(Disk_file_n1)
                Else
                    ' After a wrong key the four menus stay hidden, and Set_CerrarPuertos receives
                    ' the invoice printer name held in ImpFact.
                    MsgBox("¡Comuniquese con " & elemento4(2) & "!", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.Question, "Bloqueado por falta de pago")
                    Dim Mydes As New Fiscales
                    Mydes.Set_CerrarPuertos(ImpFact.ToString)
                End If
            End If
        Catch ex As Exception
            ' Any error, such as a line with fewer than three tab fields, lands here. The menus
            ' keep whatever visibility they had reached before the error.
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line of the form "Sin Procesar&lt;TAB&gt;eLineup" to Update\&lt;sss1&gt;.sls
    ''' under RutaMain. The folder is created first, and Append mode creates the file when it is
    ''' missing. On error the message goes to Errores_locales and the result is False.
    ''' </summary>
    Friend Function Save_RETENCIÓN_line(ByVal sss1 As String, ByVal eLineup As String) As Boolean
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & "Update\") = False Then My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & "Update\")
        Try
            FileOpen(1, RutaMain.ToString & "Update\" & sss1 & ".sls", OpenMode.Append, OpenAccess.Default, OpenShare.Default)
            PrintLine(1, "Sin Procesar" & vbTab & eLineup)
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Relación")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Strips accents and removes punctuation in a fixed order. The "*" characters are removed
    ''' before the last step adds one, so "TOTAL" ends up as "T*TAL". For example, "¡Niño: TOTAL!"
    ''' becomes "Nino T*TAL". Replace compares case-sensitively here, so "Total" stays unchanged.
    ''' </summary>
    Friend Function ReemP(ByVal CaracterStr As String) As String
        ReemP = Replace(CaracterStr, "Ñ", "N")
        ReemP = Replace(ReemP, "Û", "U")
        ReemP = Replace(ReemP, "Á", "A")
        ReemP = Replace(ReemP, "É", "E")
        ReemP = Replace(ReemP, "Í", "I")
        ReemP = Replace(ReemP, "Ó", "O")
        ReemP = Replace(ReemP, "Ú", "U")
        ReemP = Replace(ReemP, "ñ", "n")
        ReemP = Replace(ReemP, "ú", "u")
        ReemP = Replace(ReemP, "á", "a")
        ReemP = Replace(ReemP, "é", "e")
        ReemP = Replace(ReemP, "í", "i")
        ReemP = Replace(ReemP, "ó", "o")
        ReemP = Replace(ReemP, "ú", "u")
        ReemP = Replace(ReemP, "´", "")
        ReemP = Replace(ReemP, vbTab, "")
        ReemP = Replace(ReemP, "ª", ".")
        ReemP = Replace(ReemP, "º", ".")
        ReemP = Replace(ReemP, "¬", "")
        ReemP = Replace(ReemP, "'", "")
        ReemP = Replace(ReemP, Chr(34), "")
        ReemP = Replace(ReemP, "*", "")
        ReemP = Replace(ReemP, "¡", "")
        ReemP = Replace(ReemP, "!", "")
        ReemP = Replace(ReemP, "¿", "")
        ReemP = Replace(ReemP, "?", "")
        ReemP = Replace(ReemP, "°", "")
        ReemP = Replace(ReemP, "\", "")
        ReemP = Replace(ReemP, ":", "")
        ReemP = Replace(ReemP, "|", "")
        ReemP = Replace(ReemP, "<", "")
        ReemP = Replace(ReemP, ">", "")
        ReemP = Replace(ReemP, "TOTAL", "T*TAL")
    End Function

    ''' <summary>
    ''' Returns chip unchanged when CDate accepts it. If CDate or the numeric reading of its parts
    ''' throws, the catch swaps the first two fields. For example, "25/12/2024" becomes "12/25/2024"
    ''' when the current culture rejects it.
    ''' </summary>
    Friend Function EformatTime(ByVal chip As String) As String
        Try
            Dim chp As Date = CDate(chip)
            If CStr(chp.Day).Length = 1 Or CStr(chp.Month).Length = 1 Then
                ' When the parsed day or month has one digit, chip is replaced by the date's text
                ' in the current culture before the month/day comparison below.
                chip = CDate(chip)
            End If
            If CDbl(Strings.Left(chip, 2)) = chp.Month And CDbl(Mid(chip, 4, 2)) = chp.Day Then
                EformatTime = chip
            Else
                chp = CDate("30/12/2011")
                EformatTime = chip
            End If
        Catch ex As Exception
            EformatTime = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)
        End Try
    End Function

    ''' <summary>
    ''' Clears the country globals and refills them from the record that
    ''' Dev_Data_Integrated_Countries returns for CodigoCountryMain, which is 862 by default. It
    ''' then checks the Windows date and number formats.
    ''' </summary>
    Friend Sub PrepararFormatosdePaises()
        MoneSimb.Length = 0
        IDpais.Length = 0
        IVApais.Length = 0
        DocSTR.Length = 0
        ClienteSTR.Length = 0
        PalabraBase.Length = 0
        NombrePais.Length = 0

        Dim MynewClass As New Prod_listados
        Dim OpcionesCountrySTR As DataCountryIntegred = MynewClass.Dev_Data_Integrated_Countries(CodigoCountryMain)
        MyCodeCountry = CShort(Val(OpcionesCountrySTR.codigoNumPaisSTR))
        MoneSimb.Append(OpcionesCountrySTR.monedaSimboloCortoPaisSTR)
        IDpais.Append(OpcionesCountrySTR.nombreIdentificaPaisRifNitSTR)
        IVApais.Append(OpcionesCountrySTR.nombreIMpuestoSTR)
        DocSTR.Append(OpcionesCountrySTR.tituloInviceDocSTR)
        ClienteSTR.Append(OpcionesCountrySTR.nombreClienteSTR)
        PalabraBase.Append(OpcionesCountrySTR.nombreBaseTaxSTR)
        NombrePais.Append(OpcionesCountrySTR.nombrPaisSTR)

        Dim Incor As Short = 0
        Dim fecha111800 As Date
        fecha111800 = CDate("01/01/2020")
        ' The first three characters of 01/01/2020 as text, with "/" and "-" turned into "*". The
        ' result "1*1" means the short date prints without leading zeros, as in "1/1/2020".
        Dim fechatrust As String = Replace(Replace(Strings.Left(CStr(fecha111800), 3), "/", "*"), "-", "*")
        Dim fcc As Short = 0

        ' Today's date text must be 10 characters long, and the first three parts split on "/" or
        ' "-" must be numeric. Each failure adds one to fcc.
        Dim longitudFecha As Short = CShort(CStr(Today.Date).Length)
        If longitudFecha <> 10 Then
            fcc = CShort(fcc + 1)
        End If

        Dim fechaD As String = Replace(Replace(CStr(Today.Date), "/", "*"), "-", "*")
        Dim seFreccionDB() As String = Split(fechaD, "*")
        If UBound(seFreccionDB) > 1 Then
            If IsNumeric(seFreccionDB(0)) = False Then
                fcc = CShort(fcc + 1)
            End If
            If IsNumeric(seFreccionDB(1)) = False Then
                fcc = CShort(fcc + 1)
            End If
            If IsNumeric(seFreccionDB(2)) = False Then
                fcc = CShort(fcc + 1)
            End If
        End If

        ' The suggested format is "MM/dd/yyyy" only when the country record names it; otherwise
        ' the message shows "dd/MM/yyyy".
        If fechatrust = "1*1" Or fcc > 0 Then
            Dim letrasDate As String = "dd/MM/yyyy"
            If OpcionesCountrySTR.fechaIncorrectaFormatSTR = "MM/dd/yyyy" Then
                letrasDate = "MM/dd/yyyy"
            End If
            MsgBox("¡La configuración Regional del Sistema Operativo es incorrecto, La fecha debe estar en Formato (" & letrasDate & ")", MsgBoxStyle.Critical, "Configuración Regional de Fecha")
            MsgBox("¡Ingrese en Panel de Control - Region - Opciones adicionales de fecha hora y región... - Cambiar formatos de fecha... - Configuración adicional - Fecha (Escriba el formato " & letrasDate & ", luego Aplique los cambios)", MsgBoxStyle.Information, "Pasos para cambiar el formato de fecha y hora")
            Incor = CShort(Incor + 1)
        End If
        If OpcionesCountrySTR.montoValorFormatoIncorrectoSTR = "1500,15" Then
            ' Val always reads "." as the decimal point, so the value is 1500.15. CStr then prints
            ' it with the system separator, which gives "1500,15" only on a comma-decimal system.
            If CStr(Val("1500.15")) <> "1500,15" Then
                MsgBox("¡La configuración Regional del programa es inadecuada, el Separador decimal debe ser (,) y el de miles (.)", MsgBoxStyle.Critical, "Configuración Regional (" & NombrePais.ToString & ")")
                Incor = CShort(Incor + 1)
            End If
        ElseIf OpcionesCountrySTR.montoValorFormatoIncorrectoSTR = "1500.15" Then

        End If

        ' If any check above failed, End closes the program after the messages. eDec is assigned
        ' only when every check passes.
        If Incor > 0 Then
            MsgBox("¡El programa se cerrará, por favor solucione el problema e inicie el sistema nuevamente!", MsgBoxStyle.Exclamation, "Debe solucionar el conflicto")
            End
        End If
        eDec = OpcionesCountrySTR.decimalesconPunto
    End Sub

    ''' <summary>
    ''' Returns the character code of the decimal separator: 46 for "." when eDec is set, otherwise
    ''' 44 for ",".
    ''' </summary>
    Friend Function Cambiadecimales(ByVal di1 As String) As Short
        If eDec = True Then
            Cambiadecimales = 46
        Else
            Cambiadecimales = 44
        End If
    End Function

    ''' <summary>
    ''' Swaps one separator for the other according to eDec. For example, "1500,15" becomes
    ''' "1500.15" when eDec is True.
    ''' </summary>
    Friend Function Reemplazardecimales(ByVal montolon As String) As String
        If eDec = True Then
            Reemplazardecimales = Replace(montolon, ",", ".")
        Else
            Reemplazardecimales = Replace(montolon, ".", ",")
        End If
    End Function

    ''' <summary>
    ''' Returns True when chip parses and its characters 1–2 and 4–5 equal the parsed month and day,
    ''' and when "12/28/2011" also parses. Together these hold only under a month-first culture. For
    ''' example, "03/05/2024" gives True under MM/dd and False under dd/MM. Any exception from the
    ''' outer block returns True.
    ''' </summary>
    Friend Function EF_fechas(ByVal chip As String) As Boolean
        Try
            Dim chp As Date = CDate(chip)
            If CDbl(Strings.Left(chip, 2)) = chp.Month And CDbl(Mid(chip, 4, 2)) = chp.Day Then
                Try
                    chp = CDate("12/28/2011")
                Catch
                    Return False
                End Try
                Return True
            Else
                chp = CDate("30/12/2011")
                Return False
            End If
        Catch ex As Exception
            Dim snd As String = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Keeps only the last line of Data\_&lt;elcodigo&gt;.dat, with "{" removed. It then appends
    ''' each non-empty "#"-separated serial from linga and rewrites the file as that single line.
    ''' For example, stored "A1#B2#" plus linga "C3##D4" gives "A1#B2#C3#D4#". If the file is
    ''' unreadable, only the new serials are written. Blank or whitespace-only linga returns at
    ''' once.
    ''' </summary>
    Friend Sub DevolverSeriales(ByVal linga As String, ByVal elcodigo As String)
        If Trim(linga) = Nothing Then Exit Sub
        Dim seriles() As String
        Dim i1 As Integer
        Dim dm As New Text.StringBuilder
        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\_" & elcodigo & ".dat", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Do Until EOF(1)
                dm.Length = 0
                dm.Append(Replace(LineInput(1), "{", ""))
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
        seriles = Split(linga, "#")
        For i1 = LBound(seriles) To UBound(seriles)
            If seriles(i1) <> "" Then dm.Append(seriles(i1) & "#")
        Next i1
        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\_" & elcodigo & ".dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, dm.ToString)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Adds por_montoA when chr1 is "+" and subtracts it otherwise, using the shared CoN,
    ''' MyCommand, MyAdapter and MyData. The column is ciafavor1 when av1 is 1, ciafavor2 when av1
    ''' is 2, and ciafavor for any other value. GIdorif 1 matches cid by Val(bfind); otherwise the
    ''' match is on crif with "-" and "." removed. A failed connection returns False.
    ''' </summary>
    Friend Function Saldo_AfavorClientes(bfind As String, por_montoA As Double, av1 As Short, chr1 As String, GIdorif As Short) As Boolean
        If bfind = "" Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim qlimeta As String = " where replace(replace(crif,'-',''),'.','') ='" & Replace(Replace(Replace(bfind, "-", ""), "'", ""), "\", "") & "'"
        If GIdorif = 1 Then qlimeta = " where cid=" & Val(bfind)
        Dim FinSQL As String = "ciafavor"
        If av1 = 1 Then
            FinSQL = "ciafavor1"
        ElseIf av1 = 2 Then
            FinSQL = "ciafavor2"
        End If
        MyCommand.CommandText = "select " & FinSQL & " FROM clientes" & qlimeta
        MyAdapter.SelectCommand = MyCommand
        Dim mRes As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            CN_Close(CoN)
            Dim Cia_favor As Double = 0
            If MyData.Rows.Count > 0 Then
                ' The stored text goes through Reemplazardecimales before CDbl; for example,
                ' "150.5" becomes "150,5" when eDec is False.
                If IsNumeric(MyData.Rows(0)(FinSQL).ToString) Then Cia_favor = CDbl(Reemplazardecimales(MyData.Rows(0)(FinSQL).ToString))

                If chr1 = "+" Then
                    Cia_favor = Cia_favor + por_montoA
                Else
                    Cia_favor = Cia_favor - por_montoA
                End If

                ' Only the first row is read, but the UPDATE uses the same where clause. For
                ' example, a stored 100 with chr1 "-" and por_montoA 30 writes 70. When no row
                ' matches, the result is False.
                mRes = CrearVarios("Update clientes Set " & FinSQL & "=" & PrepararMontosDBLparaDB(CStr(Cia_favor)) & qlimeta, 0)
            End If
            Return mRes
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Repeats the customer-balance logic against proveedores: the column is ssaldob when av1 is 1,
    ''' ssaldoc when av1 is 2, and ssaldoa otherwise. The match is on sproid when GIdorif is 1, or
    ''' on srif otherwise. The stored text goes to CDbl without Reemplazardecimales.
    ''' </summary>
    Friend Function Saldo_Proveedores(bfind As String, por_montoA As Double, av1 As Short, chr1 As String, GIdorif As Short) As Boolean
        If bfind = "" Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim qlimeta As String = " where replace(replace(srif,'-',''),'.','') ='" & Replace(Replace(Replace(bfind, "-", ""), "'", ""), "\", "") & "'"
        If GIdorif = 1 Then qlimeta = " where sproid=" & Val(bfind)

        Dim FinSQL As String = "ssaldoa"
        If av1 = 1 Then
            FinSQL = "ssaldob"
        ElseIf av1 = 2 Then
            FinSQL = "ssaldoc"
        End If

        MyCommand.CommandText = "select " & FinSQL & " FROM proveedores" & qlimeta
        MyAdapter.SelectCommand = MyCommand
        Dim mRes As Boolean = False
        Try
            MyAdapter.Fill(MyData)
            Dim saldoPOR_p As Double = 0
            If MyData.Rows.Count > 0 Then
                If IsNumeric(MyData.Rows(0)(FinSQL).ToString) Then saldoPOR_p = CDbl(MyData.Rows(0)(FinSQL).ToString)
                mRes = True
            End If
            CN_Close(CoN)
            If mRes = True Then
                If chr1 = "+" Then
                    saldoPOR_p = saldoPOR_p + por_montoA
                Else
                    saldoPOR_p = saldoPOR_p - por_montoA
                End If
                mRes = CrearVarios("Update proveedores Set " & FinSQL & "=" & PrepararMontosDBLparaDB(CStr(saldoPOR_p)) & qlimeta, 0)
            End If
            Return mRes
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Module
