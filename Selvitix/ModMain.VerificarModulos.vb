' Gathers helper routines for the main module: one shows or hides items of the Main form's menu
' from module flags and the country code, and the rest convert prices between currencies, fill
' currency combo boxes, and look up clients, overdue debts and purchase-book entries in MySQL. The
' client and overdue-debt lookups share the module-level CoN, MyCommand, MyAdapter and MyData, so
' each call resets the table and command and closes the connection on both success and error. The
' purchase-book check builds and disposes its own connection instead.
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports System.Web
Imports DPFP
Imports DPFP.Processing
Imports DPFP.Verification
Imports DPFP.Capture
Imports MySql.Data.MySqlClient
Imports Selvitix.InventaDataSet
Imports System.Reflection
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports PrtFiscal.PrtFiscal
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Partial Module ModMain

    ''' <summary>
    ''' Each group first hides its item and then shows it only when its flag is set, so calling this
    ''' again after the flags change fully refreshes the menu.
    ''' </summary>
    Friend Sub VerificarModulos()
        Main.SucursalesToolStripMenuItem.Visible = False
        ' SucurYes and FilialEYes are tested as counts, so any value above zero shows the item.
        If SucurYes > 0 Then
            Main.SucursalesToolStripMenuItem.Visible = True
        End If
        Main.mnuFilialMain.Visible = False
        If FilialEYes > 0 Then
            Main.mnuFilialMain.Visible = True
        End If


        Main.VentasPorConsignaciónToolStripMenuItem.Visible = False
        If VxConsigna = True Then
            Main.VentasPorConsignaciónToolStripMenuItem.Visible = True
        End If
        Main.ConfiguraciónBPAIDToolStripMenuItem.Visible = False
        If ModBpaid <> 0 Then
            Main.ConfiguraciónBPAIDToolStripMenuItem.Visible = True
        End If
        Main.mnuvpos.Visible = False
        If ModVpos <> 0 Then
            Main.mnuvpos.Visible = True
        End If
        Main.MnuAduana.Visible = False
        If MOdAduana <> 0 Then
            Main.MnuAduana.Visible = True
        End If
        Main.TiendaVirtualToolStripMenuItem.Visible = False
        Main.Mnupedidovirtulstore.Visible = False
        If TiendaVirtualYes = True Then
            Main.TiendaVirtualToolStripMenuItem.Visible = True
            Main.Mnupedidovirtulstore.Visible = True
        End If
        Main.RetenMnuItem.Visible = False
        Main.mnuline.Visible = False
        ' Only code 862 shows the retention menu. Its two retention entries start disabled and are
        ' enabled only when IsAgenteRetIva is True.
        If MyCodeCountry = 862 Then
            Main.RetenMnuItem.Visible = True
            Main.mnuline.Visible = True
            Main.mnuRetIvaEmite.Enabled = False
            Main.RetencionesPorRecibirDelClienteToolStripMenuItem.Enabled = False

            If IsAgenteRetIva = True Then
                Main.mnuRetIvaEmite.Enabled = True
                Main.RetencionesPorRecibirDelClienteToolStripMenuItem.Enabled = True
            End If
        End If
        Main.MnuModext1.Visible = False
        If ParkCrlMdl = True Then
            Main.MnuModext1.Visible = True
        End If
        Main.DocumentosPorFacturarToolStripMenuItem.Visible = False
        If PermiteNTE = True Then
            Main.DocumentosPorFacturarToolStripMenuItem.Visible = True
        End If


        ' The separator and the scale-sending item are inverse: when hCodiBool is False the item
        ' is hidden and tlsep1 is shown in its place.
        Main.tlsep1.Visible = False

        Main.mnuenviarabalanzas.Visible = True
        If hCodiBool = False Then
            Main.mnuenviarabalanzas.Visible = False
            Main.tlsep1.Visible = True
        End If
        Main.EnviarSMSMasivoToolStripMenuItem.Visible = False
        If PermiteSMS = True Then
            Main.EnviarSMSMasivoToolStripMenuItem.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Returns the digit at 1-based position ilo of donde, or 1 when donde is empty. For donde
    ''' "0102" and ilo 2, Mid gives "1" and the result is 1. A position past the end gives "", and a
    ''' non-digit gives 0. Mid throws for ilo below 1.
    ''' </summary>
    Friend Function DevuelveParametroCobroyPago(ilo As Integer, donde As String) As Integer
        Dim k1, k2 As String
        Dim kRetorno As Integer
        ' k2 is a String, so this stores "1", which converts back to the integer 1 when returned.
        k2 = 1
        k1 = k2
        If donde = "" Then
            kRetorno = k1
        Else
            k1 = Mid(donde, ilo, 1)
            kRetorno = Val(k1)
        End If
        Return kRetorno
    End Function


    ''' <summary>
    ''' Fills the ComboBox passed as oblo with one currency entry per country, in the order of the
    ''' integrated country list. oblo must be a ComboBox or the assignment fails.
    ''' </summary>
    Friend Sub ListarMonedas(oblo As Object, Jmone As Integer)
        Dim DtCountries As New ComboBox
        Dim data1 As New Prod_listados
        data1.Country_list_integred(DtCountries)
        Dim loocombo As New ComboBox
        loocombo = oblo
        loocombo.Items.Clear()

        For An = 0 To DtCountries.Items.Count - 1
            Dim data2 As New Prod_listados
            Dim rr As Integer
            ' Each country entry's text is turned into a numeric code, which then selects that
            ' country's currency data.
            rr = data2.Dev_Code_Countries_IntegratedINT(DtCountries.Items(An).ToString)
            Dim datacountrygate = data1.Dev_Data_Integrated_Countries(rr)
            Dim mon0 As String
            mon0 = datacountrygate.monedaSimboloCortoPaisSTR
            ' With Jmone above zero the entry reads as the long symbol, a space, then the short
            ' symbol; otherwise it is the short symbol alone.
            If Jmone > 0 Then
                mon0 = datacountrygate.monedaSimboloLargoPaisSTR & " " & datacountrygate.monedaSimboloCortoPaisSTR
            End If
            loocombo.Items.Add(mon0)
        Next
    End Sub

    ''' <summary>
    ''' Hands the values to the TrabajaSucursal form through its label texts, so the integers arrive
    ''' as text. With Nomostrar True the labels are filled but the dialog is not opened.
    ''' </summary>
    Friend Sub EntornoSucursalPrepara(keylo As Integer, Parametras As String, sentencia As String, IdSucursal As Integer, Nomostrar As Boolean)
        TrabajaSucursal.lblaqui.Text = keylo
        TrabajaSucursal.lblparametros.Text = Parametras
        TrabajaSucursal.lblsentencias.Text = sentencia
        TrabajaSucursal.lblall.Text = IdSucursal
        If Not Nomostrar Then TrabajaSucursal.ShowDialog()
    End Sub
    ''' <summary>
    ''' Converts a price into the other currency by multiplying by the rate, only when
    ''' PvpEnOtraMOneda is on. With a rate of 36.5, a price of 10 becomes 365 before being passed
    ''' through My_Formati with DecTot decimals. A zero or negative rate returns the price
    ''' unchanged.
    ''' </summary>
    Friend Function PriceInDifMoneyUPS(elprecio As Double, VTASA As Double) As Double
        If Not PvpEnOtraMOneda Then Return elprecio
        If VTASA > 0 Then
            Dim precio1 As Double
            Dim precio2 As Double
            precio1 = elprecio
            precio1 = elprecio * VTASA
            precio2 = My_Formati(precio1, DecTot, 0)
            Return precio2
        Else
            Return elprecio
        End If
    End Function

    ''' <summary>
    ''' Inverse of PriceInDifMoneyUPS: 365 at rate 36.5 gives 10. The rate check also keeps the
    ''' division from using zero.
    ''' </summary>
    Friend Function PriceInDifMoneyDownS(elprecio As Double, VTASA As Double) As Double
        If Not PvpEnOtraMOneda Then Return elprecio
        If VTASA > 0 Then
            Dim precio1 As Double
            Dim precio2 As Double
            precio1 = elprecio
            precio1 = elprecio / VTASA
            precio2 = My_Formati(precio1, DecTot, 0)
            Return precio2
        Else
            Return elprecio
        End If

    End Function

    ''' <summary>
    ''' Finds one client and returns 29 of its fields joined by "|" in a fixed order that differs
    ''' from the SELECT list, so callers depend on the position of each field. Returns "" for an
    ''' empty key, a failed connection, no match or any error.
    ''' </summary>
    Friend Function ObtenerDatosdeClientes(Bfind As String, op As Integer) As String
        If Bfind = "" Then Return ""
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' MyCommand is shared, so parameters left by an earlier call are cleared before this query
        ' adds its own.
        MyCommand.Parameters.Clear()
        Dim Sentencia As String

        If op = 0 Then
            ' op 0 searches by cid using Val, so "12abc" searches 12 and non-numeric text searches
            ' 0.
            Sentencia = " where cid=" & Val(Bfind)
        ElseIf op = 2 Then
            Sentencia = " where civacio1=@bfind"
            MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        Else
            ' Any op other than 0 or 2 searches by tax id with dots and hyphens removed on both
            ' sides. For example, "J-12.345.678-9" becomes "J123456789" and matches a stored value
            ' written with or without separators.
            Bfind = Trim(Bfind)
            Bfind = Replace(Bfind, ".", "")
            Bfind = Replace(Bfind, "-", "")
            Sentencia = " where replace(replace(crif,'-',''),'.','')=@bfind"
            MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        End If

        MyCommand.CommandText = "select cid, crif, cnombre, cdireccion, ccorreo, ctelefono, cdeuda, ciafavor,ciafavor1,ciafavor2, cidvende,cvende1, cestado, civendefijo, cpagado,ccontribuy,cidentifica,cjuridic,cfechaulcompra,caplicaiva,cvendesimp,cfechabloquea,cdespacho,ctotconsigna,cfechamaxlim,cinterndtas,civacio1,ckeyafavor,climitar from clientes" & If(Sentencia, "")
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim pr As String = ""

            ' Only the first row is used if several clients match. Money fields go through
            ' Reemplazardecimales and My_Formati, and dates go through FechaFormatedCustomFromYMD.
            If MyData.Rows.Count > 0 Then
                pr = MyData.Rows(0).Item("Cid").ToString & "|" & MyData.Rows(0).Item("cnombre").ToString.ToUpper & "|" & Trim(MyData.Rows(0).Item("crif").ToString.ToUpper) & "|" & MyData.Rows(0).Item("cdireccion").ToString & "|" & MyData.Rows(0).Item("ctelefono").ToString & "|" & MyData.Rows(0).Item("ccorreo").ToString & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("cdeuda").ToString), DecTot, 0) & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ciafavor").ToString), DecTot, 0) & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("cpagado").ToString), DecTot, 0) & "|" & Val(MyData.Rows(0).Item("cjuridic").ToString) & "|" & Val(MyData.Rows(0).Item("cidentifica").ToString) & "|" & Val(MyData.Rows(0).Item("ccontribuy").ToString) & "|" & MyData.Rows(0).Item("cestado").ToString & "|" & MyData.Rows(0).Item("cvendesimp").ToString & "|" & FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfechabloquea").ToString) & "|" & MyData.Rows(0).Item("cdespacho").ToString & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ctotconsigna").ToString), DecTot, 0) & "|" & FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfechaulcompra").ToString) & "|" & MyData.Rows(0).Item("caplicaiva").ToString & "|" & Val(MyData.Rows(0).Item("cidvende").ToString) & "|" & MyData.Rows(0).Item("cvende1").ToString & "|" & Val(MyData.Rows(0).Item("civendefijo").ToString) & "|" & Val(MyData.Rows(0).Item("cfechamaxlim").ToString) & "|" & MyData.Rows(0).Item("cinterndtas").ToString & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ciafavor1").ToString), DecTot, 0) & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ciafavor2").ToString), DecTot, 0) & "|" & MyData.Rows(0).Item("civacio1").ToString & "|" & MyData.Rows(0).Item("ckeyafavor").ToString & "|" & Val(MyData.Rows(0).Item("climitar").ToString)
            End If
            CN_Close(CoN)
            Return pr
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Counts the client's debt rows. With normal True every row counts; by default only rows due
    ''' before the cash date count. A zero id or a failed connection returns 0.
    ''' </summary>
    Friend Function BuscarDocumentosVencidosClientesNew(IdCliente As Integer, Optional normal As Boolean = False) As Integer
        'viendo si tiene documentos vencidos
        Dim quecant As Integer
        If IdCliente = 0 Then Return 0
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select lfechavence from deudacustomerlist where lidcliente=" & IdCliente
        MyAdapter.SelectCommand = MyCommand
        quecant = 0
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For ic As Integer = 0 To MyData.Rows.Count - 1
                    Dim suma1 As Boolean = True
                    If Not normal Then
                        suma1 = False
                        ' The comparison is strict, so a debt whose due date equals the cash date
                        ' in Main.LblFecaja is not counted yet. If either text fails to parse as a
                        ' date, the exception is passed on to the caller.
                        If CDate(Main.LblFecaja.Text) > CDate(MyData.Rows(ic).Item("lfechavence").ToString) Then
                            suma1 = True
                        End If
                    End If
                    If suma1 Then
                        quecant += 1
                    End If

                Next
            End If

            CN_Close(CoN)
            Return quecant
        Catch ex As Exception
            CN_Close(CoN)
            ' Unlike the client lookup, query and date errors are rethrown after the shared
            ' connection is closed.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reports whether lbcompras already holds the document. A positive nref matches by reference
    ''' alone; otherwise the date in FechaFormatedYMD form, the invoice number and the supplier tax
    ''' id without hyphens must all match.
    ''' </summary>
    Friend Function BuscarDocumentoEnLibrodeCompras(nref As Integer, ndate As String, nrodoc As String, nproveerif As String) As Boolean
        Dim constr1 As New MySqlConnectionStringBuilder
        Dim sql As String
        Dim srow As Boolean
        constr1.Server = Ser_localHost
        constr1.Database = DBGlobal
        constr1.UserID = UserDordaBexRoot
        constr1.Password = PassDordaBexRoot
        ' The timeout is given in seconds.
        constr1.ConnectionTimeout = 240

        srow = False
        Try
            Using con As New MySqlConnection(constr1.ToString)
                con.Open()
                Dim dato1 As String = "lbfecha=@lbfecha and lbnfac=@lbnfac and lbrif=@lbrif"
                If nref > 0 Then
                    dato1 = "lbref=" & nref
                End If
                sql = "SELECT lbref FROM lbcompras WHERE " & dato1
                Dim cmd As New MySqlCommand(sql, con)
                ' All three parameters are added even when searching by reference, where the SQL
                ' does not use them.
                cmd.Parameters.AddWithValue("@lbfecha", FechaFormatedYMD(ndate))
                cmd.Parameters.AddWithValue("@lbnfac", nrodoc)
                cmd.Parameters.AddWithValue("@lbrif", nproveerif.Replace("-", ""))
                Using DR As MySqlDataReader = cmd.ExecuteReader
                    ' The reader is read only to learn whether any row exists; one row is enough
                    ' to make the result True.
                    While DR.Read()
                        srow = True
                    End While
                    con.Close()
                End Using
            End Using
            ' A database error returns True, so the caller deletes the entry by its reference
            ' and writes it again rather than adding it twice.
            Return srow
        Catch ex As Exception

            Return True
        End Try
    End Function
    ''' <summary>
    ''' Counts how many characters of etext equal ncaract, using Mid with 1-based positions, hence
    ''' ic + 1. "J-123-4" with "-" gives 2, an empty etext gives 0, and an ncaract longer than one
    ''' character never matches.
    ''' </summary>
    Friend Function ChrInStrQty(etext As String, ncaract As String) As Integer
        Dim cuantos As Integer
        For ic As Integer = 0 To etext.Length - 1
            If Mid(etext, ic + 1, 1) = ncaract Then
                cuantos += 1
            End If
        Next
        Return cuantos
    End Function


End Module
