' Shows a two-level report picker in the list view LvReportes. AMainReportes_List lists the report
' categories, and AReportes_List shows the reports of one category. lbldondel.Tag holds the
' current level: 0 means the category list and 1 to 7 means a category. DondeRespondo tells Load
' whether to keep values a caller preset, so PrepararEntorno must run before the form loads or
' Load resets the dates and range.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the range options before setting cmbramgo.Text so the text matches an entry. Both date
    ''' strings must be convertible by CDate, or an InvalidCastException is raised. Tag 1 and
    ''' "Productos" match case 1 of AReportes_List.
    ''' </summary>
    Friend Sub PrepararEntorno(ByVal nanswer As Byte, ByVal fecha1 As String, ByVal fecha2 As String, ByVal nrango As String)
        DondeRespondo = nanswer
        CargarParametros()
        date1.Value = CDate(fecha1)
        date2.Value = CDate(fecha2)
        cmbramgo.Text = nrango
        lbldondel.Tag = 1
        lbldondel.Text = "Productos"
    End Sub

    Public Sub CargarParametros()
        ' Clearing first stops duplicate entries when both PrepararEntorno and Load call this.
        cmbramgo.Items.Clear()
        cmbramgo.Items.Add("Día")
        cmbramgo.Items.Add("Mes")
        cmbramgo.Items.Add("Rango")
    End Sub


    Private Sub Reportes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbltitulo.Text = "Selección de Reportes Historicos"
        LvReportes.Items.Clear()
        LvReportes.GridLines = True
        LvReportes.View = View.Tile

        ' A DondeRespondo of 0 means no caller preset values, so both dates default to the date in
        ' Main.LblFecaja, the range to "Día" and the level to the category list. Any other value
        ' keeps what PrepararEntorno set.
        If DondeRespondo = 0 Then
            CargarParametros()
            date1.Value = CDate(Main.LblFecaja.Text)
            date2.Value = CDate(Main.LblFecaja.Text)
            cmbramgo.Text = "Día"
            lbldondel.Text = ""
            lbldondel.Tag = 0
        End If

        SiSeleccionar()
        Me.Location = New Point(4, 6)
    End Sub

    ''' <summary>
    ''' Resets the selection labels, disables tlrestar and sets Tag 0 to mark the category level.
    ''' </summary>
    Friend Sub AMainReportes_List()
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        lbldetalla.Text = ""
        lblprivilegio.Text = 0
        lblloubica.Text = 0
        lbldondel.Tag = 0
        tlrestar.Enabled = False

        ' Clear also removes the columns, so the single column is added again next.
        LvReportes.Clear()
        LvReportes.Items.Clear()

        LvReportes.Columns.Add("Reportes Principales", LvReportes.Width, HorizontalAlignment.Left)

        ' Items(indice) must point at the item just added, so indice goes up by one after each
        ' group.
        Dim indice As Integer = 0

        LvReportes.Items.Add("Productos", 3)
        ' Every item gets three subitems in this order: its category number, a description and 0.
        ' The category number is the value AReportes_List uses to pick the category (for example,
        ' Servicios carries 2).
        LvReportes.Items(indice).SubItems.Add(1)
        LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes referente a productos")
        LvReportes.Items(indice).SubItems.Add(0)

        indice += 1

        LvReportes.Items.Add("Servicios", 6)
        LvReportes.Items(indice).SubItems.Add(2)
        LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes referente a servicios")
        LvReportes.Items(indice).SubItems.Add(0)

        indice += 1
        LvReportes.Items.Add("Libros", 0)
        LvReportes.Items(indice).SubItems.Add(3)
        LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes referente a libros legales")
        LvReportes.Items(indice).SubItems.Add(0)
        indice += 1
        LvReportes.Items.Add("Seguridad", 4)
        LvReportes.Items(indice).SubItems.Add(4)
        LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes referente a Seguridad")
        LvReportes.Items(indice).SubItems.Add(0)
        indice += 1
        LvReportes.Items.Add("Gerencial", 7)
        LvReportes.Items(indice).SubItems.Add(5)
        LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes gerenciales")
        LvReportes.Items(indice).SubItems.Add(0)
        indice += 1
        LvReportes.Items.Add("Pagos y Cobros", 1)
        LvReportes.Items(indice).SubItems.Add(6)
        LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes referente a movimientos de dinero")
        LvReportes.Items(indice).SubItems.Add(0)
        indice += 1

        ' The liquor category is added only when ManejaLicores is True. Because it comes after the
        ' six fixed groups, indice is 6 when it is added.
        If ManejaLicores = True Then
            LvReportes.Items.Add("Licores", 8)
            LvReportes.Items(indice).SubItems.Add(7)
            LvReportes.Items(indice).SubItems.Add("Muestra todos los reportes vinculados a licores")
            LvReportes.Items(indice).SubItems.Add(0)
            indice += 1
        End If
    End Sub

    ''' <summary>
    ''' Enables tlrestar, stores worepor in lbldondel.Tag and passes sel_cmd to the matching Rep_
    ''' method. If worepor is outside 1 to 7, the Tag is still set, but the label text is unchanged
    ''' and the list holds only its column.
    ''' </summary>
    Friend Sub AReportes_List(sel_cmd As String, worepor As Integer)
        tlrestar.Enabled = True
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        lbldetalla.Text = ""
        lblprivilegio.Text = 0
        lblloubica.Text = 0

        LvReportes.Clear()
        LvReportes.Items.Clear()
        LvReportes.Columns.Add("Reportes Disponibles", LvReportes.Width, HorizontalAlignment.Left)

        lbldondel.Tag = worepor
        Select Case worepor
            Case 1
                lbldondel.Text = "Productos"
                Rep_Productos(sel_cmd)
            Case 2
                lbldondel.Text = "Servicios"
                Rep_Servicios(sel_cmd)
            Case 3
                lbldondel.Text = "Libros"
                Rep_Libros(sel_cmd)
            Case 4
                lbldondel.Text = "Seguridad"
                Rep_Seguridad(sel_cmd)
            Case 5
                lbldondel.Text = "Gerencial"
                Rep_Gerencial(sel_cmd)
            Case 6
                lbldondel.Text = "Pagos y Cobros"
                Rep_PagosyCobros(sel_cmd)
            Case 7
                lbldondel.Text = "Licores"
                Rep_LicoresAll(sel_cmd)
        End Select
    End Sub
End Class
