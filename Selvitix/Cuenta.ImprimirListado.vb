' Picks one of three account reports by the form's caption, queries it and prints it. The print
' handlers check that the grid has rows, then pass report code 0, 1 or 2 to the print routines.
' The search button checks the filter labels before running the matching query.
' ContenidofueCambiado is shared between them: the search clears it, and VerificarConten reruns
' the search before a plain print when it is set.
Partial Public Class Cuenta
    Inherits System.Windows.Forms.Form

    Private Sub ImprimirListadoToolStripMenuItem_Click(ByVal sender As System.Object,
                                                       ByVal e As System.EventArgs) Handles ImprimirListadoToolStripMenuItem.Click
        ' An empty grid prints nothing and skips the refresh check.
        If Db1.Rows.Count = 0 Then Exit Sub
        ' Reruns the query first if parameters changed, so the printout matches what the current
        ' filter would return.
        VerificarConten()
        If Text = "Cuentas por cobrar a clientes" Then
            ' Report code follows the caption: receivables 0, customer payables 1, supplier
            ' payables 2. Any other caption prints nothing.
            Imprimirtodos(0, True)
        ElseIf Text = "Cuentas por pagar a clientes" Then
            Imprimirtodos(1, True)
        ElseIf Text = "Cuentas por pagar a proveedores" Then
            Imprimirtodos(2, True)
        End If
    End Sub

    Private Sub ImprimirListadoCategorizadoToolStripMenuItem_Click(ByVal sender As System.Object,
                                                                   ByVal e As System.EventArgs) Handles ImprimirListadoCategorizadoToolStripMenuItem.Click
        ' This handler does not call VerificarConten, so it prints the grid as it stands.
        If Db1.Rows.Count = 0 Then Exit Sub
        If Text = "Cuentas por cobrar a clientes" Then
            ' Printing depends on PreparaCategorizacionCustomers returning True. The supplier
            ' report below uses the same preparation with code 2.
            If PreparaCategorizacionCustomers() = True Then ImprimirAqui(0, True)
        ElseIf Text = "Cuentas por pagar a clientes" Then
            MsgBox("Impresión No disponible para este reporte", MsgBoxStyle.Exclamation,
                   "No aplica para este reporte")
        ElseIf Text = "Cuentas por pagar a proveedores" Then
            If PreparaCategorizacionCustomers() = True Then ImprimirAqui(2, True)
        End If
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        ' Cleared before validation, so a search stopped by a message box also clears it.
        ContenidofueCambiado = False
        ' Only "No filtrar" may run with an empty final criterion.
        If lblcriterio.Text <> "No filtrar" And LblCriterioFinal.Text = "" Then
            MsgBox("¡Debe definir un Criterio Válido!", MsgBoxStyle.Exclamation, "Criterio no definido")
        ElseIf Text = "Cuentas por cobrar a clientes" Then
            ' A Tag whose Val is 0 counts as no selection, including an empty or non-numeric Tag.
            If lblcriterio.Text = "Por Cliente" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el cliente a consultar!", MsgBoxStyle.Exclamation, "Falta el Cliente")
            ElseIf lblcriterio.Text = "Por Vendedor" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el Vendedor a consultar!", MsgBoxStyle.Exclamation, "Falta el Vendedor")
            ElseIf lblcriterio.Text = "Por Grupo" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el Grupo vinculado a consultar!", MsgBoxStyle.Exclamation, "Falta el Grupo")
            Else
                CuentasxCobrar_Clientes(Date1.Value, Date2.Value, Lblmoneda.Text)
            End If
        ElseIf Text = "Cuentas por pagar a clientes" Then
            If lblcriterio.Text = "Por Cliente" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el cliente a consultar!", MsgBoxStyle.Exclamation, "Falta el Cliente")
            ElseIf lblcriterio.Text = "Por Vendedor" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el Vendedor a consultar!", MsgBoxStyle.Exclamation, "Falta el Vendedor")
            ElseIf lblcriterio.Text = "Por Grupo" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el Grupo vinculado a consultar!", MsgBoxStyle.Exclamation, "Falta el Grupo")
            Else
                ' Unlike the other two queries, this one takes only the currency and no date
                ' range.
                CuentasxPagar_Clientes(Lblmoneda.Text)
            End If
        ElseIf Text = "Cuentas por pagar a proveedores" Then
            ' For suppliers, only the "Por Proveedor" criterion needs a selected Tag.
            If lblcriterio.Text = "Por Proveedor" And Val(LblCriterioFinal.Tag) = 0 Then
                MsgBox("¡No se ha definido el Proveedor a consultar!", MsgBoxStyle.Exclamation, "Falta el Proveedor")
            Else
                CuentasxPagar_Proveedores(Date1.Value, Date2.Value, Lblmoneda.Text)
            End If

        End If
    End Sub

    Sub VerificarConten()
        If ContenidofueCambiado Then
            MsgBox("¡Han sido cambiados los parametros de consulta!", MsgBoxStyle.Information,
                   "Actualizando contenido")
            ' PerformClick runs BtnSearch_Click, which resets the flag and requeries before the
            ' caller prints.
            BtnSearch.PerformClick()
        End If
    End Sub

End Class
