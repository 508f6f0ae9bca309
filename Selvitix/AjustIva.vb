' Lets the user set four tax values and writes them into stored sales, purchase and expense rows.
' On load, the labels and boxes are filled from IVApais and the stored values Iva1 to Iva3. The
' four KeyPress handlers filter keystrokes, and Enter moves focus down the chain of boxes to
' BtnOK. The LostFocus handlers turn any non-numeric text into 0. BtnOK's caption picks the update
' mode. The Tag ("LV12" or "LC12") picks the table, and lblcmd or lblmonth supplies which rows
' change.
Imports MySql.Data.MySqlClient

Public Class AjustIva

    Private Sub AjustIva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the "LV12" tag gets the "Ajustar" title; any other tag gets the "No detectadas"
        ' title.
        If Me.Tag = "LV12" Then
            Me.Text = "Ajustar Tasas de " & IVApais.ToString
        Else
            Me.Text = "Tasas de " & IVApais.ToString & " No detectadas"
        End If
        l1.Text = IVApais.ToString & " 1"
        l2.Text = IVApais.ToString & " 2"
        l3.Text = IVApais.ToString & " 3"
        l4.Text = IVApais.ToString & " 4"
        txtiva1.Text = Iva1
        txtiva2.Text = Iva2
        txtiva3.Text = Iva3
        ' The fourth box starts at zero rather than from a stored value.
        txtiva4.Text = 0

        Dim indice As Integer = 0

    End Sub

    Private Sub Txtiva1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtiva1.KeyPress
        ' Either decimal separator is first passed through Cambiadecimales, so the filter below
        ' sees whatever character that returns.
        If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            ' Digits, backspace, Enter and both separators pass; anything else becomes Chr(0),
            ' which swallows the key.
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtiva2.Focus()
    End Sub
    Private Sub Txtiva1_LostFocus(sender As Object, e As EventArgs) Handles txtiva1.LostFocus
        ' Empty or non-numeric text fails IsNumeric and becomes 0.
        If Not IsNumeric(txtiva1.Text) Then txtiva1.Text = 0
    End Sub

    Private Sub Txtiva2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtiva2.KeyPress
        If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtiva3.Focus()
    End Sub
    Private Sub Txtiva2_LostFocus(sender As Object, e As EventArgs) Handles txtiva2.LostFocus
        If Not IsNumeric(txtiva2.Text) Then txtiva2.Text = 0
    End Sub

    Private Sub Txtiva3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtiva3.KeyPress
        If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtiva4.Focus()
    End Sub
    Private Sub Txtiva3_LostFocus(sender As Object, e As EventArgs) Handles txtiva3.LostFocus
        If Not IsNumeric(txtiva3.Text) Then txtiva3.Text = 0
    End Sub

    Private Sub Txtiva4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtiva4.KeyPress
        If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then BtnOK.Focus()
    End Sub
    Private Sub Txtiva4_LostFocus(sender As Object, e As EventArgs) Handles txtiva4.LostFocus
        If Not IsNumeric(txtiva4.Text) Then txtiva4.Text = 0
    End Sub


    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click

        ' On OK, invalid first three boxes fall back to the stored Iva1 to Iva3, not to 0 as on
        ' LostFocus; the fourth falls back to 0.
        If Not IsNumeric(txtiva1.Text) Then txtiva1.Text = Iva1
        If Not IsNumeric(txtiva2.Text) Then txtiva2.Text = Iva2
        If Not IsNumeric(txtiva3.Text) Then txtiva3.Text = Iva3
        If Not IsNumeric(txtiva4.Text) Then txtiva4.Text = 0

        Dim QueryString As String
        Dim indice As Integer = 0
        ' With caption "Cambiar Tasa", only rows matching the where-clause text held in lblcmd are
        ' updated, in one table chosen by Tag; a Tag other than "LV12" or "LC12" updates nothing.
        ' Any other caption updates a whole month in three tables.
        If BtnOK.Text = "Cambiar Tasa" Then
            QueryString = lblcmd.Text
            If Me.Tag = "LV12" Then
                ' CDbl then implicit string conversion yields culture-formatted text, and commas
                ' become dots so the SQL gets a point decimal: "16,5" becomes 16.5, then "16,5",
                ' then "16.5". For sales, the fourth box writes fbase2t. The message appears only
                ' when CrearVarios returns True.
                If CrearVarios("UPDATE ventas set fvaliv1=" & Replace(CDbl(txtiva1.Text), ",", ".") & ",fvaliv2=" & Replace(CDbl(txtiva2.Text), ",", ".") & ",fvaliv3=" & Replace(CDbl(txtiva3.Text), ",", ".") & ",fbase2t=" & Replace(CDbl(txtiva4.Text), ",", ".") & " where " & QueryString & ";", 0) Then MsgBox("¡Cambio ejecutado Satisfactoriamente!", MsgBoxStyle.Information, "Tasa de " & IVApais.ToString)
            ElseIf Me.Tag = "LC12" Then
                If CrearVarios("UPDATE lbcompras set lbvaliv1=" & Replace(CDbl(txtiva1.Text), ",", ".") & ",lbvaliv2=" & Replace(CDbl(txtiva2.Text), ",", ".") & ",lbvaliv3=" & Replace(CDbl(txtiva3.Text), ",", ".") & ",lbvaliv4=" & Replace(CDbl(txtiva4.Text), ",", ".") & " where " & QueryString & ";", 0) Then MsgBox("¡Cambio ejecutado Satisfactoriamente!", MsgBoxStyle.Information, "Tasa de " & IVApais.ToString)
            End If
        Else
            ' Prefixing "01/" to lblmonth's text gives the month's first day, and Fin_del_Mes
            ' gives its last. Both are reformatted by FechaFormatedYMD for an inclusive BETWEEN
            ' range.
            Dim FechaIni As String = "01/" & lblmonth.Text
            Dim FechaFin As String = Fin_del_Mes(FechaIni)
            QueryString = "fdate BETWEEN '" & FechaFormatedYMD(FechaIni) & "' and '" & FechaFormatedYMD(FechaFin) & "'"
            ' The three updates run one after another, and a failed one does not stop the next.
            If CrearVarios("UPDATE ventas set fvaliv1=" & Replace(CDbl(txtiva1.Text), ",", ".") & ",fvaliv2=" & Replace(CDbl(txtiva2.Text), ",", ".") & ",fvaliv3=" & Replace(CDbl(txtiva3.Text), ",", ".") & ",fbase2t=" & Replace(CDbl(txtiva4.Text), ",", ".") & " where " & QueryString & ";", 0) Then
                indice += 1
            End If
            QueryString = "lbfecha BETWEEN '" & FechaFormatedYMD(FechaIni) & "' and '" & FechaFormatedYMD(FechaFin) & "'"
            If CrearVarios("UPDATE lbcompras set lbvaliv1=" & Replace(CDbl(txtiva1.Text), ",", ".") & ",lbvaliv2=" & Replace(CDbl(txtiva2.Text), ",", ".") & ",lbvaliv3=" & Replace(CDbl(txtiva3.Text), ",", ".") & ",lbvaliv4=" & Replace(CDbl(txtiva4.Text), ",", ".") & " where " & QueryString & ";", 0) Then
                indice += 1
            End If
            QueryString = "gfecha BETWEEN '" & FechaFormatedYMD(FechaIni) & "' and '" & FechaFormatedYMD(FechaFin) & "'"
            If CrearVarios("UPDATE lista_gastos set gvaliv1=" & Replace(CDbl(txtiva1.Text), ",", ".") & ",gvaliv2=" & Replace(CDbl(txtiva2.Text), ",", ".") & ", gvaliv3=" & Replace(CDbl(txtiva3.Text), ",", ".") & ", gvaliv4=" & Replace(CDbl(txtiva4.Text), ",", ".") & " where " & QueryString & ";", 0) Then
                indice += 1
            End If
        End If

        ' The form closes and disposes whatever the update results were.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
