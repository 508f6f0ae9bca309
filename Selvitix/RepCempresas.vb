Imports MySql.Data.MySqlClient

''' <summary>
''' Reporte de Ventas Consolidado por Empresas: las empresas de eLoad.ini (las que lista
''' EmpresaS) y, para cada una, sus ventas del período en su propia base de datos.
''' </summary>
Public Class RepCempresas

    Private Sub RepCempresas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(5, 7)
        Date1.Value = CDate(Main.LblFecaja.Text)
        Date2.Value = CDate(Main.LblFecaja.Text)
    End Sub

    Private Sub BtnConsultar_Click(sender As Object, e As EventArgs) Handles BtnConsultar.Click
        If Date1.Value.Date > Date2.Value.Date Then
            MsgBox("¡La fecha inicial es mayor a la fecha final!", MsgBoxStyle.Exclamation, "Reporte Consolidado")
            Exit Sub
        End If
        Db1.Rows.Clear()
        ' Una lista propia, sin mostrarla: las 13 columnas que Read_ini llena las crea EmpresaS_Load.
        Dim Lista As New EmpresaS
        For c As Integer = 0 To 12
            Lista.db1.Columns.Add(c.ToString, "")
        Next
        If Lista.Read_ini() <> 1 Then
            MsgBox("¡No hay empresas registradas!", MsgBoxStyle.Exclamation, "Reporte Consolidado")
            Exit Sub
        End If
        Dim Gran As Double = 0
        For Each Empresa As DataGridViewRow In Lista.db1.Rows
            Dim Constructor As New MySqlConnectionStringBuilder
            Constructor.Server = Convert.ToString(Empresa.Cells(2).Value)
            ' La base es DBASE seguida de PATH4, como DBGlobal; con el usuario y la clave de la conexión del programa.
            Constructor.Database = Convert.ToString(Empresa.Cells(3).Value) & Convert.ToString(Empresa.Cells(9).Value)
            Constructor.UserID = UserDordaBexRoot
            Constructor.Password = PassDordaBexRoot
            Try
                Using ConEmpresa As New MySqlConnection(Constructor.ToString)
                    ConEmpresa.Open()
                    Dim Comando As New MySqlCommand("select sum(ftipo='FCT') as nfact, sum(if(ftipo='FCT',ftotal,0)) as tfact, sum(if(ftipo='NDB',ftotal,0)) as tndb, sum(if(ftipo='NCD',ftotal,0)) as tncd from ventas where ftipo in ('FCT','NDB','NCD') and fdate between @desde and @hasta;", ConEmpresa)
                    Comando.Parameters.AddWithValue("@desde", Date1.Value.Date)
                    Comando.Parameters.AddWithValue("@hasta", Date2.Value.Date)
                    Using Lector As MySqlDataReader = Comando.ExecuteReader()
                        Lector.Read()
                        Dim Tfact As Double = Val(Replace(Lector("tfact").ToString, ",", "."))
                        Dim Tndb As Double = Val(Replace(Lector("tndb").ToString, ",", "."))
                        Dim Tncd As Double = Val(Replace(Lector("tncd").ToString, ",", "."))
                        ' Las notas de crédito se guardan en negativo: la suma es la venta neta.
                        Db1.Rows.Add(Empresa.Cells(0).Value, Constructor.Database, Val(Lector("nfact").ToString), My_Formati(Tfact, DecTot, 0), My_Formati(Tndb, DecTot, 0), My_Formati(Tncd, DecTot, 0), My_Formati(Tfact + Tndb + Tncd, DecTot, 0))
                        Gran += Tfact + Tndb + Tncd
                    End Using
                End Using
            Catch ex As Exception
                Db1.Rows.Add(Empresa.Cells(0).Value, Constructor.Database, "Sin conexión", "", "", "", "")
            End Try
        Next
        Lista.Dispose()
        LblTotal.Text = "Total Consolidado " & Mone.ToString & ": " & My_Formati(Gran, DecTot, 0)
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
