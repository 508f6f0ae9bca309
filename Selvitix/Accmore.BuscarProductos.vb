' Searches the productos table by a criterion picked on the form, loads every matching row into
' the dbchargue grid and returns how many rows it got. Linkdeacciones reads the search mode from
' the caption in lblavise, maps it to a number from 1 to 10 and passes it to BuscalosTodos.
' BuscalosTodos builds the WHERE clause, fills MyData through the shared MyCommand, MyAdapter and
' CoN, and formats each row for the grid. Linkdeacciones enables tlopccion only when at least one
' product came back; otherwise it puts the form back in its waiting state.
Imports MySql.Data.MySqlClient
Imports System.Math
Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    Friend Function Linkdeacciones(ByVal lacc As String) As Boolean
        ' Resets the status labels and tlopccion first, so an empty or failed search leaves the
        ' form in its waiting state.
        tlcheck.Enabled = False
        lblacciones.Text = "¡Ninguna acción ha sido definida aun!"
        tlopccion.Enabled = False
        lblwhat.Text = "Esperando..."
        Dim encontre As Boolean = False
        ' An empty criterion returns False before any query runs; the labels already show the
        ' waiting state.
        If lacc = "" Then Return False
        If lblavise.Text = "Departamento" Then
            ' Modes 1 to 4 search by the numeric ID in lbliddepart, not by lacc; Val turns text
            ' that is not a number into 0.
            Dim encontramos As Integer = BuscalosTodos(Val(lbliddepart.Text), 1)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Sub-Departamento" Then
            Dim encontramos As Integer = BuscalosTodos(Val(lbliddepart.Text), 2)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Marcas" Then
            Dim encontramos As Integer = BuscalosTodos(Val(lbliddepart.Text), 3)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Proveedores" Then
            Dim encontramos As Integer = BuscalosTodos(Val(lbliddepart.Text), 4)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Que Contenga..." Then
            ' Modes 5 to 7 pass lacc itself as the text fragment for a LIKE match.
            Dim encontramos As Integer = BuscalosTodos(lacc, 5)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = GarantiaCampo.ToString Then
            Dim encontramos As Integer = BuscalosTodos(lacc, 6)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Extras" Then
            Dim encontramos As Integer = BuscalosTodos(lacc, 7)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Agotados" Then
            ' Modes 8 and 9 pass lacc, but BuscalosTodos does not use bfind for them; their stock
            ' filter comes only from tlfiltro.
            Dim encontramos As Integer = BuscalosTodos(lacc, 8)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        ElseIf lblavise.Text = "Con Existencia" Then
            Dim encontramos As Integer = BuscalosTodos(lacc, 9)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        Else
            ' Any other caption lists all products as mode 10, with no condition beyond the
            ' tlfiltro stock filter.
            Dim encontramos As Integer = BuscalosTodos("Todos", 10)
            If encontramos > 0 Then
                lblwhat.Text = "Encontrados " & encontramos & " Productos con el criterio"
                encontre = True
            End If
        End If
        ' encontre is set only when the count is above zero, so a search with no matches takes the
        ' reset branch.
        If encontre = True Then
            lblacciones.Text = "Preparando Listado por " & lblavise.Text & " con Criterio " & lacc & "..."
            tlopccion.Enabled = True
            Return True
        Else
            lblacciones.Text = "¡Ninguna acción ha sido definida aun!"
            tlopccion.Enabled = False
            lblwhat.Text = "Esperando..."
            Return False
        End If
    End Function

    Private Function BuscalosTodos(ByVal bfind As String, ByVal todos As Integer) As Integer
        ' A failed connection returns 0, which Linkdeacciones treats the same as no matches.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        Dim wherex As String = "" 'Where es Expresion Completa
        Dim wherevex As String = ""
        ' Stock is pexiste plus the ten deposit columns. For example, 3 + 2 with every other
        ' deposit at 0 gives 5; under Agotados that row matches when pagotado is 5 or more.
        If tlfiltro.Text = "Con Existencias" Then
            wherevex = " and pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 > 0"
        ElseIf tlfiltro.Text = "Agotados" Then
            wherevex = " and pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 <= pagotado"
        End If
        If todos = 1 Then
            ' Val keeps the ID numeric inside the quotes, so "12abc" becomes 12.
            wherex = wherex + " where pdepaid='" & Val(bfind) & "'"
        ElseIf todos = 2 Then
            wherex = wherex + " where plinid='" & Val(bfind) & "'"
        ElseIf todos = 3 Then
            wherex = wherex + " where pmarid='" & Val(bfind) & "'"
        ElseIf todos = 4 Then
            wherex = wherex + " where pproid='" & Val(bfind) & "'"
        ElseIf todos = 5 Then
            wherex = wherex + " where pdescribe like @bfind"
        ElseIf todos = 6 Then
            wherex = wherex + " where pgarantia like @bfind"
        ElseIf todos = 7 Then
            wherex = wherex + " where pextras like @bfind"
        Else
            ' Modes 8 to 10 add no WHERE of their own, so a stock filter's leading "and" is turned
            ' into "where" to keep the SQL valid.
            If wherex = "" And wherevex <> "" Then
                wherevex = Replace(wherevex, "and", "where")
            End If
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' MyCommand is shared, so parameters left over from an earlier query are cleared first.
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select pcode,pdescribe, pcosto, pventa1, pporc1, pventa2, pporc2, pventa3, pporc3, pventa4, pporc4, pventa5, pporc5, piva, pcostoreal, pgastos, pdesc1, pden, pempaque, pmoneydif,pmedida,pcomision,pdescuenta,pagotado,pcostosalen FROM productos" & wherex & wherevex & " order by pdescribe asc;"
        If todos >= 5 And todos <= 7 Then
            ' Only the LIKE modes bind @bfind, wrapped in % so it matches anywhere in the field;
            ' "tornillo" becomes "%tornillo%".
            MyCommand.Parameters.AddWithValue("@bfind", "%" & bfind & "%")
        End If
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dbchargue.Rows.Clear()
            ' The progress bar's maximum is the row count, so it advances one step per row added.
            pb1.Maximum = MyData.Rows.Count
            pb1.Value = 0
            For i As Integer = 0 To MyData.Rows.Count - 1
                ' Each grid row starts as checked (True), then holds the code and description,
                ' followed by values run through the currency, tax, number-format and decimal
                ' helpers. The order must match the grid's column order.
                dbchargue.Rows.Add(New Object() {True, MyData.Rows(i).Item("pcode").ToString, MyData.Rows(i).Item("pdescribe").ToString, DevMonedaSTR(Val(MyData.Rows(i).Item("pmoneydif").ToString)), DevTaxNameSTR(Val(MyData.Rows(i).Item("piva").ToString)), My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pcostoreal").ToString), DecTot, 1), Reemplazardecimales(MyData.Rows(i).Item("pgastos").ToString), Reemplazardecimales(MyData.Rows(i).Item("pdesc1").ToString), My_Formati(MyData.Rows(i).Item("pcosto").ToString, DecTot, 1), My_Formati(MyData.Rows(i).Item("pventa1").ToString, DecTot, 1), Reemplazardecimales(MyData.Rows(i).Item("pporc1").ToString), My_Formati(MyData.Rows(i).Item("pventa2").ToString, DecTot, 1), Reemplazardecimales(MyData.Rows(i).Item("pporc2").ToString), My_Formati(MyData.Rows(i).Item("pventa3").ToString, DecTot, 1), Reemplazardecimales(MyData.Rows(i).Item("pporc3").ToString), My_Formati(MyData.Rows(i).Item("pventa4").ToString, DecTot, 1), Reemplazardecimales(MyData.Rows(i).Item("pporc4").ToString), My_Formati(MyData.Rows(i).Item("pventa5").ToString, DecTot, 1), Reemplazardecimales(MyData.Rows(i).Item("pporc5").ToString), MyData.Rows(i).Item("pden").ToString, MyData.Rows(i).Item("pmedida").ToString, Reemplazardecimales(MyData.Rows(i).Item("pdescuenta").ToString), Reemplazardecimales(MyData.Rows(i).Item("pcomision").ToString), Reemplazardecimales(MyData.Rows(i).Item("pempaque").ToString), Reemplazardecimales(MyData.Rows(i).Item("pagotado").ToString), My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pcostosalen").ToString), DecTot, 1)})
                pb1.Value += 1
            Next
            ' The select-all box is checked to match every row starting out checked.
            chktodos.CheckState = CheckState.Checked
            chktodos.Enabled = True
            Me.Refresh()
            CN_Close(CoN)
            pb1.Value = pb1.Maximum
            ' Returns the grid's row count, which is what Linkdeacciones reports as products
            ' found.
            Return dbchargue.RowCount
        Catch ex As Exception
            ' On any error the grid is emptied and 0 is returned, so the caller shows nothing
            ' found.
            dbchargue.Rows.Clear()
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CN_Close(CoN)
            Return 0
        Finally
            ' The connection is closed again in Finally, after both the success and the error
            ' path.
            CN_Close(CoN)
        End Try
    End Function

End Class
