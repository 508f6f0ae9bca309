''' <summary>
''' Shows the payments recorded for one order as a receipt and offers ways to export or print it. On
''' load it fills in its label captions, builds a fixed 27-column payment grid, then fills that grid
''' from the ispagos table using the emission date, order number and document type held in its
''' labels. Every output reads the same grid and label texts: the PDF export, the normal receipt
''' (through LineaPagoStandar), the mini and minimal printouts and the fiscal device printout.
''' ConfiguraGridPagos fixes the column positions, so any change to their order must be matched in
''' the Rows.Add call in CargarRepPagos and in the column index lists used for printing.
''' </summary>
Public Class EmiteRecibos
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Clears and rebuilds every column, so calling it again also discards all rows. Rows are later
    ''' added by position, so the argument order of Rows.Add in CargarRepPagos must follow this list
    ''' of 27 columns. No value is returned explicitly, so the Boolean result is False.
    ''' </summary>
    Function ConfiguraGridPagos() As Boolean
        Dbcaja.Columns.Clear()
        Dbcaja.Columns.Add(0, "")
        Dbcaja.Columns.Add(1, "Medio")
        Dbcaja.Columns.Add(2, "Moneda")
        Dbcaja.Columns.Add(3, "Monto")
        Dbcaja.Columns.Add(4, "Referencia")
        Dbcaja.Columns.Add(5, "Categoría")
        Dbcaja.Columns.Add(6, "ID Medio")
        Dbcaja.Columns.Add(7, "Id Interno")
        Dbcaja.Columns.Add(8, "Pedido Nro.")
        ' Headers 9 and 10 take the text of Mone at the moment this runs, so they show the
        ' currency value it holds when the form loads.
        Dbcaja.Columns.Add(9, "Monto en " & Mone.ToString)
        Dbcaja.Columns.Add(10, "Tasa de Cambio " & Mone.ToString)
        Dbcaja.Columns.Add(11, "Fecha")
        Dbcaja.Columns.Add(12, "Hora Transf.")
        Dbcaja.Columns.Add(13, "ID Banco")
        Dbcaja.Columns.Add(14, "DebeHaber")
        Dbcaja.Columns.Add(15, "Status")
        Dbcaja.Columns.Add(16, "Ambito")
        Dbcaja.Columns.Add(17, "Fecha Operación")
        Dbcaja.Columns.Add(18, "ID Bank Recip")
        Dbcaja.Columns.Add(19, "Telef. from")
        Dbcaja.Columns.Add(20, "Detalle")
        Dbcaja.Columns.Add(21, "IGTF")
        Dbcaja.Columns.Add(22, "Libre")
        Dbcaja.Columns.Add(23, "Inborrable")
        Dbcaja.Columns.Add(24, "TipoDoc")
        Dbcaja.Columns.Add(25, "Operador")
        Dbcaja.Columns.Add(26, "ID Caja")

        Dbcaja.Columns(1).Width = 200
        Dbcaja.Columns(2).Width = 70
        Dbcaja.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Only the presentation changes; the hidden columns are still filled row by row with
        ' internal ids and flags.
        Dbcaja.Columns(0).Visible = False
        Dbcaja.Columns(6).Visible = False
        Dbcaja.Columns(7).Visible = False
        Dbcaja.Columns(14).Visible = False
        Dbcaja.Columns(15).Visible = False
        Dbcaja.Columns(16).Visible = False
        Dbcaja.Columns(21).Visible = False
        Dbcaja.Columns(22).Visible = False
        Dbcaja.Columns(23).Visible = False
        Dbcaja.Columns(24).Visible = False


        Dbcaja.Rows.Clear()

    End Function
    ''' <summary>
    ''' The labels read here must already hold the client, order, date and document type, because
    ''' the concept text and the payment query are built from them. ConfiguraGridPagos must run
    ''' before CargarRepPagos because rows are added by column position.
    ''' </summary>
    Private Sub EmiteRecibos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Label40.Text = IDpais.ToString & " Cliente"
        Label32.Text = "Deuda Inicial " & LblMoneda.Text
        Label25.Text = "Deuda Total " & LblMoneda.Text
        Label12.Text = "Total Recibo " & LblMoneda.Text
        Label4.Text = "Tasa de Cambio " & Mone.ToString

        Lblmetodo.Text = "INGRESO"
        ' With Tag "Cobro", id 15, RIF "J-1" and name "X", the concept becomes "Cobro/ (15) J-1 -
        ' X".
        lblconcepto.Text = lblconcepto.Tag & "/ (" & LblIdCliente.Text & ") " & LblRifCliente.Text & " - " & LblNClientes.Text

        ConfiguraGridPagos()
        ' The load result is ignored. On failure the grid is simply empty, and a message has
        ' already been shown if the query raised an error.
        CargarRepPagos(LblFechaEmite.Text, Val(lblPedidoInterno.Text), DevTipoDocumentoSoloPagosByte(Lbltiporecibo.Text))
        ' The fiscal-device menu entry is enabled here only when Pfiscal is set; otherwise it
        ' keeps its designed state.
        If Pfiscal Then
            EquipoFiscalToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Closes any open Rfinanciero so it is set up again with this order's data, then shows it
    ''' modally for a date range that starts and ends on the emission date.
    ''' </summary>
    Private Sub Tlseepayway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlseepayway.Click
        Dim PedidoInterno As Integer = Val(lblPedidoInterno.Text)
        Dim Tipodoc As String = Lbltiporecibo.Text
        Dim It As Int16 = 1

        If FormIsOpenYet("Rfinanciero") Then
            Rfinanciero.Close()
            Rfinanciero.Dispose()
        End If
        Rfinanciero.SetDatosIniciales("", "", LblFechaEmite.Text, LblFechaEmite.Text, "Reporte Financiero del Pedido " & PedidoInterno, PedidoInterno, DevTipoDocumentoSoloPagosByte(Lbltiporecibo.Text), 0, False, False)
        Rfinanciero.ShowDialog()
    End Sub

    ''' <summary>
    ''' Nothing is written if the dialog is cancelled or throws, because PathPDF stays empty and the
    ''' handler exits.
    ''' </summary>
    Private Sub Tlpdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlpdf.Click
        Dim PathPDF As String = ""

        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.Title = "Guardar Recibo en PDF"
        SaveFileDialog1.Filter = "Archivo PDF(*.pdf) |*.pdf"

        Try
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                PathPDF = SaveFileDialog1.FileName
            End If
        Catch ex As Exception
        End Try

        If PathPDF = "" Then
            Exit Sub
        End If


        Dim NewDoc As New dPdf
        ' The receipt header goes in as one tab-separated string. Its fields, in order, are:
        ' concept tag, client id, name, RIF, document number, 0, date, 0, total, and the payments
        ' text with the details in parentheses after single quotes are removed.
        NewDoc.PDFReciboPago(PathPDF, lblconcepto.Tag & vbTab & LblIdCliente.Text & vbTab & LblNClientes.Text & vbTab & LblRifCliente.Text & vbTab & LblNroDoc.Text & vbTab & 0 & vbTab & LblFechaEmite.Text & vbTab & 0 & vbTab & LblTotalRecibo.Text & vbTab & lblPagosInt.Text & " (" & Replace(Lbldetallespag.Text, "'", "") & ")", Val(lblPedidoInterno.Text))

    End Sub
    ''' <summary>
    ''' Reuses the Salir handler so both exit paths close and dispose the form the same way.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Connects, queries the payments matching the date, order and document type with the newest
    ''' operation date first, and rewrites the grid. Returns True only when at least one row loads;
    ''' it returns False when the connection fails, when nothing matches or when an error occurs.
    ''' The connection is closed on both the success and the error path.
    ''' </summary>
    Private Function CargarRepPagos(fecha1 As String, Idpedido As Integer, Tipodoci As Byte) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Dim Consult As String = ""
        Dim RepPagoDetall As New Prod_listados
        Dim ST As Boolean = False
        ' MyData, MyCommand, MyAdapter and CoN are shared members reused across calls, which is
        ' why the parameter list is cleared before @fecha1 is added.
        MyData = New DataTable
        MyCommand.Connection = CoN


        Consult = "select * from ispagos where sdatepayme=@fecha1 and sidped=" & Idpedido & " and stipodoc=" & Tipodoci & " Order By sdatepay Desc"


        MyCommand.CommandText = Consult
        MyCommand.Parameters.Clear()
        ' The date arrives in display format and is converted to year-month-day before it is
        ' compared with sdatepayme.
        MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
        MyAdapter.SelectCommand = MyCommand
        ' Emptied before filling, so a call with no matching rows leaves the grid blank.
        Dbcaja.Rows.Clear()

        Try
            MyAdapter.Fill(MyData)
            ST = False
            If MyData.Rows.Count > 0 Then

                For I As Integer = 0 To MyData.Rows.Count - 1

                    ' Val gives a Double; a value above 255 cannot fit the Byte and throws, which
                    ' the Catch turns into a False return with the grid emptied and the error
                    ' shown.
                    Dim Idbanco As Byte = Val(MyData.Rows(I).Item("sidvinccpay").ToString)
                    Dim Conceptobco As String = MyData.Rows(I)("sdeta").ToString
                    Dim Monedabco As String = DevMonedaSTR(MyData.Rows(I)("smoneda").ToString)
                    ' The text of each field is converted implicitly to Double or Byte. A
                    ' non-numeric or out-of-range value raises an exception, which is handled by
                    ' the Catch.
                    Dim Montoabco As Double = MyData.Rows(I)("smontoa").ToString
                    Dim Monto_Bsbco As Double = MyData.Rows(I)("smontob").ToString
                    Dim TC As Double = MyData.Rows(I)("stcambio").ToString
                    ' Both amounts are made positive before going through My_Formati with mode 0.
                    ' The sign is reapplied only for display, based on sdebehaber.
                    Montoabco = My_Formati(Math.Abs(Montoabco), DecTot, 0)
                    Monto_Bsbco = My_Formati(Math.Abs(Monto_Bsbco), DecTot, 0)
                    Dim Referenciabco As String = MyData.Rows(I)("sref").ToString
                    Dim CatMediopago As Byte = MyData.Rows(I)("stipopago").ToString
                    Dim FechaPagoY_M_D As String = FechaFormatedCustomFromYMD(MyData.Rows(I)("sdatepayme").ToString)
                    Dim HoraTransferencia As String = MyData.Rows(I)("stime_reg").ToString
                    Dim FechaOperacionbco As String = FechaFormatedCustomFromYMD(MyData.Rows(I)("sdatepay").ToString)
                    Dim IDtipobanco As Byte = Val(MyData.Rows(I)("scontar").ToString)
                    Dim DebeHaberbco As Boolean = MyData.Rows(I)("sdebehaber").ToString
                    Dim user As String = MyData.Rows(I)("suser").ToString
                    Dim idequi As Integer = Val(MyData.Rows(I)("sidequipo").ToString)
                    Dim detaB As String = MyData.Rows(I)("sdetb").ToString
                    ' Only payments with no bank link (sidvinccpay 0) whose sdetb is SALDOFAVC are
                    ' relabelled as consumption of a credit balance; all other rows keep sdeta.
                    If Idbanco = 0 Then
                        If detaB = "SALDOFAVC" Then
                            Conceptobco = "Consumo SALDO A FAVOR"
                        End If

                    End If

                    Dim signo As String = ""
                    ' Rows with sdebehaber True get a leading minus in both amount columns, so a
                    ' stored 150 or -150 shows as a minus before the formatted 150. When
                    ' sdebehaber is False the amount shows without a sign.
                    If DebeHaberbco = True Then
                        signo = "-"
                    End If
                    ' Arguments map to columns by position: column 3 gets the smontob amount,
                    ' column 9 the smontoa amount, column 21 (headed IGTF) receives scontar and
                    ' column 26 receives sidequipo.
                    Dbcaja.Rows.Add("", Conceptobco, Monedabco, signo & My_Formati(Monto_Bsbco, DecTot, 1), Referenciabco, RepPagoDetall.DevCategoriaMedioPagoSTR(CatMediopago), Idbanco, Val(MyData.Rows(I).Item("sidpayme").ToString), Val(MyData.Rows(I).Item("sidped").ToString), signo & My_Formati(Montoabco, DecTot, 1), My_Formati(TC, DecTot, 1), FechaPagoY_M_D, HoraTransferencia, Val(MyData.Rows(I).Item("sidbank").ToString), DebeHaberbco, CBool(MyData.Rows(I)("sstatuspayme").ToString), CBool(MyData.Rows(I)("sambito").ToString), FechaOperacionbco, Val(MyData.Rows(I).Item("sidbankget").ToString), MyData.Rows(I).Item("sphone").ToString, detaB, IDtipobanco, Val(MyData.Rows(I).Item("sfree").ToString), CBool(MyData.Rows(I)("sinborrable").ToString), Val(MyData.Rows(I).Item("stipodoc").ToString), user, idequi)

                Next
                ' ST becomes True only after every row is added; an empty result returns False
                ' without any message.
                ST = True
            End If
            CN_Close(CoN)
            Return ST
        Catch myerror As Exception
            CN_Close(CoN)
            Dbcaja.Rows.Clear()
            MsgBox(myerror.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds one text made of a header record plus one record per grid row. Fields are separated
    ''' by "|" and each record ends with " -!&gt;", using columns 1 to 5, 10 (exchange rate) and 20
    ''' (detail). With one row the result has two records, for example "Medio|Moneda|...|Detalle
    ''' -!&gt;Efectivo|USD|... -!&gt;".
    ''' </summary>
    Function LineaPagoStandar() As String
        Dim linpag As String = Me.Dbcaja.Columns(1).HeaderText & "|" & Me.Dbcaja.Columns(2).HeaderText & "|" & Me.Dbcaja.Columns(3).HeaderText & "|" & Me.Dbcaja.Columns(4).HeaderText & "|" & Me.Dbcaja.Columns(5).HeaderText & "|" & Me.Dbcaja.Columns(10).HeaderText & "|" & Me.Dbcaja.Columns(20).HeaderText & " -!>"
        For i As Integer = 0 To Me.Dbcaja.RowCount - 1
            linpag = linpag & Me.Dbcaja.Item(1, i).Value & "|" & Me.Dbcaja.Item(2, i).Value & "|" & Me.Dbcaja.Item(3, i).Value & "|" & Me.Dbcaja.Item(4, i).Value & "|" & Me.Dbcaja.Item(5, i).Value & "|" & Me.Dbcaja.Item(10, i).Value & "|" & Me.Dbcaja.Item(20, i).Value & " -!>"

        Next
        Return linpag
    End Function
    ''' <summary>
    ''' Returns without printing when the grid is empty. Type 1 or 2 goes to the mini layout and 3
    ''' to the fiscal device; any other value does nothing.
    ''' </summary>
    Private Sub MakePrint(tipeprint As Byte)
        '1= MiniPrint, 2= Minimal, 3= Equipo fiscal
        Dim ok As Boolean = True

        If Dbcaja.Rows.Count = 0 Then Exit Sub

        Dim NPY_Esimp As Boolean = False

        Select Case tipeprint
            Case 1, 2
                ImprimirAllaMini(NPY_Esimp, tipeprint)
            Case 3
                ImprimirFiscal(tipeprint)
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Assembles a pipe-separated header of "caption - value" pairs and the column layout arrays,
    ''' then hands the grid to OpcionPrint.MadeReportPrinted_Mini.
    ''' </summary>
    Sub ImprimirAllaMini(iNorma As Boolean, tipeprint As Byte)
        Dim Piezas() As Integer
        Dim ShowP() As Integer
        Dim PosX() As Integer
        Dim Fills() As Integer
        Dim NumCol As Integer = 8
        Dim NumColSP As Integer = 7
        Dim CabezeraMin As String = Label14.Text & " - " & lblconcepto.Text &
            "|" & Label41.Text & " - " & LblNClientes.Text &
            "|" & Label40.Text & " - " & LblRifCliente.Text &
            "|" & Label6.Text & " - " & LblIdCliente.Text &
            "|" & Label17.Text & " - " & LblFechaEmite.Text &
            "|" & Label3.Text & " - " & LblHora.Text &
            "|" & Label42.Text & " - " & LblNroDoc.Text &
            "|" & Label13.Text & " - " & LblEquipo.Text &
            "|" & Label11.Text & " - " & LblUsuario.Text &
            "|" & Label32.Text & " - " & LbldeudaInicial.Text &
            "|" & Label2.Text & " - " & LblPagosPrevios.Text &
            "|" & Label25.Text & " - " & lblDeudaFinal.Text &
            "|" & Label4.Text & " - " & LblTasaCambio.Text &
            "|" & Label12.Text & " - " & LblTotalRecibo.Text &
            "|" & Label5.Text & " - " & Lbldetallespag.Text &
            "|"


        Dim EsPrt As New OpcionPrint

        NumCol = 7
        NumColSP = 6

        ' Piezas lists the grid columns to print, ShowP their widths and Fills a flag per column,
        ' all aligned by index. Type 2 narrows the widths and lowers NumCol from 7 to 6 and
        ' NumColSP from 6 to 5.
        Piezas = {1, 2, 3, 4, 5, 10, 17, 18, 20}
        ShowP = {150, 130, 100, 100, 100, 100, 100, 100, 100}
        Fills = {0, 0, 1, 0, 0, 1, 0, 0, 0}

        If tipeprint > 1 Then
            ShowP = {120, 70, 90, 90, 90, 90, 90, 90, 90}
            NumCol = 6
            NumColSP = 5
        End If

        ' PosX starts at 0 and then repeats each width, so it has one more entry than ShowP; for
        ' type 1 it is {0, 150, 130, 100, ...}.
        PosX = {0, ShowP(0), ShowP(1), ShowP(2), ShowP(3), ShowP(4), ShowP(5), ShowP(6), ShowP(7), ShowP(8)}

        EsPrt.MadeReportPrinted_Mini(Dbcaja, "Recibo Nro. " & lblPedidoInterno.Text, CabezeraMin, NumCol, NumColSP, Piezas, ShowP, PosX, Fills, tipeprint)

    End Sub
    ''' <summary>
    ''' Prints only for types 0 and 3, using the same pipe-separated header as the mini printout,
    ''' and sends it to Fiscales.Set_PrintCosas on printer ImpFact.
    ''' </summary>
    Sub ImprimirFiscal(tipeprint As Byte)
        Dim P() As Integer = {0, 1, 3, 5}
        Dim T() As Integer = {0, 1, 3, 5}
        Dim Titulo As String = ""
        Dim CabezeraFiscal As String = Label14.Text & " - " & lblconcepto.Text &
            "|" & Label41.Text & " - " & LblNClientes.Text &
            "|" & Label40.Text & " - " & LblRifCliente.Text &
            "|" & Label6.Text & " - " & LblIdCliente.Text &
            "|" & Label17.Text & " - " & LblFechaEmite.Text &
            "|" & Label3.Text & " - " & LblHora.Text &
            "|" & Label42.Text & " - " & LblNroDoc.Text &
            "|" & Label13.Text & " - " & LblEquipo.Text &
            "|" & Label11.Text & " - " & LblUsuario.Text &
            "|" & Label32.Text & " - " & LbldeudaInicial.Text &
            "|" & Label2.Text & " - " & LblPagosPrevios.Text &
            "|" & Label25.Text & " - " & lblDeudaFinal.Text &
            "|" & Label4.Text & " - " & LblTasaCambio.Text &
            "|" & Label12.Text & " - " & LblTotalRecibo.Text &
            "|" & Label5.Text & " - " & Lbldetallespag.Text &
            "|"
        Dim clasefiscal As New Fiscales

        Select Case tipeprint
            Case 0, 3
                Titulo = "Recibo Nro. " & lblPedidoInterno.Text
                T = {40, 10, 20, 20, 10}
                ' P selects grid columns 1 to 5 and 9 (the amount in Mone), and the last T
                ' assignment gives their six widths, which total 100.
                P = {1, 2, 3, 4, 5, 9}
                T = {30, 10, 30, 10, 10, 10}
                clasefiscal.Set_PrintCosas(ImpFact.ToString, CabezeraFiscal, Titulo, P, T, Dbcaja)
        End Select

    End Sub
    Private Sub ImpresionNormalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresionNormalToolStripMenuItem.Click
        ImprimirNormalito()
    End Sub
    ''' <summary>
    ''' Reads the initial debt, prior payments and receipt total from labels, treating non-numeric
    ''' text as 0. It then computes the remaining debt, floored at 0: 500 initial, 200 prior and 100
    ''' now leaves 200, while 300, 200 and 150 gives -50, which is shown as 0.
    ''' </summary>
    Sub ImprimirNormalito()

        'Método de impresión basado en una clase
        Dim deudaInicial, pagosprevios, Total_a_Pagar As Double

        deudaInicial = 0
        If IsNumeric(LbldeudaInicial.Text) Then
            deudaInicial = LbldeudaInicial.Text
        End If

        pagosprevios = 0
        If IsNumeric(LblPagosPrevios.Text) Then
            pagosprevios = LblPagosPrevios.Text
        End If

        Total_a_Pagar = 0
        If IsNumeric(LblTotalRecibo.Text) Then
            Total_a_Pagar = LblTotalRecibo.Text
        End If


        Dim deuda_total As Double = deudaInicial - (pagosprevios + Total_a_Pagar)

        If deuda_total < 0 Then deuda_total = 0

        Dim metodo As String = Lblmetodo.Text
        Dim nombre_cliente As String = LblNClientes.Text
        Dim rif_cliente As String = LblRifCliente.Text

        ' The receipt data includes the LineaPagoStandar text, so the grid must already be loaded.
        ' The emission date is passed in both date positions.
        Dim RWD As New ReciboDatosInlude(Val(lblPedidoInterno.Text), metodo, nombre_cliente, rif_cliente, Val(LblIdCliente.Text), LblFechaEmite.Text, LblFechaEmite.Text,
             PrepararFormatoTimeFree(LblHora.Text), LblNroDoc.Text, LblEquipo.Text, LblUsuario.Text, My_Formati(deudaInicial, DecTot, 1),
             My_Formati(pagosprevios, DecTot, 1), My_Formati(deuda_total, DecTot, 1), LblTasaCambio.Text, LblMoneda.Text,
             My_Formati(Total_a_Pagar, DecTot, 1), "N/A", "", LineaPagoStandar)

        ' RecibosGenerales receives the order number and the assembled data, and RWD is released
        ' afterwards.
        RecibosGenerales(Val(lblPedidoInterno.Text), RWD)
        RWD = Nothing
    End Sub

    ''' <summary>
    ''' The menu entries map to MakePrint codes: this one sends 1, ToolStripMenuItem1 sends 2 and
    ''' the fiscal entry sends 3.
    ''' </summary>
    Private Sub ImpresiónMinimaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpresiónMinimaToolStripMenuItem.Click
        MakePrint(1)
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        MakePrint(2)
    End Sub

    Private Sub EquipoFiscalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EquipoFiscalToolStripMenuItem.Click
        MakePrint(3)
    End Sub
End Class
