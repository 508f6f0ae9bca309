Imports System.Text
Imports System.Web
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Partial Module ModMain
    ''' <summary>
    ''' Returns True when a combosS row has ccode2 equal to bfind and also meets the extra pdepaid
    ''' condition; a failed connection or a query error also returns True, so True means "found or
    ''' could not be checked" and only False means "certainly absent".
    ''' </summary>
    Friend Function RevisarinComb(ByVal bfind As String, ByVal strexcluir As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            RevisarinComb = True
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' strexcluir is pasted straight after "pdepaid ", so the caller must pass the rest of that
        ' condition, operator included (for example "=0"). Only bfind goes in as a parameter.
        MyCommand.CommandText = "select ccode2 FROM combosS where ccode2=@bfind and pdepaid " & strexcluir & ""
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The shared connection CoN is closed on every path, whether rows were found, none
            ' were found or the fill failed.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                RevisarinComb = False
                Exit Function
            Else
                CN_Close(CoN)
                RevisarinComb = True
            End If
        Catch ex As Exception
            CN_Close(CoN)
            RevisarinComb = True
        End Try
    End Function
    ''' <summary>
    ''' Counts how many different characters from the set / \ * " ? ¿ : &lt; &gt; | occur, not how
    ''' many times they occur: "a//b?" gives 2, because "/" counts once. Zero means the text
    ''' contains none of them.
    ''' </summary>
    Friend Function FindInvalidCharacters(ncadena As String) As Integer
        Dim resTacion As Int16
        If InStr(1, ncadena, "/") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, "\") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, "*") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, Chr(34)) <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, "?") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, "¿") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, ":") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, "<") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, ">") <> 0 Then
            resTacion += 1
        End If
        If InStr(1, ncadena, "|") <> 0 Then
            resTacion += 1
        End If
        Return resTacion
    End Function
    ''' <summary>
    ''' Loads the incoming-payment dialog PagoCtrlNew through its label texts and Tags, which the
    ''' form then reads, and shows it modally. itransaccion 0 to 6 sets the operation title; any
    ''' other value leaves LblTipo with whatever text it already had.
    ''' </summary>
    Friend Sub PrepararDocsIngresosNew(ByVal itransaccion As Integer, ByVal iunica As Integer, ByVal iTotalPagar As Double, ByVal ititulo As String, ByVal intercoding As String, ByVal indoc As String, ByVal ifecha As String, ByVal itpagagado As Double, ByVal ideudainicial As Double, ByVal itafavorA As Double, ByVal itafavorB As Double, ByVal itafavorC As Double, ByVal itactbuttafavor As Boolean, ByVal idcustomer As Integer, ByVal cedulaTambien As String, ByVal idMonedaPay As Byte, ByVal nusuario As String, ByVal Ncaja As String, ByVal NtasaCambio As Double, ByVal CondicionarMOneda As Boolean)
        If iunica = 1 Then
            PagoCtrlNew.LblAmbito.Text = "Documento Unico"
        Else
            PagoCtrlNew.LblAmbito.Text = "Varios Documentos"
        End If
        Dim tmoneda As String = DevMonedaSTR(idMonedaPay)
        PagoCtrlNew.Lbl1.Text = "Total Deuda"
        PagoCtrlNew.Lbl2.Text = "Total Ingreso"
        PagoCtrlNew.LblTipo.Tag = itransaccion
        ' LblEntraoSale 0 marks money coming in; the outgoing version writes 1 in the same label.
        PagoCtrlNew.LblEntraoSale.Text = 0
        PagoCtrlNew.LblTipoDoc.Text = "COB"
        PagoCtrlNew.LblCedulaNro.Text = cedulaTambien
        Dim kCondicionarMOneda As Byte = 0
        If CondicionarMOneda = True Then kCondicionarMOneda = 1
        PagoCtrlNew.LblCondicionarMonedas.Text = kCondicionarMOneda
        ' A rate of 0 is taken as "not given" and replaced by the collection rate of the currency
        ' named by slot 1.
        If NtasaCambio = 0 Then NtasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
        PagoCtrlNew.LblTasaCambio.Text = NtasaCambio
        If itransaccion = 0 Then
            PagoCtrlNew.LblTipo.Text = "Pagos de Clientes"
        ElseIf itransaccion = 1 Then
            PagoCtrlNew.LblTipo.Text = "Pagos de Apartados"
        ElseIf itransaccion = 2 Then
            PagoCtrlNew.LblTipo.Text = "Saldo a Favor Cliente"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 3 Then
            PagoCtrlNew.LblTipo.Text = "Pago deuda Empleado"
        ElseIf itransaccion = 4 Then
            PagoCtrlNew.LblTipo.Text = "Aumento de fondo de Caja"
        ElseIf itransaccion = 5 Then
            PagoCtrlNew.LblTipo.Text = "Aumento de fondo de Caja Chica"
            PagoCtrlNew.LblTipoDoc.Text = "ADM"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 6 Then
            PagoCtrlNew.LblTipo.Text = "Reintegro de Saldo a Proveedor"
        End If
        PagoCtrlNew.Text = ititulo
        ' Amounts are shown rounded to DecTot decimals with thousands grouping (My_Formati with ef
        ' 1).
        PagoCtrlNew.LblFinal.Text = My_Formati(iTotalPagar, DecTot, 1)
        PagoCtrlNew.lblcodigoclass.Text = intercoding
        PagoCtrlNew.LblNrodoc.Text = indoc
        PagoCtrlNew.LblNrodoc.Tag = iunica
        PagoCtrlNew.LblFechaInicio.Text = ifecha
        PagoCtrlNew.LblPagosPrevios.Text = My_Formati(itpagagado, DecTot, 1)
        PagoCtrlNew.LblDeudaInicial.Text = My_Formati(ideudainicial, DecTot, 1)
        PagoCtrlNew.LblRegistarenMOneda.Text = idMonedaPay
        PagoCtrlNew.LblOperador.Text = nusuario
        PagoCtrlNew.LblEstation.Text = Ncaja
        PagoCtrlNew.lblafavorA.Text = My_Formati(itafavorA, DecTot, 1)
        PagoCtrlNew.lblafavorB.Text = My_Formati(itafavorB, DecTot, 1)
        PagoCtrlNew.lblafavorC.Text = My_Formati(itafavorC, DecTot, 1)
        Dim totalsaldo As Double
        totalsaldo = itafavorA + itafavorB + itafavorC
        ' The balance label is written only when the three balances add up to more than zero. A
        ' zero or negative sum leaves the label's earlier text in place, and a positive sum is
        ' written unformatted.
        If totalsaldo > 0 Then
            PagoCtrlNew.LblTotSaldoAFavor.Text = totalsaldo
        End If
        PagoCtrlNew.lbllocalid.Text = idcustomer
        ' ShowDialog blocks until the user closes the form, so this Sub returns only after the
        ' payment screen has finished.
        PagoCtrlNew.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same preparation as PrepararDocsIngresosNew, but for money going out. LblEntraoSale is 1 and
    ''' the document type is always "ADM". It also passes the new order number in LblPedidoE, and
    ''' several transaction types relabel Lbl1 and Lbl2.
    ''' </summary>
    Friend Sub PrepararDocsEgresosNew(ByVal nropedidoNuevo As Integer, ByVal itransaccion As Integer, ByVal iunica As Integer, ByVal iTotalPagar As Double, ByVal ititulo As String, ByVal intercoding As String, ByVal indoc As String, ByVal ifecha As String, ByVal itpagagado As Double, ByVal ideudainicial As Double, ByVal itafavorA As Double, ByVal itafavorB As Double, ByVal itafavorC As Double, ByVal itactbuttafavor As Boolean, ByVal idcustomer As Integer, ByVal cedulaTambien As String, ByVal idMonedaPay As Int16, ByVal nusuario As String, ByVal Ncaja As String, ByVal NtasaCambio As Double, ByVal CondicionarMOneda As Boolean)
        If iunica = 1 Then
            PagoCtrlNew.LblAmbito.Text = "Documento Unico"
        Else
            PagoCtrlNew.LblAmbito.Text = "Varios Documentos"
        End If
        Dim Mimoneda As String = DevMonedaSTR(idMonedaPay)
        PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        PagoCtrlNew.Lbl2.Text = "Total Egreso"
        PagoCtrlNew.LblTipo.Tag = itransaccion
        PagoCtrlNew.LblEntraoSale.Text = 1
        PagoCtrlNew.LblTipoDoc.Text = "ADM"
        ' Cleared on every call so parameters from a previous use of the dialog are not carried
        ' over.
        PagoCtrlNew.LblNewParametrosX.Text = ""
        PagoCtrlNew.LblPedidoE.Text = nropedidoNuevo
        PagoCtrlNew.LblCedulaNro.Text = cedulaTambien
        Dim kCondicionarMOneda As Byte = 0
        If CondicionarMOneda = True Then kCondicionarMOneda = 1
        PagoCtrlNew.LblCondicionarMonedas.Text = kCondicionarMOneda
        If NtasaCambio = 0 Then NtasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
        PagoCtrlNew.LblTasaCambio.Text = NtasaCambio
        If itransaccion = 0 Then
            PagoCtrlNew.LblTipo.Text = "Egreso de saldo a Favor"
        ElseIf itransaccion = 1 Then
            PagoCtrlNew.LblTipo.Text = "Egreso de Saldo Apartado"
            PagoCtrlNew.Lbl1.Text = "Total Pagado"
            PagoCtrlNew.Lbl2.Text = "Total a Devolver"
        ElseIf itransaccion = 2 Then
            PagoCtrlNew.LblTipo.Text = "Pago Documento Proveedor"
        ElseIf itransaccion = 3 Then
            PagoCtrlNew.LblTipo.Text = "Ingreso de Saldo a Proveedor"
            PagoCtrlNew.Lbl2.Text = "Total Ingreso"
        ElseIf itransaccion = 4 Then
            PagoCtrlNew.LblTipo.Text = "Prestamo a Empleados"
            PagoCtrlNew.Lbl1.Text = "Maximo Prestamo"
            PagoCtrlNew.Lbl2.Text = "Total Prestamo"
        ElseIf itransaccion = 5 Then
            PagoCtrlNew.LblTipo.Text = "Egreso Extraordinario"
        ElseIf itransaccion = 6 Then
            PagoCtrlNew.LblTipo.Text = "Disminuir fondo de Caja Chica"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        End If
        PagoCtrlNew.Text = ititulo
        PagoCtrlNew.LblFinal.Text = My_Formati(iTotalPagar, DecTot, 1)
        PagoCtrlNew.lblcodigoclass.Text = intercoding
        PagoCtrlNew.LblNrodoc.Text = indoc
        PagoCtrlNew.LblNrodoc.Tag = iunica
        PagoCtrlNew.LblFechaInicio.Text = ifecha
        PagoCtrlNew.LblPagosPrevios.Text = My_Formati(itpagagado, DecTot, 1)
        PagoCtrlNew.LblDeudaInicial.Text = My_Formati(ideudainicial, DecTot, 1)
        PagoCtrlNew.LblRegistarenMOneda.Text = idMonedaPay
        PagoCtrlNew.LblOperador.Text = nusuario
        PagoCtrlNew.LblEstation.Text = Ncaja
        PagoCtrlNew.lblafavorA.Text = My_Formati(itafavorA, DecTot, 1)
        PagoCtrlNew.lblafavorB.Text = My_Formati(itafavorB, DecTot, 1)
        PagoCtrlNew.lblafavorC.Text = My_Formati(itafavorC, DecTot, 1)
        Dim totalsaldo As Double
        totalsaldo = itafavorA + itafavorB + itafavorC
        If totalsaldo > 0 Then
            PagoCtrlNew.LblTotSaldoAFavor.Text = totalsaldo
        End If
        PagoCtrlNew.lbllocalid.Text = idcustomer
        PagoCtrlNew.ShowDialog()
    End Sub
    ''' <summary>
    ''' First promotes a pending pctitemp.png to main_full.png, replacing the old one, then loads
    ''' main_full.png, or main_full.jpg when no png exists, as the main window background. Every
    ''' file error is swallowed. A failed rename leaves the temporary file to be retried on a later
    ''' call.
    ''' </summary>
    Friend Sub MyFondoImagen()
        If LdemoX = 2 Then Exit Sub 'version limitada
        Dim rutatemporal As String = RutaMain.ToString & EmpFolder & "Servicios\pctitemp.png"
        Dim RutaFinal As String = RutaMain.ToString & EmpFolder & "Servicios\main_full.png"
        If My.Computer.FileSystem.FileExists(rutatemporal) Then
            Try
                If My.Computer.FileSystem.FileExists(RutaFinal) Then
                    My.Computer.FileSystem.DeleteFile(RutaFinal)
                End If
                ' RenameFile takes only the new file name, so the file stays in the same Servicios
                ' folder.
                My.Computer.FileSystem.RenameFile(rutatemporal, "main_full.png")
            Catch ex As Exception
            End Try
        End If
        Dim encontro As Boolean = False
        If My.Computer.FileSystem.FileExists(RutaFinal) Then
            encontro = True
        Else
            ' The png is preferred; the jpg is only a fallback when no png exists after the rename
            ' step.
            RutaFinal = RutaMain.ToString & EmpFolder & "Servicios\main_full.jpg"
            If My.Computer.FileSystem.FileExists(RutaFinal) Then
                encontro = True
            End If
        End If
        If encontro Then
            Try
                ' Image.FromFile keeps the file open while the image is in use, so deleting
                ' main_full.png on a later call can fail into the empty Catch above.
                Main.BackgroundImage = Image.FromFile(RutaFinal)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rounds half away from zero to enumdec decimals, then formats with exactly that many
    ''' decimals. ef 0 gives plain digits and any other ef adds thousands grouping; separators
    ''' follow the current culture. Example: 1234.5 with 2 decimals and ef 1 gives 1,234.50.
    ''' </summary>
    Friend Function My_Formati(ByVal elvalor As Double, ByVal enumdec As Int16, Optional ByVal ef As Int16 = 0) As String
        Dim ElvalorR As Double = Math.Round(elvalor, enumdec, MidpointRounding.AwayFromZero)
        Dim Elformat As String
        If ef = 0 Then
            Elformat = "0." & StrDup(enumdec, "0")
        Else
            Elformat = "#,##0." & StrDup(enumdec, "0")
        End If
        My_Formati = Format(ElvalorR, Elformat)
    End Function
    ''' <summary>
    ''' Percentage by which aMonto exceeds basecAL: base 80 and amount 100 give (100 - 80) / 80 *
    ''' 100 = 25. The value is rounded to two decimals through a formatted string converted back to
    ''' Double. A base or amount of zero or below returns 0.
    ''' </summary>
    Friend Function DevPorcent(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            Dim neUt As Double = (aMonto - basecAL)
            Return Format((neUt / basecAL * 100), "00.00")
        Else
            Return 0.0
        End If

    End Function
    ''' <summary>
    ''' Adds or removes aMonto percent of basecAL, rounded to two decimals: 100 and 15 give 115 with
    ''' "+" and 85 with any other cc. A base of 0 leaves the function's default of 0, as does a
    ''' non-positive amount.
    ''' </summary>
    Friend Function DevPrecioVal(ByVal basecAL As Double, ByVal aMonto As Double, Optional ByVal cc As Char = "+") As Double
        If basecAL = 0 Then
            Exit Function
        End If
        If aMonto > 0 And basecAL > 0 Then
            If cc = "+" Then
                Return Format(((basecAL) + (basecAL * aMonto / 100)), "0.00")
            Else
                Return Format(((basecAL) - (basecAL * aMonto / 100)), "0.00")
            End If
        Else
            Return 0.0
        End If
    End Function
    ''' <summary>
    ''' Returns True at once for a licensed copy (Ltrue). Demo (LdemoX 1) and limited (LdemoX 2)
    ''' copies get a warning and still return True. Any other state shows a message, opens the
    ''' RperoMain dialog modally and returns False.
    ''' </summary>
    Friend Function Legaliza() As Boolean
        Dim sigue As Boolean = False
        If Ltrue = True Then sigue = True
        If sigue = False Then
            If LdemoX = 1 Then
                MsgBox("¡Versión Demostrativa del producto por 30 días!", MsgBoxStyle.Exclamation, "Licencia en modo Demostrativo")
                sigue = True
            ElseIf LdemoX = 2 Then
                MsgBox("¡Versión LIMITADA del producto para EMPRENDEDORES!", MsgBoxStyle.Exclamation, "Licencia en modo EMPRENDEDOR")
                sigue = True
            Else
                MsgBox("¡Función No disponible hasta activar el Programa!", MsgBoxStyle.Exclamation, "Licencia en modo Demostrativo")
                RperoMain.ShowDialog()
                sigue = False
            End If
        End If
        Return sigue
    End Function
    ''' <summary>
    ''' Maps product-type codes 1 to 5 to their names. Every other code, including 0, is "Producto",
    ''' and DevTipoProdINT maps these names back the same way.
    ''' </summary>
    Friend Function DevTipoProdSTR(ByVal cipo As Int32) As String
        If cipo = 1 Then
            Return "Compuesto"
        ElseIf cipo = 2 Then
            Return "Materia Prima"
        ElseIf cipo = 3 Then
            Return "Contorno"
        ElseIf cipo = 4 Then
            Return "Servicio"
        ElseIf cipo = 5 Then
            Return "ServicioEx"
        Else
            Return "Producto"
        End If
    End Function
    ''' <summary>
    ''' The name must match exactly; any other text gives 0, the code for "Producto".
    ''' </summary>
    Friend Function DevTipoProdINT(ByVal cipo As String) As Int32
        If cipo = "Compuesto" Then
            Return 1
        ElseIf cipo = "Materia Prima" Then
            Return 2
        ElseIf cipo = "Contorno" Then
            Return 3
        ElseIf cipo = "Servicio" Then
            Return 4
        ElseIf cipo = "ServicioEx" Then
            Return 5
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Codes 1 and 4 both give "Servicio", and codes 3 and 0 both fall to "Producto".
    ''' </summary>
    Friend Function DevTipoProdVendidoSTR(ByVal cipo As Int32) As String
        If cipo = 1 Then
            Return "Servicio"
        ElseIf cipo = 2 Then
            Return "Compuesto"
        ElseIf cipo = 4 Then
            Return "Servicio"
        ElseIf cipo = 5 Then
            Return "ServicioEx"
        Else
            Return "Producto"
        End If
    End Function
    ''' <summary>
    ''' "Servicio" always returns 1 because the first branch matches before the later "Servicio"
    ''' test is reached.
    ''' </summary>
    Friend Function DevTipoProdVendidoINT(ByVal cipo As String) As Int32
        If cipo = "Servicio" Then
            Return 1
        ElseIf cipo = "Compuesto" Then
            Return 2
        ElseIf cipo = "Servicio" Then
            Return 4
        ElseIf cipo = "ServicioEx" Then
            Return 5
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Returns the first day of the month of Fecha. A string IsDate rejects leaves the Date default
    ''' value. Parsing follows the current culture.
    ''' </summary>
    Friend Function Inicio_del_Mes(ByVal Fecha As String) As Date
        If IsDate(Fecha) Then
            Dim TDate As Date = Fecha
            Inicio_del_Mes = DateSerial(Year(TDate), Month(TDate), 1)
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Adds one month, moves to day 1 of that month, then steps back one day. A day in February
    ''' becomes March 1 and then the last day of February, so month lengths and leap years come out
    ''' right.
    ''' </summary>
    Friend Function Fin_del_Mes(ByVal Fecha As String) As Date
        If IsDate(Fecha) Then
            Dim TDate As Date
            TDate = DateAdd("m", 1, Fecha)
            TDate = DateSerial(Year(TDate), Month(TDate), 1)
            TDate = DateAdd("d", -1, TDate)
            Fin_del_Mes = TDate
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Returns January 1 of Fecha's year; text that is not a date gives the Date default value.
    ''' </summary>
    Friend Function Inicio_del_Año(ByVal Fecha As String) As Date
        If IsDate(Fecha) Then
            Dim TDate As Date = Fecha
            Inicio_del_Año = DateSerial(Year(TDate), 1, 1)
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Returns December 31 of Fecha's year; text that is not a date gives the Date default value.
    ''' </summary>
    Friend Function Fin_del_Año(ByVal Fecha As String) As Date
        If IsDate(Fecha) Then
            Dim TDate As Date = Fecha
            Fin_del_Año = DateSerial(Year(TDate), 12, 31)
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Matches the form's Name, not its caption, ignoring case. Any error while walking the open
    ''' forms returns False.
    ''' </summary>
    Friend Function FormIsOpenYet(ByVal iname As String) As Boolean
        Try
            Dim u, cuantos As Integer
            cuantos = 0
            For u = 0 To My.Application.OpenForms.Count - 1
                If My.Application.OpenForms(u).Name.ToUpper = iname.ToUpper Then cuantos += 1
            Next u
            If cuantos > 0 Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends one tab-separated line, marked with a leading "*", to a monthly returns log named
    ''' from the cash-register date: March gives PMi-DEV03- followed by the four-digit year. It
    ''' reads columns 0 to 4 and 13 of grid row lugar. It returns False on any error, including file
    ''' number 1 already being open.
    ''' </summary>
    Friend Function InforMarDevolucionesFromVentas(ByVal objtt As DataGridView, ByVal lugar As Int16, ByVal idpedido As Int32, ByVal idcliente As Int32, ByVal idvende As Int32) As Boolean
        Dim fechillaAR As Date = EformatTime(Main.LblFecaja.Text)
        Dim convTokeymm As String = Format(fechillaAR.Month, "00") & "-" & fechillaAR.Year
        Dim rutadata As String = RutaMain.ToString & EmpFolder & "Data\PMi-DEV" & convTokeymm & ".Res"
        Try
            FileOpen(1, rutadata, OpenMode.Append)
            Dim opor As String
            ' The operator recorded is the temporary user when DevItemsYes is above zero,
            ' otherwise the shift operator.
            If DevItemsYes > 0 Then
                opor = UsuarioEnMemoriaTemporal
            Else
                opor = OperadorDiariodeTurno
            End If
            ' Column 13 goes through Val, so text that is not numeric is logged as 0.
            PrintLine(1, "*" & Main.LblFecaja.Text & Chr(9) & PrepararFormatoTimeFree(Main.lblhora.Text) & Chr(9) & objtt(0, lugar).Value & Chr(9) & objtt(1, lugar).Value & Chr(9) & objtt(2, lugar).Value & Chr(9) & objtt(3, lugar).Value & Chr(9) & objtt(4, lugar).Value & Chr(9) & "Pedido" & " (" & idpedido & ")" & Chr(9) & idcliente & Chr(9) & opor & Chr(9) & "Vend: " & idvende & Chr(9) & YoSoy & Chr(9) & UsuarioWin & Chr(9) & Val(objtt(13, lugar).Value))
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' Finally closes file number 1 again so it is released on the error path too.
            FileClose(1)
        End Try
    End Function

End Module
