' Prints and keeps the history of processed collection runs for the scanpalm form. Each processed
' run can be appended as one tab-separated line to a history file under TempRuta, and
' ListarHistorico reads that file back into the dbhistorico grid. Picking a row there by key or
' mouse stores its row index and file name, and the show button passes that name to
' AbrirHistoricos. The print button picks one of four grids from dondememeti and sends it to
' OpcionPrint with a column layout for that grid.
Imports System.IO.Ports
Imports System.Text
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' dondememeti chooses the grid to print; entering TabPage2 sets it to 3, and any value
        ' other than 1, 2 or 3 falls back to db1. An empty grid prints nothing.
        If dondememeti = 1 Then
            If db2.Rows.Count = 0 Then Exit Sub
            imprimirtodos(1, True)
        ElseIf dondememeti = 2 Then
            If dbresult.Rows.Count = 0 Then Exit Sub
            imprimirtodos(2, True)
        ElseIf dondememeti = 3 Then
            If dbhistorico.Rows.Count = 0 Then Exit Sub
            imprimirtodos(3, True)
        Else
            If db1.Rows.Count = 0 Then Exit Sub
            imprimirtodos(0, True)
        End If
    End Sub
    ''' <summary>
    ''' The size, aligent, poscolum, bolder, valuet and widths arrays are read as parallel arrays,
    ''' so within each case they all have the same length: 10 for cases 0 and 2, 7 for case 1 and 4
    ''' for case 3. valuet holds the text for the totals line, with an empty string where a column
    ''' shows no total.
    ''' </summary>
    Sub imprimirtodos(i As Int16, iNorma As Boolean)
        Dim myprint As OpcionPrint = New OpcionPrint()

        Dim size() As Integer
        Dim aligent() As Integer
        Dim poscolum() As Integer
        Dim bolder() As Integer
        Dim valuet() As String
        Dim widths() As Int32
        If i = 0 Then
            size = {0, 1, 3, 4, 7, 8, 9, 10, 11, 12}
            aligent = {100, 200, 100, 100, 100, 100, 100, 100, 100, 100}
            poscolum = {0, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            bolder = {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}
            valuet = {"", "Totales de (" & lblmaxitemsl.Text & ") Items", lblexis.Text, lblexistot.Text, lblexfal.Text, lblfaltot.Text, lblexsobra.Text, lblexsobratot.Text, lblexajust.Text, lblexajustot.Text}
            widths = {100, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            Dim histor As String = ""
            ' The title only names the history entry when a history file has been opened;
            ' otherwise histor stays empty and the title reads "Listado  procesado…".
            If itishistoric Then histor = lblfuncion.Text
            myprint.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado " & histor & " procesado de Datos Recolectados", "", 6, 7, False, size, aligent, poscolum, bolder, valuet, widths, 0, True)
        ElseIf i = 1 Then
            size = {0, 1, 2, 3, 4, 5, 6}
            aligent = {100, 200, 100, 100, 100, 100, 100}
            poscolum = {0, 100, 200, 100, 100, 100, 100}
            bolder = {0, 0, 1, 1, 1, 1, 1}
            valuet = {"", "Totales", lblitemmax.Text, lbltotalcant.Text, "", "", ""}
            widths = {0, 100, 200, 100, 100, 100, 100}
            myprint.MadeReportPrinted(iNorma, db2, db2.RowCount - 1, "Detalles de archivo Recolectado ", lblnfilet.Text, 6, 8, False, size, aligent, poscolum, bolder, valuet, widths, 0, False)
        ElseIf i = 2 Then
            size = {0, 1, 3, 4, 7, 8, 9, 10, 11, 12}
            aligent = {100, 200, 100, 100, 100, 100, 100, 100, 100, 100}
            poscolum = {0, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            bolder = {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}
            valuet = {"", "Totales de (" & lblrescnt.Text & ") Items", "", "", "", "", "", "", lbltexisrest.Text, lbltotalres1.Text}
            widths = {100, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            myprint.MadeReportPrinted(iNorma, dbresult, dbresult.RowCount - 1, lblresultar.Text, "", 6, 7, False, size, aligent, poscolum, bolder, valuet, widths, 0, True)
        ElseIf i = 3 Then
            ' Four entries, one for each of the four columns ListarHistorico builds in
            ' dbhistorico. All valuet entries are empty, so this report has no totals text.
            size = {0, 1, 2, 3}
            aligent = {100, 150, 150, 400}
            poscolum = {0, 100, 150, 200}
            bolder = {0, 0, 1, 0}
            valuet = {"", "", "", ""}
            widths = {0, 100, 200, 100}
            myprint.MadeReportPrinted(iNorma, dbhistorico, dbhistorico.RowCount - 1, lblresultar.Text, "", 7, 8, False, size, aligent, poscolum, bolder, valuet, widths, 0, False)
        End If
    End Sub

    Private Function ListarHistorico() As Boolean
        dbhistorico.Columns.Clear()

        dbhistorico.Columns.Add(0, "Fecha")
        dbhistorico.Columns.Add(1, "Exist. Ajustada")
        ' The column header includes the currency from Mone, so the grid has to be rebuilt if Mone
        ' changes.
        dbhistorico.Columns.Add(2, "Total. Costo " & Mone.ToString)
        dbhistorico.Columns.Add(3, "Archivo")

        dbhistorico.Columns(0).Width = 100
        dbhistorico.Columns(1).Width = 150
        dbhistorico.Columns(2).Width = 150
        dbhistorico.Columns(3).Width = 300


        dbhistorico.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbhistorico.Rows.Clear()
        Dim strfilem As String = TempRuta & "Mprocsshistoric.dat"
        ' For a Boolean function, Return Nothing gives False, so a missing file reads the same as
        ' a read error but leaves an empty grid.
        If Not My.Computer.FileSystem.FileExists(strfilem) Then Return Nothing
        Dim stSys As StringBuilder = New StringBuilder
        Try
            dbhistorico.Rows.Clear()
            FileOpen(1, strfilem, OpenMode.Input)
            Do Until EOF(1)
                Dim strn(5) As String
                ' Split replaces the 6-slot array with one sized to the line. A line with fewer
                ' than four tab fields throws on strn(3), so the function returns False and keeps
                ' the rows already added.
                strn = Split(LineInput(1), vbTab)
                dbhistorico.Rows.Add(strn(0), strn(1), strn(2), strn(3))
            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            ' Finally runs after each Return, so file number 1 is closed on every path, including
            ' the path where the Catch block has already closed it.
            FileClose(1)
        End Try
    End Function

    Private Function AlmacenarHistoricoLines(ByVal enfilette As String) As Boolean
        Dim strfilem As String = TempRuta & "Mprocsshistoric.dat"

        Try
            FileOpen(1, strfilem, OpenMode.Append)
            ' Writes the four fields in the order ListarHistorico reads them. The file name is
            ' stored with the Rpdc_ and _89u wrapper, and that wrapped name is what hacer later
            ' hands to AbrirHistoricos.
            PrintLine(1, Main.LblFecaja.Text & vbTab & lblexajust.Text & vbTab & lblexajustot.Text & vbTab & "Rpdc_" & enfilette & "_89u")
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub dbhistorico_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistorico.KeyUp
        hacer()
    End Sub
    Private Sub hacer()
        If dbhistorico.Rows.Count = 0 Then Exit Sub
        ' Selection is ignored while tlaplicar or tlstar is enabled, so the show button stays off
        ' during that state.
        If tlaplicar.Enabled Then Exit Sub
        If tlstar.Enabled Then Exit Sub
        ' slrow is kept so the click handler can read this row's date after the selection changes.
        slrow = dbhistorico.CurrentRow.Index
        lblnamehist.Text = dbhistorico.Item(3, slrow).Value
        tlmostrarhis.Enabled = True
    End Sub

    Private Sub dbhistorico_MouseUp(sender As Object, e As MouseEventArgs) Handles dbhistorico.MouseUp
        hacer()
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tlmostrarhis.Click
        If lblnamehist.Text = "" Or lblnamehist.Text = "Sin Archivo" Then Exit Sub
        If AbrirHistoricos(lblnamehist.Text) = True Then
            lblfuncion.Text = "Historico Aplicado del " & dbhistorico.Item(0, slrow).Value
            TabControl1.SelectTab(0)

            itishistoric = True
        Else
            MsgBox("¡No existe el archivo con la información!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error de archivo")
            itishistoric = False
        End If
        ' Runs after either outcome, so the user must pick a row again before another history file
        ' can be shown.
        lblnamehist.Text = "Sin Archivo"
        tlmostrarhis.Enabled = False
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        dondememeti = 3
    End Sub

    Private Sub EliminarLosArchivosDeRecolectaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarLosArchivosDeRecolectaToolStripMenuItem.Click
        If list1.Items.Count < 1 Then Exit Sub
        ' Deletion is refused while db1 holds processed rows, and it also needs a Yes answer. The
        ' success message only appears if eliminarFilketos returns True.
        If db1.Rows.Count > 0 Then
            MsgBox("¡No puede eliminar los archivos si estan siendo procesados!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Archivos en Uso")
            Exit Sub
        End If
        Dim myrtq As Int16 = MsgBox("¿Desea Eliminar los archivos de recolección de Datos actuales?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar archivos de recolección")
        If myrtq = vbNo Then Exit Sub
        If eliminarFilketos() Then MsgBox("¡Eliminados los archivos de recolección de datos!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Proceso completado")
    End Sub

End Class
