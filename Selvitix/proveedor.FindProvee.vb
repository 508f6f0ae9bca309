' Partial form for suppliers: it looks suppliers up in the proveedores table, fills or clears the
' edit controls, lists them in a grid and labels the withholdings period. Lookup methods share the
' form-level MyData, MyCommand, MyAdapter and CoN. Each call replaces MyData, so CtrlClear(True)
' must run right after a Fill that returned a supplier row. Each query runs only after ConectaLe
' succeeds and calls CN_Close on success or error. FindProvee clears the form, loads the first
' matching row through CtrlClear(True) and then calls Buscar_deudas with the loaded id. BloqCtrl
' and CtrlClear put the form into entry mode for a new supplier.
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    Private Sub Seleccionar(Optional ByVal Chispa As Boolean = False)

        ' Month and year labels come from DateRet1 alone. For example, in month 3 Dev_Mes receives
        ' 3.
        Dim d1 As Date = DateRet1.Value
        Dim dtxt As String = ""
        ' If the text matches none of these modes, dtxt stays empty and the label reads just
        ' "Retenciones".
        If cmbmovingReten.Text = "HOY" Then
            dtxt = " De " & cmbmovingReten.Text & " (" & DateRet1.Value & ")"
        ElseIf cmbmovingReten.Text = "AYER" Then
            dtxt = " De " & cmbmovingReten.Text & " (" & DateRet1.Value & ")"
        ElseIf cmbmovingReten.Text = "EL DIA" Then
            dtxt = " De " & cmbmovingReten.Text & " (" & DateRet1.Value & ")"
            ' Setting DateRet2 raises its ValueChanged handler, which calls Seleccionar again. The
            ' nested call rebuilds the same text, and because DateRet2 already holds this value
            ' nothing fires a third time.
            DateRet2.Value = DateRet1.Value
        ElseIf cmbmovingReten.Text = "MES ACTUAL" Then
            dtxt = " Del Mes " & Dev_Mes(Val(d1.Month)) & " - " & d1.Year
        ElseIf cmbmovingReten.Text = "MES ANTERIOR" Then
            dtxt = " Del Mes " & Dev_Mes(Val(d1.Month)) & " - " & d1.Year
        ElseIf cmbmovingReten.Text = "MES" Then
            dtxt = " Del Mes " & Dev_Mes(Val(d1.Month)) & " - " & d1.Year
            ' In "MES" mode DateRet2 is set to the date Fin_del_Mes returns for DateRet1. This
            ' re-enters Seleccionar through DateRet2_ValueChanged, just as "EL DIA" does.
            DateRet2.Value = Fin_del_Mes(DateRet1.Value)
        ElseIf cmbmovingReten.Text = "AÑO ACTUAL" Then
            dtxt = " Del Año " & d1.Year
        ElseIf cmbmovingReten.Text = "AÑO ANTERIOR" Then
            dtxt = " Del Año " & d1.Year
        ElseIf cmbmovingReten.Text = "POR RANGO" Then
            dtxt = " Por Rango Desde (" & DateRet1.Value & ") Hasta (" & DateRet2.Value & ")"
        End If

        lblAcontece.Text = "Retenciones" & dtxt

    End Sub

    Private Sub DateRet1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateRet1.KeyPress
        ' Character 13 is Enter. It moves to the end date when that picker is enabled; otherwise
        ' it runs the withholdings query at once.
        If Asc(e.KeyChar) = 13 Then
            If DateRet2.Enabled Then
                DateRet2.Focus()
            Else
                TlConsultReten.PerformClick()
            End If
        End If
    End Sub

    Private Sub DateRet2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateRet2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' Enter on the end date runs the query only while the query button is enabled.
            If TlConsultReten.Enabled Then
                TlConsultReten.PerformClick()
            End If
        End If
    End Sub

    Private Sub DateRet2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateRet2.ValueChanged
        Seleccionar()
    End Sub

    Private Sub DateRet1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateRet1.ValueChanged
        Seleccionar()
    End Sub
    Private Sub NuevoProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoProveedorToolStripMenuItem.Click
        ' While TlSave is enabled an entry is already open, so a second request returns here and
        ' leaves the typed data in place.
        If TlSave.Enabled Then Exit Sub

        Pcrea = 0
        TlSave.Enabled = True
        TlCancel.Enabled = True

        ' The unlock must come before the clear, and the entry tab is shown so typing can start in
        ' the RIF box.
        BloqCtrl(False)
        CtrlClear(False)
        lblfact.Text = 0
        TabControl1.SelectTab(1)
        txtrif.Focus()
    End Sub

    ''' <summary>
    ''' One flag drives both kinds of control: text boxes become ReadOnly when truep is True. The
    ''' flag is then inverted, so the numeric controls are disabled in that same locked state.
    ''' </summary>
    Private Sub BloqCtrl(ByVal truep As Boolean)
        txtproveedor.ReadOnly = truep
        txtrif.ReadOnly = truep
        txtinternalcode.ReadOnly = truep
        txtdir.ReadOnly = truep
        txttel.ReadOnly = truep
        txtcorreo.ReadOnly = truep
        txtobserva.ReadOnly = truep
        txtotros.ReadOnly = truep
        txtweb.ReadOnly = truep
        txtvendedor.ReadOnly = truep
        txtimport.ReadOnly = truep
        txtncuenta1.ReadOnly = truep
        txtbanco1.ReadOnly = truep
        txtcuenta2.ReadOnly = truep
        txtbanco2.ReadOnly = truep
        txtmaxaretener.ReadOnly = truep

        If truep = False Then truep = True Else truep = False
        NuCreditdays.Enabled = truep
        NuDespFrec.Enabled = truep
        NuVisifrec.Enabled = truep
    End Sub

    ''' <summary>
    ''' With False, every field is reset and the id label becomes 0. With True, the fields are
    ''' filled from MyData.Rows(0), so MyData must already hold at least one row.
    ''' </summary>
    Private Sub CtrlClear(ByVal truep As Boolean)
        If Not truep Then
            lblIdProveedor.Text = 0
            txtproveedor.Clear()
            txtinternalcode.Clear()
            txtrif.Clear()
            txtdir.Clear()
            txttel.Clear()
            txtcorreo.Clear()
            txtobserva.Clear()
            txtotros.Clear()
            txtweb.Clear()
            txtvendedor.Clear()
            txtimport.Clear()
            txtncuenta1.Clear()
            txtbanco1.Clear()
            txtcuenta2.Clear()
            txtbanco2.Clear()
            lblDeuda.Text = 0
            lblafavor.Text = 0
            lblafavor1.Text = 0
            lblafavor2.Text = 0

            lblsaldoinf.Text = 0


            txtmaxaretener.Text = 0

            ' The zeroes and the empty last-purchase label are the starting values for a new
            ' supplier.
            NuCreditdays.Value = 0
            NuVisifrec.Value = 0
            NuDespFrec.Value = 0
            Lbllastdaybuy.Text = ""

            LblDataProvee.Text = "Datos del Proveedor"
            DbFact.Rows.Clear()
            ' Panel4 stays disabled until a supplier is loaded.
            Panel4.Enabled = False
        Else
            lblIdProveedor.Text = MyData.Rows(0).Item("sproid").ToString
            txtinternalcode.Text = Val(MyData.Rows(0).Item("scodeint").ToString)
            txtproveedor.Text = MyData.Rows(0).Item("snombre").ToString
            LblDataProvee.Text = txtproveedor.Text
            txtrif.Text = MyData.Rows(0).Item("srif").ToString
            txtdir.Text = MyData.Rows(0).Item("sdireccion").ToString
            txttel.Text = MyData.Rows(0).Item("stelefono").ToString
            txtcorreo.Text = MyData.Rows(0).Item("scorreo").ToString
            txtobserva.Text = MyData.Rows(0).Item("sobserva").ToString
            txtotros.Text = MyData.Rows(0).Item("scorreo1").ToString
            txtweb.Text = MyData.Rows(0).Item("spaginaweb").ToString
            txtvendedor.Text = MyData.Rows(0).Item("svendedor").ToString
            txtimport.Text = MyData.Rows(0).Item("otros").ToString
            txtncuenta1.Text = MyData.Rows(0).Item("scuenta1").ToString
            txtbanco1.Text = MyData.Rows(0).Item("sbanco1").ToString
            txtcuenta2.Text = MyData.Rows(0).Item("scuenta2").ToString
            txtbanco2.Text = MyData.Rows(0).Item("sbanco2").ToString
            ' Val turns non-numeric text into 0. A number outside a NumericUpDown's Minimum to
            ' Maximum range raises an exception, which the Try in FindProvee catches.
            NuCreditdays.Value = Val(MyData.Rows(0).Item("sdaycredit").ToString)
            NuVisifrec.Value = Val(MyData.Rows(0).Item("sfrecvisit").ToString)
            NuDespFrec.Value = Val(MyData.Rows(0).Item("sfrecdesp").ToString)
            Lbllastdaybuy.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("slasdateped").ToString)

            Dim MyD As Double = 0

            ' The stored amount is accepted only if its Reemplazardecimales form is numeric;
            ' otherwise 0 is shown. The same pattern is repeated for the three balances below.
            If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("smontorettax").ToString)) Then
                MyD = Reemplazardecimales(MyData.Rows(0).Item("smontorettax").ToString)
            End If

            txtmaxaretener.Text = My_Formati(MyD, DecTot, 1)

            Dim MyD1 As Double = 0

            If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("ssaldoa").ToString)) Then
                MyD1 = Reemplazardecimales(MyData.Rows(0).Item("ssaldoa").ToString)
            End If

            lblafavor.Text = My_Formati(MyD1, DecTot, 1)
            Dim MyD2 As Double = 0

            If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("ssaldob").ToString)) Then
                MyD2 = Reemplazardecimales(MyData.Rows(0).Item("ssaldob").ToString)
            End If

            lblafavor1.Text = My_Formati(MyD2, DecTot, 1)

            Dim MyD3 As Double = 0

            If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item("ssaldoc").ToString)) Then
                MyD3 = Reemplazardecimales(MyData.Rows(0).Item("ssaldoc").ToString)
            End If

            lblafavor2.Text = My_Formati(MyD3, DecTot, 1)

            Panel4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' opt1 = 0 matches on sproid. Any other value matches on the RIF with hyphens removed, so
    ''' bfind must be passed without hyphens. An empty bfind returns Nothing, which becomes False in
    ''' a Boolean function.
    ''' </summary>
    Public Function FindProvee(ByVal bfind As String, Optional ByVal opt1 As Short = 0) As Boolean
        If bfind = "" Then
            Return Nothing
        End If

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The form is cleared before the query, so a lookup that finds nothing leaves empty fields
        ' and id 0.
        CtrlClear(False)
        MyCommand.Parameters.Clear()
        If opt1 = 0 Then
            MyCommand.CommandText = "select * from proveedores where sproid=@bfind;"
        Else
            MyCommand.CommandText = "select * from proveedores where replace(srif,'-','')=@bfind;"
        End If
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim MyAux As Boolean = False
            If MyData.Rows.Count > 0 Then
                CtrlClear(True)
                MyAux = True
            End If

            ' The connection is closed before Buscar_deudas runs, and that call receives 0 when no
            ' supplier was loaded.
            CN_Close(CoN)

            Buscar_deudas(Val(lblIdProveedor.Text), 0)
            Return MyAux

        Catch ex As Exception
            CN_Close(CoN)
            MessageBox.Show("¡Ha ocurrido un Error al buscar el proveedor! " & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only reports whether a match exists, without touching the form. opt1 2 matches scodeint, 1
    ''' matches the hyphen-free RIF, and any other value matches sproid. For options 2 and 0, Val
    ''' turns non-numeric text into 0.
    ''' </summary>
    Public Function GettyFirstProvee(ByVal bfind As String, ByVal opt1 As Short) As Boolean
        If bfind = "" Then
            Return Nothing
        End If

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        ' This replaces the shared MyData with a one-column table of sproid values, so
        ' CtrlClear(True) must not read it afterward.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        If opt1 = 2 Then
            MyCommand.CommandText = "select sproid from proveedores where scodeint=" & Val(bfind).ToString & ";"
        ElseIf opt1 = 1 Then
            MyCommand.CommandText = "select sproid from proveedores where replace(srif,'-','')=@bfind;"
            MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Else
            MyCommand.CommandText = "select sproid from proveedores where sproid=" & Val(bfind).ToString & ";"
        End If
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim MyAux As Boolean = False
            If MyData.Rows.Count > 0 Then

                MyAux = True
            End If

            CN_Close(CoN)
            Return MyAux

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The columns are rebuilt on every call. The third column's header is IDpais, and the balance
    ''' and debt columns are kept hidden.
    ''' </summary>
    Private Sub ListaProveedoresR(ByVal dinu As String)
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Nombre de Empresa / Proveedor")
        db1.Columns.Add(2, IDpais.ToString)
        db1.Columns.Add(3, "Teléfono")
        db1.Columns.Add(4, "Dirección")
        db1.Columns.Add(5, "Saldo a Favor")
        db1.Columns.Add(6, "Email")
        db1.Columns.Add(7, "Cuenta")
        db1.Columns.Add(8, "Banco")
        db1.Columns.Add(9, "Deuda Actual")

        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(0).Width = 40
        db1.Columns(1).Width = 300
        db1.Columns(2).Width = 90
        db1.Columns(3).Width = 150
        db1.Columns(5).Visible = False
        db1.Columns(9).Visible = False
        db1.Rows.Clear()
        ' This text stays in place when the connection fails or no rows match.
        lblproveed.Text = "No se han definido Proveedores Aun"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If

        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()

            Dim auxiliar As String = ""
            ' An empty dinu lists every supplier; otherwise the name must contain dinu anywhere,
            ' through the surrounding % wildcards.
            If dinu <> "" Then
                auxiliar = " where snombre like @dinu"
                MyCommand.Parameters.AddWithValue("@dinu", "%" & dinu & "%")
            End If

            MyCommand.CommandText = "select sproid, snombre, srif, stelefono, sdireccion,scorreo, scuenta1, sbanco1 from proveedores" & auxiliar & " order by snombre asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' The RIF is trimmed, upper-cased and stripped of hyphens, which is the same
                    ' form FindProvee option 1 compares against. The balance column gets 0, and
                    ' the debt column is left unfilled.
                    db1.Rows.Add(MyData.Rows(i).Item("sproid").ToString, MyData.Rows(i).Item("snombre").ToString.ToUpper, Replace(Trim(MyData.Rows(i).Item("srif").ToString.ToUpper), "-", ""), MyData.Rows(i).Item("stelefono").ToString, MyData.Rows(i).Item("sdireccion").ToString, 0, MyData.Rows(i).Item("scorreo").ToString, MyData.Rows(i).Item("scuenta1").ToString, MyData.Rows(i).Item("sbanco1").ToString)
                Next
                lblproveed.Text = "Proveedores Listados " & db1.RowCount
            End If
            CN_Close(CoN)

        Catch ex As Exception
            lblproveed.Text = "¡Ha ocurrido un Error al listar los proveedores!"
            CN_Close(CoN)
        End Try

    End Sub
End Class
