' Drives the setup of a stock adjustment form, where products enter or leave inventory, and keeps
' its controls consistent as the user fills it in. On load it locks the responsible and product
' inputs, builds the detail grid once, and sets the adjustment date and search range from the date
' shown on the main form. It then loads the adjustments in that range, and may reopen a previous
' adjustment whose number was passed in the form's Tag. Agiliza re-checks the entry fields and
' enables the add button only when every condition holds.
Imports MySql.Data.MySqlClient
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    '▼▼▼▼▼▼ SUB RUTINAS ESPECIALES ▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼

    Private Sub GridLocal_iniciaAjustes()
        ' Columns are built only on the first call, so reloading never duplicates them. Each Add
        ' passes the index as the column name, so columns are named "0" to "24" and later code can
        ' address cells by position.
        If dbajuste.ColumnCount > 1 Then Exit Sub
        dbajuste.Columns.Clear()
        dbajuste.Columns.Add(0, "Codigo")
        dbajuste.Columns.Add(1, "Descripción")
        dbajuste.Columns.Add(2, "Entradas")
        dbajuste.Columns.Add(3, "Salidas")
        dbajuste.Columns.Add(4, "Costo Entrada")
        dbajuste.Columns.Add(5, "Costo Salidas")
        dbajuste.Columns.Add(6, "Moneda")
        dbajuste.Columns.Add(7, "Ubicación")
        dbajuste.Columns.Add(8, "Motivo")
        dbajuste.Columns.Add(9, "Fecha")
        dbajuste.Columns.Add(10, "Tipo Unidad")
        dbajuste.Columns.Add(11, "Serial")
        dbajuste.Columns.Add(12, "Listado Seriales")
        dbajuste.Columns.Add(13, "Lote")
        dbajuste.Columns.Add(14, "F.Lote")
        dbajuste.Columns.Add(15, "T")
        dbajuste.Columns.Add(16, "C")
        dbajuste.Columns.Add(17, "tipo")
        dbajuste.Columns.Add(18, "Ex. Anterior")
        dbajuste.Columns.Add(19, "Ex. Actual")
        dbajuste.Columns.Add(20, "Costo de Ext. Anterior")
        dbajuste.Columns.Add(21, "Costo de Ext. Actual")
        dbajuste.Columns.Add(22, "Observaciones")
        ' The header takes the value of Mone at the moment the grid is built, so it does not
        ' change later.
        dbajuste.Columns.Add(23, "Tasa cambio " + Mone.ToString)
        dbajuste.Columns.Add(24, "Validación")
        dbajuste.Columns(1).Width = 200
        ' Quantity and cost columns are right aligned so the numbers line up.
        dbajuste.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
    
    Public Sub LockPanelA(truep As Boolean)
        txtresponsable.ReadOnly = truep
        If truep = False Then truep = True Else truep = False
    End Sub
    ''' <summary>
    ''' Text inputs become read-only when truep is True, while buttons, combos and import get the
    ''' inverted value, so they are enabled only when the inputs are editable.
    ''' </summary>
    Public Sub LockProductos(truep As Boolean)
        txtbuscarajuste.ReadOnly = truep
        txtcomentarios.ReadOnly = truep
        txtcant.ReadOnly = truep
        If truep = False Then truep = True Else truep = False
        Button2.Enabled = truep
        cmborigena.Enabled = truep
        cmbtipoajuste.Enabled = truep
        cmbmotivo.Enabled = truep
        tlimportar.Enabled = truep
    End Sub

    ''' <summary>
    ''' Scores six conditions and enables btnagrega only when all of them hold: responsible, product
    ''' name, product code, quantity above zero, adjustment type, and reason.
    ''' </summary>
    Public Sub Agiliza()
        Dim vecesi As Integer = 0
        btnagrega.Image = My.Resources._error
        lblactivo.Text = "Datos sin definir"
        If txtresponsable.Text <> "" Then vecesi += 1 ' tiene un responsable asignado
        If lblelproducto.Text <> "" Then vecesi += 1 ' se supone que se eligio un producto
        If lblcodigo1.Text <> "" Then vecesi += 1 ' se supone que existe un codigo de producto
        Dim cantpasa As Double = 0
        ' Non-numeric text leaves the quantity at 0, which fails the quantity check.
        If IsNumeric(txtcant.Text) Then cantpasa = txtcant.Text
        If cantpasa > 0 Then vecesi += 1 ' se supone que hay una cantidad detallada para dar entrada o salida al producto
        ' A type other than "Entrada" or "Salida" earns no point, so the add button stays
        ' disabled.
        If cmbtipoajuste.Text = "Entrada" Then
            vecesi += 1
        ElseIf cmbtipoajuste.Text = "Salida" Then
            If lblpexiste.Text = "~" Then
                vecesi += 1 ' no importa la cantidad que haya en el sistema.
            Else
                ' For an exit, the quantity must not exceed the shown stock: 5 against "3" fails,
                ' which caps the score at 5 and keeps the button disabled.
                If cantpasa <= lblpexiste.Text Then vecesi += 1 ' la cantidad que se esta agregando o retirando al sistema como ajuste esta en rango de lo existente
            End If
        End If
        ' When the score is short only because of the quantity, this message stays, because the
        ' ready message below is never reached.
        If cantpasa = 0 And lblcodigo1.Text <> "" Then lblactivo.Text = "Faltan las cantidades para ajustar"
        If cmbmotivo.Text <> "" Then vecesi += 1 ' se supone que hay un motivo del porque el ajuste de inbtroduccion o salida
        If vecesi = 6 Then
            btnagrega.Enabled = True
            btnagrega.Image = My.Resources.add
            lblactivo.Text = "Preparado para Incluir como " & cmbtipoajuste.Text & " de " & txtcant.Text & " " & txtbuscarajuste.Text & " " & lblelproducto.Text
        Else
            btnagrega.Image = My.Resources._error
            btnagrega.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The edit, delete and serials toolbar buttons are always switched together.
    ''' </summary>
    Public Sub ActivarBotones(truep As Boolean)
        tledit1.Enabled = truep
        tlkill1.Enabled = truep
        tlseriales.Enabled = truep
    End Sub

    Private Sub AjustesAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label8.BackColor = MyColorDordaBex
        Label8.Text = "Preparación de Ajustes de Egresos e Ingresos"
        ' Inputs start locked, so no data is entered before a new or existing adjustment is
        ' opened.
        LockPanelA(True)
        LockProductos(True)
        GridLocal_iniciaAjustes()
        lblfechaajuste.Value = Main.LblFecaja.Text
        LlenarListaAjust()
        ' Setting both dates raises ValueChanged, which refreshes the range label before the list
        ' loads.
        date1.Value = Main.LblFecaja.Text
        date2.Value = Main.LblFecaja.Text
        CargarAjustes(date1.Value, date2.Value, False)
        Me.Location = New Point(5, 6)
        If Me.Tag <> "" Then
            ' A non-empty Tag holds the number of an adjustment to reopen; the Tag is cleared only
            ' when that load succeeds.
            If CargarUnAjustePrevio(Val(Me.Tag)) Then
                TabControl1.SelectTab(1)
                Me.Tag = ""
                Suma_autoconsumo()
            End If
        End If

    End Sub

    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        ' Enter (code 13) moves focus from the start date to the end date and then to the toolbar.
        If Asc(e.KeyChar) = 13 Then date2.Focus() : Exit Sub
    End Sub

    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        If Asc(e.KeyChar) = 13 Then ToolStrip2.Focus() : Exit Sub
    End Sub
    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        seleccionar()
    End Sub
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        seleccionar()
    End Sub
    Private Sub seleccionar()
        Dim mid As DateTime = date1.Value
        ' The label keeps its Tag text as a prefix and appends the current range.
        LblOpciones.Text = LblOpciones.Tag & " Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
    End Sub

End Class
