' Manages the lots of one product in a grid. LOADED receives the product's code, name, required
' quantity and currency, then SeachLotes reads its rows from the Lotes table into fifteen columns:
' lot number, expiry date, price, eleven location quantities and their total. Clicking a row
' copies it into the editor fields through LaAccion, New and Edit unlock those fields, and Save
' checks the quantities before an INSERT or UPDATE and a grid reload. sumalo keeps lblmaxexiste
' equal to the edited lot's quantity sum and SumarLotes keeps lbltodos equal to the grid total;
' Save and FormClosing compare both against lblquanty. Database calls share the MyData, MyCommand,
' MyAdapter and CoN objects declared outside this class.
Imports MySql.Data.MySqlClient
Public Class LotesFull
    ''' <summary>
    ''' Save mode flag: 0 means the fields describe a new lot and Save inserts; 1 means Edit was
    ''' pressed and Save updates the row whose lot number is held in txtlote.Tag.
    ''' </summary>
    Private loedita As Short
    ''' <summary>
    ''' Grid index of the row last loaded by LaAccion; Edit removes exactly this row from the grid.
    ''' </summary>
    Private slrow As Integer
    ''' <summary>
    ''' Currency code passed to LOADED, used for the price column header and, when originalmone is
    ''' False, for price conversion.
    ''' </summary>
    Private nmonedalocal As Short
    ''' <summary>
    ''' Starts False and is set to True only by LOADED; while True, SeachLotes shows stored prices
    ''' unconverted under the product's own currency.
    ''' </summary>
    Private originalmone As Boolean = False

    ''' <summary>
    ''' Two checks run before the form may close: the per-location sums must match the invent form,
    ''' then the grid total in lbltodos must reach lblquanty. With lblquanty 50 and lots totalling
    ''' 40 the close is cancelled; at 50 or more the form disposes itself.
    ''' </summary>
    Private Sub Lotes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' TotalLotesHere shows its own list of mismatches first, so a failed distribution check
        ' produces two messages.
        If TotalLotesHere() = False Then
            MsgBox("¡La distribución de las existencias en los depositos no coincide con el inventario!", MsgBoxStyle.Exclamation, "Existencias mal distribuidas en las ubicaciones")
            e.Cancel = True
            Exit Sub
        End If
        If CDbl(lbltodos.Text) < CDbl(lblquanty.Text) Then
            MsgBox("¡Debe crear el total de exitencias en lotes debe ser Igual a " & lblquanty.Text & "!", MsgBoxStyle.Exclamation, "Cantidades minimas")
            e.Cancel = True
        Else
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Only the header labels are coloured here; the lot data arrives later through LOADED.
    ''' </summary>
    Private Sub Lotes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblnlote.BackColor = MyColorDordaBex
        lblidfull.BackColor = MyColorDordaBex
    End Sub

    ''' <summary>
    ''' Switches the editor between viewing and editing: with True the lot, date and price boxes are
    ''' enabled and the eleven quantity boxes become writable; with False the first three are
    ''' disabled and the quantity boxes read-only.
    ''' </summary>
    Private Sub Locked(truep As Boolean)
        txtlote.Enabled = truep
        txtdate.Enabled = truep
        txtpreciolote.Enabled = truep
        ' Flips the flag so the ReadOnly assignments below get the opposite of the Enabled value.
        If truep Then truep = False Else truep = True
        txtexistencia.ReadOnly = truep
        txtdeposito1.ReadOnly = truep
        txtdeposito2.ReadOnly = truep
        txtdeposito3.ReadOnly = truep
        txtdeposito4.ReadOnly = truep
        txtdeposito5.ReadOnly = truep
        txtdeposito6.ReadOnly = truep
        txtdeposito7.ReadOnly = truep
        txtdeposito8.ReadOnly = truep
        txtdeposito9.ReadOnly = truep
        txtdeposito10.ReadOnly = truep
    End Sub

    ''' <summary>
    ''' Empties the editor for a new lot; the date falls back to the text shown on the Main form,
    ''' which must parse as a date or CDate throws.
    ''' </summary>
    Private Sub LocalClear()
        txtlote.Text = ""
        txtdate.Value = CDate(Main.LblFecaja.Text)
        txtpreciolote.Text = 0
        txtexistencia.Text = ""
        txtdeposito1.Text = ""
        txtdeposito2.Text = ""
        txtdeposito3.Text = ""
        txtdeposito4.Text = ""
        txtdeposito5.Text = ""
        txtdeposito6.Text = ""
        txtdeposito7.Text = ""
        txtdeposito8.Text = ""
        txtdeposito9.Text = ""
        txtdeposito10.Text = ""
        ' With every quantity box blank, sumalo sets lblmaxexiste to 0.
        sumalo()
    End Sub

    ''' <summary>
    ''' Entry point for callers: stores the product code, name, required quantity, currency and
    ''' lubica, enables New, then loads the lots; returns True only when the query succeeded and at
    ''' least one lot row was read.
    ''' </summary>
    Friend Function LOADED(ci As Short, idlote As String, Nlote As String, quanty As Double, nmoneda As Integer, lubica As Short) As Boolean
        lblnlote.Text = Nlote
        lblidfull.Text = idlote
        ' lblquanty becomes the ceiling checked by Save and the floor checked when the form
        ' closes.
        lblquanty.Text = quanty
        nmonedalocal = nmoneda
        lblubica.Text = lubica
        ' Set before SeachLotes runs, so the grid shows prices as stored, without conversion.
        originalmone = True
        btnnuevo.Enabled = True
        sumalo()
        If SeachLotes(idlote) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the grid for product code bfind: columns are recreated, rows read from Lotes, and
    ''' lbllotes and lbltodos recalculated. Returns True when rows were found, and False when there
    ''' are none, the connection fails or the query throws; the connection is closed on both the
    ''' success and error paths.
    ''' </summary>
    Private Function SeachLotes(bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim moneprice As String = DevMonedaSTR(nmonedalocal)
        ' Without the flag set by LOADED, the price header uses the application-wide currency
        ' instead.
        If originalmone = False Then moneprice = Mone.ToString 'Is Global Moneda All DordaBex App
        ' Columns are rebuilt on every call, so repeated reloads from Save, Cancel and Delete keep
        ' exactly fifteen columns.
        dblote.Columns.Clear()
        dblote.Columns.Add(0, "Nro. Lote")
        dblote.Columns.Add(1, "Fecha")
        dblote.Columns.Add(2, "Precio " & moneprice)
        dblote.Columns.Add(3, "Exis. Local")

        dblote.Columns.Add(4, "Exis. Dep. 1")
        dblote.Columns.Add(5, "Exis. Dep. 2")
        dblote.Columns.Add(6, "Exis. Dep. 3")
        dblote.Columns.Add(7, "Exis. Dep. 4")
        dblote.Columns.Add(8, "Exis. Dep. 5")
        dblote.Columns.Add(9, "Exis. Dep. 6")
        dblote.Columns.Add(10, "Exis. Dep. 7")
        dblote.Columns.Add(11, "Exis. Dep. 8")
        dblote.Columns.Add(12, "Exis. Dep. 9")
        dblote.Columns.Add(13, "Exis. Dep. 10")

        ' Column 14 holds each lot's total over the eleven location columns; SumarLotes and
        ' LaAccion read cells by index, so the column order must not change.
        dblote.Columns.Add(14, "Total Exis.")
        dblote.Columns(0).Width = 145

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The product code is escaped with MySqlHelper.EscapeString before it is placed inside the
        ' quoted literal.
        Dim sql As String = "Select * from Lotes where lpcode ='" & MySqlHelper.EscapeString(bfind) & "';"
        MyCommand.CommandText = sql
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim aexist As Boolean = False
            dblote.Rows.Clear()
            ' Counters are reset before filling so a product with no lots shows zero.
            lbllotes.Text = 0
            lbltodos.Text = 0
            If MyData.Rows.Count > 0 Then
                Dim x As Integer
                For x = 0 To MyData.Rows.Count - 1
                    ' Stored prices pass through Reemplazardecimales before CDbl; every quantity
                    ' below goes through the same step.
                    Dim elprice As Double = CDbl(Reemplazardecimales(MyData.Rows(x).Item("lpprecio").ToString))
                    ' Conversion happens only when originalmone is False, using the exchange value
                    ' looked up for nmonedalocal.
                    If originalmone = False Then elprice = PriceInDifMoneyUPS(elprice, DevMonedaValorcambioInternaDBL(DevMonedaSTR(nmonedalocal)))

                    ' Sum of the local quantity and the ten deposit quantities; 4 local plus 6 in
                    ' deposit 2 and zeros elsewhere gives 10 in column 14.
                    Dim latotal As Double = CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste3").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste4").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste5").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste6").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste7").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste8").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste9").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(x).Item("lexiste10").ToString))
                    ' Cells are added in column order 0 to 14 to match the headers above; the
                    ' price is formatted with DecTot decimals.
                    dblote.Rows.Add(MyData.Rows(x).Item("lpcombo").ToString, FechaFormatedCustomFromYMD(MyData.Rows(x).Item("lpvence").ToString), My_Formati(elprice, DecTot, 1), Reemplazardecimales(MyData.Rows(x).Item("lexiste").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste1").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste2").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste3").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste4").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste5").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste6").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste7").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste8").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste9").ToString), Reemplazardecimales(MyData.Rows(x).Item("lexiste10").ToString), latotal)
                Next
                lbllotes.Text = dblote.RowCount
                aexist = True
            End If

            CN_Close(CoN)
            ' Runs after the rows are loaded, so lbltodos reflects exactly what was just read.
            SumarLotes()
            Return aexist
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds each location column (3 to 13) over all lot rows and compares every sum with the
    ''' matching text box on the invent form, reporting all mismatches in one message. Two lots with
    ''' 5 and 3 local units give 8; if invent shows 10, that line is listed, total becomes 1 and the
    ''' result is False.
    ''' </summary>
    Private Function TotalLotesHere() As Boolean
        ' Nothing converts to False for a Boolean, so an empty grid counts as a mismatch without
        ' the comparison message.
        If dblote.RowCount = 0 Then Return Nothing
        Dim x As Integer
        ' Only indexes 0 to 10 are filled, one per location.
        Dim proveninv(12) As Double
        For x = 0 To dblote.Rows.Count - 1
            proveninv(0) += CDbl(dblote.Item(3, x).Value)
            proveninv(1) += CDbl(dblote.Item(4, x).Value)
            proveninv(2) += CDbl(dblote.Item(5, x).Value)
            proveninv(3) += CDbl(dblote.Item(6, x).Value)
            proveninv(4) += CDbl(dblote.Item(7, x).Value)
            proveninv(5) += CDbl(dblote.Item(8, x).Value)
            proveninv(6) += CDbl(dblote.Item(9, x).Value)
            proveninv(7) += CDbl(dblote.Item(10, x).Value)
            proveninv(8) += CDbl(dblote.Item(11, x).Value)
            proveninv(9) += CDbl(dblote.Item(12, x).Value)
            proveninv(10) += CDbl(dblote.Item(13, x).Value)
        Next

        Dim glinventario As Boolean = True
        Dim total As Short = 0
        Dim erres As String = ""
        ' Its return value is ignored here; the comparisons below read invent's text boxes after
        ' this call.
        invent.HaveChagenProduct()
        ' Exact Double equality is used, so the inventory text must parse to precisely the summed
        ' lot quantity.
        If proveninv(0) <> CDbl(invent.txtexistencia.Text) Then
            erres += "Existencia Local en Lotes=" & proveninv(0).ToString & " En Inventario=" & invent.txtexistencia.Text & vbCrLf
            total += 1
        End If
        If proveninv(1) <> CDbl(invent.txtdeposito1.Text) Then
            erres += "Deposito 1 en Lotes=" & proveninv(1).ToString & " En Inventario=" & invent.txtdeposito1.Text & vbCrLf
            total += 1
        End If
        If proveninv(2) <> CDbl(invent.txtdeposito2.Text) Then
            erres += "Deposito 2 en Lotes=" & proveninv(2).ToString & " En Inventario=" & invent.txtdeposito2.Text & vbCrLf
            total += 1
        End If
        If proveninv(3) <> CDbl(invent.txtdeposito3.Text) Then
            erres += "Deposito 3 en Lotes=" & proveninv(3).ToString & " En Inventario=" & invent.txtdeposito3.Text & vbCrLf
            total += 1
        End If
        If proveninv(4) <> CDbl(invent.txtdeposito4.Text) Then
            erres += "Deposito 4 en Lotes=" & proveninv(4).ToString & " En Inventario=" & invent.txtdeposito4.Text & vbCrLf
            total += 1
        End If
        If proveninv(5) <> CDbl(invent.txtdeposito5.Text) Then
            erres += "Deposito 5 en Lotes=" & proveninv(5).ToString & " En Inventario=" & invent.txtdeposito5.Text & vbCrLf
            total += 1
        End If
        If proveninv(6) <> CDbl(invent.txtdeposito6.Text) Then
            erres += "Deposito 6 en Lotes=" & proveninv(6).ToString & " En Inventario=" & invent.txtdeposito6.Text & vbCrLf
            total += 1
        End If
        If proveninv(7) <> CDbl(invent.txtdeposito7.Text) Then
            erres += "Deposito 7 en Lotes=" & proveninv(7).ToString & " En Inventario=" & invent.txtdeposito7.Text & vbCrLf
            total += 1
        End If
        If proveninv(8) <> CDbl(invent.txtdeposito8.Text) Then
            erres += "Deposito 8 en Lotes=" & proveninv(8).ToString & " En Inventario=" & invent.txtdeposito8.Text & vbCrLf
            total += 1
        End If
        If proveninv(9) <> CDbl(invent.txtdeposito9.Text) Then
            erres += "Deposito 9 en Lotes=" & proveninv(9).ToString & " En Inventario=" & invent.txtdeposito9.Text & vbCrLf
            total += 1
        End If
        If proveninv(10) <> CDbl(invent.txtdeposito10.Text) Then
            erres += "Deposito 10 en Lotes=" & proveninv(10).ToString & " En Inventario=" & invent.txtdeposito10.Text & vbCrLf
            total += 1
        End If

        ' A single message lists every failing location, and total supplies the count shown in its
        ' title.
        If total > 0 Then
            MsgBox("Error al comparar las existencias" & vbCrLf & erres, vbExclamation, "Encontrados " & CStr(total) & " errores en comparación")
            glinventario = False
        End If
        Return glinventario
    End Function

    ''' <summary>
    ''' Sets lbltodos to the sum of column 14 over all grid rows, or 0 when the grid is empty; Edit
    ''' calls it after removing the edited row so that lot is not counted twice at Save.
    ''' </summary>
    Private Sub SumarLotes()
        lbltodos.Text = 0
        If dblote.RowCount = 0 Then Exit Sub
        Dim sumaexis As Double = Nothing
        Dim x As Integer
        For x = 0 To dblote.Rows.Count - 1
            sumaexis = sumaexis + CDbl(dblote.Item(14, x).Value)
        Next
        lbltodos.Text = sumaexis
    End Sub

    ''' <summary>
    ''' Checks whether lot number nlote1 already exists for product bfind; any connection or query
    ''' failure returns False, which Save treats as no duplicate.
    ''' </summary>
    Private Function aValidarLote(bfind As String, nlote1 As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim sql1 As String = "Select lpcombo from Lotes where lpcode ='" & MySqlHelper.EscapeString(bfind) & "' and lpcombo ='" & MySqlHelper.EscapeString(nlote1) & "';"
        MyCommand.CommandText = sql1
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim flagp As Boolean = False
            If MyData.Rows.Count > 0 Then flagp = True
            CN_Close(CoN)
            Return flagp
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Starts a new lot: loedita 0 makes Save insert, the grid is disabled so the selection cannot
    ''' change mid-entry, and only Cancel and Save stay active.
    ''' </summary>
    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        loedita = 0
        LocalClear()
        Locked(True)
        dblote.Enabled = False
        cmdcancel.Enabled = True
        cmdsalvar.Enabled = True
        btnedit.Enabled = False
        btnkill.Enabled = False
        btnnuevo.Enabled = False
        txtlote.Focus()
    End Sub
    ''' <summary>
    ''' Leaves either mode and reloads from the database, which also restores a row that Edit
    ''' removed from the grid.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        loedita = 0
        LocalClear()
        Locked(False)
        dblote.Enabled = True
        cmdcancel.Enabled = False
        cmdsalvar.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        btnnuevo.Enabled = True
        SeachLotes(lblidfull.Text)
    End Sub

    ''' <summary>
    ''' Validates the editor, checks for inventory changes made meanwhile, enforces the quantity
    ''' ceiling, rejects duplicate lot numbers, then inserts or updates and returns the form to view
    ''' mode.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        If txtlote.Text = "" Then
            MsgBox("¡Falta el Número de Lote!", vbExclamation, "Datos Incompletos")
            txtlote.Focus()
            Exit Sub
        End If
        If IsNumeric(txtpreciolote.Text) = False Then
            MsgBox("¡No hay ningún Precio de venta Especificado!", vbExclamation, "Datos Incompletos")
            txtpreciolote.Focus()
            Exit Sub
        End If
        ' lblmaxexiste is the live sum kept by sumalo; a lot with zero units in every location is
        ' refused.
        If CDbl(lblmaxexiste.Text) = 0 Then
            MsgBox("¡No hay Cantidades de existencia asignada!", vbExclamation, "Datos Incompletos")
            txtexistencia.Focus()
            Exit Sub
        End If
        ' Blank or non-numeric quantity boxes become 0 so the CDbl calls in the SQL below receive
        ' numbers.
        If IsNumeric(txtexistencia.Text) = False Then txtexistencia.Text = 0
        If IsNumeric(txtdeposito1.Text) = False Then txtdeposito1.Text = 0
        If IsNumeric(txtdeposito2.Text) = False Then txtdeposito2.Text = 0
        If IsNumeric(txtdeposito3.Text) = False Then txtdeposito3.Text = 0
        If IsNumeric(txtdeposito4.Text) = False Then txtdeposito4.Text = 0
        If IsNumeric(txtdeposito5.Text) = False Then txtdeposito5.Text = 0
        If IsNumeric(txtdeposito6.Text) = False Then txtdeposito6.Text = 0
        If IsNumeric(txtdeposito7.Text) = False Then txtdeposito7.Text = 0
        If IsNumeric(txtdeposito8.Text) = False Then txtdeposito8.Text = 0
        If IsNumeric(txtdeposito9.Text) = False Then txtdeposito9.Text = 0
        If IsNumeric(txtdeposito10.Text) = False Then txtdeposito10.Text = 0

        ' When the product changed meanwhile, answering No closes the form without saving; Yes
        ' carries on with the values entered.
        If invent.HaveChagenProduct() Then
            MsgBox("¡Las Existencias del Producto a modificar han Cambiado antes de aplicar este cambio!", vbExclamation, "Existencias Modificadas")
            Dim respuesta As Short = MsgBox("¿Desea continuar de todas formas?", vbQuestion + vbYesNo, "Existencias cambiadas")
            If respuesta = vbNo Then
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If
        End If

        ' lbltodos excludes the lot being edited because Edit removed its row, so this adds the
        ' new figures to the other lots only. With lblquanty 100 and other lots at 70, a lot of 30
        ' passes (100 is not above 100) and a lot of 31 is refused.
        If CDbl(lblmaxexiste.Text) + CDbl(lbltodos.Text) > CDbl(lblquanty.Text) Then
            MsgBox("¡No puede agregar cantidades superiores a las previamente especificadas en el Producto = " & lblquanty.Text & "!", vbExclamation, "Cantidades incorrectas")
        Else
            ' The duplicate check runs for new lots and for lots whose number was changed.
            If loedita = 0 OrElse Not String.Equals(txtlote.Text, CStr(txtlote.Tag), StringComparison.OrdinalIgnoreCase) Then
                ' A duplicate stops the save but leaves the form in edit mode so the number can be
                ' corrected.
                If aValidarLote(lblidfull.Text, txtlote.Text) Then
                    MsgBox("¡Ya existe ese numero de Lote vinculado a este Producto!", MsgBoxStyle.Information, "Lote Duplicado")
                    txtlote.Focus()
                    Exit Sub
                End If
            End If
            If loedita = 0 Then
                ' New lots store the number uppercased and cut to 20 characters, the date through
                ' FechaFormatedYMD and each amount through PrepararMontosDBLparaDB; the success
                ' message appears only when CrearVarios returns True.
                If CrearVarios("INSERT INTO lotes(lpcode, lpcombo, lpvence,lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10,lpprecio) VALUES('" & MySqlHelper.EscapeString(lblidfull.Text) & "','" & MySqlHelper.EscapeString(Strings.Left(txtlote.Text.ToUpper, 20)) & "','" & FechaFormatedYMD(Strings.Left(txtdate.Value, 10)) & "'," & PrepararMontosDBLparaDB(CDbl(txtexistencia.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito3.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito4.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito5.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito6.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito7.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito8.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito9.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdeposito10.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtpreciolote.Text)) & ");", 0) Then MsgBox("Lote # " & txtlote.Text & " Creado Satisfactoriamente", vbInformation, "Lote Creado")
            Else
                ' The WHERE clause matches the number saved in txtlote.Tag when Edit began, so
                ' renaming a lot changes the existing row instead of adding one.
                If CrearVarios("UPDATE lotes SET lpcombo='" & MySqlHelper.EscapeString(Strings.Left(txtlote.Text.ToUpper, 20)) & "',lpvence='" & FechaFormatedYMD(Strings.Left(txtdate.Value, 10)) & "',lexiste=" & PrepararMontosDBLparaDB(txtexistencia.Text) & ",lexiste1=" & PrepararMontosDBLparaDB(txtdeposito1.Text) & ",lexiste2=" & PrepararMontosDBLparaDB(txtdeposito2.Text) & ",lexiste3=" & PrepararMontosDBLparaDB(txtdeposito3.Text) & ",lexiste4=" & PrepararMontosDBLparaDB(txtdeposito4.Text) & ",lexiste5=" & PrepararMontosDBLparaDB(txtdeposito5.Text) & ",lexiste6=" & PrepararMontosDBLparaDB(txtdeposito6.Text) & ",lexiste7=" & PrepararMontosDBLparaDB(txtdeposito7.Text) & ",lexiste8=" & PrepararMontosDBLparaDB(txtdeposito8.Text) & ",lexiste9=" & PrepararMontosDBLparaDB(txtdeposito9.Text) & ",lexiste10=" & PrepararMontosDBLparaDB(txtdeposito10.Text) & ",lpprecio=" & PrepararMontosDBLparaDB(CDbl(txtpreciolote.Text)) & " WHERE lpcode='" & MySqlHelper.EscapeString(lblidfull.Text) & "' and lpcombo='" & MySqlHelper.EscapeString(CStr(txtlote.Tag)) & "';", 0) Then MsgBox("Lote # " & txtlote.Text & " Modificado Satisfactoriamente", vbInformation, "Lote Creado")
            End If
            ' The reset runs whether or not the INSERT or UPDATE succeeded, and the reload shows
            ' what the database now holds.
            loedita = 0
            LocalClear()
            Locked(False)
            dblote.Enabled = True
            cmdcancel.Enabled = False
            cmdsalvar.Enabled = False
            btnedit.Enabled = False
            btnkill.Enabled = False
            btnnuevo.Enabled = True
            SeachLotes(lblidfull.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clicking a cell and releasing a key in the grid both load the current row into the editor.
    ''' </summary>
    Private Sub dblote_Click(sender As Object, e As EventArgs) Handles dblote.Click
        LaAccion()
    End Sub

    Private Sub dblote_KeyUp(sender As Object, e As KeyEventArgs) Handles dblote.KeyUp
        LaAccion()
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the editor fields and keeps its index in slrow for Edit;
    ''' price and quantities go through CDbl so they display as plain numbers.
    ''' </summary>
    Private Sub LaAccion()
        If dblote.RowCount = 0 Then Exit Sub
        slrow = dblote.CurrentRow.Index
        txtlote.Text = dblote.Item(0, slrow).Value
        txtdate.Value = dblote.Item(1, slrow).Value
        txtpreciolote.Text = CDbl(dblote.Item(2, slrow).Value)
        txtexistencia.Text = CDbl(dblote.Item(3, slrow).Value)
        txtdeposito1.Text = CDbl(dblote.Item(4, slrow).Value)
        txtdeposito2.Text = CDbl(dblote.Item(5, slrow).Value)
        txtdeposito3.Text = CDbl(dblote.Item(6, slrow).Value)
        txtdeposito4.Text = CDbl(dblote.Item(7, slrow).Value)
        txtdeposito5.Text = CDbl(dblote.Item(8, slrow).Value)
        txtdeposito6.Text = CDbl(dblote.Item(9, slrow).Value)
        txtdeposito7.Text = CDbl(dblote.Item(10, slrow).Value)
        txtdeposito8.Text = CDbl(dblote.Item(11, slrow).Value)
        txtdeposito9.Text = CDbl(dblote.Item(12, slrow).Value)
        txtdeposito10.Text = CDbl(dblote.Item(13, slrow).Value)
        ' Set from column 14 first, then recomputed by sumalo from the fields just filled; for a
        ' row loaded from the database both give the same sum.
        lblmaxexiste.Text = CDbl(dblote.Item(14, slrow).Value)
        sumalo()
        btnedit.Enabled = True
        btnkill.Enabled = True
    End Sub

    ''' <summary>
    ''' Recomputes lblmaxexiste as the sum of the eleven quantity boxes, counting blank or
    ''' non-numeric boxes as 0. Local 2, deposit 1 at 3 and the rest blank gives 5.
    ''' </summary>
    Sub sumalo()
        Dim existelote(11) As Double
        existelote(0) = 0
        existelote(1) = 0
        existelote(2) = 0
        existelote(3) = 0
        If IsNumeric(txtexistencia.Text) Then existelote(0) = CDbl(txtexistencia.Text)
        If IsNumeric(txtdeposito1.Text) Then existelote(1) = CDbl(txtdeposito1.Text)
        If IsNumeric(txtdeposito2.Text) Then existelote(2) = CDbl(txtdeposito2.Text)
        If IsNumeric(txtdeposito3.Text) Then existelote(3) = CDbl(txtdeposito3.Text)
        If IsNumeric(txtdeposito4.Text) Then existelote(4) = CDbl(txtdeposito4.Text)
        If IsNumeric(txtdeposito5.Text) Then existelote(5) = CDbl(txtdeposito5.Text)
        If IsNumeric(txtdeposito6.Text) Then existelote(6) = CDbl(txtdeposito6.Text)
        If IsNumeric(txtdeposito7.Text) Then existelote(7) = CDbl(txtdeposito7.Text)
        If IsNumeric(txtdeposito8.Text) Then existelote(8) = CDbl(txtdeposito8.Text)
        If IsNumeric(txtdeposito9.Text) Then existelote(9) = CDbl(txtdeposito9.Text)
        If IsNumeric(txtdeposito10.Text) Then existelote(10) = CDbl(txtdeposito10.Text)
        lblmaxexiste.Text = existelote(0) + existelote(1) + existelote(2) + existelote(3) + existelote(4) + existelote(5) + existelote(6) + existelote(7) + existelote(8) + existelote(9) + existelote(10)
    End Sub

    ''' <summary>
    ''' Enters edit mode for the row chosen through LaAccion: its grid row is removed so lbltodos
    ''' counts only the other lots, and the current lot number is kept in txtlote.Tag for the
    ''' duplicate check and the UPDATE WHERE clause.
    ''' </summary>
    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles btnedit.Click
        loedita = 1
        Locked(True)
        dblote.Enabled = False
        cmdcancel.Enabled = True
        cmdsalvar.Enabled = True
        btnedit.Enabled = False
        btnkill.Enabled = False
        btnnuevo.Enabled = False

        ' When only one row is left, the grid is simply cleared.
        If dblote.RowCount > 1 Then dblote.Rows.RemoveAt(slrow) Else dblote.Rows.Clear()
        SumarLotes()

        ' Must be set before the user can retype the lot number, since Save compares the new text
        ' against it.
        txtlote.Tag = txtlote.Text
        txtlote.Focus()
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so this button is subject to the same quantity checks.
    ''' </summary>
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Allows only digits (48 to 57) and backspace (8); Enter (13) moves focus on, and any other
    ''' key is replaced by character 0 so it is not entered. Each deposit box below uses the same
    ''' filter, chaining Enter from local through deposits 1 to 10 and then to ToolStrip1.
    ''' </summary>
    Private Sub Txtexist_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexistencia.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            ' Decimal separators fall into Case Else, so quantities typed here are whole numbers.
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito1.Focus()
    End Sub

    Private Sub Txtdeposito1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito1.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito2.Focus()
    End Sub

    Private Sub Txtdeposito2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito2.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito3.Focus()
    End Sub

    Private Sub Txtdeposito3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito3.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito4.Focus()
    End Sub

    Private Sub Txtdeposito4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito4.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito5.Focus()
    End Sub

    Private Sub Txtdeposito5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito5.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito6.Focus()
    End Sub

    Private Sub Txtdeposito6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito6.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito7.Focus()
    End Sub

    Private Sub Txtdeposito7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito7.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito8.Focus()
    End Sub

    Private Sub Txtdeposito8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito8.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito9.Focus()
    End Sub

    Private Sub Txtdeposito9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito9.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then txtdeposito10.Focus()
    End Sub

    Private Sub Txtdeposito10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito10.KeyPress
        Select Case Convert.ToInt32(e.KeyChar)
            Case 48 To 57, 8
                Return
            Case 13
                Exit Select
            Case Else
                e.KeyChar = Convert.ToChar(0)
                Return
        End Select
        ' The last quantity box sends Enter to the toolbar, ending the chain.
        If e.KeyChar = ChrW(Keys.Return) Then ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' Enter steps through lot number, date and price, then the quantity boxes.
    ''' </summary>
    Private Sub Txtlote_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtlote.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then txtdate.Focus()
    End Sub

    Private Sub Txtdate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdate.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' The price box is skipped when it is disabled.
            If txtpreciolote.Enabled = True Then txtpreciolote.Focus() Else txtexistencia.Focus()
        End If
    End Sub

    Private Sub Txtpreciolote_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpreciolote.KeyPress
        ' Either separator key is replaced by the character whose code Cambiadecimales returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Backspace, Enter and both separators pass through unchanged; any other non-digit is
            ' suppressed.
            Case ChrW(8), ChrW(Keys.Return), ","c, "."c
            Case Else
                If e.KeyChar < "0"c Or e.KeyChar > "9"c Then
                    e.KeyChar = ChrW(0)
                End If
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then
            ' When the quantity boxes are read-only, Enter goes to the toolbar instead.
            If txtexistencia.ReadOnly = False Then txtexistencia.Focus() Else ToolStrip1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The tooltip text, title and icon are assigned again on every hover.
    ''' </summary>
    Private Sub PictureBox3_MouseHover(sender As Object, e As EventArgs) Handles PictureBox3.MouseHover
        Dim sMessage As String = "Si define este precio superior a Cero, sera este el precio final en este lote, sin importar el precio definido del producto, de lo contrario el precio será el precio del producto."
        tpl1.SetToolTip(PictureBox3, sMessage)
        tpl1.ToolTipTitle = "Precio Unitario Opcional"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' Deletes the lot shown in the editor after a Yes/No confirmation and the Seguro check; it
    ''' does nothing while a new or edited lot is waiting to be saved.
    ''' </summary>
    Private Sub btnkill_Click(sender As Object, e As EventArgs) Handles btnkill.Click
        If txtlote.Text = "" Then Exit Sub
        If cmdsalvar.Enabled Then Exit Sub
        Dim respuesta As String = MsgBox("¿Desea Eliminar el lote " & txtlote.Text & "?", vbQuestion + vbYesNo, "Eliminar Lote")
        ' The MsgBox result was stored as text, so it is converted back to a number before
        ' comparing with vbNo.
        If CDbl(respuesta) = vbNo Then Exit Sub
        ' Reset first so that only a True set during Seguro lets the deletion go ahead.
        HrespA = False
        Seguro(84, "Eliminar Lote " & txtlote.Text & " " & txtdate.Text & " Producto " & lblidfull.Text & Strings.Left(lblnlote.Text, 20))
        If HrespA = False Then Exit Sub
        ' Deletion matches the product code and the lot number currently in txtlote; the editor is
        ' cleared and the grid reloaded only when CrearVarios reports success.
        If CrearVarios("DELETE FROM lotes WHERE lpcode='" & MySqlHelper.EscapeString(lblidfull.Text) & "' and lpcombo='" & MySqlHelper.EscapeString(txtlote.Text) & "';", 0) Then
            LocalClear()
            SeachLotes(lblidfull.Text)
            btnedit.Enabled = False
            btnkill.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Recalculates only while the user types in this box; LocalClear and LaAccion fill the boxes
    ''' in code and call sumalo themselves. The other quantity boxes below follow the same rule.
    ''' </summary>
    Private Sub Txtexist_TextChanged(sender As Object, e As EventArgs) Handles txtexistencia.TextChanged
        If txtexistencia.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito1_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito1.TextChanged
        If txtdeposito1.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito2_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito2.TextChanged
        If txtdeposito2.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito3_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito3.TextChanged
        If txtdeposito3.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito4_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito4.TextChanged
        If txtdeposito4.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito5_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito5.TextChanged
        If txtdeposito5.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito6_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito6.TextChanged
        If txtdeposito6.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito7_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito7.TextChanged
        If txtdeposito7.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito8_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito8.TextChanged
        If txtdeposito8.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito9_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito9.TextChanged
        If txtdeposito9.Focused = False Then Exit Sub
        sumalo()
    End Sub

    Private Sub Txtdeposito10_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito10.TextChanged
        If txtdeposito10.Focused = False Then Exit Sub
        sumalo()
    End Sub
End Class
