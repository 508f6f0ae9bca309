Imports MySql.Data.MySqlClient

Partial Public Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button only delegates, so other code can start a new voucher by calling PulsarBotonNUevo
    ''' directly, with the same result.
    ''' </summary>
    Private Sub TlNew_Click(sender As Object, e As EventArgs) Handles TlNew.Click
        PulsarBotonNUevo()
    End Sub

    ''' <summary>
    ''' Comienza una retención nueva: limpia la ficha y deja activo solo el grupo del proveedor.
    ''' </summary>
    Public Sub PulsarBotonNUevo()
        ' ClearT runs first so the supplier group is enabled over an empty form, with the
        ' linked-documents grid and both totals panels already reset.
        ClearT()
        gp1.Enabled = True
        ' While a voucher is being entered, these buttons stay off and Cancel is the only way out;
        ' New is also disabled so it cannot restart the entry halfway.
        Pt1.Enabled = False
        TlRevisar.Enabled = False
        TlAplicarReten.Enabled = False
        TlEditarComprobante.Enabled = False
        TlAnular.Enabled = False
        TlCancel.Enabled = True
        TlNew.Enabled = False
        Mofica_aqui = False
        TabControl1.SelectTab(2)
        txtrif.Focus()
    End Sub

    ''' <summary>
    ''' Limpia la ficha del comprobante; las alícuotas vuelven a las tasas configuradas.
    ''' </summary>
    Public Sub ClearT()
        txtrif.Text = ""
        CmbNombre.Text = ""
        lblIdProveedor.Text = 0 : lblmail.Text = "" : lblControlDig.Text = "" : lblcomprobante.Text = ""
        lblDirCliente.Text = "" : lbltelef.Text = "" : lblInformate.Text = "" : lblcheck.Text = ""
        txtnum.Text = "" : txtctrl.Text = "" : txtafec.Text = "" : txtexpediente.Text = ""
        txtex.Text = "" : txtPercibido.Text = ""
        txtb1.Text = "" : txtB2.Text = "" : txtB3.Text = ""
        ' The rates come back from Iva1, Iva2 and Iva3, so the SumarCampos call at the end
        ' recomputes the empty lines with the configured rates.
        lblAlicuotaA1.Text = Iva1 : lblAlicuotaA2.Text = Iva2 : lblAlicuotaA3.Text = Iva3
        lblRefDoc.Text = 0 : lblVinculoMain.Text = 0
        txtDateEmiteDocAll.Text = Main.LblFecaja.Text
        DbDocsVinc.Rows.Clear()
        ' With the bases blank and the grid emptied above, these calls write zeros into every tax,
        ' retention and linked total, replacing the previous voucher's figures.
        SumarCampos() : SumaVinc()
    End Sub

    ''' <summary>
    ''' Por cada alícuota: impuesto = base * alícuota / 100 y retenido = impuesto * lblprac / 100.
    ''' Total documento = bases + impuestos + exento + percibido. Un campo que no es número cuenta 0.
    ''' Por ejemplo, base 1000 al 16% con 75% da impuesto 160, retenido 120 y documento 1160.
    ''' </summary>
    Friend Sub SumarCampos()
        Dim bases() As TextBox = {txtb1, txtB2, txtB3}
        Dim alicuotas() As Label = {lblAlicuotaA1, lblAlicuotaA2, lblAlicuotaA3}
        Dim impuestos() As Label = {LBLIVA1, lblIva2, lblIva3}
        Dim retenidos() As Label = {lblRetenx1, lblRetenx2, lblRetenx3}
        Dim porcentaje As Double = 0
        ' When lblprac is not numeric, the percentage stays 0 and every retained amount becomes 0.
        If IsNumeric(lblprac.Text) Then porcentaje = CDbl(lblprac.Text)
        Dim totBase As Double = 0, totIva As Double = 0, totRet As Double = 0
        For i = 0 To 2
            Dim nbase As Double = 0, nalicuota As Double = 0
            If IsNumeric(bases(i).Text) Then nbase = CDbl(bases(i).Text)
            If IsNumeric(alicuotas(i).Text) Then nalicuota = CDbl(alicuotas(i).Text)
            ' Each line is rounded before it is added, so each total equals the sum of the rounded
            ' line values. AwayFromZero sends midpoints up: with DecTot 2, a tax of 3.125 becomes
            ' 3.13, not 3.12.
            Dim niva As Double = Math.Round(nbase * nalicuota / 100, DecTot, MidpointRounding.AwayFromZero)
            Dim nret As Double = Math.Round(niva * porcentaje / 100, DecTot, MidpointRounding.AwayFromZero)
            impuestos(i).Text = My_Formati(niva, DecTot)
            retenidos(i).Text = My_Formati(nret, DecTot)
            totBase += nbase : totIva += niva : totRet += nret
        Next
        Dim nexento As Double = 0, npercibido As Double = 0
        If IsNumeric(txtex.Text) Then nexento = CDbl(txtex.Text)
        If IsNumeric(txtPercibido.Text) Then npercibido = CDbl(txtPercibido.Text)
        lbltotalBases.Text = My_Formati(totBase, DecTot, 1)
        lblTotalIvas.Text = My_Formati(totIva, DecTot, 1)
        lblSumaRetenciones.Text = My_Formati(totRet, DecTot, 1)
        ' Exempt and perceived amounts carry no tax, so they enter only the document total.
        lblTotalDoc.Text = My_Formati(totBase + totIva + nexento + npercibido, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Las columnas son las de db1 (OpenRelaciones), en el mismo orden: los proveedores de
    ''' factura digital leen las filas de este grid por esos índices.
    ''' </summary>
    Friend Sub InicaColumnasVinculedAll()
        ' Columns and rows are both cleared, so a second call rebuilds the grid instead of
        ' appending a duplicate set of 24 columns.
        DbDocsVinc.Columns.Clear()
        DbDocsVinc.Rows.Clear()
        Dim titulos() As String = {"Recibo", "Periodo Imposición", "Fecha documento", "Tipo de Operacion", "Tipo de Documento", "Rif", "Numero de Documento",
            "Numero de control", "N. Factura afectada", "Total compra + Iva", "Total compra exenta", "Base imponible", "% Alicuota", "Impuesto IVA",
            "% Retención", "IVA Retenido", "Rif Agente", "N. expediente Import.", "Fecha de retención", "Vinculo", "Empresa", "Nro. Ref", "Vinculo ID", "Control Dig"}
        For i = 0 To titulos.Length - 1
            ' The Integer index is converted to the column name, so each column is named "0", "1"
            ' and so on.
            DbDocsVinc.Columns.Add(i, titulos(i))
        Next
        ' Hidden columns still hold their values; SumaVinc, for example, reads hidden column 20.
        For Each i In {0, 1, 5, 16, 19, 20, 21, 22, 23}
            DbDocsVinc.Columns(i).Visible = False
        Next
    End Sub

    Public Sub OpenRelacionesXVinc(ByVal sss1 As String, ByVal RifCliente As String, ByVal NroReten As String)
        ' Dashes are removed before sss1 is compared with pindice.
        sss1 = Replace(sss1, "-", "")
        ' The grid and the totals are reset before connecting, so when the connection fails and
        ' the method exits, the panel shows zeros instead of the previous voucher.
        DbDocsVinc.Rows.Clear()
        SumaVinc()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' A row is listed only when all three parameters match.
        MyCommand.CommandText = "select * from pivva where pindice=@pindice and pirif=@pirif and pirecibo=@pirecibo Order By pirecibo Asc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pindice", sss1)
        MyCommand.Parameters.AddWithValue("@pirif", RifCliente)
        MyCommand.Parameters.AddWithValue("@pirecibo", NroReten)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            For d = 0 To MyData.Rows.Count - 1
                Dim r As DataRow = MyData.Rows(d)
                ' Values are added in the column order set by InicaColumnasVinculedAll. pitipdoc
                ' is padded to two digits, so a stored 3 becomes "03" and matches SumaVinc's
                ' credit-note test. Column 16 takes RifEmpresa, not a field of the row. CDbl
                ' throws on a blank or non-numeric amount; the Catch then only closes the
                ' connection.
                DbDocsVinc.Rows.Add(r.Item("pirecibo").ToString, r.Item("piperiodo").ToString, FechaFormatedCustomFromYMD(r.Item("pifecha").ToString),
                    r.Item("pitipoper").ToString, Format(Val(r.Item("pitipdoc").ToString), "00"), r.Item("pirif").ToString, r.Item("pindoc").ToString,
                    r.Item("pinctrl").ToString, r.Item("pinafec").ToString, My_Formati(CDbl(r.Item("pitotaltodo").ToString), DecTot),
                    My_Formati(CDbl(r.Item("piexento").ToString), DecTot), My_Formati(CDbl(r.Item("pitotbase").ToString), DecTot),
                    My_Formati(CDbl(r.Item("pipralicu").ToString), DecTot), My_Formati(CDbl(r.Item("pitotiva").ToString), DecTot),
                    My_Formati(CDbl(r.Item("piprreten").ToString), DecTot), My_Formati(CDbl(r.Item("pitotret").ToString), DecTot), RifEmpresa.ToString,
                    r.Item("pinexp").ToString, FechaFormatedCustomFromYMD(r.Item("pifecharet").ToString), r.Item("pivinc").ToString, r.Item("piname").ToString,
                    Val(r.Item("piempty").ToString), Val(r.Item("pvinculoivaid").ToString), r.Item("pctrldig").ToString)
            Next
            ' The connection is closed on both the success path and the Catch path.
            CN_Close(CoN)
            SumaVinc()
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Totales de los documentos del comprobante, con las reglas de SumarHere: las filas anuladas
    ''' no suman y las de tipo "03" (nota de crédito) restan.
    ''' </summary>
    Public Sub SumaVinc()
        Dim tot(0 To 5) As Double
        For fila = 0 To DbDocsVinc.RowCount - 1
            If DbDocsVinc.Item(20, fila).Value = "ANULADO" Then Continue For
            Dim signo As Integer = 1
            ' Worked example: an invoice of 1160 with 120 retained, plus a credit note of 116 with
            ' 12 retained, gives a documents total of 1044 and a retained total of 108.
            If Microsoft.VisualBasic.Left(DbDocsVinc.Item(4, fila).Value, 2) = "03" Then signo = -1
            ' Grid columns used here: 9 is the document total, 11 the base, 10 the exempt amount,
            ' 13 the tax and 15 the retained amount. A blank cell makes CDbl throw, and this
            ' method has no handler.
            tot(0) += signo * CDbl(DbDocsVinc.Item(9, fila).Value)
            tot(1) += signo * CDbl(DbDocsVinc.Item(11, fila).Value)
            tot(2) += signo * CDbl(DbDocsVinc.Item(10, fila).Value)
            tot(4) += signo * CDbl(DbDocsVinc.Item(13, fila).Value)
            tot(5) += signo * CDbl(DbDocsVinc.Item(15, fila).Value)
        Next
        lblv1.Text = "Total Documentos " + Mone.ToString
        lblv2.Text = "Total Base Imp. " + Mone.ToString
        lblv3.Text = "Total Exento " + Mone.ToString
        lblv4.Text = "Total Percibido " + Mone.ToString
        lblv5.Text = "Total " + IVApais.ToString + " " + Mone.ToString
        lblv6.Text = "Total Retenido " + Mone.ToString
        lblv1p.Text = My_Formati(tot(0), DecTot, 1)
        lblv2p.Text = My_Formati(tot(1), DecTot, 1)
        lblv3p.Text = My_Formati(tot(2), DecTot, 1)
        lblv4p.Text = My_Formati(tot(3), DecTot, 1)
        lblv5p.Text = My_Formati(tot(4), DecTot, 1)
        lblv6p.Text = My_Formati(tot(5), DecTot, 1)
        lblTotalaretenerFull.Text = lblv6p.Text
        ' The amount to pay is the documents total minus the retained total; in the example above,
        ' 1044 − 108 = 936.
        lblTotalaPagar.Text = My_Formati(tot(0) - tot(5), DecTot, 1)
    End Sub

End Class
