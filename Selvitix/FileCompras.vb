''' <summary>
''' Incluir productos mediante archivo: lee un archivo de texto con un producto por línea,
''' "código;cantidad;costo" (también separados por tabulador), y agrega cada uno a la compra abierta
''' en compraspro por el mismo camino que su botón Agregar.
''' </summary>
Public Class FileCompras

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        Dim Dialogo As New OpenFileDialog
        Dialogo.Filter = "Archivos de texto (*.txt;*.csv)|*.txt;*.csv|Todos los archivos (*.*)|*.*"
        If Dialogo.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtarchivo.Text = Dialogo.FileName
        LeerArchivo(Dialogo.FileName)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on each read. Every non-blank line becomes one row: the code
    ''' in upper case, the quantity, the cost and a status cell. If reading fails, the message is
    ''' shown and the label still counts any rows added before the error.
    ''' </summary>
    Private Sub LeerArchivo(ByVal Nombre As String)
        db1.Rows.Clear()
        Try
            For Each Linea As String In IO.File.ReadAllLines(Nombre)
                If Trim(Linea) = "" Then Continue For
                ' Tabs are turned into semicolons so both separators work, and ";;" is appended so
                ' at least three fields always exist. For example, "A1" splits into "A1", "", ""
                ' and is marked invalid instead of failing on a missing index. Fields after the
                ' third are ignored.
                Dim Campos As String() = Split(Replace(Linea, vbTab, ";") & ";;", ";")
                Dim Estado As String = ""
                If Trim(Campos(0)) = "" Or Not IsNumeric(Campos(1)) Or Not IsNumeric(Campos(2)) Then Estado = "Línea inválida"
                db1.Rows.Add(Trim(Campos(0)).ToUpper, Trim(Campos(1)), Trim(Campos(2)), Estado)
            Next
        Catch ex As Exception
            MsgBox("¡No se pudo leer el archivo!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Incluir productos")
        End Try
        lblresultado.Text = db1.Rows.Count & " Líneas leídas"
    End Sub

    Private Sub btnincluir_Click(sender As Object, e As EventArgs) Handles btnincluir.Click
        Dim Incluidos As Integer = 0
        For i As Integer = 0 To db1.Rows.Count - 1
            ' Any row with a status is skipped: invalid lines, and rows already marked by an
            ' earlier click. Clicking again therefore does not add the same line twice.
            If CStr(db1.Item(3, i).Value) <> "" Then Continue For
            Dim Ncodigo As String = CStr(db1.Item(0, i).Value)
            ' The product grid's row count before the add is the only success test. If the add
            ' leaves the count unchanged, the line is marked "No incluido".
            Dim Antes As Integer = compraspro.DbProductos.Rows.Count
            compraspro.txtsearch.Text = Ncodigo
            If compraspro.Buscar_producto_enCompras(Ncodigo, 0) = False Then
                db1.Item(3, i).Value = "No existe"
                Continue For
            End If
            ' The cost is formatted with DecTot and the quantity goes into txtexistencia. Then the
            ' formula and sale prices are computed before the add is pressed.
            compraspro.txtcosto.Text = My_Formati(CDbl(db1.Item(2, i).Value), DecTot, 0)
            compraspro.txtexistencia.Text = CDbl(db1.Item(1, i).Value)
            compraspro.AplicarFormula()
            compraspro.CalculoPreciosVenta()
            compraspro.PulsarBotondeAgregar()
            If compraspro.DbProductos.Rows.Count > Antes Then
                db1.Item(3, i).Value = "Incluido"
                Incluidos += 1
            Else
                db1.Item(3, i).Value = "No incluido"
            End If
        Next
        lblresultado.Text = Incluidos & " de " & db1.Rows.Count & " Productos incluidos en la compra"
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
