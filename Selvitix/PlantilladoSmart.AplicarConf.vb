' Restores a saved layout onto the form's controls and lets the user move and resize the controls
' of three panels with the mouse. AplicarConfAllControles looks up each control by name in
' configuracionGuardada. On the Tb containers it copies check state, text or a number. On the
' header, item and final panels it also restores position, size and Tag. The Asignar methods
' connect every control of those panels to the three mouse handlers. The handlers share
' isDragging, isResizing, resizeDirection, the start points and the captured control: MouseDown
' sets them, MouseMove acts on them and MouseUp clears them.
Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    Private Function AplicarConfAllControles() As Boolean

        ' Ahora, cargamos los nuevos cambios para los headers
        For Each control As Control In TbHeaders.Controls
            If configuracionGuardada.ContainsKey(control.Name) Then
                Dim data As CheckBoxData = configuracionGuardada.Item(control.Name)
                If TypeOf control Is CheckBox Then
                    Dim cb As CheckBox = CType(control, CheckBox)

                    cb.Checked = data.statusCheck

                ElseIf TypeOf control Is TextBox Then

                    Dim txt As TextBox = CType(control, TextBox)
                    txt.Text = data.Texto

                ElseIf TypeOf control Is NumericUpDown Then

                    Dim num As NumericUpDown = CType(control, NumericUpDown)

                    ' Text that IsNumeric rejects, such as an empty string, sets the control to 0
                    ' instead of parsing.
                    If IsNumeric(data.Texto) Then
                        num.Value = Integer.Parse(data.Texto)
                    Else
                        num.Value = 0
                    End If

                End If
            End If
        Next


        ' On the design panels the saved entry also sets the layout. Location comes from
        ' LocationX/LocationY, the size from SizeWidth/SizeHeight, and Tag holds ItemStyle. This
        ' is what lets a layout that was dragged and resized earlier appear again exactly.
        For Each control As Control In PHeaders.Controls
            If configuracionGuardada.ContainsKey(control.Name) Then
                Dim data As CheckBoxData = configuracionGuardada.Item(control.Name)
                If TypeOf control Is CheckBox Then
                    Dim cb As CheckBox = CType(control, CheckBox)

                    cb.Checked = data.statusCheck
                    cb.Location = New Point(data.LocationX, data.LocationY)
                    cb.Width = data.SizeWidth
                    cb.Height = data.SizeHeight
                    cb.Tag = data.ItemStyle

                ElseIf TypeOf control Is Label Then

                    Dim lb As Label = CType(control, Label)

                    ' On a Label the saved statusCheck value is converted and shown as its text
                    ' instead of a check state.
                    lb.Text = CType(data.statusCheck, String)
                    lb.Location = New Point(data.LocationX, data.LocationY)
                    lb.Width = data.SizeWidth
                    lb.Height = data.SizeHeight
                    lb.Tag = data.ItemStyle

                End If
            End If
        Next


        For Each control As Control In TbItems.Controls
            If configuracionGuardada.ContainsKey(control.Name) Then
                Dim data As CheckBoxData = configuracionGuardada.Item(control.Name)
                If TypeOf control Is CheckBox Then
                    Dim cb As CheckBox = CType(control, CheckBox)

                    cb.Checked = data.statusCheck

                ElseIf TypeOf control Is TextBox Then

                    Dim txt As TextBox = CType(control, TextBox)
                    txt.Text = data.Texto

                ElseIf TypeOf control Is NumericUpDown Then

                    Dim num As NumericUpDown = CType(control, NumericUpDown)

                    If IsNumeric(data.Texto) Then
                        num.Value = Integer.Parse(data.Texto)
                    Else
                        num.Value = 0
                    End If

                End If
            End If
        Next


        For Each control As Control In PItems.Controls
            If configuracionGuardada.ContainsKey(control.Name) Then
                Dim data As CheckBoxData = configuracionGuardada.Item(control.Name)
                If TypeOf control Is CheckBox Then
                    Dim cb As CheckBox = CType(control, CheckBox)

                    cb.Checked = data.statusCheck
                    cb.Location = New Point(data.LocationX, data.LocationY)
                    cb.Width = data.SizeWidth
                    cb.Height = data.SizeHeight
                    cb.Tag = data.ItemStyle

                ElseIf TypeOf control Is Label Then

                    Dim lb As Label = CType(control, Label)

                    lb.Text = CType(data.statusCheck, String)
                    lb.Location = New Point(data.LocationX, data.LocationY)
                    lb.Width = data.SizeWidth
                    lb.Height = data.SizeHeight
                    lb.Tag = data.ItemStyle

                End If
            End If
        Next


        For Each control As Control In TbFinals.Controls
            If configuracionGuardada.ContainsKey(control.Name) Then
                Dim data As CheckBoxData = configuracionGuardada.Item(control.Name)
                If TypeOf control Is CheckBox Then
                    Dim cb As CheckBox = CType(control, CheckBox)

                    cb.Checked = data.statusCheck

                ElseIf TypeOf control Is TextBox Then

                    Dim txt As TextBox = CType(control, TextBox)
                    txt.Text = data.Texto

                ElseIf TypeOf control Is NumericUpDown Then

                    Dim num As NumericUpDown = CType(control, NumericUpDown)

                    If IsNumeric(data.Texto) Then
                        num.Value = Integer.Parse(data.Texto)
                    Else
                        num.Value = 0
                    End If

                End If
            End If
        Next

        For Each control As Control In Pfinal.Controls
            If configuracionGuardada.ContainsKey(control.Name) Then
                Dim data As CheckBoxData = configuracionGuardada.Item(control.Name)
                If TypeOf control Is CheckBox Then
                    Dim cb As CheckBox = CType(control, CheckBox)

                    cb.Checked = data.statusCheck
                    cb.Location = New Point(data.LocationX, data.LocationY)
                    cb.Width = data.SizeWidth
                    cb.Height = data.SizeHeight
                    cb.Tag = data.ItemStyle

                ElseIf TypeOf control Is Label Then

                    Dim lb As Label = CType(control, Label)

                    lb.Text = CType(data.statusCheck, String)
                    lb.Location = New Point(data.LocationX, data.LocationY)
                    lb.Width = data.SizeWidth
                    lb.Height = data.SizeHeight
                    lb.Tag = data.ItemStyle

                End If
            End If
        Next

        ' This runs after the loops, so chkGarantItem's caption always comes from GarantiaCampo.
        ' The loops never set a CheckBox's text.
        chkGarantItem.Text = GarantiaCampo.ToString

        ' Called only once every container has received its saved values.
        ProcesosInternos()

    End Function

    Private Sub Cb_MouseDown(sender As Object, e As MouseEventArgs)

        ' Other buttons do nothing. The hit zone is 5 pixels inside each edge, tested in the order
        ' left, right, top, bottom. A corner press therefore counts as a horizontal resize. For a
        ' 100x20 control, a press at (3,2) is "Left", a press at (97,18) is "Right", and a press
        ' at (50,10) starts a drag.
        If e.Button = MouseButtons.Left Then
            ' Obtener los bordes del control que se está arrastrando
            Dim objeto As Control = CType(sender, Control)

            ' Detectar si estamos cerca de un borde para redimensionar
            If e.X <= 5 Then
                ' Redimensionar a la izquierda
                isResizing = True
                resizeDirection = "Left"
            ElseIf e.X >= objeto.Width - 5 Then
                ' Redimensionar a la derecha
                isResizing = True
                resizeDirection = "Right"
            ElseIf e.Y <= 5 Then
                ' Redimensionar hacia arriba
                isResizing = True
                resizeDirection = "Top"
            ElseIf e.Y >= objeto.Height - 5 Then
                ' Redimensionar hacia abajo
                isResizing = True
                resizeDirection = "Bottom"
            Else
                ' Mover el objeto (sin cambiar el tamaño)
                isDragging = True
                ' e.Location is relative to the pressed control, so this is the grab point inside
                ' it, not a form position.
                lastLocation = e.Location
                draggedObject = objeto ' Captura el objeto que se está arrastrando
                draggedObject.BringToFront() ' Asegura que el objeto pase al frente
            End If

            If isResizing Then
                ' The start point is also in the control's coordinates and is set on each press.
                ' Right and bottom resizes then move it along with the cursor.
                resizeStartPoint = e.Location
                resizedObject = objeto ' Captura el objeto que se está redimensionando
                resizedObject.BringToFront() ' Asegura que el objeto pase al frente
            End If

        End If

    End Sub

    Private Sub Cb_MouseMove(sender As Object, e As MouseEventArgs)

        Try

            If isDragging AndAlso draggedObject IsNot Nothing Then

                ' The delta works without updating lastLocation because e is in the control's own
                ' coordinates. Grabbed at (10,8) with the cursor now at (14,8), Left grows by 4,
                ' and the control then sits under the cursor at (10,8) again.
                If draggedObject.Name = "chkInicioItems" Then
                    ' Solo se mueve en Y y mantiene la X como estaba
                    draggedObject.Top += e.Y - lastLocation.Y
                ElseIf draggedObject.Name = "chkCantidadItem" _
                    Or draggedObject.Name = "chkCodigoItem" _
                    Or draggedObject.Name = "chkDescribeItem" _
                    Or draggedObject.Name = "chkGarantItem" _
                    Or draggedObject.Name = "chkPriceUnitItem" _
                    Or draggedObject.Name = "chkSubTotalItem" _
                    Or draggedObject.Name = "chkTaxItem" _
                    Or draggedObject.Name = "chkDescPriceAjustItem" Then
                    ' Solo se mueve en X y mantiene la Y como estaba
                    draggedObject.Left += e.X - lastLocation.X
                Else
                    ' Mover el objeto libremente en ambos ejes
                    draggedObject.Left += e.X - lastLocation.X
                    draggedObject.Top += e.Y - lastLocation.Y
                End If

                ' Actualizar las coordenadas en el label lblCoordenadas
                lblCoordenadas.Text = $"X: {draggedObject.Left + 25}, Y: {draggedObject.Top + 25}"
                lblNameObjeto.Text = $"{draggedObject.Text} ({draggedObject.Name})"

            ElseIf isResizing AndAlso resizedObject IsNot Nothing Then

                ' Redimensionar el control
                Dim deltaX As Integer = e.X - resizeStartPoint.X
                Dim deltaY As Integer = e.Y - resizeStartPoint.Y

                Select Case resizeDirection

                    Case "Left"

                        ' Redimensionar desde la izquierda
                        If resizedObject.Width - deltaX > 10 Then
                            resizedObject.Width -= deltaX ' Reducir el ancho
                            resizedObject.Left += deltaX ' Mover el control
                        Else
                            resizedObject.Width = 10 ' Evitar un ancho negativo
                        End If


                    Case "Top"

                        ' Redimensionar desde la parte superior
                        Dim isException As Boolean = False
                        ' The same eight row controls are excluded here, so their height cannot be
                        ' changed from the top edge. Their Top therefore never leaves the row.
                        If resizedObject.Name = "chkCantidadItem" _
                            Or resizedObject.Name = "chkCodigoItem" _
                            Or resizedObject.Name = "chkDescribeItem" _
                            Or resizedObject.Name = "chkGarantItem" _
                            Or resizedObject.Name = "chkPriceUnitItem" _
                            Or resizedObject.Name = "chkSubTotalItem" _
                            Or resizedObject.Name = "chkTaxItem" _
                            Or resizedObject.Name = "chkDescPriceAjustItem" Then
                            ' No hacer nada con Top, ya que estos elementos están en la misma fila
                            isException = True
                        End If

                        If Not isException Then

                            ' This mirrors the left case: Height shrinks while Top moves down,
                            ' keeping the bottom edge fixed. The minimum height is 10.
                            If resizedObject.Height - deltaY > 10 Then
                                resizedObject.Height -= deltaY ' Reducir la altura
                                resizedObject.Top += deltaY ' Mover el control
                            Else
                                resizedObject.Height = 10 ' Evitar una altura negativa
                            End If

                        End If


                    Case "Right"

                        ' Redimensionar desde la derecha
                        If resizedObject.Width + deltaX > 10 Then
                            resizedObject.Width += deltaX ' Aumentar el ancho
                        Else
                            resizedObject.Width = 10 ' Evitar un ancho negativo
                        End If
                        ' Resetting the start point to the cursor makes the next move add only the
                        ' new distance, not the total again.
                        resizeStartPoint = New Point(e.X, resizeStartPoint.Y)

                    Case "Bottom"

                        ' Redimensionar desde la parte inferior
                        If resizedObject.Height + deltaY > 10 Then
                            resizedObject.Height += deltaY ' Aumentar la altura
                        Else
                            resizedObject.Height = 10 ' Evitar una altura negativa
                        End If
                        ' As with the right edge, the start Y follows the cursor so the growth is
                        ' not counted twice.
                        resizeStartPoint = New Point(resizeStartPoint.X, e.Y)

                End Select

            End If

            ' Cambiar el cursor para indicar si el mouse está cerca de un borde

            Dim cb As Control = CType(sender, Control)

            ' The cursor is updated on every move, even when nothing is being dragged. Only the
            ' left and top zones show a resize cursor. The right and bottom zones still resize on
            ' press but show the hand cursor.
            If e.X <= 5 Then

                cb.Cursor = Cursors.SizeWE ' Cursor de redimensionamiento horizontal

            ElseIf e.Y <= 5 Then

                cb.Cursor = Cursors.SizeNS ' Cursor de redimensionamiento vertical

            Else

                cb.Cursor = Cursors.Hand ' Cursor normal

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Cb_MouseUp(sender As Object, e As MouseEventArgs)
        ' Soltar el objeto (terminar movimiento o redimensionamiento)
        isDragging = False
        draggedObject = Nothing

        'Detener el redimensionamiento
        isResizing = False
        resizedObject = Nothing
    End Sub

    ''' <summary>
    ''' Only the direct children of PHeaders become draggable. The TbHeaders controls get no mouse
    ''' handlers.
    ''' </summary>
    Private Sub AsignarHandlersObjetosPanelHeaders()

        For Each control As Control In PHeaders.Controls

            AssignDragEvents(control)

        Next

    End Sub

    ''' <summary>
    ''' This does the same for the item panel, PItems.
    ''' </summary>
    Private Sub AsignarHandlersObjetosItems()

        For Each control As Control In PItems.Controls

            AssignDragEvents(control)

        Next

    End Sub

    ''' <summary>
    ''' This does the same for the final panel, Pfinal.
    ''' </summary>
    Private Sub AsignarHandlersObjetosFinal()

        For Each control As Control In Pfinal.Controls

            AssignDragEvents(control)

        Next

    End Sub

    Private Sub AssignDragEvents(control As Control)
        ' Asigna los eventos a un control individual
        AddHandler control.MouseDown, AddressOf Cb_MouseDown
        AddHandler control.MouseMove, AddressOf Cb_MouseMove
        AddHandler control.MouseUp, AddressOf Cb_MouseUp

    End Sub

End Class
