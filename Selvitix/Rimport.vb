''' <summary>
''' Shows pending import records stored in a tab-separated file named from the company RIF with
''' dashes removed, plus ".sls", under RutaMain's "Update\" folder, and lets the user open or
''' discard them. OpenI rebuilds the grid from that file. Clicking a row or moving with keys records
''' it in slrow and enables the buttons. BtnOpen hands that row's values to RetencionesIVA and puts
''' a composite key in its lblloelimina label. Removelo and BtnKill remove a row, then rewrite the
''' file through ImportRSave, or delete it through Avkill when no rows remain.
''' </summary>
Public Class Rimport
    ''' <summary>
    ''' Grid index of the row acted on by BtnOpen and BtnKill; set only by click and key-up events.
    ''' </summary>
    Private slrow As Integer
    Private Sub Rimport_Load(sender As Object, e As EventArgs) Handles Me.Load
        OpenI()
    End Sub
    Public Sub CargarColumnas()
        ' Resets the grid to 21 columns at indices 0 to 20, which OpenI, ImportRSave and the key
        ' builders read by position. Columns 17 to 19 are hidden but still saved.
        cdd1.Rows.Clear() : cdd1.Columns.Clear()
        cdd1.Columns.Add(0, "Estatus")
        cdd1.Columns.Add(1, "Fecha documento")
        cdd1.Columns.Add(2, "Tipo de Operacion")
        cdd1.Columns.Add(3, "Tipo de Documento")
        cdd1.Columns.Add(4, "Rif")
        cdd1.Columns.Add(5, "Numero de Documento")
        cdd1.Columns.Add(6, "Numero de control")
        cdd1.Columns.Add(7, "N. Factura afectada")
        cdd1.Columns.Add(8, "Total compra + Iva")
        cdd1.Columns.Add(9, "Total compra exenta")
        cdd1.Columns.Add(10, "Base imponible")
        cdd1.Columns.Add(11, "% Alicuota")
        cdd1.Columns.Add(12, "Base imponible")
        cdd1.Columns.Add(13, "% Alicuota")
        cdd1.Columns.Add(14, "Base imponible")
        cdd1.Columns.Add(15, "% Alicuota")
        cdd1.Columns.Add(16, "Rif Agente")
        cdd1.Columns.Add(17, "N. expediente Import.")
        cdd1.Columns.Add(18, "Monto Sujeto a ISLR")
        cdd1.Columns.Add(19, "Status IVA")
        cdd1.Columns.Add(20, "Nro. Ref")
        cdd1.Columns(17).Visible = False
        cdd1.Columns(18).Visible = False
        cdd1.Columns(19).Visible = False
    End Sub

    Private Sub cdd1_Click(sender As Object, e As EventArgs) Handles cdd1.Click
        If cdd1.RowCount = 0 Then Exit Sub
        slrow = cdd1.CurrentRow.Index
        BtnOpen.Enabled = True
        BtnKill.Enabled = True
    End Sub
    Private Sub cdd1_DoubleClick(sender As Object, e As EventArgs) Handles cdd1.DoubleClick
        If cdd1.RowCount = 0 Then Exit Sub
        BtnOpen.PerformClick()
    End Sub

    Private Sub cdd1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cdd1.KeyPress
        If cdd1.RowCount = 0 Then Exit Sub
        If e.KeyChar = Chr(13) Then
            BtnOpen.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Keeps slrow in step when the user moves between rows with the keyboard.
    ''' </summary>
    Private Sub cdd1_KeyUp(sender As Object, e As KeyEventArgs) Handles cdd1.KeyUp
        If cdd1.Rows.Count = 0 Then Exit Sub
        slrow = cdd1.CurrentRow.Index
        BtnOpen.Enabled = True
        BtnKill.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns False when the file is missing, after first clearing the grid.
    ''' </summary>
    Friend Function OpenI() As Boolean
        CargarColumnas()
        Dim mysls = RutaMain.ToString & "Update\" : Dim filename As String = Trim(Replace(RifEmpresa.ToString, "-", "")) & ".sls"
        If Not My.Computer.FileSystem.FileExists(mysls & filename) Then Return False

        Try
            FileOpen(1, mysls & filename, OpenMode.Input)
            Dim outline As New System.Text.StringBuilder
            cdd1.Rows.Clear()
            While Not EOF(1)
                Dim arrayLine(24) As String
                outline.Length = 0
                outline.Append(LineInput(1))
                ' Appending four tabs adds four empty trailing fields, so a line that falls a few
                ' fields short of index 20 reads blanks instead of throwing.
                arrayLine = Split(outline.ToString & Chr(9) & Chr(9) & Chr(9) & Chr(9), Chr(9))
                Dim numImp As Integer = 0
                Dim b1 As Double = 0 : Dim m1 As Double = 0
                Dim b2 As Double = 0 : Dim m2 As Double = 0
                Dim b3 As Double = 0 : Dim m3 As Double = 0
                If IsNumeric(arrayLine(10)) Then b1 = CDbl(arrayLine(10))
                If IsNumeric(arrayLine(11)) Then m1 = CDbl(arrayLine(11))
                If IsNumeric(arrayLine(12)) Then b2 = CDbl(arrayLine(12))
                If IsNumeric(arrayLine(13)) Then m2 = CDbl(arrayLine(13))
                Dim rage As String = arrayLine(16)
                Dim exra As String = arrayLine(17)
                Dim retr As String = arrayLine(20)
                Dim sifs As String = arrayLine(18)
                Dim siva As String = arrayLine(19)
                ' A positive field 12 with field 13 zero or non-numeric is read as a layout
                ' without second and third base pairs. The trailing fields then sit three
                ' positions earlier, for example Rif Agente at field 13 instead of 16. For
                ' example, b2 = 500 and m2 = 0 leaves all of b2, m2, b3 and m3 at 0.
                If b2 > 0 And m2 = 0 Then
                    m2 = 0 : b2 = 0 : rage = arrayLine(13) : exra = arrayLine(14) : retr = arrayLine(17) : sifs = arrayLine(15) : siva = arrayLine(16)
                Else
                    If IsNumeric(arrayLine(14)) Then b3 = CDbl(arrayLine(14))
                    If IsNumeric(arrayLine(15)) Then m3 = CDbl(arrayLine(15))
                End If
                ' The grid always receives the standard 21-column layout, so ImportRSave writes
                ' every record back in that layout.
                cdd1.Rows.Add(arrayLine(0), arrayLine(1), arrayLine(2), arrayLine(3), arrayLine(4), arrayLine(5), arrayLine(6), arrayLine(7), arrayLine(8), arrayLine(9), b1, m1, b2, m2, b3, m3, rage, exra, sifs, siva, retr)
            End While
            FileClose(1)
            If cdd1.Rows.Count Then
                Label14.Text = "Nuevos Documentos encontrados"
            End If
            Label17.Text = cdd1.RowCount
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Relación")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Reloads from disk, then removes the first row whose key matches. It returns True even when
    ''' nothing matches, and False only on an exception.
    ''' </summary>
    Friend Function Removelo(elparametro As String) As Boolean
        OpenI()
        If cdd1.RowCount = 0 Then Return False
        Dim myfieldkey As String
        Try
            For i = 0 To cdd1.RowCount - 1
                ' Same concatenation as the key BtnOpen puts in RetencionesIVA.lblloelimina, so
                ' that key finds this row. Columns 10 and 12 hold Doubles and are converted to
                ' text here.
                myfieldkey = cdd1(1, i).Value & cdd1(2, i).Value & cdd1(3, i).Value & cdd1(4, i).Value & cdd1(5, i).Value & cdd1(6, i).Value & cdd1(10, i).Value & cdd1(12, i).Value
                If myfieldkey = elparametro Then
                    If cdd1.RowCount = 1 Then
                        ' Removing the last record deletes the file instead of writing an empty
                        ' one.
                        cdd1.Rows.Clear() : Avkill()
                    Else
                        cdd1.Rows.RemoveAt(i)
                        Dim mysls = RutaMain.ToString & "Update\"
                        ImportRSave(mysls & Trim(Replace(RifEmpresa.ToString, "-", "")) & ".sls")
                    End If
                    Exit For
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnOpen.Click
        If cdd1.RowCount = 0 Then Exit Sub
        Dim myfieldkey As String = cdd1(1, slrow).Value & cdd1(2, slrow).Value & cdd1(3, slrow).Value & cdd1(4, slrow).Value & cdd1(5, slrow).Value & cdd1(6, slrow).Value & cdd1(10, slrow).Value & cdd1(12, slrow).Value

        ' The RIF loses its dashes and is cut to 10 characters. Column 9 falls back to 0 when not
        ' numeric; the other amounts were stored as Doubles by OpenI.
        RetencionesIVA.PrepararEntornoRetIVA(Strings.Left(Replace(CStr(cdd1(4, slrow).Value), "-", ""), 10), "", CStr(cdd1(1, slrow).Value), CStr(cdd1(5, slrow).Value), CStr(cdd1(6, slrow).Value), CStr(cdd1(7, slrow).Value), CStr(cdd1(2, slrow).Value), CStr(cdd1(3, slrow).Value), If(IsNumeric(cdd1(9, slrow).Value), CDbl(cdd1(9, slrow).Value), 0), 0, CDbl(cdd1(10, slrow).Value), CDbl(cdd1(11, slrow).Value), CDbl(cdd1(12, slrow).Value), CDbl(cdd1(13, slrow).Value), CDbl(cdd1(14, slrow).Value), CDbl(cdd1(15, slrow).Value), CStr(cdd1(17, slrow).Value), CStr(cdd1(20, slrow).Value), 0)
        RetencionesIVA.Tag = "1" : RetencionesIVA.lblloelimina.Text = myfieldkey
        ' The row is not removed here; the file is left as it is.
        BtnOpen.Enabled = False : BtnKill.Enabled = False : Close() : MyBase.Dispose()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BtnKill.Click
        If cdd1.RowCount = 0 Then Exit Sub
        ' If the save fails, OpenI reloads the file and the removed row reappears.
        cdd1.Rows.RemoveAt(slrow)
        Dim mysls = RutaMain.ToString() & "Update\"
        If ImportRSave(mysls & Trim(Replace(RifEmpresa.ToString, "-", "")) & ".sls") Then
            OpenI() : If cdd1.RowCount = 0 Then Avkill()
        Else
            OpenI()
        End If
        ' After a reload slrow may no longer point to a valid row, so both buttons wait for a new
        ' selection.
        BtnOpen.Enabled = False : BtnKill.Enabled = False

    End Sub
    ''' <summary>
    ''' Returns True only when the file existed and was deleted. Otherwise it returns the Boolean
    ''' default, False.
    ''' </summary>
    Private Function Avkill() As Boolean
        Dim mysls = RutaMain.ToString() & "Update\"
        Try
            If My.Computer.FileSystem.FileExists(mysls & Trim(Replace(RifEmpresa.ToString, "-", "")) & ".sls") Then
                My.Computer.FileSystem.DeleteFile(mysls & Trim(Replace(RifEmpresa.ToString, "-", "")) & ".sls")
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function ImportRSave(nfile As String) As Boolean
        Try
            Dim outline As New System.Text.StringBuilder
            ' Output mode overwrites the whole file. File number 1 is shared with OpenI, which
            ' closes it before returning.
            FileOpen(1, nfile, OpenMode.Output)
            Dim i, col As Integer
            col = 0
            For i = 0 To cdd1.Rows.Count - 1
                outline.Length = 0
                For col = 0 To cdd1.Columns.Count - 1
                    ' Each cell, hidden columns included, is followed by a tab. A line therefore
                    ' holds 21 values plus an empty trailing field, which OpenI parses back to the
                    ' same positions.
                    outline.Append(cdd1(col, i).Value & Chr(9))
                Next
                PrintLine(1, outline.ToString)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Relación")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
End Class
