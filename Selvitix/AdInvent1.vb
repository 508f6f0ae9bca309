''' <summary>
''' Windows form that loads a tab- or semicolon-separated stock file into the grid dbi1, checks it,
''' and then writes each row's stock and ten deposit quantities to the productos table. Control runs
''' in a fixed order: on load the 13 grid columns are defined; choosing a file fills the grid and
''' enables only Button3; a review with no errors enables Button1; applying tags each row and
''' removes the applied ones. Row state is shared through each row's Tag: "E" means the row has no
''' code, "P" means it was applied and "H" means the update returned False.
''' </summary>
Public Class AdInvent1
    ''' <summary>
    ''' Handles Salir by closing the form and then disposing it.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub SeleccionarArchivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarArchivoToolStripMenuItem.Click

        ' Opening a file enables the review button and disables the apply button, so newly loaded
        ' data must be reviewed before it can be written.
        Dim odf As New OpenFileDialog()
        odf.Title = "Abrir Archivo de datos a Importar"
        odf.Filter = "Texto (delimitado por tabulaciones) |*.txt|Archivo CSV (delimitado por comas) |*.csv"
        Try
            If odf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If AbrirArchivo(odf.FileName) Then
                    Label1.Text = odf.FileName
                    Button3.Enabled = True
                    Button1.Enabled = False
                    lblstatus.Text = "Archivo abierto"
                End If
            End If

        Catch ex As Exception
            ' Shows any exception raised by the dialog or by the file load in a message box.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the whole file has been read into dbi1. The grid is cleared first, so each
    ''' load replaces what was there before.
    ''' </summary>
    Private Function AbrirArchivo(ByVal nfile As String) As Boolean
        Dim i As Integer
        Try
            lblstatus.Text = "Preparando"
            dbi1.Rows.Clear()

            ' File number 1 is the same handle that EOF, LineInput and FileClose use below.
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Pb1.Maximum = 100

            Do While Not EOF(1)
                ' A line that throws is skipped without a message, and reading continues with the
                ' next line.
                Try
                    ' Single and double quotes are removed from each line, and tabs are turned
                    ' into semicolons, so both kinds of input split the same way.
                    Dim row As String = Replace(Replace(LineInput(1), "'", ""), Chr(34), "")

                    row = Replace(row, Chr(9), ";")

                    ' Twelve semicolons are appended so even a short line has at least 13 fields.
                    ' For example, "A1;Tornillo;5" becomes 15 fields, so celdas(12) always exists.
                    Dim celdas() As String = Split(row & StrDup(12, ";"), ";")
                    If UBound(celdas) > 10 Then
                        ' Lines with an empty first field (code) are dropped. Fields after the
                        ' thirteenth are ignored.
                        If celdas(0) <> "" Then
                            ' Quantity fields from index 2 to 12 that are not numeric are stored
                            ' as 0.
                            If Not IsNumeric(celdas(2)) Then celdas(2) = 0
                            If Not IsNumeric(celdas(3)) Then celdas(3) = 0
                            If Not IsNumeric(celdas(4)) Then celdas(4) = 0
                            If Not IsNumeric(celdas(5)) Then celdas(5) = 0
                            If Not IsNumeric(celdas(6)) Then celdas(6) = 0
                            If Not IsNumeric(celdas(7)) Then celdas(7) = 0
                            If Not IsNumeric(celdas(8)) Then celdas(8) = 0
                            If Not IsNumeric(celdas(9)) Then celdas(9) = 0
                            If Not IsNumeric(celdas(10)) Then celdas(10) = 0
                            If Not IsNumeric(celdas(11)) Then celdas(11) = 0
                            If Not IsNumeric(celdas(12)) Then celdas(12) = 0
                            dbi1.Rows.Add(celdas(0), celdas(1), celdas(2), celdas(3), celdas(4), celdas(5), celdas(6), celdas(7), celdas(8), celdas(9), celdas(10), celdas(11), celdas(12))
                        End If
                    End If
                    ' The total number of lines is not known in advance, so the progress bar
                    ' counts from 1 to 98 and then wraps back to 0.
                    If i = 98 Then
                        i = 0
                        Pb1.Value = 0
                    Else
                        i += 1
                        Pb1.Value = i
                    End If
                Catch ex As Exception
                End Try
            Loop
            Pb1.Value = Pb1.Maximum
            AbrirArchivo = True
        Catch ex As Exception
            FileClose(1)
            MsgBox(ex.Message)
            AbrirArchivo = False
        Finally
            ' Finally releases file number 1 whether the read succeeded or not.
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' The column order set here matches the indexes used by AbrirArchivo and Button1: 0 is the
    ''' code, 1 the description, 2 the stock and 3 to 12 the ten deposits.
    ''' </summary>
    Private Sub AdInvent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'No Modificar los campos
        lblstatus.Text = "Esperando Archivo"
        dbi1.Columns.Clear()
        dbi1.Columns.Add(0, "Código")
        dbi1.Columns.Add(1, "Descripción")
        dbi1.Columns.Add(2, "Ext local")
        dbi1.Columns.Add(3, "Dep 1")
        dbi1.Columns.Add(4, "Dep 2")
        dbi1.Columns.Add(5, "Dep 3")
        dbi1.Columns.Add(6, "Dep 4")
        dbi1.Columns.Add(7, "Dep 5")
        dbi1.Columns.Add(8, "Dep 6")
        dbi1.Columns.Add(9, "Dep 7")
        dbi1.Columns.Add(10, "Dep 8")
        dbi1.Columns.Add(11, "Dep 9")
        dbi1.Columns.Add(12, "Dep 10")
        dbi1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Review pass. Non-numeric quantities in rows that have a code are set to 0, and each row
    ''' without a code is counted and shown in blue.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim iii As Integer
        Dim i As Integer
        If dbi1.Rows.Count = 0 Then
            MsgBox("¡No hay registros para Revisar!")
            Exit Sub

        End If
        ' The grid stays disabled after a successful review until the apply step re-enables it, so
        ' the reviewed values cannot be edited in between.
        dbi1.Enabled = False
        Pb1.Maximum = dbi1.Rows.Count
        For iii = 0 To dbi1.Rows.Count - 1

            If dbi1.Item(0, iii).Value <> "" Then
                If Not IsNumeric(dbi1.Item(2, iii).Value) Then
                    dbi1.Item(2, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(3, iii).Value) Then
                    dbi1.Item(3, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(4, iii).Value) Then
                    dbi1.Item(4, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(5, iii).Value) Then
                    dbi1.Item(5, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(6, iii).Value) Then
                    dbi1.Item(6, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(7, iii).Value) Then
                    dbi1.Item(7, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(8, iii).Value) Then
                    dbi1.Item(8, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(9, iii).Value) Then
                    dbi1.Item(9, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(10, iii).Value) Then
                    dbi1.Item(10, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(11, iii).Value) Then
                    dbi1.Item(11, iii).Value = 0
                End If
                If Not IsNumeric(dbi1.Item(12, iii).Value) Then
                    dbi1.Item(12, iii).Value = 0
                End If
            Else
                i += 1
                ' The row's Tag takes the marker "E" for a row with no code.
                dbi1.Rows(iii).Tag = "E"
                dbi1.Item(0, iii).Style.ForeColor = Color.Blue
            End If
            Pb1.Value = iii
        Next
        ' If any row lacks a code, the grid is re-enabled for correction and Button1 stays
        ' disabled.
        If i > 0 Then
            MsgBox("¡Surgieron " & i & " errores en la revisión!", MsgBoxStyle.Critical, "Registro de Errores")
            dbi1.Enabled = True
        Else
            MsgBox("Exito al revisar listado " & dbi1.Rows.Count & " ", MsgBoxStyle.Information, "Registro")
            Button1.Enabled = True
            lblstatus.Text = "Revisado"
            Pb1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Writes every row not yet tagged "P" as one update statement, keyed by the code in column 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sql As String
        Dim I As Integer

        Dim dataariel As Double
        Dim datalocal As Double
        Dim dataregi As Double
        Dim datavene As Double
        Dim dataEO As Double
        Dim dataCant1 As Double = 0
        Dim dataCant2 As Double = 0
        Dim dataCant3 As Double = 0
        Dim dataCant4 As Double = 0
        Dim dataCant5 As Double = 0
        Dim dataCant6 As Double = 0


        Dim nErrores As Integer
        Dim nExitos As Integer

        Pb1.Maximum = dbi1.Rows.Count
        For I = 0 To dbi1.Rows.Count - 1
            If Not "P".Equals(dbi1.Rows(I).Tag) Then
                ' The review step ensures these cells are numeric, so they can be converted to
                ' Double.
                dataariel = dbi1.Item(2, I).Value 'Existencia
                datalocal = dbi1.Item(3, I).Value 'Deposito 1
                dataregi = dbi1.Item(4, I).Value 'Deposito 2
                datavene = dbi1.Item(5, I).Value 'Deposito 3
                dataEO = dbi1.Item(6, I).Value
                dataCant1 = dbi1.Item(7, I).Value
                dataCant2 = dbi1.Item(8, I).Value
                dataCant3 = dbi1.Item(9, I).Value
                dataCant4 = dbi1.Item(10, I).Value
                dataCant5 = dbi1.Item(11, I).Value
                dataCant5 = dbi1.Item(11, I).Value
                dataCant6 = dbi1.Item(12, I).Value
                Try
                    ' A Double converted to a string follows the current culture, so a decimal
                    ' comma is replaced with a point. For example, 12,5 becomes 12.5. The four
                    ' adjustment and transfer fields are reset to 0 on every update.
                    sql = "update productos set pexiste=" & Replace(dataariel, ",", ".") & _
                          ",pdeposito1=" & Replace(datalocal, ",", ".") & _
                          ",pdeposito2=" & Replace(dataregi, ",", ".") & _
                          ",pdeposito3=" & Replace(datavene, ",", ".") & _
                          ",pdeposito4=" & Replace(dataEO, ",", ".") & _
                          ",pdeposito5=" & Replace(dataCant1, ",", ".") & _
                          ",pdeposito6=" & Replace(dataCant2, ",", ".") & _
                          ",pdeposito7=" & Replace(dataCant3, ",", ".") & _
                          ",pdeposito8=" & Replace(dataCant4, ",", ".") & _
                          ",pdeposito9=" & Replace(dataCant5, ",", ".") & _
                          ",pdeposito10=" & Replace(dataCant6, ",", ".") & _
                          ",pajustadox=0" & _
                          ",ptotalajustado=0" & _
                          ",ptrasladoenviado=0" & _
                          ",ptrasladorecibido=0 " & _
                          "where pcode='" & Replace(Replace(CStr(dbi1.Item(0, I).Value), "\", "\\"), "'", "''") & "';"
                    ' When CrearVarios returns True the row is tagged "P" and shown in green. When
                    ' it returns False the row is tagged "H" and shown in red.
                    If CrearVarios(sql, 0) Then
                        nExitos += 1
                        dbi1.Rows(I).Tag = "P"
                        dbi1.Item(0, I).Style.ForeColor = Color.Green
                    Else
                        nErrores += 1
                        dbi1.Rows(I).Tag = "H"
                        dbi1.Item(0, I).Style.ForeColor = Color.Red
                    End If

                Catch
                End Try
                Pb1.Value = I
            End If
        Next
        If nErrores > 0 Then MsgBox("¡Surgieron algunos Productos que no se migraron!", MsgBoxStyle.Critical, "Ver lista de errores")
        ' After at least one success, the applied rows are removed, so only the failed or skipped
        ' rows stay in the grid.
        If nExitos > 0 Then
            MsgBox("Productos Ajustados " & nExitos & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Productos Ajustados")
            Button1.Enabled = False
            Pb1.Value = 0
            dbi1.Enabled = True
            borrar1()
        End If
    End Sub

    ''' <summary>
    ''' Removes every row tagged "P". It walks backwards so that RemoveAt does not shift the indexes
    ''' of rows it has not visited yet.
    ''' </summary>
    Private Sub borrar1()

        Dim i As Integer
        Dim nrows As Integer = 1
        For i = dbi1.Rows.Count - 1 To 0 Step -1
            Try
                If "P".Equals(dbi1.Rows(i).Tag) Then
                    dbi1.Rows.RemoveAt(i)
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    Private Sub tlexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexit.Click
        ' The toolbar exit button reuses the menu handler through PerformClick.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The toolbar open button reuses the file-selection menu handler.
        SeleccionarArchivoToolStripMenuItem.PerformClick()
    End Sub
End Class
