' Looks up an employee by ID in the MySQL `employes` table and loads the record into the form. It
' then loads that employee's payment history from a tab-separated text file into the `dbhis` grid.
' A separate routine fills the `dbsueldoslist` grid with salary profiles from `emprofile`. Another
' appends one history line per paid receipt to the same file that is read back. The database
' methods share the form-level `MyCommand`, `MyAdapter`, `MyData` and the connection `CoN`, which
' `ConectaLe` opens and `CN_Close` closes on each exit path. Both file routines use file number 1.
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.IO
Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty ID returns the default False without touching the form. Otherwise dots and dashes
    ''' are stripped first, so "J-12.345" is searched as "J12345".
    ''' </summary>
    Function FindEmploy(ByVal bfind As String) As Boolean
        If bfind = "" Then
            Exit Function
        End If
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        ' The form is cleared and its icons disabled before connecting, so a failed or missing
        ' lookup leaves empty fields rather than the previous employee.
        Call Iconosact(False)
        Call Lclear()
        tlnuevoemp.Enabled = True
        Call BloquearPanelesdeRecibo(False)
        ' If the connection cannot be opened, the method returns False with the form already
        ' cleared.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            FindEmploy = False
            Exit Function
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from employes where emrif = @emrif;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@emrif", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Only the first matching row is used. With no match, the connection is closed here
            ' because this branch exits before the shared close below.
            If MyData.Rows.Count = 0 Then
                Call CN_Close(CoN)
                lblestado.Text = ("Empleado No Encontrado")
                FindEmploy = False
                Exit Function
            Else
                lblestado.Text = ("Empleado Encontrado")
                cmbperiodo.Text = MyData.Rows(0).Item("emperiod").ToString
                txtperiodoAntes.Text = MyData.Rows(0).Item("emperi1").ToString
                ' `Val` turns a null or non-numeric value into 0 instead of throwing.
                TXTPERIODITO.Text = Val(MyData.Rows(0).Item("emince").ToString)
                txtfecini.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("emfechainicio").ToString)
                txtFechaPeriA.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("emfechaotra").ToString) 'last periodof date
                txtFechaUltpago.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("emfechacobro").ToString) 'last pay date
                txtfechapresta.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("emfechafalta").ToString)
                TXTFECHAVACACION.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("emfechavacaciones").ToString)

                txtquincena.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emotro").ToString), DecTot, 0)
                txtsueldo.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emsueldobase").ToString), DecTot, 0)
                txtdeuda.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emdeudaactual").ToString), DecTot, 0)
                txtultimopagoS.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emafavor").ToString), DecTot, 0)
                ' `CDbl` throws on text it cannot parse. The Catch then closes the connection and
                ' returns False, leaving the fields filled so far in place.
                txtdiasfaltados.Text = CDbl(Reemplazardecimales(MyData.Rows(0).Item("emotros").ToString))
                txtHorasDescon.Text = CDbl(Reemplazardecimales(MyData.Rows(0).Item("emcostodiario").ToString))

                ' The stored number becomes the checkbox state: 0 is unchecked, 1 checked and 2
                ' indeterminate.
                chkprv1.CheckState = Val(MyData.Rows(0).Item("emdiastrabaj").ToString)
                chkprv2.CheckState = Val(MyData.Rows(0).Item("emdiasextra").ToString)
                chkprv3.CheckState = Val(MyData.Rows(0).Item("emdiasdeuda").ToString)
                chkdivide.CheckState = Val(MyData.Rows(0).Item("emdiasfalse").ToString)
                chkprv4.CheckState = Val(MyData.Rows(0).Item("emseguro").ToString)
                chkprv5.CheckState = Val(MyData.Rows(0).Item("emseguro1").ToString)
                chkprv9.CheckState = Val(MyData.Rows(0).Item("emince1").ToString)
                txtislr.Text = CDbl(Reemplazardecimales(MyData.Rows(0).Item("emrec").ToString))
                txtacumulamonth.Text = CDbl(Reemplazardecimales(MyData.Rows(0).Item("emrec1").ToString))
                txtnombre.Text = MyData.Rows(0).Item("emnombre").ToString
                txtrif.Text = MyData.Rows(0).Item("emrif").ToString
                txtdir.Text = MyData.Rows(0).Item("emdir").ToString
                txttel.Text = MyData.Rows(0).Item("emtelefono").ToString
                txtcorreo.Text = MyData.Rows(0).Item("emcorreo").ToString
                txtobserva.Text = MyData.Rows(0).Item("emobserva").ToString
                cmbsueldo.Text = MyData.Rows(0).Item("emsueldotxt").ToString
            End If
            Call CN_Close(CoN)
            lblestado.Text = ("Empleado Encontrado")
            ' The history file key comes from the ID just loaded into `txtrif`, not from the
            ' search text. `AbrirHistoricodePagoEmpleados` strips its dots and dashes again before
            ' building the file name.
            Call AbrirHistoricodePagoEmpleados(txtrif.Text)
            Call ClearReciboE()
            Call Iconosact(True)
            FindEmploy = True
        Catch myerror As Exception
            Call CN_Close(CoN)
            FindEmploy = False
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds the profile grid's columns on every call, then adds one row per `emprofile` record
    ''' in ascending `emprid` order. It returns True only when at least one row was added. A failed
    ''' connection exits with the default False, leaving headers but no rows.
    ''' </summary>
    Private Function Listar_Perfiles() As Boolean
        Dim numdesem As Integer
        dbsueldoslist.Columns.Clear()
        dbsueldoslist.Rows.Clear()

        dbsueldoslist.Columns.Add("0", "#")
        dbsueldoslist.Columns.Add("1", "Detalle")
        dbsueldoslist.Columns.Add("2", "T. Mensual " & Mone.ToString)
        dbsueldoslist.Columns.Add("3", "Dias x Semana")
        dbsueldoslist.Columns.Add("4", "Horas x día")
        dbsueldoslist.Columns.Add("5", "Bono diario A " & Mone.ToString)
        dbsueldoslist.Columns.Add("6", "Bono diario B " & Mone.ToString)
        dbsueldoslist.Columns.Add("7", "Costo x día " & Mone.ToString)
        dbsueldoslist.Columns.Add("8", "Costo x hora " & Mone.ToString)
        dbsueldoslist.Columns.Add("9", "Horas x semana")
        dbsueldoslist.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbsueldoslist.Columns(0).Width = 30
        dbsueldoslist.Columns(1).Width = 180
        dbsueldoslist.Columns(3).Width = 100
        dbsueldoslist.Columns(4).Width = 100
        dbsueldoslist.Columns(5).Width = 100
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If


        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from emprofile order by emprid asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dbsueldoslist.Rows.Clear()
            numdesem = 0
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' Values are placed positionally, so their order must follow the column order
                    ' built above. Money fields go through `Reemplazardecimales` and `My_Formati`
                    ' with `DecTot` decimals.
                    dbsueldoslist.Rows.Add(MyData.Rows(i).Item("emprid").ToString,
                                           MyData.Rows(i).Item("emprdet").ToString.ToUpper,
                                           My_Formati(Reemplazardecimales(MyData.Rows(i).Item("emprtotals").ToString), DecTot, 1),
                                           Val(MyData.Rows(i).Item("emprdiasxsemanas").ToString),
                                           Val(MyData.Rows(i).Item("emprhorasxdia").ToString),
                                           My_Formati(Reemplazardecimales(MyData.Rows(i).Item("emprbono1").ToString), DecTot, 1),
                                           My_Formati(Reemplazardecimales(MyData.Rows(i).Item("emprbono2").ToString), DecTot, 1),
                                           My_Formati(Reemplazardecimales(MyData.Rows(i).Item("emprbono3").ToString), DecTot, 1),
                                           Val(MyData.Rows(i).Item("emprcount").ToString))
                    numdesem = numdesem + 1
                Next
            End If
            ' Shows the number of profiles listed, which is 0 when the table is empty.
            lbltotalsueldosre.Text = numdesem
            Call CN_Close(CoN)

            If numdesem > 0 Then
                Listar_Perfiles = True
                Exit Function
            End If
            Listar_Perfiles = False
        Catch myerror As Exception
            Call CN_Close(CoN)
            Listar_Perfiles = False
        End Try

        Exit Function

    End Function
    ''' <summary>
    ''' Rebuilds the history grid and fills one row per line of the employee's `.emi` file. A
    ''' missing file exits with the default False and an empty grid.
    ''' </summary>
    Private Function AbrirHistoricodePagoEmpleados(bfind As String) As Boolean
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        dbhis.Columns.Clear()
        dbhis.Columns.Add("0", "Fecha")
        dbhis.Columns.Add("1", "Periodo")
        dbhis.Columns.Add("2", "T. Cargos " & Mone.ToString)
        dbhis.Columns.Add("3", "T. Deducciones " & Mone.ToString)
        dbhis.Columns.Add("4", "T. Pagado " & Mone.ToString)
        dbhis.Columns.Add("5", "Recibo #")
        dbhis.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhis.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhis.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhis.Columns(0).Width = 100
        dbhis.Columns(1).Width = 200
        dbhis.Rows.Clear()
        Dim lados() As String
        Dim myfile As String

        ' With ID "J12345", the name ends in `Cuentas\Employs\EMP_J12345l.emi` under `RutaMain`
        ' and `EmpFolder`.
        myfile = RutaMain.ToString & EmpFolder & "Cuentas\Employs\" & "EMP_" & bfind & "l.emi"
        If My.Computer.FileSystem.FileExists(myfile) = False Then
            Exit Function
        End If

        Try
            FileOpen(1, myfile, OpenMode.Input)
            Do While Not EOF(1)
                ReDim lados(9)
                ' A trailing tab is appended before splitting on tabs. A line with fewer than six
                ' fields still makes the indexing below throw; the Catch then returns False,
                ' keeping the rows added so far.
                lados = Split(LineInput(1) & Chr(9), Chr(9))
                dbhis.Rows.Add(lados(0), lados(1), lados(2), lados(3), lados(4), lados(5))
            Loop
            AbrirHistoricodePagoEmpleados = True
        Catch ex As Exception
            FileClose(1)
            AbrirHistoricodePagoEmpleados = False
        Finally
            ' Finally closes file 1 on both the normal and the error path, so the next
            ' `FileOpen(1, ...)` can reuse the number.
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Appends one payment record as a single line: date, period, charges, deductions, amount paid
    ''' and receipt number, separated by tabs. This is the field order the reader maps to the Fecha
    ''' through Recibo # columns. The ID is not stripped here, so callers must pass it already
    ''' without dots or dashes for the line to reach the file the reader opens.
    ''' </summary>
    Function HistoricoDePagosEmpleadoss(ByVal bfind As String, nrecibo As Integer, lafecha As String, elperiodo As String, tcargos As Double, tdeduc As Double, totpagado As Double) As Boolean
        Dim logdir As String = RutaMain.ToString & EmpFolder & "Cuentas\Employs\" 'directorio
        ' The folder is created if needed, so the first payment for any employee can create the
        ' file through Append mode.
        If My.Computer.FileSystem.DirectoryExists(logdir) = False Then
            My.Computer.FileSystem.CreateDirectory(logdir)
        End If
        'fin de verificación
        Dim myfile As String
        myfile = RutaMain.ToString & EmpFolder & "Cuentas\Employs\" & "EMP_" & bfind & "l.emi"
        ' An empty ID returns False before anything is written, although the folder may already
        ' have been created.
        If bfind = "" Then
            HistoricoDePagosEmpleadoss = False
            Exit Function
        End If
        Try
            FileOpen(1, myfile, OpenMode.Append)
            ' The `Double` values are turned into text with the current culture. Under a
            ' comma-decimal culture, 1234.5 is written as "1234,5", and the reader shows it
            ' unchanged.
            PrintLine(1, lafecha & "" & Chr(9) & elperiodo & Chr(9) & tcargos & Chr(9) & tdeduc & Chr(9) & totpagado & Chr(9) & nrecibo)
            FileClose(1)
            HistoricoDePagosEmpleadoss = True
            Exit Function
        Catch ex As Exception
            FileClose(1)
            HistoricoDePagosEmpleadoss = False
            Exit Function
        Finally
            FileClose(1)
        End Try
    End Function
End Class
