Imports MySql.Data.MySqlClient

''' <summary>
''' Tallas y Colores de un producto: reparte su existencia, por ubicación, entre tallas y/o colores
''' (tycolorfull). Una talla o un color que no esté en su lista (tyctallvinc, tyccolorvinc) se
''' agrega a ella al usarlo. Se abre desde el inventario y al finalizar una producción.
''' </summary>
Public Class Tallas
    ' 1 tallas y colores, 2 solo tallas, 3 solo colores.
    Private Tipo As Integer
    Private Codigo As String = ""
    Private Total As Double
    ' Lo repartido en esta ventana, que no pasa de Total.
    Private Asignado As Double

    ''' <summary>
    ''' Prepara la ventana antes de ShowDialog (op: 0, el único origen que usan los llamadores).
    ''' </summary>
    Friend Sub Load_Tallas(ByVal op As Integer, ByVal ntipo As Integer, ByVal code As String, ByVal describe As String, ByVal ntotal As Double)
        Tipo = ntipo
        Codigo = code
        Total = ntotal
        Asignado = 0
        lblproducto.Text = code & " - " & describe
        cmbtalla.Enabled = (Tipo <> 3)
        cmbcolor.Enabled = (Tipo <> 2)
        cmbtalla.Text = "" : cmbcolor.Text = "" : txtcant.Text = ""
        LlenarLista(cmbtalla, "select tatipo from tyctallvinc order by taid asc;")
        LlenarLista(cmbcolor, "select catipo from tyccolorvinc order by caid asc;")
        cmbubica.Items.Clear()
        cmbubica.Items.Add("Existencia Local")
        For i As Integer = 1 To 10
            cmbubica.Items.Add("Deposito " & i)
        Next
        cmbubica.SelectedIndex = 0
        ListarTallasColores()
    End Sub

    Private Sub LlenarLista(ByVal Cmb As ComboBox, ByVal Sentencia As String)
        Cmb.Items.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    Cmb.Items.Add(Lector(0).ToString)
                End While
            End Using
        Catch ex As Exception
        End Try
        CN_Close(CoN)
    End Sub

    Private Sub ListarTallasColores()
        db1.Rows.Clear()
        Dim Filas As New DataTable
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select * from tycolorfull where tcfcod=@tcfcod order by tcftalla, tfccolor;", CoN)
            Comando.Parameters.AddWithValue("@tcfcod", Codigo)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Filas)
        Catch ex As Exception
        End Try
        CN_Close(CoN)
        ' Una fila de la tabla tiene la existencia de las 11 ubicaciones; se muestra una por ubicación.
        For Each Fila As DataRow In Filas.Rows
            For nubica As Integer = 0 To 10
                Dim Columna As String = "tfexiste" & If(nubica > 0, nubica.ToString, "")
                Dim Cantidad As Double = Val(Fila(Columna).ToString)
                If Cantidad <> 0 Then
                    Dim ntalla As Integer = Val(Fila("tcftalla").ToString)
                    Dim ncolor As Integer = Val(Fila("tfccolor").ToString)
                    db1.Rows.Add(DevTallaName(ntalla), DevColorName(ncolor), cmbubica.Items(nubica), Cantidad, ntalla, ncolor, nubica)
                End If
            Next
        Next
        MostrarPorAsignar()
    End Sub

    ''' <summary>
    ''' Lo que aún se puede repartir en la ubicación elegida: no más de lo que falta del total de la
    ''' ventana, ni más de la existencia de la ubicación que no tiene talla o color.
    ''' </summary>
    Private Function PorAsignar() As Double
        Dim sto As New Stock
        Dim nubica As Short = CShort(cmbubica.SelectedIndex)
        Dim Libre As Double = sto.GET_ExistenceInUbicaTry(Codigo, nubica) - sto.GET_TotalExisteTallaColor(Codigo, 0, 0, True, nubica)
        Return Math.Max(0, Math.Min(Total - Asignado, Libre))
    End Function

    Private Sub MostrarPorAsignar()
        lbltotal.Text = "Cantidad a repartir: " & Total & "    Por asignar en " & cmbubica.Text & ": " & PorAsignar()
    End Sub

    Private Sub cmbubica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbubica.SelectedIndexChanged
        If Codigo <> "" Then MostrarPorAsignar()
    End Sub

    ''' <summary>
    ''' El id de una talla o color por su nombre; si no existe se agrega con el siguiente id.
    ''' </summary>
    Private Function DevIdLista(ByVal Tabla As String, ByVal ColId As String, ByVal ColNombre As String, ByVal Nombre As String) As Integer
        Dim nid As Integer = 0
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        Try
            Dim Comando As New MySqlCommand("select " & ColId & " from " & Tabla & " where " & ColNombre & "=@nombre;", CoN)
            Comando.Parameters.AddWithValue("@nombre", Nombre)
            nid = Val(Convert.ToString(Comando.ExecuteScalar()))
            If nid = 0 Then
                Comando.CommandText = "select ifnull(max(" & ColId & "),0)+1 from " & Tabla & ";"
                nid = Val(Convert.ToString(Comando.ExecuteScalar()))
                Comando.CommandText = "insert into " & Tabla & "(" & ColId & "," & ColNombre & ") values(@id,@nombre);"
                Comando.Parameters.AddWithValue("@id", nid)
                Comando.ExecuteNonQuery()
            End If
        Catch ex As Exception
            nid = 0
        End Try
        CN_Close(CoN)
        Return nid
    End Function

    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        ' Las tallas se guardan como las busca la venta: en mayúsculas y de hasta 5 caracteres.
        Dim Talla As String = Microsoft.VisualBasic.Left(Trim(cmbtalla.Text).ToUpper, 5)
        Dim Color As String = Trim(cmbcolor.Text)
        If Tipo <> 3 And Talla = "" Then
            MsgBox("¡Indique la Talla!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            cmbtalla.Focus()
            Exit Sub
        End If
        If Tipo <> 2 And Color = "" Then
            MsgBox("¡Indique el Color!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            cmbcolor.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtcant.Text) OrElse CDbl(txtcant.Text) <= 0 Then
            MsgBox("¡Indique una cantidad válida!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            txtcant.Focus()
            Exit Sub
        End If
        Dim Cantidad As Double = CDbl(txtcant.Text)
        If Cantidad > PorAsignar() Then
            MsgBox("¡La cantidad supera la existencia por asignar (" & PorAsignar() & ")!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            txtcant.Focus()
            Exit Sub
        End If
        Dim ntalla As Integer = 0
        Dim ncolor As Integer = 0
        If Tipo <> 3 Then ntalla = DevIdLista("tyctallvinc", "taid", "tatipo", Talla)
        If Tipo <> 2 Then ncolor = DevIdLista("tyccolorvinc", "caid", "catipo", Color)
        If (Tipo <> 3 And ntalla = 0) Or (Tipo <> 2 And ncolor = 0) Then
            MsgBox("¡No se pudo registrar la Talla o el Color!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            Exit Sub
        End If
        Dim sto As New Stock
        If sto.SET_Add_TallaColor(Codigo, ntalla, ncolor, Cantidad, 0, 1, CShort(cmbubica.SelectedIndex)) Then
            Asignado += Cantidad
            txtcant.Text = ""
            If Not cmbtalla.Items.Contains(Talla) And Talla <> "" Then cmbtalla.Items.Add(Talla)
            If Not cmbcolor.Items.Contains(Color) And Color <> "" Then cmbcolor.Items.Add(Color)
            ListarTallasColores()
        Else
            MsgBox("¡No se pudo guardar la existencia de la Talla o Color!", MsgBoxStyle.Exclamation, "Tallas y Colores")
        End If
    End Sub

    Private Sub btnquitar_Click(sender As Object, e As EventArgs) Handles btnquitar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As DataGridViewRow = db1.CurrentRow
        If MsgBox("¿Quitar " & Fila.Cells(3).Value & " de " & Fila.Cells(0).Value & " " & Fila.Cells(1).Value & " en " & Fila.Cells(2).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Tallas y Colores") = MsgBoxResult.No Then Exit Sub
        Dim sto As New Stock
        Dim Cantidad As Double = CDbl(Fila.Cells(3).Value)
        If sto.SET_Remove_TallaColor(Codigo, CInt(Fila.Cells(4).Value), CInt(Fila.Cells(5).Value), Cantidad, CShort(Fila.Cells(6).Value)) Then
            Asignado = Math.Max(0, Asignado - Cantidad)
            ListarTallasColores()
        End If
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If e.KeyChar = Chr(13) Then btnagregar.PerformClick()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
