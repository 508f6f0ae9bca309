' Loads and queries IVA withholding records for this form. On load it reads the period state and
' date range from preten, works out the previous period's dates, and fills db1 for the current
' period and db2 for the previous one from pivva rows keyed by a period index. The other methods
' look for existing withholdings by period, by document across all periods, or by receipt number,
' and PrepararEntornoRetIVA loads a document's data into the entry tab. Each querying method
' shares the CoN, MyCommand, MyAdapter and MyData members, so each one connects through ConectaLe,
' replaces MyData, clears the command parameters and closes CoN on every exit after a successful
' connection.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Web
Imports System.Security.Cryptography
Imports System.ComponentModel

Partial Public Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CargarConfiGLocal must run before Periolocal, because Periolocal reads lbldesde and
    ''' lblhasta, which CargarConfiGLocal fills. Both must run before the two grid loads, whose keys
    ''' come from those labels and from datedesde1/datedesde2. If the configuration can't be read,
    ''' the labels keep whatever text they already had.
    ''' </summary>
    Private Sub RetencionesIVA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarConfiGLocal()
        Periolocal()
        Label31.Text = "Histórico de Periodos " + IVApais.ToString
        Label4.Text = "Total Retenido " + Mone.ToString
        Label9.Text = "Total de Documentos " + Mone.ToString
        Label10.Text = "Total Pagado " + Mone.ToString
        Label21.Text = "Total Retenido " + Mone.ToString
        Label22.Text = "Total de Documentos " + Mone.ToString
        Label23.Text = "Total Pagado " + Mone.ToString
        ' The current period key is the start and end texts joined together with their slashes
        ' removed. OpenRelaciones also strips any dashes from it.
        OpenRelaciones(Replace((lbldesde.Text) + (lblhasta.Text), "/", ""))
        InicaColumnasVinculedAll()
        ' Left(…, 10) keeps only the date part of each picker text, so the previous period key has
        ' the same shape as the current one even when the text carries a time.
        Dim s As String = Replace(Strings.Left(datedesde1.Text, 10) + Strings.Left(datedesde2.Text, 10), "/", "")
        OpenRelacion_Older(s)
        Me.Location = New Point(3, 5)
        TlTestFile.Enabled = True
        Label34.Text = "Total a Retener  " + Mone.ToString
        Label20.Text = "Total Exento " + Mone.ToString
        Label52.Text = "Total Percibido" + Mone.ToString
        Label25.Text = "Base Imponible " + Mone.ToString
        Label26.Text = "Base Imponible " + Mone.ToString
        Label32.Text = "Base Imponible " + Mone.ToString
        Label7.Text = "Total Documento " + Mone.ToString
        ' PrepararEntornoRetIVA falls back to 75 when this combo's text isn't numeric.
        cmbtasa.Items.Clear()
        cmbtasa.Items.Add("100")
        cmbtasa.Items.Add("75")
        cmboperacion.Items.Clear()
        cmboperacion.Items.Add("C")
        cmboperacion.Text = "C"
        cmbtipo.Items.Clear()
        cmbtipo.Items.Add("01 Factura")
        cmbtipo.Items.Add("02 Nota de Débito")
        cmbtipo.Items.Add("03 Nota de Crédito")
        cmbtipo.Items.Add("04 Certificaciones")
        cmbtipo.Items.Add("05 Forma Importación")
        cmbtipo.Items.Add("06 Forma Exportación")
        ' These defaults are replaced by the amounts passed to PrepararEntornoRetIVA.
        lblAlicuotaA1.Text = Iva1
        lblAlicuotaA2.Text = Iva2
        lblAlicuotaA3.Text = Iva3
        txtDateEmiteDocAll.Text = Main.LblFecaja.Text
    End Sub
    ''' <summary>
    ''' Returns True when the Update folder under RutaMain holds a .sls file named after the company
    ''' RIF with its dashes removed. For example, a RIF of J-123-4 looks for J1234.sls.
    ''' </summary>
    Friend Function OpenImports() As Boolean
        Dim pathx As String = RutaMain.ToString + "Update\"
        If My.Computer.FileSystem.FileExists(pathx + Trim(Replace(RifEmpresa.ToString, "-", "")) + ".sls") = False Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Fills the entry tab from a purchase document so a new withholding can be entered.
    ''' PulsarBotonNUevo runs first, so the fields are set on a reset form. The Double arguments
    ''' reach the Text properties through implicit conversion, so they are shown in the current
    ''' culture's number format.
    ''' </summary>
    Friend Sub PrepararEntornoRetIVA(trif As String, tnombreprov As String, fechaCompro As String, txtnumDoc As String, tCtrlDoc As String, ndocAfecte As String, cmboperacionx As String, elTipoOperacion As String, montoExento As Double, montopercibido As Double, montoBase1 As Double, MOntoAlicuota1 As Double, montoBase2 As Double, MOntoAlicuota2 As Double, montoBase3 As Double, MOntoAlicuota3 As Double, Nexpediente As String, NroRef As String, VinculoPay As Integer)
        PulsarBotonNUevo()
        txtrif.Text = trif
        CmbNombre.Text = tnombreprov
        DateOperation.Text = fechaCompro
        txtDateEmiteDocAll.Text = fechaCompro
        txtnum.Text = txtnumDoc
        txtctrl.Text = tCtrlDoc
        BuscarProv(txtrif.Text)
        txtafec.Text = ndocAfecte
        cmboperacion.Text = cmboperacionx
        cmbtipo.Text = elTipoOperacion
        txtex.Text = montoExento
        txtPercibido.Text = montopercibido
        txtb1.Text = montoBase1
        txtB2.Text = montoBase2
        txtB3.Text = montoBase3
        lblAlicuotaA1.Text = MOntoAlicuota1
        lblAlicuotaA2.Text = MOntoAlicuota2
        lblAlicuotaA3.Text = MOntoAlicuota3
        txtexpediente.Text = Nexpediente
        lblRefDoc.Text = NroRef
        BuscarProv(trif)
        ' lblprac takes the chosen withholding percentage, or 75 when cmbtasa holds no number.
        If IsNumeric(cmbtasa.Text) = True Then
            lblprac.Text = cmbtasa.Text
        Else
            lblprac.Text = "75"
        End If
        ' Totals are recomputed only after every amount field and the percentage are in place.
        SumarCampos()
        SumaVinc()
        gp1.Enabled = True
        Pt1.Enabled = False
        TlRevisar.Enabled = False

        ' Focus goes to the RIF box when no supplier name is set, even after the lookups, so the
        ' user can enter it; otherwise it goes to Button5.
        If CmbNombre.Text = "" Then
            txtrif.Focus()
        Else
            Button5.Focus()
        End If
        ' Index 2 selects the third tab.
        TabControl1.SelectTab(2)
        Me.Tag = "1"
        lblVinculoMain.Text = VinculoPay
    End Sub

    ''' <summary>
    ''' Shows the configured period in the pickers and works out the previous period into
    ''' datedesde1/datedesde2, treating periods as half months. datedesde2 is the day before the
    ''' current start. If that day is the 15th, the previous start comes from Inicio_del_Mes;
    ''' otherwise the previous start is the 16th of that month. Example: a period starting on the
    ''' 16th gives a previous end on the 15th. A period starting on the 1st gives a previous end on
    ''' the last day of the prior month and a previous start on that month's 16th.
    ''' </summary>
    Public Sub Periolocal()
        ' The label text is converted implicitly to a date, so text that can't be read as a date
        ' throws here.
        datePeriodoDesde.Value = lbldesde.Text
        datePeriodoHasta.Value = lblhasta.Text
        datePeriodoDesde.Text = lbldesde.Text

        datePeriodoHasta.Text = lblhasta.Text
        datedesde2.Text = DateAdd(DateInterval.Day, -1, datePeriodoDesde.Value)
        If Val(datedesde2.Value.Day) = 15 Then
            datedesde1.Text = Inicio_del_Mes(datedesde2.Text)
        Else
            ' The string is built day first and then read by CDate, so this depends on the current
            ' culture reading day/month/year.
            Dim tx As String = "16" & "/" & Format(datedesde2.Value.Month, "00") & "/" & datedesde2.Value.Year
            datedesde1.Text = CDate(tx)
        End If
        ' Only one of the two period actions is enabled: finishing while Iniciado, starting a new
        ' period otherwise.
        If lblestado.Text = "Iniciado" Then
            TlNewPeriodo.Enabled = False
            TlFinalizarPeriodo.Enabled = True
        Else
            TlNewPeriodo.Enabled = True
            TlFinalizarPeriodo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the period configuration from preten, using only the first row. A destadodia above
    ''' zero gives Iniciado; zero, empty or non-numeric gives Finalizado. fecha1 and fecha2 are
    ''' converted with FechaFormatedCustomFromYMD into lbldesde and lblhasta. A failed connection
    ''' returns silently and leaves the labels unchanged. A query error shows a message instead.
    ''' </summary>
    Private Sub CargarConfiGLocal()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select destadodia, fecha1, fecha2 FROM preten"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                lblestado.Text = "Finalizado"
                If Val(MyData.Rows(0).Item("destadodia").ToString) > 0 Then
                    lblestado.Text = "Iniciado"
                End If
                lbldesde.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fecha1").ToString)
                lblhasta.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fecha2").ToString)
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡No se pudo cargar la configuración del Periodo de " & IVApais.ToString & "!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error de configuración")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds db1 with 24 columns and fills it with every pivva row whose pindice equals the key.
    ''' Returns True only when rows were found. An empty result, a failed connection or an error,
    ''' including an amount CDbl can't parse, returns False. The Rif Agente column always shows the
    ''' company RIF, not a stored value.
    ''' </summary>
    Friend Function OpenRelaciones(sss1 As String) As Boolean
        sss1 = Replace(sss1, "-", "")
        Dim indice As String = sss1
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Recibo")
        db1.Columns.Add(1, "Periodo Imposición")
        db1.Columns.Add(2, "Fecha documento")
        db1.Columns.Add(3, "Tipo de Operacion")
        db1.Columns.Add(4, "Tipo de Documento")
        db1.Columns.Add(5, "Rif")
        db1.Columns.Add(6, "Numero de Documento")
        db1.Columns.Add(7, "Numero de control")
        db1.Columns.Add(8, "N. Factura afectada")
        db1.Columns.Add(9, "Total compra + Iva")
        db1.Columns.Add(10, "Total compra exenta")
        db1.Columns.Add(11, "Base imponible")
        db1.Columns.Add(12, "% Alicuota")
        db1.Columns.Add(13, "Impuesto IVA")
        db1.Columns.Add(14, "% Retención")
        db1.Columns.Add(15, "IVA Retenido")
        db1.Columns.Add(16, "Rif Agente")
        db1.Columns.Add(17, "N. expediente Import.")
        db1.Columns.Add(18, "Fecha de retención")

        db1.Columns.Add(19, "Vinculo")
        db1.Columns.Add(20, "Empresa")
        db1.Columns.Add(21, "Nro. Ref")
        db1.Columns.Add(22, "Vinculo ID")
        db1.Columns.Add(23, "Control Dig")
        db1.Columns.Item(0).Width = 120

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pivva where pindice=@ret_indice" + " Order By pirecibo Desc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ret_indice", indice)
        SumarHere()
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For d = 0 To MyData.Rows.Count - 1
                    Dim capi As String = MyData.Rows(d).Item("pirecibo").ToString
                    ' Values are added in the grid's column order. Amounts use DecTot decimals,
                    ' and pitipdoc is padded to two digits, so '1' shows as '01'. piempty fills
                    ' Nro. Ref and pvinculoivaid fills Vinculo ID, both through Val, so
                    ' non-numeric text becomes 0.
                    db1.Rows.Add(capi,
     MyData.Rows(d).Item("piperiodo").ToString,
    FechaFormatedCustomFromYMD(MyData.Rows(d).Item("pifecha").ToString),
     MyData.Rows(d).Item("pitipoper").ToString,
     Format(Val(MyData.Rows(d).Item("pitipdoc").ToString), "00"),
     MyData.Rows(d).Item("pirif").ToString,
     MyData.Rows(d).Item("pindoc").ToString,
     MyData.Rows(d).Item("pinctrl").ToString,
     MyData.Rows(d).Item("pinafec").ToString,
    My_Formati(CDbl((MyData.Rows(d).Item("pitotaltodo").ToString)), DecTot),
     My_Formati(CDbl((MyData.Rows(d).Item("piexento").ToString)), DecTot),
     My_Formati(CDbl((MyData.Rows(d).Item("pitotbase").ToString)), DecTot),
     My_Formati(CDbl((MyData.Rows(d).Item("pipralicu").ToString)), DecTot),
     My_Formati(CDbl((MyData.Rows(d).Item("pitotiva").ToString)), DecTot),
     My_Formati(CDbl((MyData.Rows(d).Item("piprreten").ToString)), DecTot),
     My_Formati(CDbl((MyData.Rows(d).Item("pitotret").ToString)), DecTot),
     RifEmpresa.ToString,
MyData.Rows(d).Item("pinexp").ToString,
FechaFormatedCustomFromYMD(MyData.Rows(d).Item("pifecharet").ToString),
MyData.Rows(d).Item("pivinc").ToString,
MyData.Rows(d).Item("piname").ToString,
Val(MyData.Rows(d).Item("piempty").ToString),
Val(MyData.Rows(d).Item("pvinculoivaid").ToString),
MyData.Rows(d).Item("pctrldig").ToString)
                Next
                CN_Close(CoN)
                Grid_Autoscrolling(db1)
                SumarHere()
                ' Sorting ascending by Recibo replaces the query's descending order. The cells
                ' hold strings, so the order is by text.
                db1.Sort(db1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                Return True
            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks whether period periodol already holds a withholding for RIF bfind and document
    ''' whereis. With u = 0 the alicuota must also match, and rows whose piname is ANULADO are
    ''' ignored. With u = 1 any row for that RIF and document counts. Any other u leaves only the
    ''' period filter, so any withholding in the period returns True. An empty RIF or document, a
    ''' failed connection or an error all return False, the same as not found.
    ''' </summary>
    Friend Function FindRetenINPeriodo(periodol As String, bfind As String, whereis As String, NAlicuota As Double, u As Integer) As Boolean
        If bfind = "" Or whereis = "" Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim ii As String = ""
        If u = 0 Then
            ' The alicuota is written into the SQL text through PrepararMontosDBLparaDB rather
            ' than passed as a parameter.
            ii = " and pirif=@ret_rif and pindoc=@ret_doc and pipralicu=" & PrepararMontosDBLparaDB(NAlicuota) & " and piname <> 'ANULADO'"
        ElseIf u = 1 Then
            ii = " and pirif=@ret_rif and pindoc=@ret_doc "
        End If
        MyCommand.CommandText = "select pirecibo from pivva where pindice=@ret_indice " + ii + "Order By pirecibo Desc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ret_indice", periodol)
        MyCommand.Parameters.AddWithValue("@ret_rif", bfind)
        MyCommand.Parameters.AddWithValue("@ret_doc", whereis)
        Try
            Dim gg As Boolean = False
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                gg = True
            End If
            CN_Close(CoN)
            Return gg
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Searches every period for a non-annulled withholding with the same document date, RIF,
    ''' number and taxable base, and warns with the first match's period and receipt. Rows are
    ''' ordered by pirecibo descending, so the message names the highest receipt number. An empty
    ''' RIF or document, a failed connection or an error returns False with no message.
    ''' </summary>
    Friend Function FindRetAllperiodos(nrif As String, ndoc As String, nbase As Double, nfecha As String) As Boolean
        If nrif = "" Or ndoc = "" Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The base is placed directly in the SQL. Replacing the comma turns a culture-formatted
        ' value such as 1234,5 into 1234.5 so MySQL reads it as a number. The match is exact, so
        ' bases that differ in any decimal don't match.
        Dim ii As String = " where pifecha=@ret_fecha and pirif=@ret_rif and pindoc=@ret_doc and pitotbase=" + Replace(nbase, ",", ".") + " and piname <> 'ANULADO'"
        MyCommand.CommandText = "select pirecibo, piperiodo from pivva" + ii + " Order By pirecibo Desc;"
        MyCommand.Parameters.Clear()
        ' nfecha goes through FechaFormatedYMD before it is compared with pifecha.
        MyCommand.Parameters.AddWithValue("@ret_fecha", FechaFormatedYMD(nfecha))
        MyCommand.Parameters.AddWithValue("@ret_rif", nrif)
        MyCommand.Parameters.AddWithValue("@ret_doc", ndoc)
        Try
            Dim gg As Boolean = False
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                MsgBox("¡Ya existe esta retención en el Periodo " + MyData.Rows(0).Item("piperiodo").ToString + ", con el número " + MyData.Rows(0).Item("pirecibo").ToString + "!", MsgBoxStyle.Exclamation, "Retención encontrada")
                gg = True
            End If
            CN_Close(CoN)
            Return gg
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns how many pivva rows already use this receipt number, across all periods. An empty
    ''' number, a failed connection or an error also return 0, the same as an unused number.
    ''' </summary>
    Friend Function FindRetNumerDuplicate(nrorecibo As String) As Integer
        If nrorecibo = "" Then
            Return 0
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pirecibo from pivva where pirecibo=@ret_recibo"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ret_recibo", nrorecibo)
        Try
            Dim gg As Integer = 0
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            gg = MyData.Rows.Count
            CN_Close(CoN)
            Return gg
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills db2 for the previous period using the same 24 columns and field mapping as
    ''' OpenRelaciones, keyed by the datedesde1/datedesde2 key built on load. It runs SumarHere2
    ''' before connecting and again after sorting the loaded rows. It returns False when there are
    ''' no rows, the connection fails or an error occurs.
    ''' </summary>
    Private Function OpenRelacion_Older(sss1 As String) As Boolean
        sss1 = Replace(sss1, "-", "")
        Dim indice As String = sss1
        db2.Columns.Clear()
        db2.Rows.Clear()
        db2.Columns.Add(0, "Recibo")
        db2.Columns.Add(1, "Periodo Imposición")
        db2.Columns.Add(2, "Fecha documento")
        db2.Columns.Add(3, "Tipo de Operacion")
        db2.Columns.Add(4, "Tipo de Documento")
        db2.Columns.Add(5, "Rif")
        db2.Columns.Add(6, "Numero de Documento")
        db2.Columns.Add(7, "Numero de control")
        db2.Columns.Add(8, "N. Factura afectada")
        db2.Columns.Add(9, "Total compra + Iva")
        db2.Columns.Add(10, "Total compra exenta")
        db2.Columns.Add(11, "Base imponible")
        db2.Columns.Add(12, "% Alicuota")
        db2.Columns.Add(13, "Impuesto IVA")
        db2.Columns.Add(14, "% Retención")
        db2.Columns.Add(15, "IVA Retenido")
        db2.Columns.Add(16, "Rif Agente")
        db2.Columns.Add(17, "N. expediente Import.")
        db2.Columns.Add(18, "Fecha de retención")

        db2.Columns.Add(19, "Vinculo")
        db2.Columns.Add(20, "Empresa")
        db2.Columns.Add(21, "Nro. Ref")
        db2.Columns.Add(22, "Vinculo ID")
        db2.Columns.Add(23, "Control Dig")
        db2.Columns.Item(0).Width = 120
        SumarHere2()

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pivva where pindice=@ret_indice" + " Order By pirecibo Desc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ret_indice", indice)
        SumarHere()
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db2.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For d = 0 To MyData.Rows.Count - 1
                    db2.Rows.Add(MyData.Rows(d).Item("pirecibo").ToString,
       MyData.Rows(d).Item("piperiodo").ToString,
       FechaFormatedCustomFromYMD(MyData.Rows(d).Item("pifecha").ToString),
       MyData.Rows(d).Item("pitipoper").ToString,
       Format(Val(MyData.Rows(d).Item("pitipdoc").ToString), "00"),
       MyData.Rows(d).Item("pirif").ToString,
       MyData.Rows(d).Item("pindoc").ToString,
       MyData.Rows(d).Item("pinctrl").ToString,
       MyData.Rows(d).Item("pinafec").ToString,
       My_Formati(CDbl((MyData.Rows(d).Item("pitotaltodo").ToString)), DecTot),
       My_Formati(CDbl((MyData.Rows(d).Item("piexento").ToString)), DecTot),
       My_Formati(CDbl((MyData.Rows(d).Item("pitotbase").ToString)), DecTot),
       My_Formati(CDbl((MyData.Rows(d).Item("pipralicu").ToString)), DecTot),
       My_Formati(CDbl((MyData.Rows(d).Item("pitotiva").ToString)), DecTot),
       My_Formati(CDbl((MyData.Rows(d).Item("piprreten").ToString)), DecTot),
       My_Formati(CDbl((MyData.Rows(d).Item("pitotret").ToString)), DecTot),
       RifEmpresa.ToString,
MyData.Rows(d).Item("pinexp").ToString,
FechaFormatedCustomFromYMD(MyData.Rows(d).Item("pifecharet").ToString),
MyData.Rows(d).Item("pivinc").ToString,
MyData.Rows(d).Item("piname").ToString,
Val(MyData.Rows(d).Item("piempty").ToString),
Val(MyData.Rows(d).Item("pvinculoivaid").ToString),
MyData.Rows(d).Item("pctrldig").ToString)
                Next
                CN_Close(CoN)
                Grid_Autoscrolling(db2)
                db2.Sort(db2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                SumarHere2()
                Return True
            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Class
