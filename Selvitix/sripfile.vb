''' <summary>
''' Builds a grid of products from the tab-separated file SC1.DAT in the company's Servicios folder,
''' refreshes each row from the product lookup, and lets the user add products through the Busqueda
''' dialog, save the grid back to that file, or clear it and delete the file. On load the columns
''' are created first, then the file is read, then the rows are refreshed; rows are added by
''' position, so the column order must exist before any row. Informar and Timer1 work as a pair to
''' flash the status label and shake the form after a product is added.
''' </summary>
Public Class sripfile

    Private Sub Sripfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Call IniciarColumnas()
        Call IniScripFile()
        Call RevalidarGrid()

    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub IniciarColumnas()

        DbScrpit.Columns.Clear()
        DbScrpit.Columns.Add(0, "Codigo")
        DbScrpit.Columns.Add(1, "Descripción")
        DbScrpit.Columns.Add(2, "Departamento")
        DbScrpit.Columns.Add(3, "Precio")
        DbScrpit.Columns.Add(4, "Existencia")
        ' The checkbox column sits at index 5, between Existencia and Moneda, so the seven values
        ' added per row in IniScripFile line up with the seven columns.
        Dim col As New DataGridViewCheckBoxColumn
            With col
                'agrega columna chkeckBox
                .Name = "5"
                .HeaderText = "Animación"
                DbScrpit.Columns.Add(col)
            End With
        DbScrpit.Columns.Add(6, "Moneda")
        ' Existencia stays hidden; RevalidarGrid always overwrites it with 0.
        DbScrpit.Columns(4).Visible = False

    End Sub
    Private Function IniScripFile() As Boolean
        Dim datosprod() As String

        ' A missing file returns False, leaves the grid empty and keeps TLSaves as it was.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\SC1.DAT") = False Then
            Return False
        End If

        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "Servicios\SC1.DAT", OpenMode.Input)

            DbScrpit.Rows.Clear()
            While Not EOF(1)
                ' The extra tab adds one trailing element, so a six-field line such as
                ' "A1<tab>Pan<tab>X<tab>10<tab>5<tab>1" still yields index 6 as "". A line with
                ' fewer fields throws and falls into the Catch.
                datosprod = Split(LineInput(1) & ControlChars.Tab, ControlChars.Tab)
                ' An empty animation field becomes 0, so Val gives an unchecked box, while "1"
                ' gives a checked one.
                If datosprod(5) = "" Then datosprod(5) = 0
                DbScrpit.Rows.Add(datosprod(0), datosprod(1), datosprod(2), datosprod(3), datosprod(4), Val(datosprod(5)), datosprod(6))
            End While
            Label2.Text = "¡Scrip Aperturado Satisfactoriamente!"
            TLSaves.Enabled = True
            FileClose(1)


        Catch ex As Exception

            ' On failure the file is closed, but any rows read before the error stay in the grid.
            FileClose(1)

            Label2.Text = "¡No se ha encontrado el Archivo!"

            Exit Function

        End Try


    End Function

    Private Sub AgregarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarProductoToolStripMenuItem.Click


        Busqueda.Tag = "0"
        Busqueda.lblllamada.Text = "Scrip"
        Busqueda.tLadd.Enabled = True
        Busqueda.TextBox1.Focus()
        Busqueda.ShowDialog()
        ' Save is enabled only if the dialog left at least one row in the grid.
        If DbScrpit.RowCount > 0 Then TLSaves.Enabled = True


        Call RevalidarGrid()


    End Sub
    Public Sub RevalidarGrid()

        Dim i As Integer
        Dim datosproducto() As String
        With DbScrpit
            For i = 0 To .Rows.Count - 1
                ' Rows with an empty code are skipped and keep whatever values they already hold.
                If DbScrpit.Item(0, i).Value <> "" Then
                    datosproducto = Split(RellenarDatosProducto(DbScrpit.Item(0, i).Value), "|")
                    ' A row is refreshed only when the lookup returns more than four "|"-separated
                    ' parts. Parts 0, 1, 8 and 7 supply the description, department, price and
                    ' currency.
                    If UBound(datosproducto) > 3 Then
                        DbScrpit.Item(1, i).Value = datosproducto(0)
                        DbScrpit.Item(2, i).Value = datosproducto(1)
                        ' The price is formatted with DecTot decimals.
                        DbScrpit.Item(3, i).Value = My_Formati(datosproducto(8), DecTot, 1)
                        DbScrpit.Item(4, i).Value = 0
                        DbScrpit.Item(6, i).Value = DevMonedaSTR(Val(datosproducto(7)))
                    End If
                End If
            Next
        End With

    End Sub
    Friend Sub Informar(ByVal lnombre As String)
        ' The original Top is stored so Timer1 can restore it exactly after the shake.
        Me.Tag = Me.Top
        Label2.Text = "Producto Agregado " & lnombre
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Label2.ForeColor = Color.Red Then
            Label2.ForeColor = Color.Blue
            Me.Top = Me.Top + 5
        Else
            Label2.ForeColor = Color.Red
            Me.Top = Me.Top - 5
        End If
        ' Timer1.Tag counts ticks. On the sixth tick the label turns black, the form returns to
        ' its saved Top, and the counter resets for the next call.
        Timer1.Tag = CInt(Timer1.Tag) + 1
        If Timer1.Tag = 6 Then
            Label2.ForeColor = Color.Black
            Me.Top = Me.Tag
            Timer1.Enabled = False
            Timer1.Tag = 0
        End If
    End Sub

    Private Sub cmdsaves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLSaves.Click
        ' An empty grid is never written, so saving cannot overwrite the file with nothing.
        If DbScrpit.Rows.Count = 0 Then Exit Sub

        If GuardarDatosGrid(DbScrpit, RutaMain.ToString & EmpFolder & "Servicios\SC1.DAT") = True Then

            MsgBox("¡Almacenado satisfactoriamente!", MsgBoxStyle.Information, "Creado Scrip de Datos")
            Label2.Text = "¡Almacenado satisfactoriamente!"
        Else
            MsgBox("¡Imposible Almacenar!", MsgBoxStyle.Exclamation, "Scrip de Datos")
        End If
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim ReplyX As Short
        ReplyX = MsgBox("¿Desea Eliminar el contenido del Scrip?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Listado")
        If ReplyX = vbNo Then Exit Sub
        ' The grid is cleared even when no file exists or the delete fails.
        DbScrpit.Rows.Clear()
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\SC1.DAT") = True Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Servicios\SC1.DAT")
                MsgBox("¡Scrip Eliminado!", MsgBoxStyle.Information, "Archivo de Scrip")
            End If
        Catch ex As Exception
            MsgBox("¡Imposible Eliminar el Scrip!", MsgBoxStyle.Exclamation, "Archivo de Scrip")
        End Try
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ' Toolbar buttons reuse the menu handlers through PerformClick, so both paths run the same
        ' code.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        AgregarProductoToolStripMenuItem.PerformClick()

    End Sub
End Class
