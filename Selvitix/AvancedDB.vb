Imports MySql.Data.MySqlClient

''' <summary>
''' Funciones avanzadas de Base de Datos: las tablas de la empresa (DBGlobal) y, sobre las
''' marcadas, verificar, reparar u optimizar; el servidor responde en la lista de resultados.
''' </summary>
Public Class AvancedDB

    Private Sub AvancedDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBase.Text = "Base de Datos: " & DBGlobal & " (" & Ser_localHost & ")"
        Db1.Rows.Clear()
        ' The grid was already cleared above, so a failed connection leaves the table list empty.
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' kb adds data and index bytes, divides by 1024 and rounds. For example, 2,097,152 +
            ' 1,048,576 bytes gives 3072.
            Dim Comando As New MySqlCommand("select TABLE_NAME, TABLE_ROWS, ROUND((DATA_LENGTH+INDEX_LENGTH)/1024) as kb from information_schema.TABLES where TABLE_SCHEMA=@base order by TABLE_NAME;", CoN)
            Comando.Parameters.AddWithValue("@base", DBGlobal)
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    Db1.Rows.Add(Lector("TABLE_NAME").ToString, Lector("TABLE_ROWS").ToString, Lector("kb").ToString)
                End While
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Avanzado de Base de Datos")
        End Try
        ' This close runs after both a full read and a caught error, because the Catch does not
        ' leave the method.
        CN_Close(CoN)
    End Sub

    ''' <summary>
    ''' Orden es CHECK, REPAIR u OPTIMIZE; los nombres vienen de information_schema.
    ''' </summary>
    Private Sub Ejecutar(ByVal Orden As String)
        If Db1.SelectedRows.Count = 0 Then
            MsgBox("¡Seleccione las tablas!", MsgBoxStyle.Exclamation, "Avanzado de Base de Datos")
            Exit Sub
        End If
        ' Old results are cleared first, so the results list shows only this run.
        DbResultado.Rows.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        For Each Fila As DataGridViewRow In Db1.SelectedRows
            Try
                ' The table name is wrapped in backticks, and any backtick inside the name is
                ' removed so the name cannot end the quoted identifier early.
                Dim Comando As New MySqlCommand(Orden & " TABLE `" & Replace(Convert.ToString(Fila.Cells(0).Value), "`", "") & "`;", CoN)
                Using Lector As MySqlDataReader = Comando.ExecuteReader()
                    While Lector.Read
                        ' A single table can produce more than one result row, and every row is
                        ' added.
                        DbResultado.Rows.Add(Lector("Table").ToString, Lector("Op").ToString, Lector("Msg_type").ToString, Lector("Msg_text").ToString)
                    End While
                End Using
            Catch ex As Exception
                ' An error on one table is logged as an "error" row, and the loop goes on to the
                ' next selected table.
                DbResultado.Rows.Add(Fila.Cells(0).Value, Orden, "error", ex.Message)
            End Try
        Next
        Me.Cursor = Cursors.Default
        CN_Close(CoN)
    End Sub

    Private Sub BtnVerificar_Click(sender As Object, e As EventArgs) Handles BtnVerificar.Click
        Ejecutar("CHECK")
    End Sub

    Private Sub BtnReparar_Click(sender As Object, e As EventArgs) Handles BtnReparar.Click
        ' Only REPAIR asks for confirmation; CHECK and OPTIMIZE run straight away.
        If MsgBox("¿Desea reparar las tablas seleccionadas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Avanzado de Base de Datos") = MsgBoxResult.Yes Then Ejecutar("REPAIR")
    End Sub

    Private Sub BtnOptimizar_Click(sender As Object, e As EventArgs) Handles BtnOptimizar.Click
        Ejecutar("OPTIMIZE")
    End Sub

    Private Sub BtnTodas_Click(sender As Object, e As EventArgs) Handles BtnTodas.Click
        ' Selecting every row makes the next Ejecutar call cover every table in the schema.
        Db1.SelectAll()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
