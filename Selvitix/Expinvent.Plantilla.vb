' Builds the inventory report templates for this form: each menu choice names a template, and
' PrepareNuevo resets the screen, loads that template's field list and default combo values, then
' lets saved settings override them. NlistOpcionesINT and NlistOpcionesSTR convert between
' template names and their numbers 0 to 6, and the number picks the settings file CNFexpInv
' followed by the number and .dat under the company's Servicios folder. Local_Cierra writes that
' file as one line of field names and one line starting with "***" holding six combo values.
' Plantilla_inicia reads it back, passes the names to loadSeleccionar and keeps the "***" line in
' Label4.Tag until AplicarConf copies it into the combos. Both file routines use file number 1.
Partial Public Class Expinvent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the results, filters and export controls, then rebuilds the field list for template
    ''' auno. When Nnuevo is True, a saved field list for that template replaces the built-in one.
    ''' The combo defaults below are set after loading, and AplicarConf then overwrites them with
    ''' saved values when Label4.Tag holds any.
    ''' </summary>
    Private Sub PrepareNuevo(auno As String, Optional Nnuevo As Boolean = True)
        listresult.Items.Clear()
        cmbexist.Enabled = False
        cmbcosto.Enabled = False
        cmbventa.Enabled = False
        cmborden.Enabled = False
        cmbmoneda.Enabled = False
        cmbcampofiltra.Enabled = False
        txtfiltrar.Text = ""
        txtfiltrar.Enabled = False
        tlprint.Enabled = False
        tlexport.Enabled = False
        ' TLNUEVO.Text holds the current template name and the restore menu passes it back here,
        ' so it must stay one of the NlistOpcionesSTR names.
        TLNUEVO.Text = auno
        TabControl1.SelectTab(0)
        db1.Columns.Clear()
        listresult.Focus()
        lblinformar.Text = "Sin Resultados"
        CargarCampos()
        ' b stays True unless a saved file was read, and then the built-in field list below is
        ' skipped. Example: "Básico" maps to 1, and if CNFexpInv1.dat exists and reads without
        ' error, b becomes False.
        Dim b As Boolean = True
        If Nnuevo = True Then
            If Plantilla_inicia(NlistOpcionesINT(auno)) = True Then
                b = False
            End If
        End If
        ' Personalizado loads no field list and sets no combo defaults; the list is built from
        ' listinicia instead.
        If auno = NlistOpcionesSTR(0) Then
            lblresultado.Text = "Listado de Inventario Personalizado"
            listinicia.Focus()
        ElseIf auno = NlistOpcionesSTR(1) Then
            lblresultado.Text = "Listado de Inventario Personalizado"
            If b = True Then loadSeleccionar(New String() {"Código", "Descripción", "Departamento", "Impuesto", "Tipo de Producto", "Unidad de Medida", "Precio de Costo", "Precios de Ventas", "Existencia", "Costo de Existencia", "Moneda", "Ext.Agotada"})
            cmbtipoeixte.Text = "Todo"
            cmbcosto.Text = "Costo Full"
            cmbexist.Text = "Todas Sumadas"
            cmbventa.Text = "Precio 1"
            cmborden.Text = "Por Descripción"
        ElseIf auno = NlistOpcionesSTR(2) Then
            lblresultado.Text = "Listado de Inventario para Corrección de Existencias"
            If b = True Then loadSeleccionar(New String() {"Código", "Descripción", "Tipo de Producto", "Unidad de Medida", "Precio de Costo", "Existencia", "Moneda", "Ext.Agotada"})
            cmbtipoeixte.Text = "Todo"
            cmbcosto.Text = "Costo Full"
            cmbexist.Text = "Todas Por Ubicacion"
            cmborden.Text = "Por Descripción"
        ElseIf auno = NlistOpcionesSTR(3) Then
            lblresultado.Text = "Listado de Inventario por Departamentos"
            If b = True Then loadSeleccionar(New String() {"Código", "Descripción", "Departamento", "Impuesto", "Unidad de Medida", "Precio de Costo", "Precios de Ventas", "Existencia", "Moneda", "Tipo de Empaque", "Cantidad por Empaque", "Ext.Agotada"})
            cmbtipoeixte.Text = "Todo"
            cmbcosto.Text = "Costo Full"
            cmbexist.Text = "Todas Sumadas"
            cmbventa.Text = "Precio 1"
            cmborden.Text = "Por Departamento"
        ElseIf auno = NlistOpcionesSTR(4) Then
            ' The price list title appends the date text shown on Main.
            lblresultado.Text = "Listado de Precios al " & Main.LblFecaja.Text
            If b = True Then loadSeleccionar(New String() {"Código", "Descripción", "Departamento", "Unidad de Medida", "Impuesto", "Precios de Ventas"})
            cmbtipoeixte.Text = "Solo Disponible"
            cmbventa.Text = "Precio 1"
            cmborden.Text = "Por Descripción"
        ElseIf auno = NlistOpcionesSTR(5) Then
            lblresultado.Text = "Catálogo de Productos al " & Main.LblFecaja.Text
            If b = True Then loadSeleccionar(New String() {"Código", "Descripción", "Departamento", "Unidad de Medida", "Impuesto", "Precios de Ventas"})
            cmbtipoeixte.Text = "Solo Disponible"
            cmbventa.Text = "Precio 1"
            cmborden.Text = "Por Departamento"
        ElseIf auno = NlistOpcionesSTR(6) Then
            lblresultado.Text = "Listado Completo de Inventario"
            If b = True Then loadSeleccionar(New String() {"Código", "Referéncia", "Descripción", "Departamento", "Sub-Departamento", "Marca", "Clasificación", "Proveedor", "Garantía", "Extras", "Impuesto", "Tipo de Producto", "Unidad de Medida", "Tipo de Empaque", "Cantidad por Empaque", "Observaciones", "Precio de Costo", "Precios de Ventas", "Existencia", "Moneda", "Costo de Existencia", "Costo de Existencia Pond", "Ext.Agotada"})
            cmbtipoeixte.Text = "Todo"
            cmbcosto.Text = "Costo Full"
            cmbexist.Text = "Todas Sumadas"
            cmbventa.Text = "Precio 1"
            cmborden.Text = "Por Descripción"
            cmbmoneda.Text = "Moneda del Producto"
        End If
        ' Runs last so saved combo values win over the defaults just set. When Nnuevo is False the
        ' file is not read, so Label4.Tag still holds whatever the previous load left there.
        AplicarConf()
    End Sub
    ''' <summary>
    ''' The menu entries pass template numbers 1 to 6 through NlistOpcionesSTR, so the names they
    ''' send always match the branches in PrepareNuevo.
    ''' </summary>
    Private Sub BásicoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BásicoToolStripMenuItem.Click
        PrepareNuevo(NlistOpcionesSTR(1))
    End Sub

    Private Sub BásicoConReferenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BásicoConReferenciaToolStripMenuItem.Click
        PrepareNuevo(NlistOpcionesSTR(2))
    End Sub

    Private Sub BásicoClasificadoPorDepartamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BásicoClasificadoPorDepartamentosToolStripMenuItem.Click
        PrepareNuevo(NlistOpcionesSTR(3))
    End Sub

    Private Sub ListaDePreciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaDePreciosToolStripMenuItem.Click
        PrepareNuevo(NlistOpcionesSTR(4))
    End Sub

    ''' <summary>
    ''' The images entry opens "Lista de Precios Full", template 5.
    ''' </summary>
    Private Sub ListaDePreciosConImagenesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaDePreciosConImagenesToolStripMenuItem.Click
        PrepareNuevo(NlistOpcionesSTR(5))
    End Sub

    Private Sub ModoCompletoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModoCompletoToolStripMenuItem.Click
        PrepareNuevo(NlistOpcionesSTR(6))
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub RestaurarPlamtillaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarPlamtillaToolStripMenuItem.Click
        ' "Modo de Preparación" means no template has been chosen yet, so there is nothing to
        ' restore.
        If TLNUEVO.Text = "Modo de Preparación" Then Exit Sub
        ' With Nnuevo False the saved file is skipped, so the built-in field list and defaults are
        ' reloaded.
        PrepareNuevo(TLNUEVO.Text, False)
    End Sub
    ''' <summary>
    ''' The toolbar button reuses the exit menu through PerformClick, so both close the form the
    ''' same way.
    ''' </summary>
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Any unknown name falls back to 0, the same as "Personalizado".
    ''' </summary>
    Private Function NlistOpcionesINT(Nlor As String) As Integer
        Select Case Nlor
            Case "Personalizado"
                Return 0
            Case "Básico"
                Return 1
            Case "Para Inventarios"
                Return 2
            Case "Por Departamentos"
                Return 3
            Case "Lista de Precios"
                Return 4
            Case "Lista de Precios Full"
                Return 5
            Case "Listado Completo"
                Return 6
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Out-of-range numbers return "Personalizado", so a number converted to a name and back always
    ''' gives a known template.
    ''' </summary>
    Private Function NlistOpcionesSTR(Nlor As Integer) As String
        Select Case Nlor
            Case 0
                Return "Personalizado"
            Case 1
                Return "Básico"
            Case 2
                Return "Para Inventarios"
            Case 3
                Return "Por Departamentos"
            Case 4
                Return "Lista de Precios"
            Case 5
                Return "Lista de Precios Full"
            Case 6
                Return "Listado Completo"
            Case Else
                Return "Personalizado"
        End Select
    End Function
    Public Function Plantilla_inicia(Auno As Short) As Boolean
        ' Example: Auno 4 reads Servicios\CNFexpInv4.dat under RutaMain and EmpFolder. Label4.Tag
        ' is cleared first so an earlier template's settings cannot carry over.
        Dim Localfile As String = RutaMain.ToString & EmpFolder & "Servicios\CNFexpInv" & Auno & ".dat"
        Label4.Tag = ""
        If Not My.Computer.FileSystem.FileExists(Localfile) Then
            Plantilla_inicia = False
        Else
            Try
                Dim crdata As String : Dim crList As String
                Dim arrData() As String
                FileOpen(1, Localfile, OpenMode.Input)
                ' A line starting with "***" is the settings line, and any other line is the field
                ' list. If either kind appears more than once, the last one read wins.
                Do While Not EOF(1)
                    Dim aqleido As String = LineInput(1)
                    If Microsoft.VisualBasic.Left(aqleido, 3) = "***" Then
                        crList = aqleido
                    Else
                        crdata = aqleido
                    End If
                Loop
                FileClose(1)
                ' crdata and crList start as Nothing, which VB compares equal to "", so a file
                ' without either line skips that step.
                If crdata <> "" Then
                    arrData = Split(crdata, "|")
                    loadSeleccionar(arrData)
                End If
                If crList <> "" Then Label4.Tag = crList
                ' True only means the file was read. An empty file still returns True, which
                ' leaves b False in PrepareNuevo, so no field list gets loaded.
                Plantilla_inicia = True
            Catch ex As Exception
                ' Closing here frees file number 1 for the next FileOpen, including the one in
                ' Local_Cierra.
                FileClose(1)
                Plantilla_inicia = False
            End Try
        End If

    End Function
    ''' <summary>
    ''' Overwrites the template's settings file in the format that Plantilla_inicia and AplicarConf
    ''' read.
    ''' </summary>
    Private Sub Local_Cierra(Auno As Short)
        Dim Localfile As String = RutaMain.ToString & EmpFolder & "Servicios\CNFexpInv" & Auno & ".dat"
        Try
            Dim x As Integer
            FileOpen(1, Localfile, OpenMode.Output)
            Dim Crdata As String : Crdata = ""
            ' Joins the list items with "|" and puts no separator before the first. Example:
            ' "Código" and "Descripción" give "Código|Descripción".
            For x = 0 To listresult.Items.Count - 1
                Dim Cabecera As String : Cabecera = "|"
                If Crdata = "" Then Cabecera = ""
                Crdata = Crdata & Cabecera & listresult.Items.Item(x)
            Next
            PrintLine(1, Crdata)
            ' Part 0 is the "***" marker, and parts 1 to 6 follow the order in which AplicarConf
            ' assigns them.
            PrintLine(1, "***|" & cmbexist.Text & "|" & cmbtipoeixte.Text & "|" & cmbcosto.Text & "|" & cmbventa.Text & "|" & cmbmoneda.Text & "|" & cmborden.Text)
            FileClose(1)
        Catch ex As Exception
            ' Errors are swallowed after file number 1 is closed, so the caller gets no signal
            ' that the save failed.
            FileClose(1)
        End Try
    End Sub
    Public Sub AplicarConf()
        ' An empty tag means no saved settings, so the defaults set by PrepareNuevo stay.
        If Label4.Tag = "" Then Exit Sub
        Try
            Dim crdataLista() As String = Split(Label4.Tag, "|")

            ' UBound greater than 5 needs at least seven parts, the marker plus six values. A
            ' combo value containing "|" would shift every later value by one.
            If UBound(crdataLista) > 5 Then
                cmbexist.Text = crdataLista(1)
                cmbtipoeixte.Text = crdataLista(2)
                cmbcosto.Text = crdataLista(3)
                cmbventa.Text = crdataLista(4)
                cmbmoneda.Text = crdataLista(5)
                cmborden.Text = crdataLista(6)
            End If
        Catch ex As Exception
            ' On a failure the tag is cleared, so later calls skip the bad settings.
            Label4.Tag = ""
        End Try
    End Sub
End Class
