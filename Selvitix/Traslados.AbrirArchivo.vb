' Lets the user build a list of stock transfers in the DbTrasl grid, either one product at a time
' or by importing a delimited file. An import parses each line into the Dbprepara grid and then
' replays each row through the form's own entry controls and the add button, so imported rows go
' through the same checks as manual ones. btnagrega_Click validates the quantity against stock at
' the chosen origin and sends composite, lot, size and colour products to their dialogs. Plain
' products are appended directly, and afterwards totals are recalculated and the list is saved.
' The grid's key and mouse handlers store the selected row in Slrow2, which the edit, delete and
' serials handlers read, so a row must be selected first.
Imports System.Data
Imports System.Text

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when at least one imported row was found by Buscar_ProdTraslados and
    ''' submitted through btnagrega. It returns False when Label1 is empty, when nothing qualifies,
    ''' or when reading or replaying throws.
    ''' </summary>
    Private Function AbrirArchivo(nfile As String) As Boolean
        AbrirArchivo = False
        If Label1.Text = "" Then Return False

        Dim ord As Boolean = False
        Dim linestr As New StringBuilder
        Try
            ' File number 1 is closed on both the normal path and the error path below.
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim nsep As String = ";"
            ' The grid's columns are rebuilt on every import as code, quantity, origin and
            ' destination, and leftover rows are cleared.
            Dbprepara.Columns.Clear()
            Dbprepara.Columns.Add("0", "Code")
            Dbprepara.Columns.Add("1", "Cant")
            Dbprepara.Columns.Add("2", "Origen")
            Dbprepara.Columns.Add("3", "Destino")

            Dbprepara.Rows.Clear()
            ' Files ending in "txt", in any letter case, are tab-separated. All others use ";".
            If LCase(Microsoft.VisualBasic.Right(nfile, 3)) = "txt" Then nsep = vbTab
            Dim iscont As Integer
            Do While Not EOF(1)
                linestr.Length = 0
                ' Single and double quotes are stripped before splitting, so a line such as
                ' "ABC";"5" is read as ABC;5.
                linestr.Append(Replace(Replace(LineInput(1), "'", ""), Chr(34), ""))
                ' Any error while parsing one line discards only that line and the loop moves on.
                ' For example, a location number above 255 overflows the Byte variables.
                Try
                    ' Three extra separators are appended so that short lines still yield the
                    ' origin and destination fields. "ABC;5" becomes "ABC;5;;;", which splits into
                    ' {"ABC","5","","",""}.
                    Dim values() As String = Split(linestr.ToString & nsep & nsep & nsep, nsep)
                    If UBound(values) > 1 Then
                        If values(0) <> "" Then
                            Dim xcode As String
                            Dim xcant As Double
                            Dim xorig As Byte
                            Dim xdes As Byte
                            xcode = values(0)
                            xcant = 0
                            ' A non-numeric quantity stays 0, so the line is dropped by the
                            ' positive-quantity check below.
                            If IsNumeric(values(1)) Then xcant = CDbl(values(1))
                            ' Origin and destination default to the current combo selections,
                            ' converted by DevGlobalUbicationINT, and are used when the file's
                            ' columns are empty.
                            xorig = DevGlobalUbicationINT(cmborigena.Text)
                            xdes = DevGlobalUbicationINT(cmbdestino.Text)
                            ' A value longer than two characters that is not a number goes through
                            ' DevGlobalUbicationINT, and is used only if the result is numeric. A
                            ' value of one or two characters is used only if it is numeric, for
                            ' example "7" gives 7; anything else keeps the default.
                            If values(2) <> "" Then
                                If values(2).Length > 2 Then
                                    If Not IsNumeric(values(2)) Then values(2) = DevGlobalUbicationINT(values(2))
                                    If IsNumeric(values(2)) Then xorig = Val(values(2))
                                Else
                                    If IsNumeric(values(2)) Then xorig = Val(values(2))
                                End If
                            End If

                            If values(3) <> "" Then
                                If values(3).Length > 2 Then
                                    If Not IsNumeric(values(3)) Then values(3) = DevGlobalUbicationINT(values(3))
                                    If IsNumeric(values(3)) Then xdes = Val(values(3))
                                Else
                                    If IsNumeric(values(3)) Then xdes = Val(values(3))
                                End If
                            End If

                            ' Only positive quantities are kept, so lines with zero, negative or
                            ' unreadable quantities are skipped.
                            If xcant > 0 Then
                                Dbprepara.Rows.Add(xcode, xcant, xorig, xdes)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try
            Loop
            FileClose(1)
            iscont = 0
            If Dbprepara.Rows.Count > 0 Then
                ReportPreparing.PreparaEntornoBar(Dbprepara.Rows.Count, "Aplicando los productos al inventario")
                ReportPreparing.Show()
                Dim ix As Integer
                For ix = 0 To Dbprepara.Rows.Count - 1
                    ' Codes that Buscar_ProdTraslados does not find are skipped, although the
                    ' progress bar still advances for them.
                    If Buscar_ProdTraslados(Dbprepara.Item(0, ix).Value) Then
                        TxtBuscartraslado.Text = Dbprepara.Item(0, ix).Value
                        Txtcant.Text = Dbprepara.Item(1, ix).Value
                        If Not IsNumeric(Txtcant.Text) Then Txtcant.Text = 0
                        ' The stored location numbers are turned back into combo text, so
                        ' btnagrega_Click sees the same state as a manual selection.
                        cmborigena.Text = DevGlobalUbicationSTR(Val(Dbprepara.Item(2, ix).Value))
                        cmbdestino.Text = DevGlobalUbicationSTR(Val(Dbprepara.Item(3, ix).Value))
                        ' Checkfully runs before the click, as the origin and quantity change
                        ' handlers do when the user edits those controls.
                        Checkfully()
                        ' Each row triggers the full add logic, including any message boxes or
                        ' lot, size and colour dialogs it opens.
                        btnagrega.PerformClick()
                        ' iscont counts rows that were submitted, not rows the add logic actually
                        ' accepted.
                        iscont = iscont + 1
                    End If
                    ReportPreparing.ProgresoBar(ix)
                Next
            End If
            If iscont > 0 Then ord = True
            ReportPreparing.Terminar()
            Return ord

        Catch ex As Exception
            FileClose(1)
            ReportPreparing.Terminar()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads one branch row by id into the branch labels. Returns True only if a row was found, and
    ''' False on connection failure, on no match, or on a query error.
    ''' </summary>
    Private Function TraerDatosSucursal(Nid As Integer) As Boolean
        Dim Resultadous As Boolean

        ' Exit Function leaves the Boolean result at its default of False when the connection
        ' cannot be opened.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' Nid is an Integer, so it is concatenated into the SQL text as a plain number.
        MyCommand.CommandText = "select * from Sucursal where idsuc=" & Nid & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Resultadous = False
            If MyData.Rows.Count > 0 Then
                ' The id is stored both as the Tag and as the visible text of n1.
                n1.Tag = Val(MyData.Rows(0).Item("idsuc").ToString)
                n1.Text = Val(MyData.Rows(0).Item("idsuc").ToString)
                LxtNombresucursal.Text = UCase(MyData.Rows(0).Item("suc_name").ToString)
                LblIpaddersuc.Text = LCase(MyData.Rows(0).Item("suc_ip").ToString)
                LblDatabasenamesuc.Text = UCase(MyData.Rows(0).Item("suc_equipo").ToString)
                LxtObservaciones.Text = MyData.Rows(0).Item("suc_observa").ToString
                Resultadous = True
            End If
            ' The connection is closed whether or not a row was found.
            CN_Close(CoN)
            Return Resultadous
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' NTabDonde records the active tab: 0 for TabPage1 and 1 for TabTraslado.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        NTabDonde = 0
    End Sub

    Private Sub TabTraslado_Enter(sender As Object, e As EventArgs) Handles TabTraslado.Enter
        NTabDonde = 1
    End Sub

    Private Sub btnagrega_Click(sender As Object, e As EventArgs) Handles btnagrega.Click
        ' Does nothing while cmdpr is disabled.
        If cmdpr.Enabled = False Then Exit Sub

        ' lblactivo.Tag must equal "8" before products can be added; any other value only shows a
        ' warning.
        If lblactivo.Tag <> "8" Then
            MsgBox("¡Faltan parametros por definir antes de seleccionar los productos", MsgBoxStyle.Exclamation, "Datos incompletos")
        Else
            If lblcodigo.Text = "" Then Exit Sub
            Dim Cantxped As Double
            Dim existe As Double
            Cantxped = 0
            existe = 0
            ' The quantity must be numeric and nonzero, otherwise focus returns to the quantity
            ' box.
            If Not IsNumeric(Txtcant.Text) Then
                Txtcant.Focus()
                Exit Sub
            Else
                If CDbl(Txtcant.Text) = 0 Then
                    Txtcant.Focus()
                    Exit Sub
                End If
            End If
            Cantxped = CDbl(Txtcant.Text)
            ' Re-reading the product refreshes lblpexiste, the available stock. If that label is
            ' not numeric, existe stays 0.
            Buscar_ProdTraslados(TxtBuscartraslado.Text)
            If IsNumeric(lblpexiste.Text) Then
                existe = CDbl(lblpexiste.Text)
            End If
            If Cantxped = 0 Then
                Txtcant.Focus()
                Exit Sub
            Else
                Txtcant.Text = Cantxped
                ' Stab is "EX" for local stock, otherwise the origin's first letter plus the
                ' number read from character 9 onward. "Deposito 3" gives Snums 3 and Stab "D3",
                ' and "Deposito 10" gives "D10".
                Dim Stab As String = "EX"
                Dim Snums As Int16 = 0
                If cmborigena.Text <> "Existencia Local" Then
                    Snums = Val(Mid(cmborigena.Text, 9))
                    Stab = Microsoft.VisualBasic.Left(cmborigena.Text, 1) & Snums
                End If
                ' txttip equal to 1 takes the composite-product path, whose stock is checked by
                ' Get_ExisteCombos against Stab.
                If Val(txttip.Text) = 1 Then
                    Dim vStk As Stock = New Stock()
                    ' Only a result of 1 counts as enough stock. The composite is then split into
                    ' its components after the user confirms.
                    Dim Sexiste As Integer = vStk.Get_ExisteCombos(lblcodigo.Text, CDbl(Txtcant.Text), Stab)
                    If Sexiste <> 1 Then
                        MsgBox("¡No existe suficiente existencia para Trasladar en " & cmborigena.Text & "!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                        Txtcant.Focus()
                        Exit Sub
                    Else
                        MsgBox("¡El producto a trasladar es Compuesto, para trasladarse deben separarse sus componentes", MsgBoxStyle.Information, "Trasladar producto compuesto")
                        Dim Respuesta As Int16
                        Respuesta = MsgBox("¿Desea separar el compuesto para ser trasladado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Trasladar producto compuesto")
                        If Respuesta = vbNo Then Exit Sub
                        ' Add_CombosINSeparate returns 1 on full success; any other value only
                        ' shows a warning.
                        Dim EnCN As Int16 = Add_CombosINSeparate(lblcodigo.Text, CDbl(Txtcant.Text), Stab)
                        If EnCN <> 1 Then
                            MsgBox("¡No se pudo incluir todos los productos del compuesto!", MsgBoxStyle.Exclamation, "fallo al separar los producto del compuesto")
                        End If
                    End If
                Else
                    ' Quantities above existe are refused. Because existe is 0 when the stock
                    ' label is not numeric, any positive quantity is refused then.
                    If CDbl(Txtcant.Text) > existe Then
                        MsgBox("¡No existe suficiente existencia en " & cmborigena.Text & " para trasladar!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                        Txtcant.Focus()
                        Exit Sub
                    Else
                        ' Products tracked by lot, size or colour go through dialogs; plain
                        ' products are added directly further down.
                        If (Val(lbllote.Text) = 1 Or Val(lbltallas.Text) = 1 Or Val(lblcolores.Text) = 1) Then
                            If Val(lbllote.Text) = 1 Then
                                ComprobarCodigOylote(lblcodigo.Text, "", DbTrasl)
                                ' Reaching the lot total only shows a message. Unlike the size and
                                ' colour branch, it does not exit, so processing continues.
                                If CDbl(Txtcant.Text) = CDbl(lbltotallote.Text) Then
                                    MsgBox("¡Ya se alcanzó el total de Traslados de Lotes del Producto " & lblcodigo.Text & "!", MsgBoxStyle.Exclamation, "Lotes de Productos")
                                Else
                                    ' Mode 3 with Snums passes the origin's deposit number to the
                                    ' lot dialog.
                                    If LotesAdd.PrepararEntornosLoad(3, lblcodigo.Text, lbldescribe.Text, DevMonedaID(Label6.Text), Val(lblmonedal.Text), Snums) Then
                                        LotesAdd.ShowDialog()
                                    End If
                                End If
                            End If
                            Dim iCual As Integer
                            iCual = 0
                            ' iCual encodes the variant kind: 1 for sizes and colours, 2 for sizes
                            ' only, 3 for colours only, and 0 for neither.
                            If Val(lbltallas.Text) > 0 And Val(lblcolores.Text) > 0 Then
                                iCual = 1
                            Else
                                If Val(lbltallas.Text) > 0 And Val(lblcolores.Text) = 0 Then iCual = 2
                                If Val(lbltallas.Text) = 0 And Val(lblcolores.Text) > 0 Then iCual = 3
                                If Val(lbltallas.Text) = 0 And Val(lblcolores.Text) = 0 Then iCual = 0
                            End If
                            If iCual > 0 Then
                                ComprobarCodigOTyC(lblcodigo.Text, "", "", DbTrasl)
                                If CDbl(Txtcant.Text) = CDbl(lbltotaltyc.Text) Then
                                    MsgBox("¡Ya se alcanzó el total de Traslados en Tallas y/o Colores del Producto " & lblcodigo.Text & "!", MsgBoxStyle.Exclamation, "Tallas y Colores de Producto")
                                    Exit Sub
                                Else
                                    ' If Tallysell has no sizes prepared for the product, the add
                                    ' stops with a message.
                                    If Tallysell.PrepararAmbiente(3, iCual, lblcodigo.Text, lbldescribe.Text, existe, Snums) Then
                                        Tallysell.ShowDialog()
                                    Else
                                        MsgBox("¡No hay Tallas Asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas y Colores")
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Else
                            ' A plain product may appear only once in the list.
                            If ComprobarCodigoEnLista(lblcodigo.Text) Then
                                MsgBox("¡Ya existe este codigo en el listado!", MsgBoxStyle.Critical, "Traslados")
                                Exit Sub
                            End If
                            ADDFilaTraslado(CDbl(Txtcant.Text), existe)
                        End If
                        ' After any kind of add, totals are recalculated. If the list has rows, it
                        ' is saved under YoSoy and the list-related buttons are enabled.
                        Suma_trasladoPrepara()
                        Grid_Autoscrolling(DbTrasl)
                        If DbTrasl.Rows.Count > 0 Then
                            GuardarDatosLista(YoSoy)
                            AutoprotecT(False)
                            LockProdtr(True)
                            tlkill2.Enabled = True
                            cmdpr.Enabled = True
                            cmdcl.Enabled = True
                            cmdsaves.Enabled = True
                        End If
                        ' The entry controls are cleared for the next product.
                        LimpiarTraslados()
                        TxtBuscartraslado.Text = ""
                        TxtBuscartraslado.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected row back into the entry controls and removes it from the list, so it must
    ''' be re-added through btnagrega. It reads quantity from column 2, origin from column 6 and
    ''' destination from column 7.
    ''' </summary>
    Private Sub Tledit1_Click(sender As Object, e As EventArgs) Handles Tledit1.Click
        Dim mbr As Int16
        mbr = MsgBox("Codigo # " & DbTrasl.Item(0, Slrow2).Value & " - " & DbTrasl.Item(1, Slrow2).Value & vbCrLf & "¿Confirme que desea Modificar este Item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Traslados")
        If mbr = vbNo Then Exit Sub
        ' Serials in column 11 are returned only when SerIn is set and the trimmed text is
        ' non-empty, since VB compares Nothing to a string as an empty string.
        If SerIn And Trim(CStr(DbTrasl.Item(11, Slrow2).Value)) <> Nothing Then DevolverSeriales(Trim(CStr(DbTrasl.Item(11, Slrow2).Value)), CStr(DbTrasl.Item(0, Slrow2).Value))
        TxtBuscartraslado.Text = DbTrasl.Item(0, Slrow2).Value
        Buscar_ProdTraslados(TxtBuscartraslado.Text)
        Txtcant.Text = DbTrasl.Item(2, Slrow2).Value
        cmborigena.Text = DbTrasl.Item(6, Slrow2).Value
        cmbdestino.Text = DbTrasl.Item(7, Slrow2).Value
        DbTrasl.Rows.RemoveAt(Slrow2)
        Suma_trasladoPrepara()
        Suma_trasladoOK()
        cmdsaves.Enabled = True
        cmdcl.Enabled = True
        ' When the last row is removed, AutoprotecT(True) reverses the AutoprotecT(False) applied
        ' in btnagrega_Click.
        If DbTrasl.Rows.Count = 0 Then
            AutoprotecT(True)
            cmdsaves.Enabled = True
            cmdcl.Enabled = True
            tlkill2.Enabled = False
        End If
        ActivarBotones(False)
    End Sub

    Private Sub tlkill1_Click(sender As Object, e As EventArgs) Handles tlkill1.Click
        Dim mbr As Int16
        mbr = MsgBox("Codigo # " & DbTrasl.Item(0, Slrow2).Value & " - " & DbTrasl.Item(1, Slrow2).Value & vbCrLf & "¿Confirme que desea eliminar este Item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Traslados")
        If mbr = vbNo Then Exit Sub
        ' The serials are returned before RemoveAt, while Slrow2 still points at the row being
        ' deleted.
        If SerIn And Trim(CStr(DbTrasl.Item(11, Slrow2).Value)) <> Nothing Then DevolverSeriales(Trim(CStr(DbTrasl.Item(11, Slrow2).Value)), CStr(DbTrasl.Item(0, Slrow2).Value))
        DbTrasl.Rows.RemoveAt(Slrow2)
        Suma_trasladoPrepara()
        cmdsaves.Enabled = True
        If DbTrasl.Rows.Count = 0 Then
            AutoprotecT(True)
            ' Save is disabled once the list is empty, unlike the edit and remove-all handlers,
            ' which leave it enabled.
            cmdsaves.Enabled = False
            tlkill2.Enabled = False
        End If
        ActivarBotones(False)
    End Sub

    Private Sub tlseriales_Click(sender As Object, e As EventArgs) Handles tlseriales.Click
        If DbTrasl.Rows.Count = 0 Then Exit Sub

        ActivarBotones(False)
        Seriales.Text = "Editar Seriales - Traslados"
        Seriales.lblcuantoss.Text = DbTrasl.Item(2, Slrow2).Value
        Seriales.lblcode.Text = DbTrasl.Item(0, Slrow2).Value
        ' The row index is passed through lblwho so the serials dialog can refer back to the
        ' edited row.
        Seriales.lblwho.Text = Slrow2
        Seriales.Aserial(Trim(CStr(DbTrasl.Item(11, Slrow2).Value)))
        Seriales.ShowDialog()
    End Sub

    Private Sub tlkill2_Click(sender As Object, e As EventArgs) Handles tlkill2.Click
        If DbTrasl.Rows.Count = 0 Then Exit Sub
        Dim mbr As Int16
        mbr = MsgBox("¿Confirme que desea Remover todos los items del listado?", vbQuestion + vbYesNo, "Remover todos del listado")
        If mbr = vbNo Then Exit Sub
        If SerIn = True Then
            Dim ix As Integer
            ' Serials are returned row by row before the grid is cleared, because the clear loses
            ' column 11.
            For ix = 0 To DbTrasl.Rows.Count - 1
                If Trim(CStr(DbTrasl.Item(11, ix).Value)) <> Nothing Then DevolverSeriales(Trim(CStr(DbTrasl.Item(11, ix).Value)), CStr(DbTrasl.Item(0, ix).Value))
            Next
        End If
        DbTrasl.Rows.Clear()
        Suma_trasladoPrepara()
        Suma_trasladoOK()
        cmdsaves.Enabled = True
        cmdcl.Enabled = True
        If DbTrasl.Rows.Count = 0 Then
            AutoprotecT(True)
            cmdsaves.Enabled = True
            cmdcl.Enabled = True
            tlkill2.Enabled = False
        End If
        ActivarBotones(False)
    End Sub

    Private Sub cmborigena_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborigena.SelectedIndexChanged
        ' Only user-driven changes are handled; the text set in code during import skips this
        ' handler.
        If cmborigena.Focused = False Then Exit Sub
        Dedondeagarro()
        Checkfully()
    End Sub
    ''' <summary>
    ''' Copies into lblpexiste the stock label that matches the origin name. Any name not listed,
    ''' including local stock, falls back to lblexlocal.
    ''' </summary>
    Public Sub Dedondeagarro()
        If Val(txttip.Text) = 1 Then
            ' For composites the stock is shown as "~", which is not numeric, so btnagrega_Click
            ' leaves existe at 0.
            lblpexiste.Text = "~"
        Else
            If cmborigena.Text = "Deposito 1" Then
                lblpexiste.Text = lblex1.Text
            ElseIf cmborigena.Text = "Deposito 2" Then
                lblpexiste.Text = lblex2.Text
            ElseIf cmborigena.Text = "Deposito 3" Then
                lblpexiste.Text = lblex3.Text
            ElseIf cmborigena.Text = "Deposito 4" Then
                lblpexiste.Text = lblex4.Text
            ElseIf cmborigena.Text = "Deposito 5" Then
                lblpexiste.Text = lblex5.Text
            ElseIf cmborigena.Text = "Deposito 6" Then
                lblpexiste.Text = lblex6.Text
            ElseIf cmborigena.Text = "Deposito 7" Then
                lblpexiste.Text = lblex7.Text
            ElseIf cmborigena.Text = "Deposito 8" Then
                lblpexiste.Text = lblex8.Text
            ElseIf cmborigena.Text = "Deposito 9" Then
                lblpexiste.Text = lblex9.Text
            ElseIf cmborigena.Text = "Deposito 10" Then
                lblpexiste.Text = lblex10.Text
            Else : lblpexiste.Text = lblexlocal.Text
            End If
        End If
    End Sub
    Private Sub Txtcant_TextChanged(sender As Object, e As EventArgs) Handles Txtcant.TextChanged
        ' As with the origin combo, only typing by the user triggers Checkfully.
        If Txtcant.Focused = False Then Exit Sub
        Checkfully()
    End Sub

    Private Sub dbajuste_KeyUp(sender As Object, e As KeyEventArgs) Handles DbTrasl.KeyUp
        If DbTrasl.Rows.Count = 0 Then Exit Sub
        ' Slrow2 is the index read later by the edit, delete and serials handlers.
        Slrow2 = DbTrasl.CurrentRow.Index
        ActivarBotones(True)
    End Sub

    Private Sub dbajuste_MouseUp(sender As Object, e As MouseEventArgs) Handles DbTrasl.MouseUp
        If DbTrasl.Rows.Count = 0 Then Exit Sub
        ' The mouse path sets the same selection state as the key handler above.
        Slrow2 = DbTrasl.CurrentRow.Index
        ActivarBotones(True)
    End Sub

End Class
