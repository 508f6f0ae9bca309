Imports MySql.Data.MySqlClient

Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lee los accesos directos del perfil (código y nombre separados por tabulador).
    ''' </summary>
    Private Sub OpenHotKey(Nperfil As Short)
        Dbhotkey.Columns.Clear()
        Dbhotkey.Columns.Add(0, "Código")
        Dbhotkey.Columns.Add(1, "Descripción")
        Dbhotkey.Columns.Item(1).Width = 300
        tlremove1.Enabled = False
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios/BalHotKey" + CStr(Nperfil) + ".cfg"
        If Not My.Computer.FileSystem.FileExists(ruta) Then Exit Sub
        Try
            FileOpen(1, ruta, OpenMode.Input)
            Do Until EOF(1)
                Dim ReadData() As String = Split(LineInput(1) & vbTab, vbTab)
                If ReadData(0) <> "" Then Dbhotkey.Rows.Add(ReadData(0), ReadData(1))
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Escribe el listado de accesos directos del perfil, una línea por fila.
    ''' </summary>
    Private Function SaveHotKey(Nperfil As Short) As Boolean
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios/BalHotKey" + CStr(Nperfil) + ".cfg"
        Try
            FileOpen(1, ruta, OpenMode.Output)
            For r = 0 To Dbhotkey.Rows.Count - 1
                PrintLine(1, Dbhotkey.Item(0, r).Value & vbTab & Dbhotkey.Item(1, r).Value)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prepara las columnas del listado de PLU y carga la última plantilla enviada (la que escribe
    ''' GuardarPlantilla). True solo si la plantilla existe y se leyó.
    ''' </summary>
    Private Function OpenPlantilla(Nperfil As Short) As Boolean
        Db1.Columns.Clear()
        Db1.Rows.Clear()
        Db1.Columns.Add(0, "Código")
        Db1.Columns.Add(1, "Descripción")
        Db1.Columns.Add(2, "Medida")
        Db1.Columns.Add(3, "Impuesto")
        Db1.Columns.Add(4, "Precio " + lblmoneda.Text)
        Db1.Columns.Add(5, "Departamento")
        Db1.Columns.Add(6, "Sub Departamento")
        Db1.Columns.Add(7, "PLU")
        Db1.Columns.Item(1).Width = 250
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios\ibalNous134" + CStr(Nperfil) + ".dat"
        If Not My.Computer.FileSystem.FileExists(ruta) Then Return False
        Try
            FileOpen(1, ruta, OpenMode.Input)
            Do Until EOF(1)
                Dim Linea As String = LineInput(1)
                If Linea.StartsWith("ƒ") Then Linea = Linea.Substring(1)
                Dim ReadData() As String = Split(Linea & StrDup(8, vbTab), vbTab)
                If ReadData(0) <> "" Then Db1.Rows.Add(ReadData(0), ReadData(1), ReadData(2), ReadData(3), ReadData(4), ReadData(5), ReadData(6), ReadData(7))
            Loop
            FileClose(1)
            Sumarproductos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Datos del producto para las columnas 1 a 6 del listado: descripción|medida|impuesto|precio|
    ''' departamento|sub departamento, con el precio 1 en la moneda mostrada. "" si no existe.
    ''' </summary>
    Private Function Get_datos_bycode(ncode As String) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        Try
            Dim resto As String = ""
            Using Comand As New MySqlCommand("select pdescribe, pmedida, piva, pventa1, pdepartamento, psublinea from productos where pcode=@pcode", CoN)
                Comand.Parameters.AddWithValue("@pcode", ncode)
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    If reader.Read Then
                        Dim precio As Double = reader.GetDouble("pventa1")
                        If lblmoneda.Text <> Mone.ToString Then precio = PriceInDifMoneyDownS(precio, DevMonedaValorcambioDeCobroDBL(lblmoneda.Text))
                        resto = reader("pdescribe").ToString & "|" & reader("pmedida").ToString & "|" & reader("piva").ToString & "|" &
                            My_Formati(precio, DecTot) & "|" & reader("pdepartamento").ToString & "|" & reader("psublinea").ToString
                    End If
                End Using
            End Using
            CN_Close(CoN)
            Return resto
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

End Class
