' Reads fixed costs, insert IDs and station names from the global MySQL database.
' GetValorCostosFijos and GetLasInsertID open the connection with ConectaLe and reuse the shared
' module fields MyData, MyCommand, MyAdapter and CoN. They close CoN with CN_Close on both the
' success and error paths, and return 0 when connecting or querying fails. ListarEstacionesAll
' instead builds its own connection, which its Using blocks dispose.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Web.Script.Serialization

Partial Module ModMain
    '             MAIN DADA BASE
    '************************************************

    '*************************************************

    Friend Function GetValorCostosFijos(Monedax As String) As Double
        ' A failed connection returns 0, the same value as an empty cost table.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select cmontovalor,cmoneda from costosfijos order by ccostodescribe asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim total As Double = 0
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' The amount is converted to Double through its string form, so a non-numeric
                    ' value throws and the Catch returns 0 for the whole total.
                    Dim Pvp As Double = MyData.Rows(i).Item("cmontovalor").ToString.ToUpper
                    Dim Moneda As Byte = Val(MyData.Rows(i).Item("cmoneda").ToString)
                    ' Each amount is first scaled by the rate of its own currency code, so rows
                    ' stored in different currencies can be added together.
                    Dim valmonedapvp = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Moneda))
                    Pvp = PriceInDifMoneyUPS(Pvp, valmonedapvp)

                    If Monedax <> Mone.ToString Then  'moneda base del comercio
                        ' opt selects the rate of the requested currency; a Monedax that matches
                        ' none of Monex1 to Monex3 leaves opt at 0.
                        Dim opt As Integer = 0
                        If Monedax = Monex1.ToString Then opt = 1
                        If Monedax = Monex2.ToString Then opt = 2
                        If Monedax = Monex3.ToString Then opt = 3
                        valmonedapvp = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(opt))
                        Pvp = PriceInDifMoneyDownS(Pvp, valmonedapvp)
                    End If
                    total = total + Pvp

                Next
            End If
            CN_Close(CoN)
            Return total

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    Friend Function GetLasInsertID(NombreTabal As String) As Int32
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Backticks in the table name are doubled, so the name stays one quoted identifier.
        MyCommand.CommandText = "SELECT LAST_INSERT_ID() from `" & Replace(NombreTabal, "`", "``") & "`"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim Id As Integer = 0
            ' The query returns one row per table row, so an empty table gives no rows and the
            ' result stays 0; otherwise the first row's value is used.
            If MyData.Rows.Count > 0 Then

                Id = Val(MyData.Rows(0).Item("LAST_INSERT_ID()").ToString)

            End If
            Call CN_Close(CoN)
            Return Id
        Catch ex As Exception
            Call CN_Close(CoN)
            Return 0
        End Try
    End Function

    Friend Sub ListarEstacionesAll(onjjk As Object)
        Dim cbx As New ComboBox
        cbx = onjjk
        Dim builder As New MySqlConnectionStringBuilder
        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        ' The connection may wait up to 240 seconds to open.
        builder.ConnectionTimeout = 240
        '------Limpiamos comboBox-----
        cbx.Items.Clear()
        ' Any error is ignored, which leaves the combo box empty or holding only the names read
        ' before the failure.
        Try
            Using connection As New MySqlConnection(builder.ToString())
                connection.Open()
                Dim sql As String = "select nequipo from stations order by nequipo asc"
                Dim command As New MySqlCommand(sql, connection)

                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        cbx.Items.Add(reader.GetString("nequipo"))
                    End While
                    connection.Close()
                End Using
            End Using

        Catch ex As Exception

        End Try
    End Sub
End Module
