' Runs one bulk edit over the rows loaded in the dbchargue grid, chosen by the caption currently
' shown in lblqueencontre, after checking the value typed in txtfilt1 (and txtfilt2 for
' replacements). Each branch validates its input, calls one helper that returns how many changes
' it prepared, and shows either that count or a no-change notice. The shared ok flag then sets
' lblresultado and, on success, disables tlcheck and enables tlapplic. This check step must
' therefore succeed before applying is offered, and it cannot be repeated until tlcheck is enabled
' again.
Imports MySql.Data.MySqlClient
Imports TfhkaNET
Imports System.Data.OleDb

Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to tlcheck.Click despite its name. Every branch compares lblqueencontre.Text as a
    ''' whole string, so the caption must match these literals character for character, for example
    ''' "Quitar Decimeles PVP". A caption that matches no branch runs nothing and ends as "Fail".
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tlcheck.Click
        ' ok stays False unless a helper reports at least one change. Input errors exit before ok
        ' is read, so lblresultado is updated only when a helper ran or when no caption matched.
        Dim ok As Boolean = False
        ' With an empty grid the handler returns at once, leaving lblresultado and both buttons
        ' exactly as they were.
        If dbchargue.RowCount = 0 Then Exit Sub
        If lblqueencontre.Text = "Reemplazar" Then
            ' Single and double quotes are stripped from the replacement text before the emptiness
            ' test, and the result is written back to the box so the user sees it. A value made
            ' only of ' and " characters becomes "" and is rejected below. Only txtfilt2 is
            ' cleaned here; txtfilt1 is passed as typed.
            txtfilt2.Text = Replace(Replace(txtfilt2.Text, "'", ""), Chr(34), "")
            ' The search word is checked first, so when both boxes are empty only the search-word
            ' message appears and the replacement check is never reached.
            If txtfilt1.Text = "" Then
                MsgBox("¡Debe definir la palabra a buscar!", vbExclamation, "Falta la palabra a Buscar")
                Exit Sub
            End If
            ' This test runs on the already stripped text, so it also catches input that contained
            ' nothing but quote characters.
            If txtfilt2.Text = "" Then
                MsgBox("¡Debe definir la palabra a reemplazar!", vbExclamation, "Falta la palabra a Reemplazar")
                Exit Sub
            End If
            ' Reemplazalos receives the search and replacement strings and returns a count. Any
            ' count above zero is treated as success.
            Dim reps = Reemplazalos(txtfilt1.Text, txtfilt2.Text)
            ' This "count above zero means success" rule is repeated in every branch. A helper
            ' that returns zero, or a negative number, always leads to the failure path.
            If reps > 0 Then
                ok = True
                MsgBox("¡Se realizaron  (" & reps & ") reemplazos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                ' A zero count reports the search word as not found and leaves ok False, so the
                ' result label becomes "Fail".
                MsgBox("¡No se encontró la palabra (" & txtfilt1.Text & ")!", vbExclamation, "¡No se encontraron coincidencias!")
            End If
        ElseIf lblqueencontre.Text = "Descuento PP" Then
            ' IsNumeric runs before each CDbl, so non-numeric text never reaches the conversion.
            ' The accepted range is 0 to 99 inclusive: 99 passes, 99.5 fails the upper check and
            ' -1 fails the lower one. Both functions follow the current culture, so the decimal
            ' separator depends on regional settings.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) > 99 Then
                MsgBox("¡El porcentaje no puede ser mayor a 99 %!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Descuentalos gets the percentage already converted to Double. The price helpers
            ' further down instead receive the raw text.
            Dim reps = Descuentalos(CDbl(txtfilt1.Text))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se realizaron  (" & reps & ") Descuentos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                ' A zero result, including one from a valid 0 %, shows the no-change notice and
                ' sets "Fail".
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Comisiones PP" Then
            ' Commission uses the same 0 to 99 inclusive rule as the discount branch; only the
            ' first message wording differs.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de Comisión (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) > 99 Then
                MsgBox("¡El porcentaje no puede ser mayor a 99 %!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Comisionalos also takes a Double. Zero passes validation, so success still rests
            ' only on the count this call returns.
            Dim reps = Comisionalos(CDbl(txtfilt1.Text))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se asignaron  (" & reps & ") Comisiones!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Impuestos I1" Then
            ' The tax branches read neither text box. Each passes DevTaxNameSTR with a fixed
            ' index: I1 uses 1, I2 uses 2, I3 uses 3, EX uses 0 and PP uses 5. No branch here uses
            ' index 4.
            Dim reps = Impuestalos(DevTaxNameSTR(1))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se asignaron  (" & reps & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Impuestos I2" Then
            ' Same flow as I1, with index 2.
            Dim reps = Impuestalos(DevTaxNameSTR(2))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se asignaron  (" & reps & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Impuestos I3" Then
            ' Same flow as I1, with index 3.
            Dim reps = Impuestalos(DevTaxNameSTR(3))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se asignaron  (" & reps & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Impuestos EX" Then
            ' EX maps to index 0, so the index order does not follow the order of these branches.
            Dim reps = Impuestalos(DevTaxNameSTR(0))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se asignaron  (" & reps & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Impuestos PP" Then
            ' PP maps to index 5, skipping 4.
            Dim reps = Impuestalos(DevTaxNameSTR(5))
            If reps > 0 Then
                ok = True
                MsgBox("¡Se asignaron  (" & reps & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
            '**************************************************************************
        ElseIf lblqueencontre.Text = "Aumentar % Todos PVP" Then
            ' The increase branches check only for a negative value and set no upper limit. For
            ' example, 150 passes and is handed on as the text "150".
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' CambiarPrecios takes the percentage as text, a column selector and a direction. All
            ' increase, decrease and set branches share the selector: 0 for all sale prices, 1 for
            ' invoice cost, and 2 to 5 for prices 1 to 4. The third argument is 1 to increase and
            ' 0 to decrease; for example, "Disminuir % Precio 2" calls it with (text, 3, 0).
            Dim reps = CambiarPrecios(txtfilt1.Text, 0, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se AUMENTARON  (" & reps & ") Precios de Venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Aumentar % Costo Factura" Then
            ' Same validation as the other increase branches: numeric and not negative.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Selector 1 targets invoice cost. It is the only increase branch that changes a cost
            ' rather than a sale price.
            Dim reps = CambiarPrecios(txtfilt1.Text, 1, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se AUMENTARON  (" & reps & ") Precios de Costo Factura!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 1" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 1 maps to selector 2, and each later price adds one, up to price 4 at selector
            ' 5.
            Dim reps = CambiarPrecios(txtfilt1.Text, 2, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se AUMENTARON  (" & reps & ") Precios de Venta 1!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            Dim reps = CambiarPrecios(txtfilt1.Text, 3, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se AUMENTARON  (" & reps & ") Precios de Venta 2!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 3 uses selector 4, one above its number because 0 and 1 are taken by all
            ' prices and cost.
            Dim reps = CambiarPrecios(txtfilt1.Text, 4, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se AUMENTARON  (" & reps & ") Precios de Venta 3!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 4 at selector 5 is the highest selector any branch uses.
            Dim reps = CambiarPrecios(txtfilt1.Text, 5, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se AUMENTARON  (" & reps & ") Precios de Venta 4!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
            '**************************************************************************
        ElseIf lblqueencontre.Text = "Disminuir % Todos PVP" Then
            ' The decrease branches mirror the increase ones with the same validation. Negatives
            ' are rejected, but values of 100 or more are still accepted by this handler.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Selector meanings are the same as in the increase block; only the third argument
            ' changes to 0.
            Dim reps = CambiarPrecios(txtfilt1.Text, 0, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se DISMINUYERON  (" & reps & ") Precios de Venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Disminuir % Costo Factura" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Decrease on invoice cost: selector 1, direction 0.
            Dim reps = CambiarPrecios(txtfilt1.Text, 1, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se DISMINUYERON  (" & reps & ") Precios de Costo Factura!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 1" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 1 again maps to selector 2 when decreasing.
            Dim reps = CambiarPrecios(txtfilt1.Text, 2, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se DISMINUYERON  (" & reps & ") Precios de Venta 1!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            Dim reps = CambiarPrecios(txtfilt1.Text, 3, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se DISMINUYERON  (" & reps & ") Precios de Venta 2!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 3 is selector 4 with direction 0.
            Dim reps = CambiarPrecios(txtfilt1.Text, 4, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se DISMINUYERON  (" & reps & ") Precios de Venta 3!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            Dim reps = CambiarPrecios(txtfilt1.Text, 5, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se DISMINUYERON  (" & reps & ") Precios de Venta 4!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
            '**************************************************************************
        ElseIf lblqueencontre.Text = "Establecer Todos los PVP" Then
            ' Here the number is an absolute price, not a percentage. Zero is accepted, and only
            ' negatives are refused.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' EstablecePrecios takes the price text and the same 0 to 5 selector as
            ' CambiarPrecios, with no direction argument.
            Dim reps = EstablecePrecios(txtfilt1.Text, 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Precios de Venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Establecer Costo Factura" Then
            ' Invoice cost uses the same non-negative price rule as the sale prices.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Selector 1 sets the invoice cost to the typed amount.
            Dim reps = EstablecePrecios(txtfilt1.Text, 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Costos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 1" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            Dim reps = EstablecePrecios(txtfilt1.Text, 2)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Precios de Venta 1!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 2 maps to selector 3, consistent with the increase and decrease blocks.
            Dim reps = EstablecePrecios(txtfilt1.Text, 3)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Precios de Venta 2!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            Dim reps = EstablecePrecios(txtfilt1.Text, 4)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Precios de Venta 3!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 4 uses selector 5.
            Dim reps = EstablecePrecios(txtfilt1.Text, 5)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Precios de Venta 4!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
            '**************************************************************************
        ElseIf lblqueencontre.Text = "Define Moneda A" Then
            ' The currency branches read no text box. Each passes the string form of Mone, Monex1
            ' or Monex2 to ReemplazarMoneda and reuses that same string in the success message, so
            ' both show whatever ToString returns.
            Dim reps = ReemplazarMoneda(Mone.ToString)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Cambios de Moneda " & Mone.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Define Moneda B" Then
            ' Same as option A, using Monex1.
            Dim reps = ReemplazarMoneda(Monex1.ToString)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Cambios de Moneda " & Monex1.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Define Moneda C" Then
            ' Same as option A, using Monex2.
            Dim reps = ReemplazarMoneda(Monex2.ToString)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se establecieron  (" & reps & ") Cambios de Moneda " & Monex2.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Definir % Gana Precio 1" Then
            ' The profit percentage accepts any non-negative number with no upper bound. The
            ' message mentions a "cantidad", but the check is the same non-negative test.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' PorcentGanancia uses its own zero-based selector, 0 for price 1 through 3 for price
            ' 4. That is two lower than the selector CambiarPrecios and EstablecePrecios use for
            ' the same price; for example, price 3 is 2 here but 4 there.
            Dim reps = PorcentGanancia(CDbl(txtfilt1.Text), 0)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se definieron  (" & reps & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Definir % Gana Precio 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 2 is index 1 in this block.
            Dim reps = PorcentGanancia(CDbl(txtfilt1.Text), 1)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se definieron  (" & reps & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Definir % Gana Precio 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 3 is index 2 in this block.
            Dim reps = PorcentGanancia(CDbl(txtfilt1.Text), 2)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se definieron  (" & reps & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Definir % Gana Precio 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            ElseIf CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", vbExclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 4 is index 3, the highest profit index.
            Dim reps = PorcentGanancia(CDbl(txtfilt1.Text), 3)
            If reps > 0 Then
                ok = True
                MsgBox("¡Se definieron  (" & reps & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If
        ElseIf lblqueencontre.Text = "Quitar Decimeles PVP" Then
            ' Removing decimals needs no input. As in every other branch, the returned count alone
            ' decides success.
            Dim reps = QuitarDecimales()
            If reps > 0 Then
                ok = True
                MsgBox("¡Se quitaron  (" & reps & ") decimales a los precios de venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", vbExclamation, "¡No se realizaron cambios!")
            End If

        End If

        ' Reached after any branch that called a helper, and also when no caption matched. Success
        ' disables tlcheck and enables tlapplic, so applying is offered only after a successful
        ' preparation, and this check cannot run again in the meantime.
        If ok = True Then
            lblresultado.Text = "Ok"
            tlcheck.Enabled = False
            tlapplic.Enabled = True
        Else
            ' On failure only the label changes. tlcheck stays enabled for another attempt, and
            ' tlapplic keeps whatever state it already had.
            lblresultado.Text = "Fail"
        End If
    End Sub

End Class
