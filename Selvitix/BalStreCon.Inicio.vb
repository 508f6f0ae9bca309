' Manages the products (Db1), shortcut keys (Dbhotkey) and scales (Db2) to be registered on
' scales, under a numbered profile. On load it stores profile 1 in LblProfile.Tag, then loads that
' profile's scale list, shortcuts and saved product template, and fills the scale and decimal
' combos and the currency labels. Clicking or keying in a grid calls Seleccionar, which records
' the current row in Slrow and enables the buttons that grid allows. On closing, the product list
' is saved back under the profile in LblProfile.Tag.
Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    Private Sub BalStreCon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The list is saved only when Db1 has more than one row, so a grid with zero or one row
        ' leaves the stored template untouched.
        If Db1.Rows.Count > 1 Then
            GuardarPlantilla(Val(LblProfile.Tag))
        End If
    End Sub
    Private Sub BalStreCon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblProfile.BackColor = MyColorDordaBex
        LblProfile.Text = "Perfil 1"
        ' The profile number lives in Tag, and each loader reads it through Val, so Tag must be
        ' set before RecargarAll runs.
        LblProfile.Tag = 1
        RecargarAll()
        Nf.Balanzas_listadas(cmbbalanzanumber)
        lblbal1.Text = "Ninguna Balanza seleccionada"
        cmbdecimal.Items.Clear()
        cmbdecimal.Items.Add("2 decimales")
        cmbdecimal.Items.Add("1 decimales")
        cmbdecimal.Items.Add("Sin decimales")
        cmbdecimal.Text = "2 decimales"
        Sumarproductos()
        tlmonea.Text = Mone.ToString
        lblmoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        ' The second currency button is hidden when Monex1 is empty.
        If Monex1.ToString = "" Then tlmoneb.Visible = False
    End Sub
    Sub RecargarAll()
        OpenListBal(Val(LblProfile.Tag))
        OpenHotKey(Val(LblProfile.Tag))
        ' The price-update prompt appears only when OpenPlantilla reports success and the template
        ' brought back rows. Answering yes triggers the tlupateplu button's click.
        If OpenPlantilla(Val(LblProfile.Tag)) = True Then
            If Db1.RowCount > 0 Then
                Dim txt As Short
                txt = MsgBox("Se encontraron productos del ultimo Listado preparado previamente" & vbNewLine & "¿Desea actualizar los precios del listado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Listado anterior encontrado")
                If txt = vbYes Then
                    tlupateplu.PerformClick()
                End If
            End If

        End If
    End Sub

    Sub Sumarproductos()
        Label6.Text = "Listado de Productos a Registrar en Balanza"
        Label7.Text = "Lista de Accesos Directos a Registrar en Balanzas"
        If Db1.RowCount > 0 Then
            Label6.Text = Db1.RowCount & " Productos " & "Listados para Registrar en Balanzas"
        End If
        If Dbhotkey.RowCount > 0 Then Label7.Text = Dbhotkey.RowCount & " Accesos directos " & "Listados para Registrar en Balanzas"

    End Sub

    Private Sub NuevoListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoListadoToolStripMenuItem.Click
        Dim Resp As Short
        Resp = MsgBox("¿Desea crear un Nuevo Listado personalizado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado")
        If Resp = vbNo Then Exit Sub
        ' Only the product grid is cleared; shortcuts and scales are kept. Sumarproductos then
        ' resets the heading to its zero-count text.
        Db1.Rows.Clear()
        Sumarproductos()
    End Sub
    ''' <summary>
    ''' A value of 0 selects Db1 and 3 selects Dbhotkey; every other value selects Db2. An empty
    ''' target grid exits with Slrow and the buttons unchanged.
    ''' </summary>
    Sub Seleccionar(ByVal ilo As Integer)
        If ilo = 0 Then
            If Db1.RowCount = 0 Then Exit Sub
            Slrow = Db1.CurrentRow.Index
            btndevol1.Enabled = True
            tleditbal.Enabled = False
            tlcrearacc.Enabled = True
            tlremove1.Enabled = False
            tlcrearacc.Enabled = True
        ElseIf ilo = 3 Then
            If Dbhotkey.RowCount = 0 Then Exit Sub
            Slrow = Dbhotkey.CurrentRow.Index
            tlremove1.Enabled = True
            btndevol1.Enabled = False
            btndevoltodos.Enabled = False
            tleditbal.Enabled = False
            tlcrearacc.Enabled = False
        Else
            If Db2.RowCount = 0 Then Exit Sub
            Slrow = Db2.CurrentRow.Index
            btndevol1.Enabled = False
            btndevoltodos.Enabled = False
            tleditbal.Enabled = True
            tlremove1.Enabled = False
            tlcrearacc.Enabled = False
            lgetaccesfrom.Enabled = True
            lblbal1.Text = Db2(0, Slrow).Value
            cmbbalanzanumber.Text = Db2(0, Slrow).Value
            lblbal1.Tag = Db2(1, Slrow).Value
            cmbubicacion.Text = Db2(2, Slrow).Value
            ' A non-numeric decimal cell is rewritten to 0, which LdevoneSTR shows as "2
            ' decimales".
            If Not IsNumeric(Db2(3, Slrow).Value) Then Db2(3, Slrow).Value = 0
            cmbdecimal.Text = LdevoneSTR(Val(Db2(3, Slrow).Value))
            ListadoDePLUDetalladosToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stored codes map as 1 to "Sin decimales" and 2 to "1 decimales", with every other number
    ''' mapping to "2 decimales". LdevoneINT reverses this with 0 for the default, so code 5
    ''' displays as "2 decimales" and comes back as 0.
    ''' </summary>
    Function LdevoneSTR(ByVal alty As Integer) As String
        If alty = 1 Then
            Return "Sin decimales"
        ElseIf alty = 2 Then
            Return "1 decimales"
        Else
            Return "2 decimales"
        End If
    End Function
    Function LdevoneINT(ByVal alty As String) As Integer
        If alty = "Sin decimales" Then
            Return 1
        ElseIf alty = "1 decimales" Then
            Return 2
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Key and mouse release both re-run the selection, so Slrow and the buttons follow the row
    ''' reached by arrow keys as well as by clicks.
    ''' </summary>
    Private Sub Db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        Seleccionar(0)
    End Sub

    Private Sub Db1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Db1.MouseUp
        Seleccionar(0)
    End Sub

End Class
