''' <summary>
''' Collects scanned QR ticket lines typed into txtref, one per separator keystroke, and passes the
''' result to another form. Addi cuts a code and a weight out of each line using the shared QR
''' positions, adds them as a grid row and appends the raw line to lbltoread. An empty line ends the
''' batch: lbltoread is rewritten from the grid rows, then the grid is cleared. The accept button
''' sends lbltoread's text to the adjustments form or the sales form, depending on the value given
''' to PreparaEntorno.
''' </summary>
Public Class TiqketQR
    Dim RespondeEn As Byte = 0 '0 Ventas, 1 Ajustes
    ''' <summary>
    ''' Only the first character of vbCrLf is kept, the carriage return, which is the character the
    ''' Enter key produces.
    ''' </summary>
    Dim NvalidarNewLine As Char = vbCrLf
    Private Sub Addi(ncool As String)

        ' An empty scan closes the batch. lbltoread is replaced only when rows exist; otherwise it
        ' keeps its raw text.
        If ncool = "" Then
            If db1.Rows.Count > 0 Then
                lbltoread.Text = PrepararLosResultados()
            End If
            Me.Limpiar()
            Exit Sub
        End If

        ' Mid takes a start and a length, so each second value is a character count.
        Dim wcodikode As String = Mid(ncool, codiDesdeQR, CodiHastaQR)
        Dim wpesokode As String = Mid(ncool, PesoDesdeQR, PesoHastaQR)
        Dim nPeso As Double

        'VERIFICAR PESO
        nPeso = 0
        Dim ncprrs As String = wpesokode
        ' The weight field's last three digits are the decimals, so "001250" becomes "001.250", or
        ' 1.25. A field shorter than three characters is ignored.
        If Len(ncprrs) < 3 Then Exit Sub
        ncprrs = Reemplazardecimales(Microsoft.VisualBasic.Left(ncprrs, Len(ncprrs) - 3) & "." & Microsoft.VisualBasic.Right(ncprrs, 3))
        ' A weight that is not numeric stays 0, but the row is still added.
        If IsNumeric(ncprrs) Then nPeso = CDbl(ncprrs)
        '*********************************** 
        Dim wpescosmall As String = My_Formati(nPeso, 3)
        'Codigo valores.---------------------------
        db1.Rows.Add(wcodikode, nPeso)
        lbltoread.Text &= ncool
        lblque.Text = "Incluyendo " & wcodikode & " x " & wpescosmall
        Me.Refresh()
    End Sub

    Private Sub TiqketQR_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Comprobar Caracter decodificador de lecturas de QR
        NvalidarNewLine = vbCrLf
        If Not String.IsNullOrEmpty(Selvitix.CharacterSeparadorBalQr) Then
            If Selvitix.CharacterSeparadorBalQr.Length = 1 Then
                ' A setting of "0" keeps the carriage-return default. Any other single character
                ' becomes the separator.
                If Selvitix.CharacterSeparadorBalQr = "0" Then
                    NvalidarNewLine = vbCrLf
                Else
                    NvalidarNewLine = Selvitix.CharacterSeparadorBalQr
                End If
            Else
                If Selvitix.CharacterSeparadorBalQr = "Default (CrLF)" Then
                    NvalidarNewLine = vbCrLf
                End If
            End If
        End If
        '
        db1.Columns.Clear()
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(0, "Peso")

        Me.Limpiar()
    End Sub

    Public Sub Limpiar()
        ' Totals are computed from the rows as they stand, before the rows are cleared.
        Me.Sumar()
        Me.txtref.Clear()
        db1.Rows.Clear()
        lblque.Text = "..."
    End Sub

    Public Sub Sumar()

        lblproductos.Text = "Lea el Ticket"
        lblcantidades.Text = "Sin Lectura"
        Dim dctos As Integer
        Dim sum As Double
        sum = 0
        For dctos = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(1, dctos).Value) Then sum = sum + CDbl(db1.Item(1, dctos).Value)
        Next
        lblproductos.Text = CStr(db1.Rows.Count)
        lblcantidades.Text = My_Formati(sum, 3)

    End Sub

    Public Function PrepararLosResultados() As String
        Dim dctos As Integer
        Dim retorna As String = ""
        For dctos = 0 To db1.Rows.Count - 1
            ' A row ("A1", 1.25) yields "A1|1.25£", so each row ends with £, including the last.
            retorna = retorna & db1.Item(0, dctos).Value & "|" & db1.Item(1, dctos).Value & "£"
        Next
        Return retorna
    End Function

    Private Sub Txtref_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtref.KeyPress
        ' Only the separator key submits the line. Other keys just type into the box.
        If e.KeyChar = NvalidarNewLine Then
            Me.Addi(txtref.Text)
            txtref.Clear()
        End If
    End Sub

    Private Sub mnuisok_Click(sender As Object, e As EventArgs) Handles mnuisok.Click
        ' With nothing read, the form closes without calling either receiver.
        If lbltoread.Text = "" Then
            MsgBox("¡Ningún Ticket QR Leido!", MsgBoxStyle.Exclamation, "No se leyeron tickets QR")
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        '******************************************************************************
        If RespondeEn = 1 Then
            AjustesAll.ActuaElTicketQR(lbltoread.Text)
        Else
            ventas.ActuaElTicketQR(lbltoread.Text)

        End If
        '******************************************************************************
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        mnuisok.PerformClick()
    End Sub

    Friend Sub PreparaEntorno(nwheer As Byte)
        ' This must be called before the form is used, or answers go to sales.
        RespondeEn = nwheer
    End Sub
End Class
