' Lets the user choose which product fields an inventory listing shows and in what order, then
' turns that choice into grid columns. Fields move between the available list (listinicia) and the
' chosen list (listresult) through Button1, Button2, a double-click, or a saved selection passed
' to loadSeleccionar. Every move goes through IChecklist, which turns the cost, price and stock
' option combos on or off and rebuilds the sort and filter combos from listresult. cmdMover
' reorders the chosen fields. PrepaleGrid then reads listresult and those combos to build db1's
' columns. Fields are matched as plain strings, so the captions added in CargarCampos must equal
' the literals tested in IChecklist and PrepaleGrid.
Partial Public Class Expinvent
    Inherits System.Windows.Forms.Form

    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label16 As Label
    ''' <summary>
    ''' Enabled at load only when PvpEnOtraMOneda is True; after that, IChecklist enables it while
    ''' "Precios de Ventas" is chosen and disables it when that field is removed.
    ''' </summary>
    Friend WithEvents cmbmoneda As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents cmbtipoeixte As ComboBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RestaurarPlamtillaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem

    Private Sub Expinvent_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The value derived from TLNUEVO's text is passed to Local_Cierra before the form is
        ' disposed, so that text must still be readable at this point.
        Local_Cierra(NlistOpcionesINT(TLNUEVO.Text))
        Me.Dispose()
    End Sub

    Private Sub expinvent_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Gives both labels the shared MyColorDordaBex background; the other controls keep their
        ' designer settings.
        Label9.BackColor = MyColorDordaBex
        lblresultado.BackColor = MyColorDordaBex
        ' There is no Else, so cmbmoneda stays in whatever enabled state the designer gave it when
        ' PvpEnOtraMOneda is False.
        If PvpEnOtraMOneda = True Then
            cmbmoneda.Enabled = True
        End If

    End Sub

    Private Sub expinvent_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to the toolbar, so no list or combo starts with keyboard focus.
        ToolStrip1.Focus()
    End Sub


    Private Sub CargarCampos()

        ' Resets the available list to the full field catalog; listresult is not touched, so
        ' callers that also want the chosen list empty must clear it themselves.
        listinicia.Items.Clear()

        ' These captions are the keys IChecklist and PrepaleGrid compare against, and
        ' loadSeleccionar matches saved names against them, so renaming one here breaks those
        ' matches.
        listinicia.Items.Add("Código")
        listinicia.Items.Add("Referéncia")
        listinicia.Items.Add("Descripción")
        listinicia.Items.Add("Departamento")
        listinicia.Items.Add("Sub-Departamento")
        listinicia.Items.Add("Marca")
        listinicia.Items.Add("Proveedor")
        listinicia.Items.Add("Clasificación")
        listinicia.Items.Add("Garantía")
        listinicia.Items.Add("Extras")
        listinicia.Items.Add("Impuesto")
        listinicia.Items.Add("Tipo de Producto")
        listinicia.Items.Add("Unidad de Medida")
        listinicia.Items.Add("Tipo de Empaque")
        listinicia.Items.Add("Cantidad por Empaque")
        listinicia.Items.Add("Observaciones")
        listinicia.Items.Add("Precio de Costo")
        listinicia.Items.Add("Precios de Ventas")

        listinicia.Items.Add("Existencia")
        listinicia.Items.Add("Costo de Existencia")
        listinicia.Items.Add("Costo de Existencia Pond")
        listinicia.Items.Add("Moneda")
        listinicia.Items.Add("Ext.Agotada")

        ' Dropping db1's columns here forces PrepaleGrid to rebuild them from the new field list.
        db1.Columns.Clear()

    End Sub


    Private Sub loadSeleccionar(midata() As String)
        ' An empty array has an upper bound of -1 and returns here without moving anything.
        If UBound(midata) < 0 Then Exit Sub

        Dim i As Integer

        ' Saved names are processed in array order, so listresult ends up in the same order as
        ' midata. A name with no match in listinicia is silently skipped; for example, a name
        ' already moved earlier is skipped because it is no longer in listinicia.
        For i = 0 To UBound(midata)
            Dim ii As Integer
            For ii = 0 To listinicia.Items.Count - 1
                If listinicia.Items(ii) = midata(i) Then
                    listresult.Items.Add(listinicia.Items(ii))
                    ' IChecklist runs after the Add, so the sort and filter combos it rebuilds
                    ' already include this field.
                    IChecklist(listinicia.Items(ii), 0)
                    listinicia.Items.RemoveAt(ii)
                    ' Leaving the inner loop right after RemoveAt matters, because the loop bound
                    ' was fixed before the list shrank and later indexes would be out of range.
                    Exit For
                End If
            Next

        Next
    End Sub

    Private Sub PrepaleGrid()
        ' The label shows "Sin Resultados" until rows are loaded elsewhere. Both columns and rows
        ' are cleared so the grid always mirrors the current listresult.
        lblinformar.Text = "Sin Resultados"
        db1.Columns.Clear()
        db1.Rows.Clear()

        Dim i As Integer
        ' Each chosen field adds one or more columns, and the loop index is passed as the column
        ' name with the header text as the caption. For example, Código plus "Precios de Ventas"
        ' set to "Solo Precio 1 y 2" plus "Existencia" set to "Todas Por Ubicacion" gives 1 + 2 +
        ' 13 = 16 columns.
        For i = 0 To listresult.Items.Count - 1
            If listresult.Items(i) = "Precio de Costo" Then
                If cmbcosto.Text = "Costo de Factura" Then
                    db1.Columns.Add(i, "Costo de Factura")
                ElseIf cmbcosto.Text = "Todos los Costos" Then
                    db1.Columns.Add(i, "Costo de Factura")
                    db1.Columns.Add(i, "Costo Full")
                Else
                    db1.Columns.Add(i, "Costo Full")
                End If
            ElseIf cmbcosto.Text = "Costo de Existencia" Then
                db1.Columns.Add(i, "Costo de Existencia")
            ElseIf listresult.Items(i) = "Precios de Ventas" Then
                If cmbventa.Text = "Precio 1" Then
                    db1.Columns.Add(i, "Precio 1")
                ElseIf cmbventa.Text = "Precio 2" Then
                    db1.Columns.Add(i, "Precio 2")
                ElseIf cmbventa.Text = "Precio 3" Then
                    db1.Columns.Add(i, "Precio 3")
                ElseIf cmbventa.Text = "Precio 4" Then
                    db1.Columns.Add(i, "Precio 4")
                ElseIf cmbventa.Text = "Precio Empaque" Then
                    db1.Columns.Add(i, "Precio Empaque")
                ElseIf cmbventa.Text = "Todas los Precios" Then
                    db1.Columns.Add(i, "Precio 1")
                    db1.Columns.Add(i, "Precio 2")
                    db1.Columns.Add(i, "Precio 3")
                    db1.Columns.Add(i, "Precio 4")
                    db1.Columns.Add(i, "Precio Empaque")
                ElseIf cmbventa.Text = "Solo Precio 1 y 2" Then
                    db1.Columns.Add(i, "Precio 1")
                    db1.Columns.Add(i, "Precio 2")
                ElseIf cmbventa.Text = "Solo Precio 2 y 3" Then
                    db1.Columns.Add(i, "Precio 2")
                    db1.Columns.Add(i, "Precio 3")
                Else
                    db1.Columns.Add(i, "Precio 1")
                End If
            ElseIf listresult.Items(i) = "Existencia" Then
                If cmbexist.Text = "Todas Sumadas" Then
                    db1.Columns.Add(i, "Total Existe")
                ElseIf cmbexist.Text = "Todas Por Ubicacion" Then
                    db1.Columns.Add(i, "Existencia Local")
                    db1.Columns.Add(i, "Deposito 1")
                    db1.Columns.Add(i, "Deposito 2")
                    db1.Columns.Add(i, "Deposito 3")
                    db1.Columns.Add(i, "Deposito 4")
                    db1.Columns.Add(i, "Deposito 5")
                    db1.Columns.Add(i, "Deposito 6")
                    db1.Columns.Add(i, "Deposito 7")
                    db1.Columns.Add(i, "Deposito 8")
                    db1.Columns.Add(i, "Deposito 9")
                    db1.Columns.Add(i, "Deposito 10")
                    db1.Columns.Add(i, "Comprometido")
                    db1.Columns.Add(i, "Apartado")
                ElseIf cmbexist.Text = "Existencia Local" Then
                    db1.Columns.Add(i, "Existencia Local")
                ElseIf cmbexist.Text = "Deposito 1" Then
                    db1.Columns.Add(i, "Deposito 1")
                ElseIf cmbexist.Text = "Deposito 2" Then
                    db1.Columns.Add(i, "Deposito 2")
                ElseIf cmbexist.Text = "Deposito 3" Then
                    db1.Columns.Add(i, "Deposito 3")
                ElseIf cmbexist.Text = "Deposito 4" Then
                    db1.Columns.Add(i, "Deposito 4")
                ElseIf cmbexist.Text = "Deposito 5" Then
                    db1.Columns.Add(i, "Deposito 5")
                ElseIf cmbexist.Text = "Deposito 6" Then
                    db1.Columns.Add(i, "Deposito 6")
                ElseIf cmbexist.Text = "Deposito 7" Then
                    db1.Columns.Add(i, "Deposito 7")
                ElseIf cmbexist.Text = "Deposito 8" Then
                    db1.Columns.Add(i, "Deposito 8")
                ElseIf cmbexist.Text = "Deposito 9" Then
                    db1.Columns.Add(i, "Deposito 9")
                ElseIf cmbexist.Text = "Deposito 10" Then
                    db1.Columns.Add(i, "Deposito 10")
                ElseIf cmbexist.Text = "Comprometido" Then
                    db1.Columns.Add(i, "Comprometido")
                ElseIf cmbexist.Text = "Apartado" Then
                    db1.Columns.Add(i, "Apartado")
                ElseIf cmbexist.Text = "En Producción" Then
                    db1.Columns.Add(i, "En Producción")
                Else
                    db1.Columns.Add(i, "Total Existe")
                End If
            ElseIf listresult.Items(i) = "Ext.Agotada" Then
                db1.Columns.Add(i, "Ext.Agotada")
            Else
                ' Fields with no options use their own caption as the header.
                db1.Columns.Add(i, listresult.Items(i))
            End If


        Next
    End Sub

    Private Sub List_Existencias()

        ' Clearing first lets IChecklist call this each time "Existencia" is added without
        ' duplicating entries. The texts must match the branches in PrepaleGrid.
        cmbexist.Items.Clear()
        cmbexist.Items.Add("Todas Sumadas")
        cmbexist.Items.Add("Todas Por Ubicacion")
        cmbexist.Items.Add("Existencia Local")
        cmbexist.Items.Add("Deposito 1")
        cmbexist.Items.Add("Deposito 2")
        cmbexist.Items.Add("Deposito 3")
        cmbexist.Items.Add("Deposito 4")
        cmbexist.Items.Add("Deposito 5")
        cmbexist.Items.Add("Deposito 6")
        cmbexist.Items.Add("Deposito 7")
        cmbexist.Items.Add("Deposito 8")
        cmbexist.Items.Add("Deposito 9")
        cmbexist.Items.Add("Deposito 10")
        cmbexist.Items.Add("Comprometido")
        cmbexist.Items.Add("Apartado")
        cmbexist.Items.Add("En Producción")

    End Sub

    Private Sub List_TipoExistencias()

        cmbtipoeixte.Items.Clear()
        cmbtipoeixte.Items.Add("Todo")
        cmbtipoeixte.Items.Add("Solo Agotado")
        cmbtipoeixte.Items.Add("Solo Disponible")
        cmbtipoeixte.Items.Add("Solo Apartado")
        cmbtipoeixte.Items.Add("Solo Comprometido")
        cmbtipoeixte.Items.Add("Solo Producción")

    End Sub

    Private Sub List_Costo()

        cmbcosto.Items.Clear()
        ' With "Ninguna" selected, PrepaleGrid still adds a "Costo Full" column through its Else
        ' branch.
        cmbcosto.Items.Add("Ninguna")
        cmbcosto.Items.Add("Costo Full")
        cmbcosto.Items.Add("Costo de Factura")

    End Sub

    Private Sub List_ventas()

        cmbventa.Items.Clear()
        cmbventa.Items.Add("Ninguna")
        cmbventa.Items.Add("Precio 1")
        cmbventa.Items.Add("Precio 2")
        cmbventa.Items.Add("Precio 3")
        cmbventa.Items.Add("Precio 4")
        cmbventa.Items.Add("Precio Empaque")
        cmbventa.Items.Add("Todas los Precios")
        cmbventa.Items.Add("Solo Precio 1 y 2")
        cmbventa.Items.Add("Solo Precio 2 y 3")

    End Sub

    Private Sub List_Monedas()
        ' cmbmoneda is not cleared here, so its contents depend on what Dev_Moneda_ListAdd does.
        ' "Moneda del Producto" is appended after the helper's entries.
        Dev_Moneda_ListAdd(cmbmoneda)
        cmbmoneda.Items.Add("Moneda del Producto")

        ' The combo starts on the current value of Mone.
        cmbmoneda.Text = Mone.ToString

    End Sub

    ''' <summary>
    ''' A lival of 0 means valorR was just added to listresult; any other value means it was
    ''' removed. Only three fields have option combos, and choosing such a field resets its combo to
    ''' a default (cost "Costo Full", price "Precio 1", stock "Todas Sumadas").
    ''' </summary>
    Private Sub IChecklist(ByVal valorR As String, lival As Int16)
        Select Case valorR
            Case "Precio de Costo"
                If lival = 0 Then
                    List_Costo()
                    cmbcosto.Text = "Costo Full"
                    cmbcosto.Enabled = True
                Else
                    cmbcosto.Enabled = False
                End If
            Case "Precios de Ventas"

                If lival = 0 Then
                    List_ventas()
                    List_Monedas()
                    cmbventa.Text = "Precio 1"
                    cmbventa.Enabled = True
                    cmbmoneda.Enabled = True
                Else
                    cmbventa.Enabled = False
                    cmbmoneda.Enabled = False
                End If
            Case "Existencia"
                If lival = 0 Then
                    List_Existencias()
                    List_TipoExistencias()
                    cmbexist.Text = "Todas Sumadas"
                    cmbexist.Enabled = True
                    cmbtipoeixte.Enabled = True
                    cmbtipoeixte.Text = "Todo"
                Else

                    cmbexist.Enabled = False
                    cmbtipoeixte.Enabled = False
                    cmbtipoeixte.Text = "Todo"
                End If

        End Select
        Dim i As Integer
        ' This rebuild runs for every field, with or without options, so callers must update
        ' listresult before calling.
        cmborden.Items.Clear()
        cmbcampofiltra.Items.Clear()
        cmbcampofiltra.Items.Add("No Filtrar")
        ' "No Filtrar" is always the first entry and the default, so the filter combo never ends
        ' up empty.
        cmbcampofiltra.Text = "No Filtrar"

        For i = 0 To listresult.Items.Count - 1
            cmborden.Items.Add("Por " & listresult.Items(i))
            cmbcampofiltra.Items.Add(listresult.Items(i))
        Next
        ' cmborden is enabled once listresult has a field, but nothing here disables it again when
        ' listresult becomes empty.
        If cmborden.Items.Count > 0 Then
            cmborden.Enabled = True
        End If

        ' Because "No Filtrar" is always present, this test always passes and the filter combo is
        ' always enabled.
        If cmbcampofiltra.Items.Count > 0 Then
            cmbcampofiltra.Enabled = True
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The field goes into listresult and through IChecklist before it leaves listinicia, so
        ' the rebuilt sort and filter combos already include it.
        Dim stRelaciones As String = listinicia.SelectedItem
        listresult.Items.Add(stRelaciones)
        IChecklist(stRelaciones, 0)

        listinicia.Items.RemoveAt(listinicia.SelectedIndex)
        ' The button is disabled after every move, so the next move needs a new selection to
        ' re-enable it.
        Button1.Enabled = False
    End Sub

    Private Sub listinicia_DoubleClick(sender As System.Object, e As System.EventArgs) Handles listinicia.DoubleClick
        If listinicia.Items.Count = 0 Then Exit Sub
        ' The Count guard stops a double-click on an empty list from running Button1's move.
        Button1.PerformClick()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listinicia.SelectedIndexChanged
        If listinicia.Items.Count = 0 Then Exit Sub
        Button1.Enabled = True
    End Sub

    Private Sub cmdMover(Index As Integer)
        ' Index 0 moves the selected field up one place and 1 moves it down; with no selection,
        ' the first field is used.
        Dim myTXT As String, Nitem As Long
        Nitem = listresult.Items.Count - 1
        If Nitem < 0 Then Exit Sub


        Nitem = listresult.SelectedIndex
        ' With no selection, moving up stops at once, and moving down swaps the first two fields.
        If Nitem < 0 Then Nitem = 0
        Select Case Index
            Case 0 'SUBIR
                If Nitem = 0 Then
                    Exit Sub
                Else
                    ' Example: with A, B, C and B selected, moving up gives B, A, C and selects B
                    ' at index 0. The swap goes through myTXT because the first assignment
                    ' overwrites the item.
                    myTXT = listresult.Items(Nitem)

                    listresult.Items(Nitem) = listresult.Items(Nitem - 1)
                    listresult.Items(Nitem - 1) = myTXT

                    ' Reselecting the moved item keeps it selected, so repeated clicks keep moving
                    ' the same field.
                    listresult.SelectedItem = listresult.Items(Nitem - 1)
                End If
            Case 1 'Bajar
                ' The last field cannot move further down, so nothing changes.
                If Nitem = listresult.Items.Count - 1 Then
                    Exit Sub
                Else
                    myTXT = listresult.Items(Nitem)

                    listresult.Items(Nitem) = listresult.Items(Nitem + 1)
                    listresult.Items(Nitem + 1) = myTXT
                    listresult.SelectedItem = listresult.Items(Nitem + 1)
                End If
        End Select

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim stRelaciones As String = listresult.SelectedItem
        ' The removed field is appended at the end of listinicia, not returned to its catalog
        ' position.
        listinicia.Items.Add(stRelaciones)
        ' The rebuild runs after RemoveAt, once the field is out of listresult.
        listresult.Items.RemoveAt(listresult.SelectedIndex)
        IChecklist(stRelaciones, 1)

        ' Like Button1, this stays disabled until listresult's selection changes again.
        Button2.Enabled = False
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listresult.SelectedIndexChanged
        If listresult.Items.Count = 0 Then Exit Sub
        Button2.Enabled = True
        ' A new selection in listresult enables remove, move up and move down together. The
        ' buttons are not disabled again here when the list empties.
        Button5.Enabled = True
        Button6.Enabled = True
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Button5 is the move-up action.
        cmdMover(0)
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Button6 is the move-down action.
        cmdMover(1)
    End Sub


End Class
