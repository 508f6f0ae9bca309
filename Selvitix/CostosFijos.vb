Imports MySql.Data.MySqlClient

''' <summary>
''' Costos Fijos (tabla costosfijos): descripción, monto y moneda de cada costo fijo del negocio;
''' GetValorCostosFijos suma estos montos en la moneda que se le pida.
''' </summary>
Public Class CostosFijos

    ''' <summary>
    ''' The currency list must be filled before CargarCostos, because each stored cmoneda index is
    ''' turned back into text by its position in CmbMoneda.
    ''' </summary>
    Private Sub CostosFijos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(5, 7)
        CmbMoneda.Items.Clear()
        ' El índice de la moneda es el que se guarda en cmoneda (0 la moneda base).
        CmbMoneda.Items.Add(Mone.ToString)
        CmbMoneda.Items.Add(Monex1.ToString)
        CmbMoneda.Items.Add(Monex2.ToString)
        CmbMoneda.Items.Add(Monex3.ToString)
        CmbMoneda.SelectedIndex = 0
        CargarCostos()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the table, sorted by description, and then shows the total in the
    ''' base currency.
    ''' </summary>
    Private Sub CargarCostos()
        Db1.Rows.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select ccostodescribe, cmontovalor, cmoneda from costosfijos order by ccostodescribe asc;", CoN)
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    Dim Nmoneda As Integer = Val(Lector("cmoneda").ToString)
                    Dim Smoneda As String = ""
                    ' The stored index picks the combo item, so 2 shows the Monex2 text, while an
                    ' index such as 7 or -1 leaves the currency cell blank.
                    If Nmoneda >= 0 And Nmoneda < CmbMoneda.Items.Count Then Smoneda = CmbMoneda.Items(Nmoneda).ToString
                    Db1.Rows.Add(Lector("ccostodescribe").ToString, My_Formati(CDbl(Lector("cmontovalor")), DecTot, 0), Smoneda)
                End While
            End Using
        Catch ex As Exception
            MsgBox("¡No se pudieron leer los Costos Fijos!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Costos Fijos")
        End Try
        ' The connection is closed after the Try block, so it is closed whether or not the read
        ' fails.
        CN_Close(CoN)
        LblTotal.Text = "Total Costos Fijos " & Mone.ToString & ": " & My_Formati(GetValorCostosFijos(Mone.ToString), DecTot, 0)
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the edit fields. Setting CmbMoneda.Text selects the matching
    ''' item, and that item's index is what EjecutarCosto saves.
    ''' </summary>
    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        TxtDescribe.Text = Convert.ToString(Db1.CurrentRow.Cells(0).Value)
        TxtMonto.Text = Convert.ToString(Db1.CurrentRow.Cells(1).Value)
        CmbMoneda.Text = Convert.ToString(Db1.CurrentRow.Cells(2).Value)
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If Trim(TxtDescribe.Text) = "" Then
            MsgBox("¡Escriba la descripción del costo fijo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtDescribe.Focus()
            Exit Sub
        End If
        ' Both checks run before any database call, so an incomplete form never touches the table.
        If Not IsNumeric(TxtMonto.Text) Then
            MsgBox("¡Escriba un monto válido!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtMonto.Focus()
            Exit Sub
        End If
        ' Una descripción es un costo: guardar otra vez la misma reemplaza su monto y moneda.
        If EjecutarCosto("DELETE FROM costosfijos WHERE ccostodescribe=@describe;") AndAlso EjecutarCosto("INSERT INTO costosfijos(ccostodescribe, cmontovalor, cmoneda) VALUES(@describe, @monto, @moneda);") Then
            TxtDescribe.Text = "" : TxtMonto.Text = ""
            CargarCostos()
        End If
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If Trim(TxtDescribe.Text) = "" Then Exit Sub
        If MsgBox("¿Desea eliminar el costo fijo " & TxtDescribe.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Costos Fijos") = MsgBoxResult.No Then Exit Sub
        ' The row is matched by the description as EjecutarCosto binds it, trimmed and
        ' upper-cased.
        If EjecutarCosto("DELETE FROM costosfijos WHERE ccostodescribe=@describe;") Then
            TxtDescribe.Text = "" : TxtMonto.Text = ""
            CargarCostos()
        End If
    End Sub

    ''' <summary>
    ''' All three parameters are bound for every statement, the DELETE included. An amount that CDbl
    ''' cannot convert throws, and then a delete also returns False.
    ''' </summary>
    Private Function EjecutarCosto(ByVal Sentencia As String) As Boolean
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            Comando.Parameters.AddWithValue("@describe", Trim(TxtDescribe.Text).ToUpper)
            Comando.Parameters.AddWithValue("@monto", CDbl(Reemplazardecimales(TxtMonto.Text)))
            ' Math.Max turns "no selection" (-1) into index 0, the base currency.
            Comando.Parameters.AddWithValue("@moneda", Math.Max(CmbMoneda.SelectedIndex, 0))
            Comando.ExecuteNonQuery()
            ' The connection is closed on success here and in the Catch on failure, so no path
            ' leaves it open.
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Imposible guardar el costo fijo!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Costos Fijos")
            Return False
        End Try
    End Function

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
