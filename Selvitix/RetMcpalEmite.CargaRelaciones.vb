' Loads and shows municipal tax withholdings for a form with a current-period grid (db1), a
' history grid (db2) and fields for a single voucher. On load, the period state and dates are read
' from the preten table into labels. Periolocal turns those labels into date pickers and works out
' the previous month. Those dates are flattened into the keys matched against pendice in retmcpal,
' which fills each grid and its totals. Form-level controls carry state between the methods; the
' shared MyData, MyCommand, MyAdapter and CoN objects are rebuilt or re-pointed on each query.
Partial Public Class RetMcpalEmite
    Inherits System.Windows.Forms.Form

    Private Sub RetencionesISLR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The period must be read before Periolocal and both grid loads, because those all parse
        ' lbldesde and lblhasta.
        CargarConfiGLocal()
        Me.Label4.Text = "Total Retenido " + Mone.ToString
        Me.Label9.Text = "Total por Documentos " + Mone.ToString
        Me.Label10.Text = "Total Pagado " + Mone.ToString
        Me.Label21.Text = "Total Retenido " + Mone.ToString
        Me.Label22.Text = "Total por Documentos " + Mone.ToString
        Me.Label23.Text = "Total Pagado " + Mone.ToString
        lbltitislrx.Text = "Histórico de Retenciones Municipales"
        Periolocal()

        ' The key is the two period labels joined with every "/" removed, so texts "A/B/C" and
        ' "D/E/F" give "ABCDEF"; it must match how pendice was stored.
        OpenRelacionesMCples(Replace(Me.lbldesde.Text + Me.lblhasta.Text, "/", ""))

        ' Each Date value is converted to text in the current culture and cut to its first 10
        ' characters, keeping only the date part. The history key covers the month before the
        ' period, from datedesde1 to datedesde2.
        Dim Sa = Replace(Strings.Left(Me.datedesde1.Value, 10) +
               Strings.Left(Me.datedesde2.Value, 10), "/", "")

        OpenRelacionesMCplesHist(Sa)
        Me.Location = New System.Drawing.Point(3, 5)
        lbltitaet.Text = "Total a Retener " + Mone.ToString
        Label37.Text = "Monto Sujeto a Retención " + Mone.ToString
        Label38.Text = "Total Documento " + Mone.ToString
        ' The voucher emission date defaults to the date shown on the Main form.
        txtDateEmiteComprobante.Text = My.Forms.Main.LblFecaja.Text

    End Sub

    Private Sub CargarConfiGLocal()
        ' If the connection or the query fails, lbldesde and lblhasta keep their existing text,
        ' and Periolocal will still try to parse it; a failed query is shown in a message.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, ModMain.DBGlobal) Then
            ' Only the first row of preten is used.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select imcplestadodia, imcplfecha1, imcplfecha2 FROM preten"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(Module1.MyData)
                If Module1.MyData.Rows.Count > 0 Then
                    lblestado.Text = "Finalizado"
                    ' Val returns 0 for empty or non-numeric text, so only a positive
                    ' imcplestadodia marks the period as started.
                    If Val(MyData.Rows(0).Item("imcplestadodia").ToString) > 0 Then
                        lblestado.Text = "Iniciado"
                    End If
                    lbldesde.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("imcplfecha1").ToString)
                    lblhasta.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("imcplfecha2").ToString)
                End If
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                MsgBox("¡No se pudo cargar la configuración del Periodo de Impuestos!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error de configuración")
            End Try
        End If

    End Sub

    Sub Periolocal()
        ' CDate throws when the label text is not a date, for example if the configuration never
        ' loaded, and the exception leaves Load.
        datePeriodoDesde.Value = CDate(Me.lbldesde.Text)
        datePeriodoHasta.Value = CDate(Me.lblhasta.Text)
        datePeriodoDesde.Text = CStr(CDate(Me.lbldesde.Text))
        datePeriodoHasta.Text = CStr(CDate(Me.lblhasta.Text))
        ' If the period starts on the first of a month, datedesde2 becomes the last day of the
        ' previous month.
        datedesde2.Value = DateAdd(DateInterval.Day, -1, datePeriodoDesde.Value)

        ' datedesde1 is then the first day of datedesde2's month. The "01/MM/yyyy" string is
        ' parsed by CDate in the current culture, which relies on a day-first date order.
        datedesde1.Value = CDate("01/" + Format(datedesde2.Value.Month, "00") + "/" + Format(datedesde2.Value.Year, "0000"))
        ' The start and finish buttons are set opposite to each other, so only one action is
        ' offered for each state.
        If lblestado.Text = "Iniciado" Then
            btninicia.Enabled = False
            btnfinaliza.Enabled = True
        Else
            btninicia.Enabled = True
            btnfinaliza.Enabled = False
        End If
    End Sub

    Friend Function OpenRelacionesMCples(ByVal sss1 As String) As Boolean
        ' Hyphens are removed as well, so dashed date text gives the same key as slashed text.
        sss1 = Replace(sss1, "-", "")
        ' The columns are rebuilt on every call, so their indexes are fixed here. SumarHere reads
        ' columns 9 and 12 by position.
        db1.Rows.Clear()
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Nro. Retención")
        db1.Columns.Add(1, "Rif")
        db1.Columns.Add(2, "Sujeto Retenido")
        db1.Columns.Add(3, "Fecha documento")
        db1.Columns.Add(4, "Numero Documento")
        db1.Columns.Add(5, "Numero control")
        db1.Columns.Add(6, "Total Documento")
        db1.Columns.Add(7, "Monto Base")
        db1.Columns.Add(8, "% Retención")
        db1.Columns.Add(9, "Total Retenido")
        db1.Columns.Add(10, "Fecha Ret")
        db1.Columns.Add(11, "Concepto")
        db1.Columns.Add(12, "Periodo")
        db1.Columns.Add(13, "Control Dig")
        ' With the grid empty at this point, this resets the four total labels to zero before the
        ' query runs.
        SumarHere()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, ModMain.DBGlobal) = False Then
            Return False
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from retmcpal where pendice=@pendice Order By pefecha Asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@pendice", sss1)
            SumarHere()
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                db1.Rows.Clear()
                Dim Count As Integer
                If MyData.Rows.Count > 0 Then
                    For Count = 0 To MyData.Rows.Count - 1
                        ' The order of the values must follow the column order above. Column 9
                        ' gets pensujeto, which SumarHere adds up, and column 12 gets pendice.
                        db1.Rows.Add(MyData.Rows(Count).Item("perecibo").ToString, MyData.Rows(Count).Item("perif").ToString, MyData.Rows(Count).Item("pename").ToString,
                                FechaFormatedCustomFromYMD(MyData.Rows(Count).Item("pefecha").ToString),
                                    MyData.Rows(Count).Item("pendoc").ToString,
                                    MyData.Rows(Count).Item("penctrl").ToString,
                                      My_Formati(MyData.Rows(Count).Item("petotope").ToString, DecTot, 1),
                                      My_Formati(MyData.Rows(Count).Item("peprreten").ToString, DecTot, 1),
                                      My_Formati(MyData.Rows(Count).Item("petotret").ToString, DecTot, 1),
                                    My_Formati(MyData.Rows(Count).Item("pensujeto").ToString, DecTot, 1),
                                    FechaFormatedCustomFromYMD(MyData.Rows(Count).Item("pefechret").ToString), MyData.Rows(Count).Item("peconcepto").ToString,
                                    MyData.Rows(Count).Item("pendice").ToString, MyData.Rows(Count).Item("pctrldig").ToString)
                    Next

                    CN_Close(CoN)
                    ' The connection is closed before the grid styling and sorting, since these
                    ' only touch the grid.
                    Grid_Autoscrolling(db1)
                    ColorearInterFilas(db1, Color.LightGray)
                    SumarHere()
                    ' This text sort by receipt number replaces the pefecha order from the query.
                    db1.Sort(db1.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)

                    Return True
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    Friend Function AbrirComproBante(ByVal lNumero As String, ByVal Lrif As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, ModMain.DBGlobal) = False Then
            Return False
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Both receipt number and RIF must match, and only the first returned row fills the
            ' fields.
            MyCommand.CommandText = "select * from retmcpal where perecibo=@perecibo and perif=@perif"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@perecibo", lNumero)
            MyCommand.Parameters.AddWithValue("@perif", Lrif)
            Limpiar()
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim Count As Integer
                Dim Recibo As Boolean = False
                If MyData.Rows.Count > 0 Then
                    Count = 0
                    lblNroComprobante.Text = lNumero
                    txtrif.Text = MyData.Rows(Count).Item("perif").ToString
                    TxtNombre.Text = MyData.Rows(Count).Item("pename").ToString
                    txtDirecction.Text = MyData.Rows(Count).Item("pedir").ToString
                    ' The provider id is set to 0 and the mail label is cleared, so the loaded
                    ' voucher is not linked to a provider record.
                    lblIdProveedor.Text = 0
                    Me.lblmail.Text = ""
                    ' CDbl throws on empty or non-numeric text. The Catch then returns False,
                    ' while fields set above this line keep their new values.
                    txtTotalDoc.Text = CDbl(MyData.Rows(Count).Item("petotope").ToString)
                    txtb1.Text = CDbl(MyData.Rows(Count).Item("peprreten").ToString)
                    txtPorcent.Text = CDbl(MyData.Rows(Count).Item("petotret").ToString)
                    txtDateEmite.Text = MyData.Rows(Count).Item("pefecha").ToString
                    txtnum.Text = MyData.Rows(Count).Item("pendoc").ToString
                    txtctrl.Text = MyData.Rows(Count).Item("penctrl").ToString
                    lblTotaRetiene.Text = My_Formati(MyData.Rows(Count).Item("pensujeto").ToString, DecTot, 1)
                    txtDateEmiteComprobante.Text = FechaFormatedCustomFromYMD(MyData.Rows(Count).Item("pefechret").ToString)
                    txtDateEntrega.Text = FechaFormatedCustomFromYMD(MyData.Rows(Count).Item("pdateentrega").ToString)
                    TxtConcepto.Text = MyData.Rows(Count).Item("peconcepto").ToString
                    ' Val turns a missing or non-numeric link id into 0.
                    lblVinculoMain.Text = Val(MyData.Rows(Count).Item("pvinculomcpalid").ToString)
                    lblRefDoc.Text = Val(MyData.Rows(Count).Item("pesite").ToString)
                    lblControlDig.Text = MyData.Rows(Count).Item("pctrldig").ToString
                    Recibo = True
                End If
                CN_Close(CoN)
                ' MeSumar runs whether or not a row was found; the return value says whether one
                ' was.
                MeSumar()
                Return Recibo
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    Sub PreparaNuevo()
        ' The new period starts the day after the current end. Its end is then worked out from
        ' that new start, so the two steps must stay in this order. If the current end is the last
        ' day of a month, the new period covers the whole next month.
        datePeriodoDesde.Value = DateAdd(DateInterval.Day, 1, datePeriodoHasta.Value)
        datePeriodoHasta.Value = Fin_del_Mes(CStr(datePeriodoDesde.Value))
    End Sub

    ''' <summary>
    ''' Goes through every db1 row and splits it by column 12, then counts and adds up column 9 for
    ''' each group. A row goes to the first group only when the first two characters of its cell are
    ''' exactly "0", which means the whole cell is "0". Every other value, including empty, goes to
    ''' the second group. Non-numeric totals are counted but not added.
    ''' </summary>
    Sub SumarHere()
        Dim Nv As Int16
        Dim acumEmitido As Double
        Dim AcumRecibido As Double
        Dim cantEm As Integer
        Dim cantRe As Integer

        For Nv = 0 To db1.Rows.Count - 1
            If Strings.Left(db1.Item(12, Nv).Value, 2) = "0" Then
                cantEm = cantEm + 1
                If IsNumeric(db1.Item(9, Nv).Value) Then
                    acumEmitido = acumEmitido + CDbl(db1.Item(9, Nv).Value)
                End If
            Else
                cantRe = cantRe + 1
                If IsNumeric(db1.Item(9, Nv).Value) Then
                    AcumRecibido = AcumRecibido + CDbl(db1.Item(9, Nv).Value)
                End If
            End If
        Next
        Label17.Text = cantEm
        Label11.Text = My_Formati(acumEmitido, DecTot, 1)
        Label16.Text = cantRe
        Label12.Text = My_Formati(AcumRecibido, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Works like SumarHere but on db2, whose column 12 holds pctrldig. Label25 shows the second
    ''' group's total minus the first group's total. For example, first-group rows adding to 10 and
    ''' second-group rows adding to 25 show 15.
    ''' </summary>
    Sub SumarHere2()
        Dim Nv As Int16
        Dim acumEmitido As Double
        Dim AcumRecibido As Double
        Dim cantEm As Integer
        Dim cantRe As Integer

        For Nv = 0 To db2.Rows.Count - 1
            If Strings.Left(db2.Item(12, Nv).Value, 2) = "0" Then
                cantEm = cantEm + 1
                If IsNumeric(db2.Item(9, Nv).Value) Then
                    acumEmitido = acumEmitido + CDbl(db2.Item(9, Nv).Value)
                End If
            Else
                cantRe = cantRe + 1
                If IsNumeric(db2.Item(9, Nv).Value) Then
                    AcumRecibido = AcumRecibido + CDbl(db2.Item(9, Nv).Value)
                End If
            End If
        Next
        Label19.Text = cantEm
        Label24.Text = My_Formati(acumEmitido, DecTot, 1)
        Label26.Text = cantRe
        Label25.Text = My_Formati((AcumRecibido - acumEmitido), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Builds db2 with 13 columns and no pendice column. Its key covers the previous month, from
    ''' the dates made in Periolocal.
    ''' </summary>
    Private Function OpenRelacionesMCplesHist(ByVal sss1 As String) As Boolean
        sss1 = Replace(sss1, "-", "")
        db2.Rows.Clear()
        db2.Columns.Clear()
        db2.Rows.Clear()
        db2.Columns.Add(0, "Periodo")
        db2.Columns.Add(1, "Rif")
        db2.Columns.Add(2, "Sujeto Retenido")
        db2.Columns.Add(3, "Fecha documento")
        db2.Columns.Add(4, "Numero Documento")
        db2.Columns.Add(5, "Numero control")
        db2.Columns.Add(6, "Total Documento")
        db2.Columns.Add(7, "Monto Base")
        db2.Columns.Add(8, "% Retención")
        db2.Columns.Add(9, "Total Retenido")
        db2.Columns.Add(10, "Fecha Ret")
        db2.Columns.Add(11, "Concepto")
        db2.Columns.Add(12, "Control Dig")
        ' These SumarHere calls recompute the totals of db1, not db2. The db2 totals are filled
        ' only by SumarHere2 after rows load.
        SumarHere()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, ModMain.DBGlobal) = False Then
            Return False
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from retmcpal where pendice=@pendice Order By pefecha Asc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@pendice", sss1)
            SumarHere()
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                db2.Rows.Clear()
                Dim Count As Integer
                If MyData.Rows.Count > 0 Then
                    For Count = 0 To MyData.Rows.Count - 1
                        ' The value order must follow db2's columns. Column 9 gets pensujeto,
                        ' which SumarHere2 adds up.
                        db2.Rows.Add(MyData.Rows(Count).Item("peperiodo").ToString, MyData.Rows(Count).Item("perif").ToString, MyData.Rows(Count).Item("pename").ToString,
                                FechaFormatedCustomFromYMD(MyData.Rows(Count).Item("pefecha").ToString),
                                    MyData.Rows(Count).Item("pendoc").ToString,
                                    MyData.Rows(Count).Item("penctrl").ToString,
                                      My_Formati(MyData.Rows(Count).Item("petotope").ToString, DecTot, 1),
                                      My_Formati(MyData.Rows(Count).Item("peprreten").ToString, DecTot, 1),
                                      My_Formati(MyData.Rows(Count).Item("petotret").ToString, DecTot, 1),
                                    My_Formati(MyData.Rows(Count).Item("pensujeto").ToString, DecTot, 1),
                                    FechaFormatedCustomFromYMD(MyData.Rows(Count).Item("pefechret").ToString), MyData.Rows(Count).Item("peconcepto").ToString, MyData.Rows(Count).Item("pctrldig").ToString)
                    Next

                    CN_Close(CoN)
                    Grid_Autoscrolling(db2)
                    ColorearInterFilas(db2, Color.LightGray)
                    SumarHere2()
                    ' Sorting by column 0 groups the history rows by period text.
                    db2.Sort(db2.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)
                    Return True
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    Private Sub btninicia_Click(sender As Object, e As EventArgs) Handles btninicia.Click
        ' The message box result is compared with vbNo, so any answer other than No goes on.
        Dim PReguntar As Int16 = MsgBox("¿Confirme que desea Iniciar un Nuevo Periodo para las Retenciones de Impuestos?", vbYesNo + vbQuestion, "Iniciar Periodo de Impuestos")
        If PReguntar = vbNo Then Exit Sub
        ' Nothing is saved here; the user edits the dates, and TlAplicar is enabled for the next
        ' step. btninicia stays disabled until something else turns it back on.
        datePeriodoDesde.Enabled = True
        datePeriodoHasta.Enabled = True
        TlAplicar.Enabled = True
        btninicia.Enabled = False
        PreparaNuevo()
        datePeriodoDesde.Focus()
    End Sub

End Class
