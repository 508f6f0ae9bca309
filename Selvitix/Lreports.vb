' Shows a report grid (Dbh) with up to 27 caption and value label pairs (lbl and lblp) and turns
' its rows into printed reports or exported files. Imprimirtodos takes a layout number, normally
' read from Label1 by LoimprimoAqui, and for one of 51 layouts builds the column, width and
' footer-text arrays it hands to OpcionPrint.MadeReportPrinted. Clicking a row stores its index in
' slrow1. A double-click or Enter then runs proceder, which calls MadeMarcasReport to filter
' dbhResult into the HolePlay grid and write the totals into echifla. proceder then prints layout
' 17 from HolePlay and echifla and empties HolePlay again. Three export handlers pass Dbh to
' ExportarReporteS; two of them add a totals footer built from the labels, and one opens the mail
' form with the written file.
Option Explicit On
Public Class Lreports
    ''' <summary>
    ''' Closes the form. ToolStripButton2 also ends up here through PerformClick, and closing raises
    ''' FormClosing, where the form is disposed.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared entry point for both print buttons. ToolStripButton6 passes True and ToolStripButton1
    ''' passes False. The flag goes unchanged into Imprimirtodos, and from there it is the first
    ''' argument of every MadeReportPrinted call.
    ''' </summary>
    Public Sub LoimprimoAqui(ByVal Npreview As Boolean)
        ' An empty grid stops here, so no layout is built with Dbh.RowCount - 1 equal to -1.
        If Dbh.Rows.Count = 0 Then Exit Sub
        ' Label1 holds the layout number as text. Val reads its leading number and the result is
        ' narrowed to Short: "3" selects Case 3, text with no leading digits gives 0 and Case 0,
        ' and a number outside 0 to 50 matches no Case, so nothing is printed.
        Me.Imprimirtodos(Val(Label1.Text), Npreview)
    End Sub
    ''' <summary>
    ''' Builds one report layout and prints it. Each Case fills Col with grid column indexes, and
    ''' fills MColW, colMover, mjustifi and MidAlinea with integers that in most Cases match Col
    ''' entry for entry. mTXT gets footer texts taken from the summary labels, often lblp values
    ''' reformatted with "#,##0.00". All of these go to MadeReportPrinted together with the grid,
    ''' its last row index and the text of lbltitulor. Any lblp label that the chosen Case passes
    ''' through CDbl must hold numeric text, or the conversion throws before anything is printed.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal il As Short, ByVal iNorma As Boolean)
        Dim Col() As Integer
        Dim colMover() As Integer
        Dim mTXT() As String
        Dim MColW() As Integer
        Dim mjustifi() As Integer
        Dim Midcen As Boolean = False
        Dim MidAlinea() As Integer
        ' Created fresh for each call. Case 45 uses it twice and every other Case uses it once.
        Dim op As New OpcionPrint()
        Select Case il
            ' Footer for Case 0: "Totales" stands beside grid column 1 and "-" fills the position
            ' of column 9. lblp2, lblp8, lblp10, lblp11, lblp12 and lblp16 are reformatted, while
            ' lblp1, lblp4 to lblp7 and lblp15 are printed as they stand. The last argument is
            ' True here, whereas Cases 1 to 17 pass False.
            Case 0
                Col = New Integer() {0, 1, 7, 8, 9, 10, 11, 12, 13, 14, 16, 17, 18, 19, 20}
                MColW = New Integer() {60, 150, 60, 80, 80, 50, 50, 50, 50, 80, 80, 80, 75, 40, 60}
                colMover = New Integer() {0, 60, 150, 60, 80, 80, 51, 51, 51, 51, 81, 81, 81, 78, 50}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                ' Format(CDbl("1234.5"), "#,##0.00") gives 1,234.50 using the current culture's
                ' separators. CDbl reads the label under that same culture, so a value written
                ' there by Format is read back correctly.
                mTXT = New String() {"", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), "-", lblp4.Text, lblp5.Text, lblp6.Text, lblp7.Text, Format(CDbl(lblp8.Text), "#,##0.00"), Format(CDbl(lblp10.Text), "#,##0.00"), Format(CDbl(lblp11.Text), "#,##0.00"), Format(CDbl(lblp12.Text), "#,##0.00"), lblp15.Text, Format(CDbl(lblp16.Text), "#,##0.00")}
                MidAlinea = New Integer() {0, 160, 110, 80, 80, 51, 51, 51, 51, 81, 81, 81, 76, 38, 70}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Seven columns that skip grid columns 2, 4 to 6 and 10. "Totales" sits at position 2
            ' beside column 3, followed by lblp1 as it stands and two formatted amounts, with
            ' lblp4 placed before lblp3.
            Case 1
                Col = New Integer() {0, 1, 3, 7, 8, 9, 11}
                MColW = New Integer() {100, 240, 100, 100, 100, 100, 100}
                colMover = New Integer() {0, 80, 250, 60, 100, 100, 100}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 1}
                mTXT = New String() {"", "", "Totales", lblp1.Text, Format(CDbl(lblp4.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00"), ""}
                MidAlinea = New Integer() {0, 80, 310, 100, 100, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Col starts with grid column 1 and puts column 0 third, so the printed order differs
            ' from the grid order. sumeSimple fills exactly lbl1, lbl2, lblp1 and lblp2, which are
            ' the four labels this footer reads.
            Case 2
                Col = New Integer() {1, 2, 0, 4, 5}
                MColW = New Integer() {300, 100, 80, 200, 100}
                colMover = New Integer() {0, 310, 80, 100, 200}
                mjustifi = New Integer() {0, 0, 0, 0, 1}
                ' Each caption is joined to its value with two spaces. For example, lbl1
                ' "Documentos " and lblp1 "5" give "Documentos   5" with three spaces, because the
                ' caption already ends in one.
                mTXT = New String() {"", lbl1.Text & "  " & lblp1.Text, "", "", lbl2.Text & "  " & Format(CDbl(lblp2.Text), "#,##0.00")}
                MidAlinea = New Integer() {0, 310, 80, 100, 200}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Ten contiguous columns. The footer opens with the lbl5 caption and the formatted
            ' lblp5 value in the first two positions.
            Case 3
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                MColW = New Integer() {60, 180, 100, 80, 30, 80, 80, 80, 80, 30}
                colMover = New Integer() {0, 60, 190, 80, 90, 10, 80, 80, 80, 90}
                mjustifi = New Integer() {0, 0, 0, 1, 0, 1, 1, 1, 1, 0}
                ' Position 6 is computed, not copied: it is the sum of lblp3 and lblp4, so "10"
                ' and "2.5" print as 12.50.
                mTXT = New String() {lbl5.Text, Format(CDbl(lblp5.Text), "#,##0.00"), "", "", "", lblp1.Text, Format(CDbl(lblp3.Text) + CDbl(lblp4.Text), "#,##0.00"), Format(CDbl(lblp2.Text), "#,##0.00"), Format(CDbl(lblp6.Text), "#,##0.00")}
                MidAlinea = New Integer() {150, 100, 100, 60, 90, 10, 80, 80, 80, 90}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Col lists grid columns 8 and 9 before 7, so column 7 prints last. Its width of 150
            ' is also last in MColW.
            Case 4
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 8, 9, 7}
                MColW = New Integer() {70, 80, 150, 80, 80, 80, 50, 30, 30, 150}
                colMover = New Integer() {0, 70, 80, 140, 80, 80, 82, 50, 40, 40}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 0, 0, 0, 0}
                mTXT = New String() {"", "", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), "", "", "", "", ""}
                MidAlinea = New Integer() {0, 70, 100, 200, 80, 80, 82, 50, 40, 40}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Three columns and every footer text empty, so nothing from the labels reaches this
            ' report.
            Case 5
                Col = New Integer() {0, 1, 2}
                MColW = New Integer() {300, 100, 100}
                colMover = New Integer() {30, 450, 100}
                mjustifi = New Integer() {0, 1, 1}
                mTXT = New String() {"", "", ""}
                MidAlinea = New Integer() {50, 50, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' The first six grid columns with every footer text empty.
            Case 6
                Col = New Integer() {0, 1, 2, 3, 4, 5}
                MColW = New Integer() {80, 100, 120, 100, 100, 200}
                colMover = New Integer() {0, 80, 100, 100, 120, 120}
                mjustifi = New Integer() {0, 0, 0, 1, 0, 0}
                mTXT = New String() {"", "", "", "", "", ""}
                MidAlinea = New Integer() {0, 80, 100, 150, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' A single-column report of grid column 0 with an empty footer.
            Case 7
                Col = New Integer() {0}
                MColW = New Integer() {150}
                colMover = New Integer() {80}
                mjustifi = New Integer() {0}
                mTXT = New String() {""}
                MidAlinea = New Integer() {0}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Amounts are not reformatted here. lblp4, lblp6 and lblp8 get the text of Mone and a
            ' space in front, while lblp3, lblp5 and lblp7 are printed as they stand.
            Case 8
                Col = New Integer() {0, 1, 10, 11, 12, 13, 14, 15}
                MColW = New Integer() {60, 150, 80, 100, 80, 100, 80, 100}
                colMover = New Integer() {0, 60, 150, 80, 100, 80, 100, 80}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", lblp3.Text, Mone.ToString & " " & lblp4.Text, lblp5.Text, Mone.ToString & " " & lblp6.Text, lblp7.Text, Mone.ToString & " " & lblp8.Text}
                MidAlinea = New Integer() {0, 98, 194, 100, 80, 100, 80, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' From here through Case 21, and in Cases 23, 24, 27, 38 and 39, the flag after the
            ' two small numbers is True; in every other Case it is False.
            Case 9
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {80, 180, 140, 100, 80, 80, 100}
                colMover = New Integer() {20, 80, 180, 140, 100, 100, 80}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 0, 0}
                mTXT = New String() {"", "", "", "", "", "", ""}
                MidAlinea = New Integer() {130, 100, 50, 100, 100, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Eight columns that skip grid columns 4, 5 and 7. This Case passes 8 and 9 instead of
            ' the usual 6, 7 or 7, 8.
            Case 10
                Col = New Integer() {0, 1, 2, 3, 6, 8, 9, 10}
                MColW = New Integer() {80, 190, 40, 100, 50, 90, 90, 100}
                colMover = New Integer() {20, 90, 200, 50, 90, 30, 100, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}
                mTXT = New String() {"", "", "", "", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00")}
                MidAlinea = New Integer() {100, 130, 100, 50, 100, 100, 100, 110}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 8, 9, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Six columns with every mjustifi entry 0 and an empty footer.
            Case 11
                Col = New Integer() {0, 1, 2, 3, 4, 5}
                MColW = New Integer() {50, 100, 100, 100, 100, 300}
                colMover = New Integer() {20, 80, 100, 100, 100, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0}
                mTXT = New String() {"", "", "", "", "", ""}
                MidAlinea = New Integer() {20, 80, 10, 100, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 8, 9, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Cases 12 and 13 use identical column arrays and differ only in their footer texts,
            ' so a width change in one must be repeated in the other to keep them alike. This one
            ' reads lbl10, lblp10, lblp11 and lblp12.
            Case 12
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {80, 150, 100, 100, 100, 50, 150}
                colMover = New Integer() {20, 85, 155, 105, 105, 105, 55}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 0, 0}
                mTXT = New String() {lbl10.Text & " " & lblp10.Text, "", lblp11.Text, lblp12.Text, "", "", ""}
                MidAlinea = New Integer() {130, 85, 155, 105, 105, 105, 55}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Same arrays as Case 12. The footer reads lbl1, lblp1, lblp3 and lblp4 instead.
            Case 13
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {80, 150, 100, 100, 100, 50, 150}
                colMover = New Integer() {20, 85, 155, 105, 105, 105, 55}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 0, 0}
                mTXT = New String() {lbl1.Text & " " & lblp1.Text, "", lblp3.Text, lblp4.Text, "", "", ""}
                MidAlinea = New Integer() {130, 85, 155, 105, 105, 105, 55}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' "Totales" sits beside grid column 1, and the formatted lblp16, lblp17 and lblp18 sit
            ' under columns 4 to 6.
            Case 14
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
                MColW = New Integer() {70, 150, 70, 100, 100, 120, 100, 60}
                colMover = New Integer() {20, 70, 150, 70, 100, 100, 120, 120}
                mjustifi = New Integer() {0, 0, 0, 0, 1, 1, 1, 0}
                mTXT = New String() {"", "Totales", "", "", Format(CDbl(lblp16.Text), "#,##0.00"), Format(CDbl(lblp17.Text), "#,##0.00"), Format(CDbl(lblp18.Text), "#,##0.00"), ""}
                MidAlinea = New Integer() {70, 70, 210, 70, 100, 120, 100, 120}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' The count here comes from Dbh.RowCount at print time, not from a label. A grid of 42
            ' rows prints "Total de Items 42".
            Case 15
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {80, 80, 100, 200, 100, 100, 50}
                colMover = New Integer() {20, 80, 80, 100, 200, 100, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 1, 1, 0}
                mTXT = New String() {"Total de Items " & Dbh.RowCount, "", "", "", "", "", ""}
                MidAlinea = New Integer() {80, 80, 100, 200, 100, 100, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' "Totales" sits beside column 1, then lblp1 as it stands, then lblp2 to lblp4
            ' formatted.
            Case 16
                Col = New Integer() {0, 1, 2, 3, 4, 5}
                MColW = New Integer() {20, 300, 100, 100, 100, 100}
                colMover = New Integer() {20, 50, 300, 100, 100, 100}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00"), Format(CDbl(lblp4.Text), "#,##0.00")}
                MidAlinea = New Integer() {20, 300, 160, 100, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' This layout prints HolePlay, not Dbh. By the headers MadeMarcasReport gives
            ' HolePlay, Col selects Codigo, Producto, Salidas, Total Salidas, Costo Salidas and
            ' Referencia. proceder calls this Case directly right after MadeMarcasReport has
            ' returned True.
            Case 17
                Col = New Integer() {0, 1, 11, 15, 16, 26}
                MColW = New Integer() {80, 200, 100, 100, 100, 100}
                colMover = New Integer() {10, 80, 200, 100, 100, 120}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 0}
                ' The totals come from echifla, not from labels. Appending "0|0|0|0" guarantees
                ' indexes 1 to 3 exist. "Dept A|5|14.5|9|" becomes "Dept A|5|14.5|9|0|0|0|0",
                ' giving 5, 14.5 and 9. An empty builder leaves only "0|0|0|0", which gives zeros.
                Dim mtxt_internos As String() = Split(echifla.ToString() & "0|0|0|0", "|")
                Dim ok1 As Double = 0
                Dim ok2 As Double = 0
                Dim ok3 As Double = 0
                Dim ok4 As Double = 0
                ' A segment that is not numeric leaves its total at 0 instead of throwing when the
                ' string is converted to Double.
                If IsNumeric(mtxt_internos(1)) Then ok1 = mtxt_internos(1)
                If IsNumeric(mtxt_internos(2)) Then ok2 = mtxt_internos(2)
                If IsNumeric(mtxt_internos(3)) Then ok3 = mtxt_internos(3)
                mTXT = New String() {"", "Totales", Format(ok1, "#,##0.00"), Format(ok2, "#,##0.00"), Format(ok3, "#,##0.00"), ""}
                MidAlinea = New Integer() {100, 200, 100, 100, 100, 100}
                ' The last-row index is taken from HolePlay, so it matches the grid actually
                ' printed.
                op.MadeReportPrinted(iNorma, HolePlay, HolePlay.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Nine columns, with the last argument True. The formatted lblp4, lblp3 and lblp7 sit
            ' under grid columns 8, 9 and 18, in that order.
            Case 18
                Col = New Integer() {0, 1, 3, 6, 7, 8, 9, 17, 18}
                MColW = New Integer() {100, 200, 100, 50, 100, 100, 100, 100, 100}
                colMover = New Integer() {20, 105, 205, 105, 55, 105, 105, 105, 110}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", "", "", lblp1.Text, Format(CDbl(lblp4.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00"), "", Format(CDbl(lblp7.Text), "#,##0.00")}
                MidAlinea = New Integer() {100, 79, 270, 50, 100, 108, 105, 100, 115}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Fifteen contiguous columns. The footer puts lblp1 under column 2 and lblp2 under
            ' column 6, both as they stand.
            Case 19
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14}
                MColW = New Integer() {70, 60, 50, 70, 150, 80, 80, 40, 30, 70, 30, 100, 100, 50, 50}
                colMover = New Integer() {0, 70, 60, 50, 70, 150, 80, 90, 40, 30, 70, 30, 100, 100, 50}
                mjustifi = New Integer() {0, 0, 1, 0, 0, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0}
                mTXT = New String() {"", "Totales", lblp1.Text, "", "", "", lblp2.Text, "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {60, 70, 60, 50, 70, 160, 100, 80, 40, 30, 70, 30, 100, 100, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' The second footer text counts Dbh rows at print time; 30 rows gives "Totales de
            ' registros 30".
            Case 20
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
                MColW = New Integer() {60, 60, 50, 60, 100, 100, 70, 50, 100, 100, 120, 50, 100}
                colMover = New Integer() {0, 60, 60, 50, 60, 100, 100, 70, 50, 100, 100, 120, 50}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 0, 0}
                mTXT = New String() {"", "Totales de registros " & Dbh.RowCount, "", "", "", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {60, 60, 50, 60, 100, 100, 70, 50, 100, 100, 120, 50, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Sixteen columns that skip grid columns 5, 6 and 8 to 11. lblp1 to lblp6 are printed
            ' as they stand in two groups of three.
            Case 21
                Col = New Integer() {0, 1, 2, 3, 4, 7, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21}
                MColW = New Integer() {70, 150, 50, 30, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60, 50}
                colMover = New Integer() {0, 70, 150, 50, 30, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60}
                mjustifi = New Integer() {0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", "", "", lblp1.Text, lblp2.Text, lblp3.Text, "", "", "", "", "", lblp4.Text, lblp5.Text, lblp6.Text, ""}
                MidAlinea = New Integer() {70, 160, 50, 30, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Col swaps grid columns 2 and 3. The total goes through My_Formati with DecTot and 1
            ' instead of the fixed "#,##0.00" pattern used by most Cases.
            Case 22
                Col = New Integer() {0, 1, 3, 2, 4}
                MColW = New Integer() {100, 100, 80, 350, 100}
                colMover = New Integer() {10, 60, 90, 70, 420}
                mjustifi = New Integer() {0, 0, 0, 0, 1}
                mTXT = New String() {"", "", "", "Totales", My_Formati(CDbl(lblp2.Text), DecTot, 1)}
                MidAlinea = New Integer() {100, 150, 100, 200, 200}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 8, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Eight columns. The My_Formati total sits at position 4, beside grid column 4.
            Case 23
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
                MColW = New Integer() {80, 30, 100, 200, 80, 90, 90, 100}
                colMover = New Integer() {20, 70, 20, 120, 200, 80, 80, 80}
                mjustifi = New Integer() {0, 0, 1, 0, 0, 0, 0, 1}
                mTXT = New String() {"", "", "", "Totales", My_Formati(CDbl(lblp2.Text), DecTot, 1)}
                MidAlinea = New Integer() {20, 200, 200, 100, 200, 200, 0, 0}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Two caption and value pairs, lbl1 with lblp1 and lbl3 with lblp3, each joined by a
            ' single space. lblp5 follows under column 4.
            Case 24
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {80, 80, 80, 80, 100, 250, 100}
                colMover = New Integer() {20, 80, 80, 80, 80, 120, 250}
                mjustifi = New Integer() {0, 0, 0, 0, 1, 0, 0}
                mTXT = New String() {lbl1.Text & " " & lblp1.Text, "", lbl3.Text & " " & lblp3.Text, "", lblp5.Text, "", ""}
                MidAlinea = New Integer() {80, 80, 80, 80, 130, 250, 0}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 7, 8, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Ten contiguous columns with an empty footer.
            Case 25
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                MColW = New Integer() {70, 150, 70, 70, 70, 70, 50, 90, 90, 40}
                colMover = New Integer() {0, 70, 150, 70, 70, 70, 90, 50, 90, 90}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 1, 0, 1, 1, 0}
                mTXT = New String() {"", "", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {0, 70, 150, 70, 70, 70, 70, 50, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Twelve columns that skip grid columns 8 and 9. lbl1 and lblp1 open the footer, and
            ' lblp2 to lblp7 sit under columns 6, 7 and 10 to 13.
            Case 26
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 10, 11, 12, 13}
                MColW = New Integer() {70, 50, 60, 60, 200, 80, 100, 80, 80, 80, 80, 80}
                colMover = New Integer() {0, 70, 50, 60, 60, 200, 80, 100, 80, 80, 80, 80}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {lbl1.Text & " " & lblp1.Text, "", "", "", "", "", lblp2.Text, lblp3.Text, lblp4.Text, lblp5.Text, lblp6.Text, lblp7.Text}
                MidAlinea = New Integer() {70, 50, 60, 60, 200, 80, 100, 80, 80, 80, 80, 80}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' "Totales" sits beside column 2, lblp1 under column 3 and the formatted lblp2 under
            ' column 7.
            Case 27
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
                MColW = New Integer() {80, 50, 80, 100, 185, 80, 80, 70, 50, 50, 50}
                colMover = New Integer() {10, 50, 30, 90, 70, 190, 70, 100, 60, 40, 40}
                mjustifi = New Integer() {0, 0, 1, 0, 0, 1, 1, 0, 0, 0, 0}
                mTXT = New String() {"", "", "Totales", lblp1.Text, "", "", "", Format(CDbl(lblp2.Text), "#,##0.00"), "", "", ""}
                MidAlinea = New Integer() {10, 50, 30, 90, 70, 190, 60, 100, 70, 40, 40}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Cases 28 and 29 are identical except for the second colMover entry, which is 600
            ' here and 700 in Case 29.
            Case 28
                Col = New Integer() {0, 1}
                MColW = New Integer() {400, 150}
                colMover = New Integer() {10, 600}
                mjustifi = New Integer() {0, 1}
                mTXT = New String() {"", ""}
                MidAlinea = New Integer() {10, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 8, 9, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Same two-column layout as Case 28, with 700 as the second colMover entry.
            Case 29
                Col = New Integer() {0, 1}
                MColW = New Integer() {400, 150}
                colMover = New Integer() {10, 700}
                mjustifi = New Integer() {0, 1}
                mTXT = New String() {"", ""}
                MidAlinea = New Integer() {10, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 8, 9, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Sixteen non-contiguous grid columns, passed with 5 and 5. The footer reads lblp1 to
            ' lblp7, lblp10, lblp13 to lblp16, lblp18 and lblp19 as they stand.
            Case 30
                Col = New Integer() {0, 2, 3, 4, 5, 6, 7, 8, 9, 12, 15, 16, 17, 18, 20, 21}
                MColW = New Integer() {50, 50, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65}
                colMover = New Integer() {0, 50, 50, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", "", lblp1.Text, lblp2.Text, lblp3.Text, lblp4.Text, lblp5.Text, lblp6.Text, lblp7.Text, lblp10.Text, lblp13.Text, lblp14.Text, lblp15.Text, lblp16.Text, lblp18.Text, lblp19.Text}
                MidAlinea = New Integer() {0, 50, 50, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65, 65}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 5, 5, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Col takes grid columns 0 to 5, then every fourth column from 8 to 24, then 25 to 28.
            ' The footer reads lblp3 to lblp12 and lblp18.
            Case 31
                Col = New Integer() {0, 1, 2, 3, 4, 5, 8, 12, 16, 20, 24, 25, 26, 27, 28}
                MColW = New Integer() {50, 50, 50, 50, 70, 70, 70, 70, 70, 70, 70, 70, 70, 70, 80}
                colMover = New Integer() {0, 50, 50, 50, 50, 70, 70, 70, 70, 70, 70, 70, 70, 70, 70}
                mjustifi = New Integer() {0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", "", lblp3.Text, lblp4.Text, lblp5.Text, lblp6.Text, lblp7.Text, lblp8.Text, lblp9.Text, lblp10.Text, lblp11.Text, lblp12.Text, lblp18.Text}
                MidAlinea = New Integer() {50, 50, 120, 50, 70, 70, 70, 70, 70, 70, 70, 70, 70, 70, 80}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 4, 5, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Eighteen contiguous columns. The footer puts the value before its caption (lblp1
            ' then lbl1) and fills the later positions with pairs of lblp values, each pair
            ' preceded by an empty text.
            Case 32
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17}
                MColW = New Integer() {50, 50, 40, 60, 60, 40, 60, 60, 40, 60, 60, 40, 60, 60, 40, 60, 60, 80}
                colMover = New Integer() {0, 50, 50, 40, 60, 60, 40, 60, 60, 40, 60, 60, 40, 60, 60, 40, 70, 60}
                mjustifi = New Integer() {0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0}
                mTXT = New String() {"", lblp1.Text & " " & lbl1.Text, "", "", lblp3.Text, lblp4.Text, "", lblp5.Text, lblp6.Text, "", lblp7.Text, lblp8.Text, "", lblp9.Text, lblp10.Text, "", lblp11.Text, lblp12.Text}
                MidAlinea = New Integer() {50, 50, 10, 30, 60, 60, 40, 60, 60, 40, 60, 60, 40, 60, 60, 40, 60, 70}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 5, 5, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' The caption lbl1 and the value lblp1 sit in separate positions, beside columns 1 and
            ' 2. lblp2, lblp3 and lblp4 sit under columns 7, 9 and 10.
            Case 33
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13}
                MColW = New Integer() {50, 50, 50, 70, 150, 100, 60, 100, 60, 100, 60, 100, 50, 100}
                colMover = New Integer() {0, 50, 50, 50, 70, 150, 100, 60, 100, 60, 100, 60, 100, 50}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 0, 1}
                mTXT = New String() {"", lbl1.Text, lblp1.Text, "", "", "", "", lblp2.Text, "", lblp3.Text, lblp4.Text, "", ""}
                MidAlinea = New Integer() {50, 50, 50, 70, 150, 100, 60, 100, 60, 100, 60, 100, 50, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 4, 5, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' lblp1 is shown as a count, "Items " followed by the label, beside column 2. lblp2 to
            ' lblp8 follow under the later columns.
            Case 34
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
                MColW = New Integer() {90, 150, 50, 50, 100, 80, 100, 80, 80, 45, 45, 100, 80}
                colMover = New Integer() {0, 90, 150, 50, 50, 100, 80, 100, 80, 80, 45, 45, 100}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", "Items " & lblp1.Text, lblp2.Text, lblp3.Text, lblp4.Text, lblp5.Text, lblp6.Text, "", "", "", lblp7.Text, lblp8.Text}
                MidAlinea = New Integer() {90, 150, 50, 50, 100, 80, 100, 80, 80, 45, 45, 100, 80}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' The footer starts with "Totales" in the first position and " Productos " joined to
            ' lblp1 in the second.
            Case 35
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {90, 180, 50, 100, 100, 120, 120}
                colMover = New Integer() {0, 90, 180, 50, 100, 100, 120}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 1}
                mTXT = New String() {"Totales", " Productos " & lblp1.Text, "", "", "", lblp2.Text, lblp3.Text}
                MidAlinea = New Integer() {90, 180, 50, 100, 100, 120, 120}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' "Totales" stands in the first position. lblp1 and lblp4 sit under the last two
            ' columns.
            Case 36
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {40, 200, 80, 100, 300, 100, 100}
                colMover = New Integer() {0, 40, 200, 80, 100, 300, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 1, 1}
                mTXT = New String() {"Totales", "", "", "", "", lblp1.Text, lblp4.Text}
                MidAlinea = New Integer() {40, 200, 80, 100, 300, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Cases 37 and 47 build identical arrays, both with an empty footer.
            Case 37
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11}
                MColW = New Integer() {70, 150, 70, 70, 160, 70, 40, 80, 80, 80, 80, 80}
                colMover = New Integer() {0, 70, 150, 70, 70, 160, 70, 40, 80, 80, 80, 80}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "", "", "", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {70, 150, 70, 70, 160, 70, 40, 80, 80, 80, 80, 80}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' lbl1 joined to lblp1 sits beside column 2. lblp3 to lblp5 fill the last three
            ' columns, and the last argument is True.
            Case 38
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                MColW = New Integer() {80, 80, 80, 80, 200, 80, 80, 100, 100, 100}
                colMover = New Integer() {10, 80, 80, 80, 80, 200, 80, 80, 100, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 1, 1, 1}
                mTXT = New String() {"", "", lbl1.Text & " " & lblp1.Text, "", "", "", "", lblp3.Text, lblp4.Text, lblp5.Text}
                MidAlinea = New Integer() {100, 80, 80, 80, 200, 80, 80, 100, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Fifteen columns. lblp1 to lblp6 are placed under columns 3, 8, 10, 11, 13 and 14 as
            ' they stand.
            Case 39
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14}
                MColW = New Integer() {80, 150, 50, 40, 80, 40, 80, 40, 80, 50, 80, 80, 20, 80, 80}
                colMover = New Integer() {0, 80, 150, 50, 40, 80, 40, 80, 40, 80, 50, 80, 80, 20, 80}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Totales", "", lblp1.Text, "", "", "", "", lblp2.Text, "", lblp3.Text, lblp4.Text, "", lblp5.Text, lblp6.Text}
                MidAlinea = New Integer() {90, 150, 50, 40, 80, 40, 80, 40, 80, 50, 80, 80, 20, 80, 80}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, True, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Cases 40 and 41 put "Totales" first, followed by every lblp value in order: lblp1 to
            ' lblp6 here and lblp1 to lblp5 in Case 41.
            Case 40
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6}
                MColW = New Integer() {70, 120, 120, 120, 120, 120, 120}
                colMover = New Integer() {0, 70, 120, 120, 120, 120, 120}
                mjustifi = New Integer() {0, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"Totales", lblp1.Text, lblp2.Text, lblp3.Text, lblp4.Text, lblp5.Text, lblp6.Text}
                MidAlinea = New Integer() {70, 120, 120, 120, 120, 120, 120}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 4, 5, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Six columns. The first width is 80 here instead of 70.
            Case 41
                Col = New Integer() {0, 1, 2, 3, 4, 5}
                MColW = New Integer() {80, 120, 120, 120, 120, 120}
                colMover = New Integer() {0, 80, 120, 120, 120, 120}
                mjustifi = New Integer() {0, 1, 1, 1, 1, 1}
                mTXT = New String() {"Totales", lblp1.Text, lblp2.Text, lblp3.Text, lblp4.Text, lblp5.Text}
                MidAlinea = New Integer() {80, 120, 120, 120, 120, 120}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 4, 5, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' lblp1 is not used here. lblp2 sits under column 3, and lblp3 to lblp5 sit under
            ' columns 5 to 7.
            Case 42
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8}
                MColW = New Integer() {100, 200, 100, 100, 100, 100, 100, 100, 50}
                colMover = New Integer() {0, 100, 200, 100, 100, 100, 100, 100, 120}
                mjustifi = New Integer() {0, 0, 0, 1, 1, 1, 1, 1, 0}
                mTXT = New String() {"", "Totales", "", lblp2.Text, "", lblp3.Text, lblp4.Text, lblp5.Text, ""}
                MidAlinea = New Integer() {100, 200, 100, 100, 100, 100, 100, 100, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Seventeen columns whose widths alternate 50 and 73 after the first. The footer
            ' counts Dbh rows, so 12 rows prints "Registros 12".
            Case 43
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16}
                MColW = New Integer() {40, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73}
                colMover = New Integer() {0, 40, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50}
                mjustifi = New Integer() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "Registros " & Dbh.RowCount, "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {40, 121, 0, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73, 50, 73}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 6, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Three columns with an empty footer. Width 400 goes to grid column 0.
            Case 44
                Col = New Integer() {0, 1, 2}
                MColW = New Integer() {400, 150, 150}
                colMover = New Integer() {0, 400, 150}
                mjustifi = New Integer() {0, 1, 1}
                mTXT = New String() {"", "", ""}
                MidAlinea = New Integer() {400, 150, 150}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Prints two reports one after the other from the same grid. The first puts grid
            ' columns 15 and 16 ahead of 11 to 14 and passes True as the last argument.
            Case 45
                Col = New Integer() {1, 2, 3, 4, 5, 15, 16, 11, 12, 13, 14}
                MColW = New Integer() {60, 80, 100, 299, 80, 60, 80, 50, 50, 50, 50}

                colMover = New Integer() {0, 60, 80, 100, 299, 80, 60, 80, 50, 50, 50}
                mjustifi = New Integer() {0, 0, 0, 0, 1, 0, 1, 0, 0, 0, 0}
                mTXT = New String() {"Total Items " & lblp1.Text, "", "", "", "Total Cantidades " & lblp2.Text, "", "", "", "", "", ""}
                MidAlinea = New Integer() {60, 80, 100, 299, 80, 60, 80, 50, 50, 50, 50}
                ' This first print uses a fixed text instead of lbltitulor.
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, "Listado de Productos recibidos desde sucursales", "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
                ' The variables are reassigned with new arrays for the second report. They are
                ' identical to Case 46 except for the footer texts.
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
                MColW = New Integer() {100, 200, 100, 100, 40, 80, 100, 100}
                colMover = New Integer() {0, 100, 200, 100, 100, 40, 80, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}
                ' Each value is joined to its caption with a hyphen, value first. For example,
                ' lblp4 "7" and lbl4 "Lunes" give "7-Lunes".
                mTXT = New String() {lblp1.Text, lblp4.Text & "-" & lbl4.Text, lblp5.Text & "-" & lbl5.Text, lblp6.Text & "-" & lbl6.Text, "", lblp2.Text, lblp3.Text, ""}
                MidAlinea = New Integer() {100, 200, 100, 100, 40, 80, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 8, 9, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Eight columns. Their arrays match the second report of Case 45.
            Case 46
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
                MColW = New Integer() {100, 200, 100, 100, 40, 80, 100, 100}
                colMover = New Integer() {0, 100, 200, 100, 100, 40, 80, 100}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}
                ' Values are wrapped in fixed markers: lblp4 "3", lblp5 "4" and lblp6 "5" give "ME
                ' (3) MD(4)" and "MODA(5)".
                mTXT = New String() {lblp1.Text, "ME (" & lblp4.Text & ") MD(" & lblp5.Text & ")", "", "MODA(" & lblp6.Text & ")", "", lblp2.Text, lblp3.Text, ""}
                MidAlinea = New Integer() {100, 200, 100, 100, 40, 80, 100, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 8, 9, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            Case 47
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11}
                MColW = New Integer() {70, 150, 70, 70, 160, 70, 40, 80, 80, 80, 80, 80}
                colMover = New Integer() {0, 70, 150, 70, 70, 160, 70, 40, 80, 80, 80, 80}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 1}
                mTXT = New String() {"", "", "", "", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {70, 150, 70, 70, 160, 70, 40, 80, 80, 80, 80, 80}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
            ' Nine columns with every mjustifi entry 0 and an empty footer.
            Case 48
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8}
                MColW = New Integer() {70, 70, 150, 100, 200, 50, 50, 50, 50}
                colMover = New Integer() {0, 70, 70, 150, 100, 200, 50, 50, 50}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 0, 0}
                mTXT = New String() {"", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {70, 70, 150, 100, 200, 50, 50, 50, 50}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Six columns with an empty footer.
            Case 49
                Col = New Integer() {0, 1, 2, 3, 4, 5}
                MColW = New Integer() {70, 70, 100, 100, 150, 150}
                colMover = New Integer() {0, 70, 70, 100, 100, 150}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0}
                mTXT = New String() {"", "", "", "", "", "", ""}
                MidAlinea = New Integer() {70, 70, 100, 100, 150, 150}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, False)
            ' Ten contiguous columns with an empty footer and True as the last argument.
            Case 50
                Col = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                MColW = New Integer() {70, 200, 60, 60, 50, 80, 80, 80, 80, 100}
                colMover = New Integer() {0, 70, 200, 60, 60, 50, 80, 80, 80, 80}
                mjustifi = New Integer() {0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
                mTXT = New String() {"", "", "", "", "", "", "", "", "", "", ""}
                MidAlinea = New Integer() {70, 200, 60, 60, 50, 80, 80, 80, 80, 100}
                op.MadeReportPrinted(iNorma, Dbh, Dbh.RowCount - 1, lbltitulor.Text, "", 6, 7, False, Col, MColW, colMover, mjustifi, mTXT, MidAlinea, 0, True)
        End Select
    End Sub
    ''' <summary>
    ''' Sums one Dbh column into lblp2 and writes the row count into lblp1, with fixed captions in
    ''' lbl1 and lbl2. These are the labels Case 2 of Imprimirtodos reads.
    ''' </summary>
    Friend Sub sumeSimple(ByVal campo As Integer)
        ' With no rows the labels keep whatever they held before.
        If Dbh.RowCount = 0 Then Exit Sub
        Dim mTotals(1) As Double
        Dim ic As Integer
        For ic = 0 To Dbh.Rows.Count - 1 'Sumar Resultados
            ' Cells that are not numeric are skipped instead of throwing. The values "12", "abc"
            ' and "3.5" add up to 15.5.
            If IsNumeric(Dbh.Item(campo, ic).Value) Then mTotals(0) += CDbl(Dbh.Item(campo, ic).Value)
        Next
        lbl1.Text = "Documentos "
        lbl2.Text = "Total Deudas " & Mone.ToString
        ' After the loop, ic is one past the last index, so it equals Rows.Count; 5 rows give "5".
        ' Skipped non-numeric cells are still counted.
        lblp1.Text = ic
        lblp2.Text = Format(mTotals(0), "#,##0.00")
    End Sub
    ''' <summary>
    ''' Copies into HolePlay the dbhResult rows whose key column equals localizar and whose column
    ''' 11 is a positive number. It sums columns 11, 15 and 16 of those rows and leaves them in
    ''' echifla behind NDEPAA. It returns True only if at least one row was copied.
    ''' </summary>
    Friend Function MadeMarcasReport(ByVal localizar As String, ByVal HP1 As Short, ByVal NDEPAA As String) As Boolean
        Dim toReturn As Boolean
        Dim Ie As Integer
        Dim chopi As Short
        ' HP1 picks the key column: 1 gives 24, 2 gives 4, 3 gives 22, and any other value gives
        ' 2. In HolePlay those indexes carry the headers Id Marca, ID Provee, Id Line and ID
        ' Depart.
        If HP1 = 1 Then chopi = 24 Else If HP1 = 2 Then chopi = 4 Else If HP1 = 3 Then chopi = 22 Else chopi = 2
        Try
            'Creo las columnas adecuadas que incluye el reporte
            HolePlay.Columns.Clear()
            ' Columns are added in index order so that HolePlay column n receives dbhResult column
            ' n in the Rows.Add below. The integers become the column names "0" to "26".
            HolePlay.Columns.Add(0, "Codigo")
            HolePlay.Columns.Add(1, "Producto")
            HolePlay.Columns.Add(2, "ID Depart")
            HolePlay.Columns.Add(3, "Departamento")
            HolePlay.Columns.Add(4, "ID Provee")
            HolePlay.Columns.Add(5, "Proveedor")
            HolePlay.Columns.Add(6, "IVA")
            HolePlay.Columns.Add(7, "Inventario Inicial")
            HolePlay.Columns.Add(8, "Costo Inicial " & Mone.ToString)
            HolePlay.Columns.Add(9, "Costo Promedio " & Mone.ToString)
            HolePlay.Columns.Add(10, "Entradas")
            HolePlay.Columns.Add(11, "Salidas")
            HolePlay.Columns.Add(12, "Ajustado")
            HolePlay.Columns.Add(13, "Existencia actual")
            HolePlay.Columns.Add(14, "Costo Entradas " & Mone.ToString)
            HolePlay.Columns.Add(15, "Total Salidas" & Mone.ToString)
            HolePlay.Columns.Add(16, "Costo Salidas" & Mone.ToString)
            HolePlay.Columns.Add(17, "Costo Autoconsumo" & Mone.ToString)
            HolePlay.Columns.Add(18, "Costo Actual " & Mone.ToString)
            HolePlay.Columns.Add(19, "Enviado a Sucursal")
            HolePlay.Columns.Add(20, "Recibido desde Sede")
            HolePlay.Columns.Add(21, "Tipo")
            HolePlay.Columns.Add(22, "Id Line")
            HolePlay.Columns.Add(23, "Linea")
            HolePlay.Columns.Add(24, "Id Marca")
            HolePlay.Columns.Add(25, "Marca")
            HolePlay.Columns.Add(26, "Referencia")
            ' Emptying the rows as well keeps rows from an earlier call out of the result.
            HolePlay.Rows.Clear()
            Dim totales_ventas(4) As Double
            For Ie = 0 To dbhResult.Rows.Count - 1 'Sumar Resultados
                ' Rows whose key cell differs from localizar are ignored.
                If localizar = dbhResult(chopi, Ie).Value Then 'Buscar
                    ' And evaluates both tests, so the column 0 comparison runs even when column
                    ' 11 is not numeric.
                    If IsNumeric(dbhResult(11, Ie).Value) And dbhResult(0, Ie).Value <> "" Then 'Validar
                        ' Rows with zero or negative values in column 11 are left out of both the
                        ' grid and the totals.
                        If CDbl(dbhResult(11, Ie).Value) > 0 Then
                            ' Twenty-seven values in column order. Columns 15 and 16 are
                            ' reformatted with two decimals; if either is not numeric, CDbl throws
                            ' and the Catch returns False.
                            HolePlay.Rows.Add(dbhResult(0, Ie).Value, dbhResult(1, Ie).Value, dbhResult(2, Ie).Value, dbhResult(3, Ie).Value, dbhResult(4, Ie).Value, dbhResult(5, Ie).Value, dbhResult(6, Ie).Value, dbhResult(7, Ie).Value, dbhResult(8, Ie).Value, dbhResult(9, Ie).Value, dbhResult(10, Ie).Value, dbhResult(11, Ie).Value, dbhResult(12, Ie).Value, dbhResult(13, Ie).Value, dbhResult(14, Ie).Value, Format(CDbl(dbhResult(15, Ie).Value), "#,##0.00"), Format(CDbl(dbhResult(16, Ie).Value), "#,##0.00"), dbhResult(17, Ie).Value, dbhResult(18, Ie).Value, dbhResult(19, Ie).Value, dbhResult(20, Ie).Value, dbhResult(21, Ie).Value, dbhResult(22, Ie).Value, dbhResult(23, Ie).Value, dbhResult(24, Ie).Value, dbhResult(25, Ie).Value, dbhResult(26, Ie).Value)
                            ' For two matching rows with 3 and 2 in column 11 and 10.5 and 4 in
                            ' column 15, the totals end as 5 and 14.5.
                            totales_ventas(0) += dbhResult(11, Ie).Value 'Cantidades Totales
                            totales_ventas(1) += dbhResult(15, Ie).Value 'Totales Salidas
                            totales_ventas(2) += dbhResult(16, Ie).Value 'costos salidas
                        End If
                    End If
                End If
            Next
            ' The builder is emptied first so that totals from an earlier call cannot remain in
            ' front of the new ones.
            echifla.Length = 0
            ' Produces text such as "Dept A|5|14.5|9|", which Case 17 splits on "|" and reads at
            ' positions 1 to 3.
            echifla.Append(NDEPAA & "|" & totales_ventas(0) & "|" & totales_ventas(1) & "|" & totales_ventas(2) & "|" & "")
            If HolePlay.RowCount > 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Empties the text of all 27 caption labels and all 27 value labels. The back colors set by
    ''' ColoreSub stay as they were. Layouts whose Case passes a value label through CDbl cannot
    ''' print until that label holds numeric text again.
    ''' </summary>
    Friend Sub BorrarAqui()
        lbl1.Text = ""
        lbl2.Text = ""
        lbl3.Text = ""
        lbl4.Text = ""
        lbl5.Text = ""
        lbl6.Text = ""
        lbl7.Text = ""
        lbl8.Text = ""
        lbl9.Text = ""
        lbl10.Text = ""
        lbl11.Text = ""
        lbl12.Text = ""
        lbl13.Text = ""
        lbl14.Text = ""
        lbl15.Text = ""
        lbl16.Text = ""
        lbl17.Text = ""
        lbl18.Text = ""
        lbl19.Text = ""
        lbl20.Text = ""
        lbl21.Text = ""
        lbl22.Text = ""
        lbl23.Text = ""
        lbl24.Text = ""
        lbl25.Text = ""
        lbl26.Text = ""
        lbl27.Text = ""
        lblp1.Text = ""
        lblp2.Text = ""
        lblp3.Text = ""
        lblp4.Text = ""
        lblp5.Text = ""
        lblp6.Text = ""
        lblp7.Text = ""
        lblp8.Text = ""
        lblp9.Text = ""
        lblp10.Text = ""
        lblp11.Text = ""
        lblp12.Text = ""
        lblp13.Text = ""
        lblp14.Text = ""
        lblp15.Text = ""
        lblp16.Text = ""
        lblp17.Text = ""
        lblp18.Text = ""
        lblp19.Text = ""
        lblp20.Text = ""
        lblp21.Text = ""
        lblp22.Text = ""
        lblp23.Text = ""
        lblp24.Text = ""
        lblp25.Text = ""
        lblp26.Text = ""
        lblp27.Text = ""
    End Sub
    ''' <summary>
    ''' Passes True into LoimprimoAqui, which hands it on as the first argument of
    ''' MadeReportPrinted.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Me.LoimprimoAqui(True)
    End Sub
    ''' <summary>
    ''' Exports Dbh to a fixed .xls path and then opens the mail form with that file.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Dbh.Rows.Count = 0 Then Exit Sub
        ' The file name is built from RutaLocal and the text of lbltitulor with every "/" replaced
        ' by "-", because a slash would be read as a folder separator; "Compras A/B" becomes
        ' "Compras A-B.xls". The footer has two tab-separated lines: "TOTALES", the text of Mone
        ' and captions lbl1 to lbl18, then values lblp1 to lblp18.
        If ExportarReporteS(Dbh, lbltitulor.Text, RutaLocal.ToString & Replace(lbltitulor.Text, "/", "-") & ".xls", vbCrLf & "TOTALES " & Mone.ToString & vbTab & lbl1.Text & vbTab & lbl2.Text & vbTab & lbl3.Text & vbTab & lbl4.Text & vbTab & lbl5.Text & vbTab & lbl6.Text & vbTab & lbl7.Text & vbTab & lbl8.Text & vbTab & lbl9.Text & vbTab & lbl10.Text & vbTab & lbl11.Text & vbTab & lbl12.Text & vbTab & lbl13.Text & vbTab & lbl14.Text & vbTab & lbl15.Text & vbTab & lbl16.Text & vbTab & lbl17.Text & vbTab & lbl18.Text & vbCrLf & vbTab & lblp1.Text & vbTab & lblp2.Text & vbTab & lblp3.Text & vbTab & lblp4.Text & vbTab & lblp5.Text & vbTab & lblp6.Text & vbTab & lblp7.Text & vbTab & lblp8.Text & vbTab & lblp9.Text & vbTab & lblp10.Text & vbTab & lblp11.Text & vbTab & lblp12.Text & vbTab & lblp13.Text & vbTab & lblp14.Text & vbTab & lblp15.Text & vbTab & lblp16.Text & vbTab & lblp17.Text & vbTab & lblp18.Text, vbTab, False) Then
            ' The file is checked again before it is offered, so the mail form is only opened with
            ' a path that exists.
            If My.Computer.FileSystem.FileExists(RutaLocal.ToString & Replace(lbltitulor.Text, "/", "-") & ".xls") Then
                ' The first box gets the text of lbltitulor followed by NombreEmpresa, the second
                ' the path of the exported file, and the third four lines taken from lbltitulor,
                ' NombreEmpresa, RifEmpresa and TelEmpresa.
                enviarcorreo.TextBox1.Text = lbltitulor.Text & NombreEmpresa.ToString
                enviarcorreo.TextBox2.Text = RutaLocal.ToString & Replace(lbltitulor.Text, "/", "-") & ".xls"
                enviarcorreo.TextBox3.Text = lbltitulor.Text & vbCrLf & NombreEmpresa.ToString & vbCrLf & RifEmpresa.ToString & vbCrLf & TelEmpresa.ToString & vbCrLf
                enviarcorreo.txtrecip.Focus()
                ' Shown modally, so this handler waits until the mail form is closed.
                enviarcorreo.ShowDialog()
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        Else
            MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
        End If
    End Sub
    ''' <summary>
    ''' Passes False into LoimprimoAqui, which hands it on as the first argument of
    ''' MadeReportPrinted.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        LoimprimoAqui(False)
    End Sub
    ''' <summary>
    ''' Records the clicked row. proceder reads it from slrow1 rather than from CurrentRow.
    ''' </summary>
    Private Sub dbh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dbh.Click
        If Dbh.Rows.Count < 1 Then Exit Sub
        slrow1 = Dbh.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Row index used by proceder. It starts at 0 and changes only on a mouse click, so Enter after
    ''' moving with the keyboard acts on the row last clicked.
    ''' </summary>
    Private slrow1 As Integer
    ''' <summary>
    ''' A double-click runs the same action as Enter.
    ''' </summary>
    Private Sub dbh_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dbh.DoubleClick
        If Dbh.Rows.Count < 1 Then Exit Sub
        proceder()
    End Sub

    Private Sub dbh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dbh.KeyPress
        If Dbh.Rows.Count < 1 Then Exit Sub
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then proceder()
    End Sub
    ''' <summary>
    ''' Runs the detail report for the stored row. It needs a non-empty lblmor, and it turns
    ''' lblmor.Tag into the HP1 number that chooses the key column.
    ''' </summary>
    Private Sub proceder()
        If Dbh.Rows.Count < 1 Then Exit Sub
        ' An empty lblmor turns this action off for the current report.
        If Me.lblmor.Text = "" Then Exit Sub
        Dim slguiso As String = Dbh.Item(0, slrow1).Value
        ' Column 0 of the stored row is the key to match, and column 1 becomes the first segment
        ' of echifla.
        If MadeMarcasReport(slguiso, Val(Me.lblmor.Tag), Dbh.Item(1, slrow1).Value) Then
            ' Layout 17 prints HolePlay with the totals from echifla, passing False as the first
            ' argument.
            Imprimirtodos(17, False)
            ' Clearing HolePlay after printing leaves it empty until the next MadeMarcasReport
            ' call rebuilds it. On the False branch HolePlay is left as it is.
            HolePlay.Rows.Clear()
            HolePlay.Columns.Clear()
        Else
            MsgBox("¡No se encuentran los detalles del reporte!", MsgBoxStyle.Exclamation, "Datos No Encontrados")
        End If
    End Sub
    ''' <summary>
    ''' Carries the totals from MadeMarcasReport to Case 17 of Imprimirtodos in the form
    ''' "key|quantity|amount|cost|".
    ''' </summary>
    Private echifla As New System.Text.StringBuilder
    Private Sub Lreports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Disposes the form as it closes.
        MyBase.Dispose()
    End Sub
    Private Sub Lreports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbltitulor.BackColor = MyColorDordaBex 'Color de los letreros de enciam de los Datagrid
        ' Alternating row colors apply only when lblmor holds text other than "Sin Reporte".
        If lblmor.Text <> "" And lblmor.Text <> "Sin Reporte" Then ColorearInterFilas(Dbh, Color.Beige)
        ' ColoreSub also handles Load itself, so on load it runs twice. The second pass only
        ' repeats the same color settings.
        ColoreSub()
        Me.Location = New System.Drawing.Point(5, 7)
    End Sub
    ''' <summary>
    ''' Gives a background to each of the first 18 caption and value labels that has text:
    ''' WhiteSmoke for captions and White for values. Labels that are empty, and labels 19 to 27,
    ''' keep their designer colors.
    ''' </summary>
    Private Sub ColoreSub() Handles MyBase.Load
        If lbl1.Text.Length > 0 Then lbl1.BackColor = Color.WhiteSmoke
        If lblp1.Text.Length > 0 Then lblp1.BackColor = Color.White
        If lbl2.Text.Length > 0 Then lbl2.BackColor = Color.WhiteSmoke
        If lblp2.Text.Length > 0 Then lblp2.BackColor = Color.White
        If lbl3.Text.Length > 0 Then lbl3.BackColor = Color.WhiteSmoke
        If lblp3.Text.Length > 0 Then lblp3.BackColor = Color.White
        If lbl4.Text.Length > 0 Then lbl4.BackColor = Color.WhiteSmoke
        If lblp4.Text.Length > 0 Then lblp4.BackColor = Color.White
        If lbl5.Text.Length > 0 Then lbl5.BackColor = Color.WhiteSmoke
        If lblp5.Text.Length > 0 Then lblp5.BackColor = Color.White
        If lbl6.Text.Length > 0 Then lbl6.BackColor = Color.WhiteSmoke
        If lblp6.Text.Length > 0 Then lblp6.BackColor = Color.White
        If lbl7.Text.Length > 0 Then lbl7.BackColor = Color.WhiteSmoke
        If lblp7.Text.Length > 0 Then lblp7.BackColor = Color.White
        If lbl8.Text.Length > 0 Then lbl8.BackColor = Color.WhiteSmoke
        If lblp8.Text.Length > 0 Then lblp8.BackColor = Color.White
        If lbl9.Text.Length > 0 Then lbl9.BackColor = Color.WhiteSmoke
        If lblp9.Text.Length > 0 Then lblp9.BackColor = Color.White
        If lbl10.Text.Length > 0 Then lbl10.BackColor = Color.WhiteSmoke
        If lblp10.Text.Length > 0 Then lblp10.BackColor = Color.White
        If lbl11.Text.Length > 0 Then lbl11.BackColor = Color.WhiteSmoke
        If lblp11.Text.Length > 0 Then lblp11.BackColor = Color.White
        If lbl12.Text.Length > 0 Then lbl12.BackColor = Color.WhiteSmoke
        If lblp12.Text.Length > 0 Then lblp12.BackColor = Color.White
        If lbl13.Text.Length > 0 Then lbl13.BackColor = Color.WhiteSmoke
        If lblp13.Text.Length > 0 Then lblp13.BackColor = Color.White
        If lbl14.Text.Length > 0 Then lbl14.BackColor = Color.WhiteSmoke
        If lblp14.Text.Length > 0 Then lblp14.BackColor = Color.White
        If lbl15.Text.Length > 0 Then lbl15.BackColor = Color.WhiteSmoke
        If lblp15.Text.Length > 0 Then lblp15.BackColor = Color.White
        If lbl16.Text.Length > 0 Then lbl16.BackColor = Color.WhiteSmoke
        If lblp16.Text.Length > 0 Then lblp16.BackColor = Color.White
        If lbl17.Text.Length > 0 Then lbl17.BackColor = Color.WhiteSmoke
        If lblp17.Text.Length > 0 Then lblp17.BackColor = Color.White
        If lbl18.Text.Length > 0 Then lbl18.BackColor = Color.WhiteSmoke
        If lblp18.Text.Length > 0 Then lblp18.BackColor = Color.White
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Reuses the Salir handler, so both the button and the menu item close the form the same
        ' way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Exports Dbh to a file the user chooses, using "|" as the separator, with empty title and
    ''' footer texts and True as the last argument, where the other two exports pass False.
    ''' </summary>
    Private Sub ExportarSimplificadoConSeparadoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarSimplificadoConSeparadoresToolStripMenuItem.Click
        If Dbh.Rows.Count = 0 Then Exit Sub
        Dim Explot2 As New SaveFileDialog()
        Explot2.Title = "Exportar Reporte o Informe Simplificado"
        Explot2.Filter = "Archivo de texto delimitado por Pipeline (*.txt) |*.txt"
        ' The Try covers both the dialog and the export; an exception ends the action with an
        ' error message.
        Try
            ' Cancelling the dialog ends the action without exporting or showing any message.
            If Explot2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Dbh, "", Explot2.FileName, "", "|", True) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try

    End Sub
    ''' <summary>
    ''' Exports Dbh with the text of lbltitulor and the same two-line totals footer as
    ''' ToolStripButton4, to a file the user chooses.
    ''' </summary>
    Private Sub ExportarListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        If Dbh.Rows.Count = 0 Then Exit Sub
        Dim Exploter As New SaveFileDialog()
        Exploter.Title = "Exportar Reporte o Informe "
        ' The filter offers .csv and .txt, but the separator passed below is always a tab,
        ' whichever extension is chosen.
        Exploter.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' An exception in the dialog or the export ends the action with an error message.
        Try
            If Exploter.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Dbh, lbltitulor.Text, Exploter.FileName, vbCrLf & "TOTALES " & Mone.ToString & vbTab & lbl1.Text & vbTab & lbl2.Text & vbTab & lbl3.Text & vbTab & lbl4.Text & vbTab & lbl5.Text & vbTab & lbl6.Text & vbTab & lbl7.Text & vbTab & lbl8.Text & vbTab & lbl9.Text & vbTab & lbl10.Text & vbTab & lbl11.Text & vbTab & lbl12.Text & vbTab & lbl13.Text & vbTab & lbl14.Text & vbTab & lbl15.Text & vbTab & lbl16.Text & vbTab & lbl17.Text & vbTab & lbl18.Text & vbCrLf & vbTab & lblp1.Text & vbTab & lblp2.Text & vbTab & lblp3.Text & vbTab & lblp4.Text & vbTab & lblp5.Text & vbTab & lblp6.Text & vbTab & lblp7.Text & vbTab & lblp8.Text & vbTab & lblp9.Text & vbTab & lblp10.Text & vbTab & lblp11.Text & vbTab & lblp12.Text & vbTab & lblp13.Text & vbTab & lblp14.Text & vbTab & lblp15.Text & vbTab & lblp16.Text & vbTab & lblp17.Text & vbTab & lblp18.Text, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try

    End Sub

End Class
