' Keeps the running totals of a cash-count form. Key handlers filter what is typed into the
' quantity and value boxes and move Enter from quantity to value and then to the add button.
' AddBillete puts one denomination row into Dbcash and calls Sumabilletes, which refreshes the
' count labels and the copy tool. SumarTrans, SumaCuadre and SumaCuadreHist each total a grid into
' three currency buckets: Monex1, Monex2 and everything else. Preparefilascopy packs Dbcash into
' the shared FilasCopiadas string, and UpfilasCopy unpacks it back into the grid.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Selvitix.MethodsBarExtension
Imports System.Web.Script.Serialization

Partial Public Class CajaInfp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so every instance of the form uses one buffer. It holds rows as "cant|valor|total"
    ''' joined by "@", and an empty string means nothing has been copied.
    ''' </summary>
    Private Shared FilasCopiadas As String = ""

    Private Sub Txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        ' A dot or comma is replaced by the character whose code Cambiadecimales returns, before
        ' the filter below runs.
        If (e.KeyChar = CChar(".")) Or (e.KeyChar = CChar(",")) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Only digits, backspace (8), Enter (13), comma and dot get through. Any other key is set
        ' to NullChar, so the keystroke is dropped.
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = CChar(",") OrElse e.KeyChar = CChar(".") Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        ' Enter moves focus to the value box, so typing goes quantity, then value, then add.
        If e.KeyChar = CChar(Chr(13)) Then
            txtvalorxx.Focus()
        End If
    End Sub
    Private Sub Txtvalorxx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtvalorxx.KeyPress
        If (e.KeyChar = CChar(".")) Or (e.KeyChar = CChar(",")) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = CChar(",") OrElse e.KeyChar = CChar(".") Then
        Else
            e.KeyChar = ControlChars.NullChar
        End If
        ' Enter here clicks BtnAddMedio, which ends the entry sequence.
        If e.KeyChar = CChar(Chr(13)) Then
            BtnAddMedio.PerformClick()
        End If
    End Sub

    Public Sub AddBillete()
        Dim tot As Double = 0.0
        Dim nCant As Double
        ' Text that is not numeric leaves nCant at 0, so the product below is 0.
        If IsNumeric(txtcant.Text) Then
            nCant = CDbl(txtcant.Text)
        End If
        Dim nValue As Double
        If IsNumeric(txtvalorxx.Text) Then
            nValue = CDbl(txtvalorxx.Text)
        End If
        tot = nCant * nValue
        ' For example, 5 × 20 gives 100 and a row is added. If either box is empty the product is
        ' 0, no row is added and the boxes are not cleared.
        If tot = 0 Then
            Exit Sub
        End If
        ' Cells hold formatted strings, and Sumabilletes parses them again with IsNumeric/CDbl, so
        ' My_Formati output must stay numeric-parseable.
        Dbcash.Rows.Add(My_Formati(nCant, DecTot, 1), My_Formati(nValue, DecTot, 1), My_Formati(tot, DecTot, 1))
        txtvalorxx.Text = ""
        txtcant.Text = ""
        Sumabilletes()
        txtcant.Focus()
    End Sub

    Public Sub Sumabilletes()
        ' Disabled first so the copy tool stays off unless the check at the end passes.
        TlCopiar.Enabled = False
        Dim nacant As Double
        Dim natot As Double
        Dim i As Integer
        ' Column 0 is the quantity and column 2 the row total. The unit value in column 1 is not
        ' summed.
        For i = 0 To Dbcash.Rows.Count - 1
            If IsNumeric(Dbcash(0, i).Value) Then
                nacant = nacant + CDbl(Dbcash(0, i).Value)
            End If
            If IsNumeric(Dbcash(2, i).Value) Then
                natot = natot + CDbl(Dbcash(2, i).Value)
            End If
        Next
        lblcantbilletes.Text = My_Formati(nacant, DecTot, 1)
        LblTotaldenomina.Text = My_Formati(natot, DecTot, 1)
        FuncionesParaCalcBilletes()
        ' The label text is parsed back with CDbl. "And" does not short-circuit, so both
        ' conditions are always evaluated.
        If CDbl(LblTotaldenomina.Text) > 0 And CmbMedio.Text <> "" Then
            TlCopiar.Enabled = True
        End If
    End Sub

    Public Sub SumarTrans()
        Dim i As Integer
        ' Indices 0–2 hold inflows (column 2) and 3–5 outflows (column 3). Within each group the
        ' order is other currency, Monex1, Monex2.
        Dim ArrTotPord(6) As Double
        For i = 0 To DbTrasancciones.Rows.Count - 1
            If IsNumeric(DbTrasancciones(2, i).Value) Then
                ' A row whose column 1 matches neither Monex1 nor Monex2 goes to the first bucket.
                ' For example, a Monex2 row with 50 in column 2 adds to ArrTotPord(2) and shows in
                ' lblentra3.
                If DbTrasancciones(1, i).Value = Monex1.ToString Then
                    ArrTotPord(1) += CDbl(DbTrasancciones(2, i).Value)
                ElseIf DbTrasancciones(1, i).Value = Monex2.ToString Then
                    ArrTotPord(2) += CDbl(DbTrasancciones(2, i).Value)
                Else
                    ArrTotPord(0) += CDbl(DbTrasancciones(2, i).Value)
                End If
            End If
            If IsNumeric(DbTrasancciones(3, i).Value) Then
                If DbTrasancciones(1, i).Value = Monex1.ToString Then
                    ArrTotPord(4) += CDbl(DbTrasancciones(3, i).Value)
                ElseIf DbTrasancciones(1, i).Value = Monex2.ToString Then
                    ArrTotPord(5) += CDbl(DbTrasancciones(3, i).Value)
                Else
                    ArrTotPord(3) += CDbl(DbTrasancciones(3, i).Value)
                End If
            End If
        Next
        lblentra1.Text = My_Formati(ArrTotPord(0), DecTot, 1)
        lblentra2.Text = My_Formati(ArrTotPord(1), DecTot, 1)
        lblentra3.Text = My_Formati(ArrTotPord(2), DecTot, 1)
        lblsale1.Text = My_Formati(ArrTotPord(3), DecTot, 1)
        lblsale2.Text = My_Formati(ArrTotPord(4), DecTot, 1)
        lblsale3.Text = My_Formati(ArrTotPord(5), DecTot, 1)
    End Sub

    Public Sub SumaCuadre()
        Dim tot1 As Double = 0.0
        Dim tot2 As Double = 0.0
        Dim tot3 As Double = 0.0
        Dim i As Integer
        For i = 0 To DbCuadre.Rows.Count - 1
            Dim nacant As Double = 0
            If IsNumeric(DbCuadre(3, i).Value) Then
                nacant = CDbl(DbCuadre(3, i).Value)
            End If
            ' Column 2 picks the currency and column 3 gives the amount. A non-numeric amount
            ' counts as 0.
            Select Case CStr(DbCuadre(2, i).Value)
                Case Monex1.ToString
                    tot2 += nacant
                Case Monex2.ToString
                    tot3 += nacant
                Case Else
                    tot1 += nacant
            End Select
        Next
        LblX1.Text = My_Formati(tot1, DecTot, 1)
        LblX2.Text = My_Formati(tot2, DecTot, 1)
        LblX3.Text = My_Formati(tot3, DecTot, 1)
        ' The J labels add each cash fund to its total, for example 300 + 100 = 400. CDbl throws
        ' if a fund box is empty or not numeric.
        LblJ1.Text = My_Formati(tot1 + CDbl(txtfondocaja1.Text), DecTot, 1)
        LblJ2.Text = My_Formati(tot2 + CDbl(txtfondocaja2.Text), DecTot, 1)
        LblJ3.Text = My_Formati(tot3 + CDbl(txtfondocaja3.Text), DecTot, 1)
    End Sub

    Public Sub SumaCuadreHist()
        Dim tot1 As Double = 0.0
        Dim tot2 As Double = 0.0
        Dim tot3 As Double = 0.0
        Dim i As Integer
        ' Same bucketing as SumaCuadre on the historic grid, with no fund added.
        For i = 0 To DbHistoricCuadre.Rows.Count - 1
            Dim nacant As Double = 0
            If IsNumeric(DbHistoricCuadre(3, i).Value) Then
                nacant = CDbl(DbHistoricCuadre(3, i).Value)
            End If
            Select Case CStr(DbHistoricCuadre(2, i).Value)
                Case Monex1.ToString
                    tot2 += nacant
                Case Monex2.ToString
                    tot3 += nacant
                Case Else
                    tot1 += nacant
            End Select
        Next
        LbHist1.Text = My_Formati(tot1, DecTot, 1)
        LbHist2.Text = My_Formati(tot2, DecTot, 1)
        LbHist3.Text = My_Formati(tot3, DecTot, 1)
    End Sub

    Public Sub Preparefilascopy()
        Dim nstring As String
        nstring = ""
        Dim i As Integer
        For i = 0 To Dbcash.Rows.Count - 1
            ' For the round trip through UpfilasCopy to hold, no cell may contain "|" or "@".
            nstring = nstring & Dbcash(0, i).Value & "|" & Dbcash(1, i).Value & "|" & Dbcash(2, i).Value & "@"
        Next
        FilasCopiadas = nstring
    End Sub

    Public Sub UpfilasCopy()
        ' The grid is cleared even when the buffer is empty, so restoring with nothing copied
        ' leaves Dbcash empty.
        Dbcash.Rows.Clear()
        Dim nstring As String
        nstring = FilasCopiadas
        Try
            If nstring <> "" Then
                Dim i As Integer
                Dim ArrVar() As String
                ArrVar = Split(nstring, "@")
                Dim ArrSubStr() As String
                For i = 0 To UBound(ArrVar)
                    ' The trailing "@" leaves an empty last piece, which is skipped. For example,
                    ' "2|50|100@" splits into "2|50|100" and "". A piece with fewer than three
                    ' fields is also skipped.
                    If ArrVar(i) <> "" Then
                        ArrSubStr = Split(ArrVar(i), "|")
                        If UBound(ArrSubStr) > 1 Then
                            Dbcash.Rows.Add(ArrSubStr(0), ArrSubStr(1), ArrSubStr(2))
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        ' Outside the Try, so totals and the copy tool are refreshed even if parsing threw.
        Sumabilletes()
    End Sub

    ''' <summary>
    ''' Despite the name, True enables both tabs and both tool items, and False disables them.
    ''' </summary>
    Sub BloquearTodo(ByVal nbloquear As Boolean)
        TabPage1.Enabled = nbloquear
        TabPage2.Enabled = nbloquear
        tlrestar.Enabled = nbloquear
        tlaumentar.Enabled = nbloquear
    End Sub

End Class
