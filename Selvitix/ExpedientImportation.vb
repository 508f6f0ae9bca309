' Runs a Windows form for import case files stored in MySQL. It lists case files from the
' expedienteimport table, joined to their customers, in a history grid. It also loads one case
' file into the edit fields and switches those fields between read-only and editable. On load the
' fields are locked and cleared, then the grid is filled from the two date boxes and the reference
' search box. The query methods share a connection, command, adapter and data table, so each one
' clears the command's parameters first and closes the connection whether the query succeeds or
' fails.
Imports MySql.Data.MySqlClient

Partial Public Class ExpedientImportation
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ExpedientImportation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Puts the form into entry mode for a new case file: it blanks all fields, unlocks them,
    ''' disables the New button and enables Save and Cancel. It also sets NueboOno to False for code
    ''' that reads that flag.
    ''' </summary>
    Private Sub TlNewPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlNewExp.Click
        TlNewExp.Enabled = False
        DataClear()
        TlSalvar.Enabled = True
        TlCancel.Enabled = True
        NueboOno = False
        LockAndUnlock(False)
    End Sub

    ''' <summary>
    ''' Resets every edit field. The date pickers get the current time instead of being emptied,
    ''' because a DateTimePicker always holds a value.
    ''' </summary>
    Public Sub DataClear()
        lblIdExpediente.Text = ""
        ' The customer id label gets "0" rather than an empty string, so Val() on it yields 0 and
        ' RellenarExpediente skips the customer lookup when nothing was loaded.
        lblIdCliente.Text = 0

        TxtValorador.Clear()
        TxtExpediente.Clear()
        txtblGuia.Clear()
        txtReferencia.Clear()
        txtRifCustomer.Clear()
        txtCustomer.Clear()
        TxtEmbarcador.Clear()
        txtVehiculo.Clear()
        DateEmbarque.Value = Date.Now
        DateETA.Value = Date.Now
        DateLLegada.Value = Date.Now
        DateOperaciom.Value = Date.Now
        DateRecepcion.Value = Date.Now
        txtOrigen.Clear()
        txtProcedncia.Clear()
        txtAdquisicio.Clear()
        txtEmbarque.Clear()
        txtAduanaRecibe.Clear()
        txtEntrega.Clear()
        TxtEnvases.Clear()
        txtPesoBruto.Clear()
        txtPesoNeto.Clear()
        TxtBultos.Text = ""
        cmbLiquidacion.Text = ""
        cmbdeclaracion.Text = ""
        cmbValoracion.Text = ""
        TxtValorCif.Text = ""
        txtContenidoMain.Clear()
        TxtObservacionesPpal.Clear()
        txtFuncionarioReceptor.Clear()
        cmbPrioridad.Text = ""
        cmbEstatus.Text = ""
        cmbTipoEmbarque.Text = ""
        txtCargaSidnuea.Text = ""
        TxtObseracionesSecond.Clear()
        cmbCanalSidnuea.Text = ""
        txtAduanaSidnuea.Clear()
        CmbClientePropio.Text = ""
        CmbCalculo.Text = ""
        CmbStatusProgreso.Text = ""
    End Sub

    ''' <summary>
    ''' Passing True locks the form and passing False unlocks it. Text boxes are locked through
    ''' ReadOnly, while dates, combos, the Sidunea cargo box and the customer search button are
    ''' locked through Enabled, which needs the opposite value.
    ''' </summary>
    Public Sub LockAndUnlock(ByVal Truep As Boolean)
        TxtValorador.ReadOnly = Truep
        TxtExpediente.ReadOnly = Truep
        txtblGuia.ReadOnly = Truep
        txtReferencia.ReadOnly = Truep

        TxtEmbarcador.ReadOnly = Truep
        txtVehiculo.ReadOnly = Truep
        txtOrigen.ReadOnly = Truep
        txtProcedncia.ReadOnly = Truep
        txtAdquisicio.ReadOnly = Truep
        txtEmbarque.ReadOnly = Truep
        txtAduanaRecibe.ReadOnly = Truep
        txtEntrega.ReadOnly = Truep
        TxtEnvases.ReadOnly = Truep
        txtPesoBruto.ReadOnly = Truep
        txtPesoNeto.ReadOnly = Truep
        txtContenidoMain.ReadOnly = Truep
        TxtObservacionesPpal.ReadOnly = Truep
        txtFuncionarioReceptor.ReadOnly = Truep
        TxtObseracionesSecond.ReadOnly = Truep
        txtAduanaSidnuea.ReadOnly = Truep
        TxtValorCif.ReadOnly = Truep

        ' Truep is ByVal, so flipping it here does not affect the caller. From this point on it
        ' means "enabled": for example, LockAndUnlock(True) leaves the text boxes read-only and
        ' the pickers disabled.
        If Truep = True Then
            Truep = False
        Else
            Truep = True
        End If

        DateEmbarque.Enabled = Truep
        DateETA.Enabled = Truep
        DateLLegada.Enabled = Truep
        DateOperaciom.Enabled = Truep
        DateRecepcion.Enabled = Truep
        cmbLiquidacion.Enabled = Truep
        cmbdeclaracion.Enabled = Truep
        cmbValoracion.Enabled = Truep
        cmbPrioridad.Enabled = Truep
        cmbEstatus.Enabled = Truep
        cmbTipoEmbarque.Enabled = Truep
        txtCargaSidnuea.Enabled = Truep
        cmbCanalSidnuea.Enabled = Truep
        CmbClientePropio.Enabled = Truep
        CmbCalculo.Enabled = Truep
        CmbStatusProgreso.Enabled = Truep
        BtnSearchCustomer.Enabled = Truep
    End Sub

    ''' <summary>
    ''' Fills the history grid and returns True only if at least one row was added. It returns False
    ''' when the connection fails, when no case file matches or when the query throws.
    ''' </summary>
    Private Function CargarHisExpedientes(ByVal NfechaDesde As String, ByVal NfechaHasta As String, ByVal NroReferencia As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        'Esto llena el data Grid de los Expedientes
        DbHisExp.Columns.Clear()
        ' The columns are rebuilt on each call, and their order must match the argument order of
        ' the Rows.Add call below.
        DbHisExp.Columns.Add(0, "Fecha Operación")
        DbHisExp.Columns.Add(1, "Expediente Nro.")
        DbHisExp.Columns.Add(2, "Cliente")
        DbHisExp.Columns.Add(3, "Valorador")
        DbHisExp.Columns.Add(4, "BL/Guía")
        DbHisExp.Columns.Add(5, "Vehiculo")
        DbHisExp.Columns.Add(6, "Referencia")
        DbHisExp.Columns.Add(7, "Fecha Embarque")
        DbHisExp.Columns.Add(8, "Fecha Llegada")
        DbHisExp.Columns.Add(9, "Origen")

        ' By default the filter covers whole days: a range of 01/03 to 01/03 becomes 00:00:00
        ' through 23:59:59 of that date.
        Dim PreMySQ As String = "a.loperaciondate >= @fdesde AND a.loperaciondate <= @fhasta"

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fdesde", FechaFormatedYMD(NfechaDesde) + " 00:00:00")
        MyCommand.Parameters.AddWithValue("@fhasta", FechaFormatedYMD(NfechaHasta) + " 23:59:59")
        ' A non-empty reference replaces the date filter entirely and matches by prefix. "IMP"
        ' finds "IMP-001" on any date, and % or _ typed into the reference also act as wildcards.
        ' The date parameters are still added but go unused.
        If NroReferencia <> "" Then
            PreMySQ = "a.lexpediente like @ref"
            MyCommand.Parameters.AddWithValue("@ref", NroReferencia + "%")
        End If
        ' The INNER JOIN drops any case file whose lidcustomer has no row in clientes, so such
        ' files never appear in the grid.
        MyCommand.CommandText = "SELECT a.lexpediente,a.lguia," & vbCrLf &
             "    a.lref,a.loperaciondate,a.lembarquedate,a.lvehiculo,a.lvaluador," & vbCrLf &
             "    a.larribedate,a.lcountryorigen," & vbCrLf &
             "    b.cid,b.crif,b.cnombre" & vbCrLf &
             "FROM" & vbCrLf &
             "    expedienteimport AS a" & vbCrLf &
             "INNER JOIN" & vbCrLf &
             "    clientes AS b ON a.lidcustomer = b.cid" & vbCrLf &
             "WHERE " + PreMySQ

        Try
            ' The grid is emptied before the query runs, so a failed query leaves it blank rather
            ' than stale.
            DbHisExp.Rows.Clear()
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Retorno As Boolean = False
            If MyData.Rows.Count > 0 Then
                For g = 0 To MyData.Rows.Count - 1
                    Dim LopFFP As String = FechaFormatedCustomFromYMD(MyData.Rows(g).Item("loperaciondate").ToString)
                    Dim lopFEmb As String = FechaFormatedCustomFromYMD(MyData.Rows(g).Item("lembarquedate").ToString)
                    Dim lopFArri As String = FechaFormatedCustomFromYMD(MyData.Rows(g).Item("larribedate").ToString)
                    Dim NumExp As String = MyData.Rows(g).Item("lexpediente").ToString
                    Dim NomCliente As String = MyData.Rows(g).Item("cnombre").ToString

                    DbHisExp.Rows.Add(LopFFP, NumExp, NomCliente, MyData.Rows(g).Item("lvaluador").ToString,
                            MyData.Rows(g).Item("lguia").ToString, MyData.Rows(g).Item("lvehiculo").ToString,
                            MyData.Rows(g).Item("lref").ToString, lopFEmb, lopFArri, MyData.Rows(g).Item("lcountryorigen").ToString)

                    Retorno = True
                Next
            End If
            CN_Close(CoN)
            Return Retorno
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads the case file whose number equals NroReferencia exactly into the edit fields. It
    ''' returns True only when a row was found and every value converted without error.
    ''' </summary>
    Private Function RellenarExpediente(ByVal NroReferencia As String) As Boolean
        ' An empty reference returns before anything is cleared, so the form keeps its current
        ' contents.
        If NroReferencia = "" Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ref", NroReferencia)
        MyCommand.CommandText = "SELECT * FROM expedienteimport where lexpediente = @ref"
        ' Clearing the form and disabling Delete and Edit before the query means a missing or
        ' broken record leaves a blank form with both buttons off.
        DataClear()
        TlKill.Enabled = False
        TlEdit.Enabled = False
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Retorno As Boolean = False
            If MyData.Rows.Count > 0 Then
                ' Only the first matching row is used, even if several rows share the number.
                Dim POSITion As Integer = 0
                Dim DataView As String = MyData.Rows(POSITion).Item("lexpediente").ToString
                lblIdExpediente.Text = DataView
                TxtExpediente.Text = DataView
                TxtValorador.Text = MyData.Rows(POSITion).Item("lvaluador").ToString
                txtblGuia.Text = MyData.Rows(POSITion).Item("lguia").ToString
                txtReferencia.Text = MyData.Rows(POSITion).Item("lref").ToString

                ' Only the customer id is read here. The RIF and name boxes are blanked and left
                ' to the lookup that runs after the connection closes.
                lblIdCliente.Text = Val(MyData.Rows(POSITion).Item("lidcustomer").ToString)
                txtRifCustomer.Text = ""
                txtCustomer.Text = ""

                TxtEmbarcador.Text = MyData.Rows(POSITion).Item("lempresaembarca").ToString
                txtVehiculo.Text = MyData.Rows(POSITion).Item("lvehiculo").ToString
                ' These string assignments rely on implicit conversion to Date. A null or
                ' unparsable date throws and jumps to the Catch block, leaving the form partly
                ' filled.
                DateEmbarque.Value = MyData.Rows(POSITion).Item("lembarquedate").ToString
                DateETA.Value = MyData.Rows(POSITion).Item("letadate").ToString
                DateLLegada.Value = MyData.Rows(POSITion).Item("larribedate").ToString
                DateOperaciom.Value = MyData.Rows(POSITION).Item("loperaciondate").ToString
                DateRecepcion.Value = MyData.Rows(POSITIOn).Item("ldaterecpton").ToString
                txtOrigen.Text = MyData.Rows(POSITIOn).Item("lcountryorigen").ToString
                txtProcedncia.Text = MyData.Rows(POSITIOn).Item("llugarorigen").ToString
                txtAdquisicio.Text = MyData.Rows(POSITIOn).Item("llugaradquiere").ToString
                txtEmbarque.Text = MyData.Rows(POSITIOn).Item("llugarembarque").ToString
                txtAduanaRecibe.Text = MyData.Rows(POSITIOn).Item("laduanaaribed").ToString
                txtEntrega.Text = MyData.Rows(POSITIOn).Item("llugarentrega").ToString
                TxtEnvases.Text = MyData.Rows(POSITIOn).Item("lenvases").ToString
                ' CDbl on an empty or non-numeric value throws, so weights, packages, Sidunea
                ' cargo and CIF value must be stored as numbers.
                txtPesoBruto.Text = CDbl(MyData.Rows(POSITIOn).Item("lwbruto").ToString)
                txtPesoNeto.Text = CDbl(MyData.Rows(POSITIOn).Item("lwnegto").ToString)
                TxtBultos.Text = CDbl(MyData.Rows(POSITIOn).Item("lbultos").ToString)
                txtCargaSidnuea.Text = CDbl(MyData.Rows(POSITIOn).Item("lsiduneacarga").ToString)
                TxtValorCif.Text = CDbl(MyData.Rows(POSITIOn).Item("lvalorcif").ToString)
                txtContenidoMain.Text = MyData.Rows(POSITIOn).Item("lcontenidoembarue").ToString
                TxtObservacionesPpal.Text = MyData.Rows(POSITIOn).Item("lobservaciones").ToString
                txtFuncionarioReceptor.Text = MyData.Rows(POSITIOn).Item("lfuncionario").ToString
                TxtObseracionesSecond.Text = MyData.Rows(POSITIOn).Item("lobservacionesb").ToString
                txtAduanaSidnuea.Text = MyData.Rows(POSITIOn).Item("laduanalocal").ToString
                ' Coded columns go through Val, so text becomes 0, which maps to "Indeterminado"
                ' for liquidation. CByte throws for values above 255.
                cmbLiquidacion.Text = devLiquidationSTR(CByte(Val(MyData.Rows(POSITIOn).Item("lliquidation").ToString)))
                cmbdeclaracion.Text = devDeclarationSTR(CByte(Val(MyData.Rows(POSITIOn).Item("ldeclaration").ToString)))
                cmbValoracion.Text = devValorationSTR(CByte(Val(MyData.Rows(POSITIOn).Item("lvaloration").ToString)))
                cmbPrioridad.Text = devPrioridadSTR(CByte(Val(MyData.Rows(POSITIOn).Item("lprioridad").ToString)))
                cmbEstatus.Text = devStatusSTR(CByte(Val(MyData.Rows(POSITIOn).Item("lstatus").ToString)))
                cmbTipoEmbarque.Text = devEmbarqueSTR(CByte(Val(MyData.Rows(POSITIOn).Item("lembarquetype").ToString)))
                cmbCanalSidnuea.Text = devCanalSTR(CByte(Val(MyData.Rows(POSITIOn).Item("lcanal").ToString)))
                ' These three columns act as flags: any non-zero value becomes True before it is
                ' turned into display text.
                CmbClientePropio.Text = devClientePropioSTR(Val(MyData.Rows(POSITIOn).Item("lcliente").ToString) <> 0)
                CmbCalculo.Text = devCalculoSTR(Val(MyData.Rows(POSITIOn).Item("lvaciob").ToString) <> 0)
                CmbStatusProgreso.Text = devStatuProgresoSTR(Val(MyData.Rows(POSITIOn).Item("lvacioa").ToString) <> 0)
                Retorno = True
                ' Delete and Edit are re-enabled only once every field has loaded successfully.
                TlKill.Enabled = True : TlEdit.Enabled = True
            End If
            CN_Close(CoN)
            ' The customer lookup runs only for a positive id, and it does not run when an
            ' exception occurred.
            If Val(lblIdCliente.Text) > 0 Then FindCliente(Val(lblIdCliente.Text), 0)
            Return Retorno
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The fields must be locked and cleared before the first history load, so the form opens
    ''' read-only with the grid filled from the initial dates and search text.
    ''' </summary>
    Private Sub ExpedientImportation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockAndUnlock(True)
        DataClear()
        InicioReporte()
        CargarHisExpedientes(date1.Text, date2.Text, TxtRefSearch.Text)
        LlenarListadosTodos()
    End Sub

    ''' <summary>
    ''' Maps a liquidation label to its stored code. The match is exact and case-sensitive, and any
    ''' other text, including "Indeterminado", gives 0.
    ''' </summary>
    Private Function devLiquidationBYTE(ByVal nt As String) As Byte
        Select Case nt
            Case "Pagable"
                Return 1
            Case "Afianzable"
                Return 2
            Case "Exonerado"
                Return 3
            Case "Exento"
                Return 4
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Does the reverse of devLiquidationBYTE for codes 1 to 4. For example, 3 gives "Exonerado",
    ''' which maps back to 3.
    ''' </summary>
    Private Function devLiquidationSTR(ByVal nt As Byte) As String
        Select Case nt
            Case 1
                Return "Pagable"
            Case 2
                Return "Afianzable"
            Case 3
                Return "Exonerado"
            Case 4
                Return "Exento"
            Case Else
                ' Codes 0 and 5 through 255 all show as "Indeterminado", which maps back to 0, so
                ' a stored 7 becomes 0 after one round trip.
                Return "Indeterminado"
        End Select
    End Function

End Class
