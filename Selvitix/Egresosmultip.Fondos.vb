' Feeds the payment-source part of a multi-origin expense form. A chosen origin becomes a set of
' fund lines, read from the fondocaja table or from the saldo-a-favor labels. The lines are kept
' in the shared array SgenerisValues as label, amount and currency, and their labels are shown in
' cmbdetallelist. Picking a line sets the balance and currency labels, and btnadd turns it into an
' amount through InformarPago, checks it against the origin's balance and appends it to the db1
' grid. SumaPagos recomputes the paid total, the remaining amount and the origin name after every
' grid change, and BtnOK accepts only when the paid total reaches lblfinal.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Selvitix.ModPrinterPOS
Imports Selvitix.BralaniaWindows
Partial Public Class Egresosmultip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one cash user's fund lines: ncual = 1 reads the nfondo columns, any other value reads
    ''' the nfondomov columns, and the card columns are read in both cases. Only the first returned
    ''' row is used. Only positive amounts get a slot, so filled slots stay packed from index 0.
    ''' Returns True whenever the row exists, even if every amount is zero.
    ''' </summary>
    Private Function LlenarOperadorEspecifico(ByVal nuser As String, ByVal ncual As Int16) As Boolean
        ' A failed connection returns before anything is cleared, so the array and detail list
        ' keep the previous lines.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        CleanFondos()
        Try
            ' "Caja Unica" is the display name of the row stored with an empty nusuario, matching
            ' ListarNombreCajas.
            If nuser = "Caja Unica" Then nuser = ""
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from fondocaja where nusuario=@nusuario;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@nusuario", nuser)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            CleanFondos()
            Dim sies As Boolean = False
            If MyData.Rows.Count > 0 Then
                ' si is the next free slot. For example, nfondo1 = 0, nfondo2 = 50 and nfondocard1
                ' = 20 give slot 0 the DevMedioPagoSTR(1) Monex1 line with 50 and slot 1 the
                ' DevMedioPagoSTR(2) Mone line with 20, leaving si at 2.
                Dim si As Integer = 0
                Dim valor As Double = 0 'fondo de la caja multi
                If ncual = 1 Then 'mercderia
                    valor = Reemplazardecimales(MyData.Rows(0).Item("nfondo1").ToString)
                    If valor > 0 Then
                        ' Column 0 must be method label, one space, currency, because
                        ' DeTerMinaDatos and btnadd match the selected text against exactly that
                        ' form.
                        SgenerisValues(si, 0) = DevMedioPagoSTR(1) & " " & Mone.ToString
                        SgenerisValues(si, 1) = valor
                        SgenerisValues(si, 2) = Mone.ToString
                        si += 1
                    End If
                    valor = Reemplazardecimales(MyData.Rows(0).Item("nfondo2").ToString)
                    If valor > 0 Then
                        SgenerisValues(si, 0) = DevMedioPagoSTR(1) & " " & Monex1.ToString
                        SgenerisValues(si, 1) = valor
                        SgenerisValues(si, 2) = Monex1.ToString
                        si += 1
                    End If
                    valor = Reemplazardecimales(MyData.Rows(0).Item("nfondo3").ToString)
                    If valor > 0 Then
                        SgenerisValues(si, 0) = DevMedioPagoSTR(1) & " " & Monex2.ToString
                        SgenerisValues(si, 1) = valor
                        SgenerisValues(si, 2) = Monex2.ToString
                        si += 1
                    End If
                Else 'movimientos
                    valor = Reemplazardecimales(MyData.Rows(0).Item("nfondomov1").ToString)
                    If valor > 0 Then
                        SgenerisValues(si, 0) = DevMedioPagoSTR(1) & " " & Mone.ToString
                        SgenerisValues(si, 1) = valor
                        SgenerisValues(si, 2) = Mone.ToString
                        si += 1
                    End If
                    valor = Reemplazardecimales(MyData.Rows(0).Item("nfondomov2").ToString)
                    If valor > 0 Then
                        SgenerisValues(si, 0) = DevMedioPagoSTR(1) & " " & Monex1.ToString
                        SgenerisValues(si, 1) = valor
                        SgenerisValues(si, 2) = Monex1.ToString
                        si += 1
                    End If
                    valor = Reemplazardecimales(MyData.Rows(0).Item("nfondomov3").ToString)
                    If valor > 0 Then
                        SgenerisValues(si, 0) = DevMedioPagoSTR(1) & " " & Monex2.ToString
                        SgenerisValues(si, 1) = valor
                        SgenerisValues(si, 2) = Monex2.ToString
                        si += 1
                    End If
                End If
                valor = Reemplazardecimales(MyData.Rows(0).Item("nfondocard1").ToString)
                If valor > 0 Then
                    SgenerisValues(si, 0) = DevMedioPagoSTR(2) & " " & Mone.ToString
                    SgenerisValues(si, 1) = valor
                    SgenerisValues(si, 2) = Mone.ToString
                    si += 1
                End If
                valor = Reemplazardecimales(MyData.Rows(0).Item("nfondocard2").ToString)
                If valor > 0 Then
                    SgenerisValues(si, 0) = DevMedioPagoSTR(2) & " " & Monex1.ToString
                    SgenerisValues(si, 1) = valor
                    SgenerisValues(si, 2) = Monex1.ToString
                    si += 1
                End If
                valor = Reemplazardecimales(MyData.Rows(0).Item("nfondocard3").ToString)
                If valor > 0 Then
                    SgenerisValues(si, 0) = DevMedioPagoSTR(2) & " " & Monex2.ToString
                    SgenerisValues(si, 1) = valor
                    SgenerisValues(si, 2) = Monex2.ToString
                    si += 1
                End If
                'DEFINIR caja x
                valor = Reemplazardecimales(MyData.Rows(0).Item("nfondocardx1").ToString)
                If valor > 0 Then
                    SgenerisValues(si, 0) = DevMedioPagoSTR(3) & " " & Mone.ToString
                    SgenerisValues(si, 1) = valor
                    SgenerisValues(si, 2) = Mone.ToString
                    si += 1
                End If
                valor = Reemplazardecimales(MyData.Rows(0).Item("nfondocardx2").ToString)
                If valor > 0 Then
                    SgenerisValues(si, 0) = DevMedioPagoSTR(3) & " " & Monex1.ToString
                    SgenerisValues(si, 1) = valor
                    SgenerisValues(si, 2) = Monex1.ToString
                    si += 1
                End If
                valor = Reemplazardecimales(MyData.Rows(0).Item("nfondocardx3").ToString)
                If valor > 0 Then
                    SgenerisValues(si, 0) = DevMedioPagoSTR(3) & " " & Monex2.ToString
                    SgenerisValues(si, 2) = Monex2.ToString
                    SgenerisValues(si, 1) = valor
                    si += 1
                End If
                sies = True
            End If
            CN_Close(CoN)
            ' The list is rebuilt after the connection is closed, from whichever slots were
            ' filled.
            AddFondosInList()
            Return sies
        Catch ex As Exception
            ' On any failure the connection is closed, the slots and balance labels are reset, and
            ' the detail list is emptied.
            CN_Close(CoN)
            CleanFondos()
            cmbdetallelist.Items.Clear() 'LIMPIAR
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds up to three lines from the amounts shown in lblafavorA, B and C, labelled
    ''' DevMedioPagoSTR(7) plus the currency, and skips amounts of zero or less. CDbl throws on
    ''' non-numeric label text. The result is always True.
    ''' </summary>
    Private Function LlenarSaldoAFavor() As Boolean ' llena con los datos
        CleanFondos()
        Dim sies As Boolean = False
        Dim si As Integer = 0
        If CDbl(lblafavorA.Text) > 0 Then
            SgenerisValues(si, 0) = DevMedioPagoSTR(7) & " " & Mone.ToString
            SgenerisValues(si, 1) = CDbl(lblafavorA.Text)
            SgenerisValues(si, 2) = Mone.ToString
            si += 1
        End If
        If CDbl(lblafavorB.Text) > 0 Then
            SgenerisValues(si, 0) = DevMedioPagoSTR(7) & " " & Monex1.ToString
            SgenerisValues(si, 1) = CDbl(lblafavorB.Text)
            SgenerisValues(si, 2) = Monex1.ToString
            si += 1
        End If
        If CDbl(lblafavorC.Text) > 0 Then
            SgenerisValues(si, 0) = DevMedioPagoSTR(7) & " " & Monex2.ToString
            SgenerisValues(si, 1) = CDbl(lblafavorC.Text)
            SgenerisValues(si, 2) = Monex2.ToString
            si += 1
        End If
        sies = True
        AddFondosInList()
        Return sies
    End Function
    ''' <summary>
    ''' Empties the label and amount columns of every slot and leaves old text in the currency
    ''' column. That text is never read, because lookups require a non-empty label. Also zeroes the
    ''' balance labels and disables btnadd until a line is chosen.
    ''' </summary>
    Public Sub CleanFondos()
        Dim Ushold As Integer = UBound(SgenerisValues)
        For i = 0 To Ushold
            SgenerisValues(i, 0) = ""
            SgenerisValues(i, 1) = ""
        Next
        ' Labels are zeroed before MostrarMontoAplicado so it formats zero instead of the previous
        ' amounts.
        lblsaldoMain.Text = 0
        lblsaldoenbs.Text = 0
        lblmontoaplicado.Text = 0
        MostrarMontoAplicado()
        btnadd.Enabled = False
    End Sub
    ''' <summary>
    ''' Lists the filled slots in slot order; with none, the list stays disabled and shows the error
    ''' image.
    ''' </summary>
    Public Sub AddFondosInList()
        cmbdetallelist.Items.Clear()
        cmbdetallelist.Enabled = False
        PictureBox2.Image = My.Resources._error
        Dim Ushold As Integer = UBound(SgenerisValues)
        For i = 0 To Ushold
            If SgenerisValues(i, 0) <> "" Then cmbdetallelist.Items.Add(SgenerisValues(i, 0))
        Next
        If cmbdetallelist.Items.Count > 0 Then
            cmbdetallelist.Enabled = True
            PictureBox2.Image = My.Resources.cash
        End If
    End Sub
    ''' <summary>
    ''' Appends cajas sorted by nusuario to cmborigenaldo without clearing its items. An empty
    ''' argument lists them all; otherwise only the matching one is listed. Errors are swallowed
    ''' after the connection is closed.
    ''' </summary>
    Public Sub ListarNombreCajas(ByVal ncajal As String)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        Dim wher As String = ""
        If ncajal <> "" Then
            If ncajal = "Caja Unica" Then ncajal = "" ' Mostrado capa unica en egresos
            wher = " where nusuario=@nusuario"
            MyCommand.Parameters.AddWithValue("@nusuario", ncajal)
        End If
        MyCommand.CommandText = "select nusuario from fondocaja" & wher & " Order By nusuario asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim co As Integer
                For co = 0 To MyData.Rows.Count - 1
                    Dim nuser = (MyData.Rows(co).Item("nusuario").ToString)
                    If nuser = "" Then nuser = "Caja Unica" ' Mostrado capa unica en egresos
                    cmborigenaldo.Items.Add(nuser)
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' lblsaldoenbs receives the value currently in lblmontoaplicado. lblmontoaplicado then shows
    ''' lblotr1 or lblotr2 when the currency in course is Monex1 or Monex2. For example, with
    ''' Monex1, an applied 100 and lblotr1 = 4, the label shows 4 and lblsaldoenbs shows 100, the
    ''' figure the grid later sums.
    ''' </summary>
    Public Sub MostrarMontoAplicado()
        Dim devaluemoneda As Double = lblmontoaplicado.Text
        Dim devaluemonSaldo As Double = lblsaldoMain.Text
        Dim current As Double
        current = devaluemoneda
        If lblmonedaenCurso.Text = Mone.ToString Then
        Else
            If lblmonedaenCurso.Text = Monex1.ToString Then current = lblotr1.Text
            If lblmonedaenCurso.Text = Monex2.ToString Then current = lblotr2.Text
        End If
        lblmontoaplicado.Text = My_Formati(current, DecTot, 1)
        lblsaldoenbs.Text = My_Formati(devaluemoneda, DecTot, 1)
    End Sub
    Private Sub cmbdetallelist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbdetallelist.SelectedIndexChanged
        ' The Focused check ignores index changes raised by code, such as the list being cleared
        ' and refilled, so only user picks load a line.
        If Not cmbdetallelist.Focused Then Return
        DeTerMinaDatos(cmbdetallelist.Text)
    End Sub
    ''' <summary>
    ''' Takes the amount and currency of the first slot whose label matches, so duplicates resolve
    ''' to the lowest slot. A positive amount enables btnadd, and so do the origins "No Determinado"
    ''' and "Retenciones" even at zero. Any other match shows a zero balance in Mone. With no match,
    ''' the balance labels are left as they were.
    ''' </summary>
    Public Sub DeTerMinaDatos(ByVal alst As String)
        If alst = "" Then Return
        Dim valor As Double = 0
        Dim montype As String = ""
        Dim Ushold As Integer = UBound(SgenerisValues)
        Dim co As Integer = 0
        Dim sies As Boolean = False
        While Not (sies Or co > Ushold)
            If SgenerisValues(co, 0) = alst Then
                valor = SgenerisValues(co, 1)
                montype = SgenerisValues(co, 2)
                sies = True
            End If
            co += 1
        End While
        If sies Then
            If valor > 0 Or cmborigenaldo.Text = "No Determinado" Or cmborigenaldo.Text = "Retenciones" Then
                btnadd.Enabled = True
                lblsaldoMain.Text = My_Formati(valor, DecTot, 1)
                lblmonedaenCurso.Text = montype
            Else
                lblsaldoMain.Text = My_Formati(0, DecTot, 1)
                btnadd.Enabled = False
                lblmonedaenCurso.Text = Mone.ToString
            End If
        End If
        MostrarMontoAplicado()
    End Sub
    ''' <summary>
    ''' Sums the numeric cells of column 5 into lblpagado and derives the remaining amount.
    ''' UbicacioneX keeps the first row's origin, or "Varios Origenes" when rows differ. The remove
    ''' button stays disabled until a row is selected again.
    ''' </summary>
    Public Sub SumaPagos()
        Dim Cocount As Integer = 0
        Button1.Enabled = False
        Button3.Enabled = False
        lblpgo.BackColor = Color.Gray
        UbicacioneX = ""
        Dim co As Integer
        Dim sumalu As Double
        Dim Tamuv As Integer = 0
        ' After a complete For loop co equals RowCount. For example, origins A, A, B give Tamuv 2
        ' against co 3, which yields "Varios Origenes". An empty grid leaves both at 0 and
        ' UbicacioneX empty.
        For co = 0 To db1.RowCount - 1
            If IsNumeric(db1.Item(5, co).Value) Then
                sumalu += CDbl(db1.Item(5, co).Value)
                Cocount += 1
            End If
            If co = 0 Then UbicacioneX = db1.Item(0, 0).Value
            If UbicacioneX = db1.Item(0, co).Value Then Tamuv += 1
        Next
        If Tamuv <> co Then UbicacioneX = "Varios Origenes"
        lblpagado.Text = My_Formati(sumalu, DecTot, 1)
        If lblfinal.Text > 0 Then
            ' For example, a final of 300 with 120 paid shows 180. Overpaying shows a negative
            ' value, which btnadd treats as complete.
            lblfalta.Text = My_Formati(lblfinal.Text - sumalu, DecTot, 1)
            lblfalta.Visible = True
        Else
            lblfalta.Visible = False
            Label15.Text = ""
            Label9.Text = ""
        End If
        If sumalu >= lblfinal.Text Then
        End If
        If db1.Rows.Count > 0 Then Button3.Enabled = True
        ' Cocount counts only numeric cells. With none, lblpgo shows DevMedioPagoSTR(20) in red,
        ' and its Tag holds the code that DevMedioPagoINT maps back from the text.
        If Cocount = 0 Then
            lblpgo.Text = DevMedioPagoSTR(20)
            lblpgo.BackColor = Color.Red
        Else
            lblpgo.Text = DevMedioPagoSTR(10)
        End If
        lblpgo.Tag = DevMedioPagoINT(lblpgo.Text)
        InformaCambioOtrasMonedas()
    End Sub
    ''' <summary>
    ''' Only when PvpEnOtraMOneda is set are the final and paid totals shown converted to Monex1
    ''' with MaintasaA; otherwise those labels stay blank.
    ''' </summary>
    Private Sub InformaCambioOtrasMonedas()
        lblmonx.Text = Mone.ToString
        Label1.Text = Mone.ToString
        Label4.Text = ""
        Label10.Text = ""
        If PvpEnOtraMOneda Then ' SI esta activa la opcion de ver otra moneda cuando se recepciona una venta
            Label4.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblfinal.Text, MaintasaA), DecTot, 1)
            Label10.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblpagado.Text, MaintasaA), DecTot, 1)
        End If
    End Sub
    ''' <summary>
    ''' Handles btnadd. It validates the origin, the detail and that something is still owed, then
    ''' picks an InformarPago code from the origin together with either the currency in course or
    ''' the detail text. A non-zero result within the origin's balance becomes a grid row.
    ''' </summary>
    Private Sub btnothers_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If cmborigenaldo.Text = "" Then MsgBox("¡No ha definido los origenes de Saldo!", vbExclamation, "Datos incompletos") : Return
        If cmbdetallelist.Text = "" Then MsgBox("¡No ha definido los Detalles vinculados a origenes!", vbExclamation, "Datos incompletos") : Return
        If lblfalta.Visible Then
            ' This check applies only while lblfalta is visible, that is, when lblfinal is
            ' positive; with no final amount, payments are not limited here.
            If lblfalta.Text <= 0 Then MsgBox("¡Ya superó el total adeudado!", vbExclamation, "Pago Completado") : Return
        End If
        ' The per-payment labels are zeroed so that a detail matching no branch leaves a zero
        ' amount.
        lblmontoaplicado.Text = 0
        lbldet_todos.Text = ""
        lblmontoaplicado.Tag = ""
        lblotr0.Text = 0
        lblotr1.Text = 0
        lblotr2.Text = 0
        lblmontoaplicado.Text = 0
        MostrarMontoAplicado()
        If cmborigenaldo.Text = "No Determinado" Then
            If lblmonedaenCurso.Text = Monex1.ToString Then
                InformarPago(1)
            ElseIf lblmonedaenCurso.Text = Monex2.ToString Then
                InformarPago(2)
            Else
                InformarPago(0)
            End If
        ElseIf cmborigenaldo.Text = "Retenciones" Then
            InformarPago(0)
        ElseIf cmborigenaldo.Text = "Valores Acumulados" Then 'caja multipe y retenciones y notas de credito
            If cmbdetallelist.Text = DevMedioPagoSTR(1) & " " & Mone.ToString Then
                InformarPago(0)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(1) & " " & Monex1.ToString Then
                InformarPago(1)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(1) & " " & Monex2.ToString Then
                InformarPago(2)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(6) & " " & Mone.ToString Then
                InformarPago(7)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(2) & " " & Mone.ToString Then
                InformarPago(3)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(2) & " " & Monex1.ToString Then
                InformarPago(3)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(2) & " " & Monex2.ToString Then
                InformarPago(3)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(3) & " " & Mone.ToString Then
                InformarPago(4)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(3) & " " & Monex1.ToString Then
                InformarPago(4)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(3) & " " & Monex2.ToString Then
                InformarPago(4)
            End If
        ElseIf cmborigenaldo.Text = "Caja Chica" Then
            If lblmonedaenCurso.Text = Monex1.ToString Then
                InformarPago(1)
            ElseIf lblmonedaenCurso.Text = Monex2.ToString Then
                InformarPago(2)
            Else
                InformarPago(0)
            End If
        ElseIf cmborigenaldo.Text = "Bancos" Then
            ' Only the DevMedioPagoSTR(4) line in Mone uses code 8; every other Bancos detail uses
            ' 9.
            If cmbdetallelist.Text = DevMedioPagoSTR(4) & " " & Mone.ToString Then
                InformarPago(8)
            Else
                InformarPago(9)
            End If
        ElseIf cmborigenaldo.Text = DevMedioPagoSTR(9) Then ' payment TRASPASO de saldo a favor 
            InformarPago(10)
        ElseIf cmborigenaldo.Text = "Saldo a Favor" Then ' payment aplicativo de saldo a favor 
            If lblmonedaenCurso.Text = Monex1.ToString Then
                InformarPago(12)
            ElseIf lblmonedaenCurso.Text = Monex2.ToString Then
                InformarPago(13)
            Else
                InformarPago(6)
            End If
        Else
            If cmbdetallelist.Text = DevMedioPagoSTR(1) & " " & Mone.ToString Then
                InformarPago(0)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(1) & " " & Monex1.ToString Then
                InformarPago(1)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(1) & " " & Monex2.ToString Then
                InformarPago(2)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(6) & " " & Mone.ToString Then
                InformarPago(7)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(2) & " " & Mone.ToString Then
                InformarPago(3)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(2) & " " & Monex1.ToString Then
                InformarPago(3)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(2) & " " & Monex2.ToString Then
                InformarPago(3)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(3) & " " & Mone.ToString Then
                InformarPago(4)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(3) & " " & Monex1.ToString Then
                InformarPago(4)
            ElseIf cmbdetallelist.Text = DevMedioPagoSTR(3) & " " & Monex2.ToString Then
                InformarPago(4)
            End If
        End If
        MostrarMontoAplicado()
        ' A zero amount after InformarPago adds nothing and shows no message.
        If lblmontoaplicado.Text = 0 Then Return
        If IsInsuficienteSaldo(cmborigenaldo.Text, cmbdetallelist.Text, lblmontoaplicado.Text) Then
            MsgBox("¡El monto a pagar del origen " & UbicacioneX & ", es superior al saldo total!", vbExclamation, "Monto supera total de saldo de Origen")
        Else
            AddList()
        End If
    End Sub
    ''' <summary>
    ''' Appends a row with origin, detail, "0", currency, applied amount, the lblsaldoenbs value in
    ''' column 5 (the column SumaPagos sums), the amount tag, an empty cell, detail text and the
    ''' three currency amounts. It then recomputes totals and clears the per-payment labels.
    ''' </summary>
    Private Sub AddList()
        ' Non-numeric currency labels become 0 so the CDbl calls below do not throw.
        If Not IsNumeric(lblotr0.Text) Then lblotr0.Text = 0
        If Not IsNumeric(lblotr1.Text) Then lblotr1.Text = 0
        If Not IsNumeric(lblotr2.Text) Then lblotr2.Text = 0
        db1.Rows.Add(cmborigenaldo.Text, cmbdetallelist.Text, "0", lblmonedaenCurso.Text, lblmontoaplicado.Text, lblsaldoenbs.Text, lblmontoaplicado.Tag, "", lbldet_todos.Text,
                     CDbl(lblotr0.Text), CDbl(lblotr1.Text), CDbl(lblotr2.Text))
        SumaPagos()
        lblmontoaplicado.Text = 0
        lbldet_todos.Text = ""
        lblmontoaplicado.Tag = ""
        lblotr0.Text = 0
        lblotr1.Text = 0
        lblotr2.Text = 0
        Cargardenuevo()
        cmborigenaldo.Focus()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Button3.Enabled = False
        db1.Rows.Clear()
        SumaPagos()
        Cargardenuevo()
    End Sub
    ''' <summary>
    ''' Removes the row in Slrow. When that is the only row, the grid is cleared and Cargardenuevo
    ''' runs, as after clearing every row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            Cargardenuevo()
        Else
            db1.Rows.RemoveAt(Slrow)
        End If
        SumaPagos()
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Return
        ' Slrow keeps the row reached by keyboard so that Button1 knows which row to remove.
        Slrow = db1.CurrentRow.Index
        Button1.Enabled = True
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Return
        Slrow = db1.CurrentRow.Index
        Button1.Enabled = True
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' This button closes the form without setting HrespA.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Aplicar Pago: los orígenes del listado deben cubrir el monto final (como pide SuperAccOne);
    ''' el pago queda aceptado (HrespA) y la ventana se cierra con su listado para quien la abrió.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        SumaPagos()
        ' Both totals are compared as numbers, so a paid total equal to the final is accepted.
        If db1.RowCount = 0 Or CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
            MsgBox("¡El monto pagado no cubre el total!", MsgBoxStyle.Exclamation, "Aplicar Pago")
            Exit Sub
        End If
        HrespA = True
        Me.Close()
    End Sub
End Class
