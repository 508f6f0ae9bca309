' Fills the single grid dblote with one of three stock listings for the code in lblcodigo, picked
' by the text of lblopcion when the form loads. The listings are per-size totals, per-color rows,
' or lots with a price shown in the main currency. Each listing method opens the global connection
' CoN with ConectaLe and rebuilds dblote's columns. It then runs a parameterized query through the
' shared MyCommand, MyAdapter and MyData objects. Inside its Try block it closes CoN before
' returning. The labels, including LblMoneda and its Tag, must be set by the caller before the
' form is shown.
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class ListarLotesTyC
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the form whenever it closes, including when the toolbar button calls Close.
    ''' </summary>
    Private Sub ListarLotesTyC_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The boolean result is ignored here, so an empty or failed query just leaves the grid without
    ''' rows.
    ''' </summary>
    Private Sub ListarLotesTyC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PreparaInformacion(lblopcion.Text, lblcodigo.Text)

    End Sub
    ''' <summary>
    ''' "Tallas" and "Colores" are matched exactly; any other value, including an empty string,
    ''' falls through to the lot listing. Returns True only when the chosen listing added at least
    ''' one row.
    ''' </summary>
    Public Function PreparaInformacion(ilo As String, ecode As String) As Boolean
        Dim Resp As Boolean = False
        If ilo = "Tallas" Then
            Me.Text = "Resultado de Tallas"
            If ListaTallas(ecode) Then
                Resp = True
            End If
        ElseIf ilo = "Colores" Then
            Me.Text = "Resultado de Colores"

            If ListaColores(ecode, 0) Then
                Resp = True
            End If
        Else
            Me.Text = "Resultado de Lotes"
            ' The main currency comes from the label text and the product's currency from the
            ' label's Tag.
            If SeachLotes(ecode, LblMoneda.Text, LblMoneda.Tag) Then
                Resp = True
            End If
        End If

        Return Resp
    End Function
    ''' <summary>
    ''' Returns False if the connection fails, the query throws, or no lot matches bfind.
    ''' </summary>
    Private Function SeachLotes(ByVal bfind As String, NmonedaMain As String, NmonedaProducto As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        dblote.Columns.Clear()
        dblote.Columns.Add(0, "N. Lote")
        dblote.Columns.Add(1, "Fecha")
        dblote.Columns.Add(2, "Existencia")
        dblote.Columns.Add(3, "Precio " & NmonedaMain)
        dblote.Columns(0).Width = 200

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim strsql As String = "Select lpcombo, lpvence, lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10, lpprecio from Lotes where lpcode = @bfind;"
        MyCommand.CommandText = strsql
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            dblote.Rows.Clear()
            Dim r As Boolean = False
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    Dim mprice As Double = MyData.Rows(i).Item("lpprecio").ToString

                    ' Prices are converted only when the two currencies differ; the direction (UPS
                    ' or DownS) depends on whether the product's currency equals Mone, using the
                    ' product currency's exchange value.
                    If Not NmonedaMain = NmonedaProducto Then
                        Dim Ptcambio = DevMonedaValorcambioInternaDBL(NmonedaProducto)
                        Dim MyPrice = mprice

                        If Not NmonedaProducto = Mone.ToString Then
                            MyPrice = PriceInDifMoneyUPS(MyPrice, Ptcambio)
                        Else
                            MyPrice = PriceInDifMoneyDownS(MyPrice, Ptcambio)
                        End If
                        mprice = MyPrice
                    End If
                    ' Only the lexiste column is shown as stock; the price is formatted with
                    ' DecTot decimals.
                    dblote.Rows.Add(MyData.Rows(i).Item("lpcombo").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i).Item("lpvence").ToString), Reemplazardecimales(MyData.Rows(i).Item("lexiste").ToString), My_Formati(mprice, DecTot, 1))
                Next
                r = True
            End If
            CN_Close(CoN)
            Return r
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds one grid row per size, summing stock across all tycolorfull rows of that size.
    ''' </summary>
    Private Function ListaTallas(ByVal bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        dblote.Columns.Clear()
        dblote.Columns.Add(0, "Talla")
        dblote.Columns.Add(1, "-")
        dblote.Columns.Add(2, "Existencia")
        dblote.Columns(0).Width = 150
        dblote.Rows.Clear()
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim strsql As String = "Select tcftalla, tfexiste from tycolorfull where tcfcod = @bfind order by tcftalla ASC;"
        MyCommand.CommandText = strsql
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            dblote.Rows.Clear()
            Dim lltallaOld As String = ""
            Dim TExiste As Double
            Dim Talrow As Integer
            If MyData.Rows.Count > 0 Then
                ' Relies on the ORDER BY keeping equal sizes adjacent: rows (3,2), (3,5), (4,1)
                ' become grid rows "3" with 7 and "4" with 1. Talrow remembers which grid row the
                ' running total TExiste belongs to.
                For i = 0 To MyData.Rows.Count - 1
                    If Not lltallaOld = MyData.Rows(i).Item("tcftalla").ToString Then
                        TExiste = Reemplazardecimales(MyData.Rows(i).Item("tfexiste").ToString)
                        dblote.Rows.Add(MyData.Rows(i).Item("tcftalla").ToString, "", TExiste)
                        Talrow = dblote.RowCount - 1
                    Else
                        TExiste += Reemplazardecimales(MyData.Rows(i).Item("tfexiste").ToString)
                        dblote.Item(2, Talrow).Value = TExiste
                    End If

                    lltallaOld = MyData.Rows(i).Item("tcftalla").ToString
                Next
                CN_Close(CoN)
                Dim jeei As Integer = 0
                ' Size codes are swapped for names only after CN_Close, so DevTallaName works on
                ' grid values, not the open reader data.
                For jeei = 0 To dblote.Rows.Count - 1

                    dblote.Item(0, jeei).Value = DevTallaName(Val(dblote.Item(0, jeei).Value))
                Next
                Return True
            End If
            ' No matching rows means the grid stays empty and the method reports False.
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike ListaTallas, adds one grid row per tycolorfull record with no aggregation, so a color
    ''' appears once for each size it has.
    ''' </summary>
    Private Function ListaColores(ByVal bfind As String, idtalla As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        dblote.Columns.Clear()
        dblote.Columns.Add(0, "ID Color")
        dblote.Columns.Add(1, "Color")
        dblote.Columns.Add(2, "Existencia")
        dblote.Columns.Add(3, "Talla")


        dblote.Columns(0).Width = 100
        dblote.Columns(1).Width = 200

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim strsql As String = "Select tfccolor, tfexiste, tcftalla from tycolorfull where tcfcod = @bfind order by tfccolor ASC;"
        MyCommand.CommandText = strsql
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            dblote.Rows.Clear()
            Dim lltallaOld As String = ""
            Dim TExiste As Double
            Dim Talrow As Integer
            Dim idcolor As Integer
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    ' A color value that cannot convert to Integer throws, which the Catch turns
                    ' into a False result.
                    idcolor = MyData.Rows(i).Item("tfccolor").ToString

                    ' "Sin Color" is only a placeholder; the second loop overwrites column 1 with
                    ' DevColorName of the ID.
                    dblote.Rows.Add(idcolor, "Sin Color", Reemplazardecimales(MyData.Rows(i).Item("tfexiste").ToString), MyData.Rows(i).Item("tcftalla").ToString)

                Next
                CN_Close(CoN)
                Dim jeei As Integer = 0
                ' Each row's size code in column 3 and color ID in column 0 are resolved to names
                ' after the connection is closed.
                For jeei = 0 To dblote.Rows.Count - 1
                    dblote.Item(3, jeei).Value = DevTallaName(Val(dblote.Item(3, jeei).Value))
                    dblote.Item(1, jeei).Value = DevColorName(Val(dblote.Item(0, jeei).Value))
                Next
                Return True
            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' This is the handler wired to the toolbar button; closing triggers FormClosing, which
    ''' disposes the form.
    ''' </summary>
    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Me.Close()
    End Sub
End Class
