' Lets the user pick a collection file, load its counted quantities, and reconcile them against
' the `productos` table. `mostrarFiles` lists the candidate files. Selecting one runs
' `CargarDattaFiles`, which fills `db2` and sets the location label through `DevUbica`.
' `FindProductHere` compares a counted quantity with total stock and adds the difference to `db1`.
' `ToAplic` turns a difference into a stock change for the location shown in `lblubicac`. That
' label is written as "Deposito n" and later parsed back, so its exact text is shared state.
Imports System
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Runtime.InteropServices
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

   Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
      Me.Close()
   End Sub

    Private Sub scanpalm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub
   ''' <summary>
   ''' Returns False for an empty code, a failed connection, no matching row (rows with pden = 1 are
   ''' excluded), or any exception. When the counted quantity equals stock, no row is added but the
   ''' result is still True.
   ''' </summary>
   Private Function FindProductHere(ByVal bfind As String, ByVal exist1 As Double) As Boolean
      Dim existo As Double, costo As Double, objexistres As Double
      If bfind = "" Then Return False

      bfind = Replace(bfind, "'", "")

      If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
      MyData = New DataTable
      MyCommand.Connection = CoN

      MyCommand.Parameters.Clear()
      MyCommand.CommandText = "select pcode, pdescribe, pcosto,pexiste, pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10, pcomprometido, papartado, pmedida, pventa1 FROM productos where pcode = @pcode and pden <> 1"
      MyCommand.Parameters.AddWithValue("@pcode", bfind)


      MyAdapter.SelectCommand = MyCommand
      Try

         MyAdapter.Fill(MyData)
         MyCommand.Parameters.Clear()
         If MyData.Rows.Count > 0 Then
            ' Stock is the sum of pexiste, all ten deposit columns, pcomprometido and papartado.
            ' Example: a total of 10 against a count of 7 puts 3 in the fourth cell of the `db1`
            ' row, with cost times 3 as the amount.
            existo = CDbl(Reemplazardecimales(MyData.Rows(0).Item("pexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito2").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito3").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito4").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito5").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito6").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito7").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito8").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito9").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito10").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("pcomprometido").ToString())) + CDbl(Reemplazardecimales(MyData.Rows(0).Item("papartado").ToString()))

            costo = Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString())
            Dim ventas# = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString())

            If existo > exist1 Then
               objexistres = existo - exist1
               db1.Rows.Add(bfind, MyData.Rows(0).Item("pdescribe").ToString(), 0, My_Formati(objexistres, DecTot, 0), "0", costo, My_Formati((costo * objexistres), DecTot, 0), ventas, MyData.Rows(0).Item("pmedida").ToString())
            ElseIf existo < exist1 Then
               objexistres = exist1 - existo
                    db1.Rows.Add(bfind, MyData.Rows(0).Item("pdescribe").ToString(), My_Formati(objexistres, DecTot, 0), 0, "0", costo, My_Formati((costo * objexistres), DecTot, 0), ventas, MyData.Rows(0).Item("pmedida").ToString())
            End If
            CN_Close(CoN)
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
   ''' With a shortage (`CantFaltan` &gt; 0), the stock is handed to
   ''' `Stock.Set_AutoconsumoProducts`, and only a response of 1 counts as success. Otherwise the
   ''' surplus is added to the location's column and to the entry totals.
   ''' </summary>
   Private Function ToAplic(ByVal laidenti As String, ByVal CantSobran As Double, ByVal TotalSobra As Double, ByVal CantFaltan As Double, ByVal TotalFalta As Double) As Boolean
      Dim whe As String = "EX"

      If CantFaltan > 0 Then
         ' "Deposito 7" becomes "D7" and "Deposito 10" becomes "D10". "Existencia Local" and "Sin
         ' Ubicación" do not start with "De", so they keep "EX".
         If Strings.Left(lblubicac.Text, 2) = "De" Then
            Dim NumDeposito = lblubicac.Text.Replace("Deposito ", "")
            whe = "D" & Val(NumDeposito)
         End If
         Dim obj = New Stock

         Dim resp = obj.Set_AutoconsumoProducts(laidenti, CantFaltan, TotalFalta, whe, "0")
         If resp = 1 Then Return True

            Return False

         Else
         ' Each choice holds the column name on both sides of `=` so that appending "+amount"
         ' forms an increment, for example "pdeposito3=pdeposito3+5". Label text not in the list
         ' leaves pexiste.
         dim queDepo as string = "pexiste=pexiste"
         if lblubicac.Text = "Deposito 1" then
            queDepo = "pdeposito1=pdeposito1"

         ElseIf lblubicac.Text = "Deposito 2" then
            queDepo = "pdeposito2=pdeposito2"
         ElseIf lblubicac.Text = "Deposito 3" then
            queDepo = "pdeposito3=pdeposito3"
         ElseIf lblubicac.Text = "Deposito 4" then
            queDepo = "pdeposito4=pdeposito4"

         ElseIf lblubicac.Text = "Deposito 5" then
            queDepo = "pdeposito5=pdeposito5"
         ElseIf lblubicac.Text = "Deposito 6" then
            queDepo = "pdeposito6=pdeposito6"
         ElseIf lblubicac.Text = "Deposito 7" then
            queDepo = "pdeposito7=pdeposito7"
         ElseIf lblubicac.Text = "Deposito 8" then
            queDepo = "pdeposito8=pdeposito8"
         ElseIf lblubicac.Text = "Deposito 9" then
            queDepo = "pdeposito9=pdeposito9"
         ElseIf lblubicac.Text = "Deposito 10" then
            queDepo = "pdeposito10=pdeposito10"

         End If
         ' Commas are replaced with dots so a value such as 2,5 from a comma-decimal culture
         ' reaches SQL as 2.5.
         if CrearVarios("UPDATE productos SET " & queDepo & "+" & Replace(CantSobran, ",", ".") & ",pentradasx=pentradasx+" & Replace(CantSobran, ",", ".") & ",ptotalentradas=ptotalentradas+" & Replace(TotalSobra, ",", ".") & " WHERE pcode ='" & MySqlHelper.EscapeString(laidenti) & "';", 0) then
            Dim obj1 as Stock = new Stock
                ' The history entry is written only after the update reports success. It takes its
                ' date from the main form's label.
                obj1.HistoricoMovimientosProductosDiarioLocaL(My.Forms.Main.LblFecaja.Text, laidenti, "Entrada x Ajuste", "", CantSobran, TotalSobra, 0, 0)

                Return True

            Else
            Return false

            End If

        End If

   End Function

   Private Sub scanpalm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' While `inpross` is set, closing is cancelled so a running operation is not interrupted.
      If inpross = True Then
          MsgBox("¡No puede cerrar, hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir del Módulo")
          e.Cancel = True

      Else
          MyBase.Dispose()

      End If
   End Sub

   Private Sub scanpalm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      lblfuncion.BackColor = MyColorDordaBex
      Me.Text = "Administrador de Datos Recolectados"
      mostrarFiles(TempRuta)
        Me.Location = New Point(4, 7)
        ' The toolbar is enabled only when `mostrarFiles` found at least one file.
        If Val(lblfilesgetis.Text) > 0 Then tlstar.Enabled = True
        PrepdatamainInicia()
        ListarHistorico()


    End Sub
   Public Sub mostrarFiles(ByVal dataChet As String)

      list1.Items.Clear()
      Try
         ' The folder is created when missing, so a first run shows zero files instead of failing.
         If My.Computer.FileSystem.DirectoryExists(dataChet) = False Then My.Computer.FileSystem.CreateDirectory(dataChet)
         Dim cuantos As Integer = 0
         For Each myfile As String In My.Computer.FileSystem.GetFiles(dataChet, FileIO.SearchOption.SearchTopLevelOnly, "*.csa")
            Dim objfinf As New IO.FileInfo(myfile)
            ' Only top-level files with the .csa extension whose names start with "Pro" are
            ' listed. If reading the folder throws, the count is set to "0" and the error is
            ' shown.
            If Strings.Left(objfinf.Name, 3) = "Pro" Then list1.Items.Add(objfinf.Name)
         Next

            lblfilesgetis.Text = CStr(list1.Items.Count)
         lblfuncion.Text = "Encontrados " & lblfilesgetis.Text & " Archivos de Recolección para procesar..... "
      Catch ex As Exception
         lblfilesgetis.Text = "0"
         lblfuncion.Text = "No se pudo leer la carpeta de recolección: " & ex.Message
      End Try
   End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Showhelp1("adminrecolect", "")
    End Sub

    Private Sub list1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list1.SelectedIndexChanged
        ' The label is reset so that `CargarDattaFiles` derives the location from the new file.
        ' The path is formed by concatenating `TempRuta` and the item name directly.
        lblubicac.Text = "Sin Ubicación"
        If CargarDattaFiles(TempRuta & list1.SelectedItem) = True Then
            lblnfilet.Text = CStr(list1.SelectedItem)
            Me.TabControl1.SelectTab(1)

        Else
            MsgBox("¡Archivo no encontrado!", MsgBoxStyle.Exclamation, "Error al recuperar archivo")
        End If
    End Sub

   Private Function CargarDattaFiles(ByVal nfilen) As Boolean

        ' The columns are rebuilt and the rows cleared on every load. Calling `Suma_TotalProds`
        ' here resets the count and total labels to zero before reading.
        db2.Columns.Clear()
        db2.Columns.Add(0, "Código")
        db2.Columns.Add(1, "Producto")
        db2.Columns.Add(2, "Recolectado")
        db2.Columns.Add(3, "ID Dep.")
        db2.Columns.Add(4, "ID S-Dep.")
        db2.Columns.Add(5, "Ubicación")
        db2.Columns.Add(6, "Extras")
        db2.Columns(0).Width = 100
        db2.Columns(1).Width = 250
        db2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        db2.Rows.Clear()
        Suma_TotalProds()

        Dim nfil As String
        nfil = nfilen


      If My.Computer.FileSystem.FileExists(nfil) = False Then
         Return False
      End If

      Try
         ' File number 1 is fixed. It is closed on every path, including in `Finally`.
         FileSystem.FileOpen(1, nfil, OpenMode.Input)

         Do While Not EOF(1)
            Dim linea(8) As String
            ' Each line is split on ";" and fields 0–6 are used. A line with fewer than seven
            ' fields throws, so the method returns False and keeps the rows added so far.
            linea = Split(LineInput(1), ";")
            ' `DevUbica` never leaves "Sin Ubicación", so only the first line sets the location.
            ' `EllugarGeti` ends up holding the last line's field 5.
            If lblubicac.Text = "Sin Ubicación" Then DevUbica(CShort(Val(linea(5))))
            EllugarGeti = CShort(Val(linea(5)))
            db2.Rows.Add(linea(0), linea(1), linea(2), linea(3), linea(4), linea(5), linea(6))
         Loop

         FileSystem.FileClose(1)
         Suma_TotalProds()
         Return True
      Catch ex As Exception
         FileSystem.FileClose(1)
         Return False
      Finally
         FileSystem.FileClose(1)
      End Try

   End Function


   ''' <summary>
   ''' Codes 1–10 map to "Deposito n". Anything else, including the 0 that `Val` gives for
   ''' non-numeric text, maps to "Existencia Local". `ToAplic` depends on these exact strings.
   ''' </summary>
   Private Sub DevUbica(ByVal ilo As Int16)
      If ilo = 1 Then
         lblubicac.Text = "Deposito 1"
      ElseIf ilo = 2 Then
         lblubicac.Text = "Deposito 2"
      ElseIf ilo = 3 Then
         lblubicac.Text = "Deposito 3"
      ElseIf ilo = 4 Then
         lblubicac.Text = "Deposito 4"
      ElseIf ilo = 5 Then
         lblubicac.Text = "Deposito 5"
      ElseIf ilo = 6 Then
         lblubicac.Text = "Deposito 6"
      ElseIf ilo = 7 Then
         lblubicac.Text = "Deposito 7"
      ElseIf ilo = 8 Then
         lblubicac.Text = "Deposito 8"
      ElseIf ilo = 9 Then
         lblubicac.Text = "Deposito 9"
      ElseIf ilo = 10 Then
         lblubicac.Text = "Deposito 10"
      Else
         lblubicac.Text = "Existencia Local"

      End If
   End Sub

   Private Sub Suma_TotalProds()
      ' On an empty grid `i` is -1, so the loop is skipped and the total is 0.
      Dim i As Integer = db2.Rows.Count - 1
      Dim j As Integer
      Dim contalresult As Double

      For j = 0 To i
         ' Cells in the "Recolectado" column that are not numeric are skipped instead of failing
         ' the sum. The item count still includes their rows.
         If IsNumeric(db2.Item(2, j).Value) Then
            contalresult += db2.Item(2, j).Value
         End If
      Next

      lblitemmax.Text = CStr(db2.RowCount)
      lbltotalcant.Text = My_Formati(contalresult, 3, 1)


   End Sub
End Class
