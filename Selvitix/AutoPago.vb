''' <summary>
''' A touch keypad screen where a customer types an identification number and, on a successful
''' lookup, moves on to a second panel. The keypad buttons all pass a character to PeticionLocal,
''' which appends it to lbladd, deletes the last character, or on "!" runs LocalCliente.
''' LocalCliente fills the customer labels from a pipe-separated record returned by
''' ObtenerDatosdeClientes and returns True only when field 12 evaluates to 1. When it returns True,
''' Preparar(1) swaps the keypad panel for the next one. Preparar does this by collapsing all four
''' rows of tbautopay and then expanding a single row to the form height less 20.
''' </summary>
Public Class AutoPago
    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AutoPago_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub AutoPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Preparar(0)
    End Sub
    ''' <summary>
    ''' ndonde 0 shows row 0 and enables the keypad, and 1 shows row 1 with the keypad disabled. Any
    ''' other value leaves every row at height zero. With a form height of 600, the chosen row gets
    ''' 580.
    ''' </summary>
    Friend Sub Preparar(ByVal ndonde As Byte)
        Dim yalto As Integer = Me.Height - 20

        tbautopay.RowStyles(0).Height = 0
        tbautopay.RowStyles(1).Height = 0
        tbautopay.RowStyles(2).Height = 0
        tbautopay.RowStyles(3).Height = 0
        TlNUmPad.Enabled = False

        Select Case ndonde
            Case 0
                tbautopay.RowStyles(0).Height = yalto
                TlNUmPad.Enabled = True
            Case 1
                tbautopay.RowStyles(1).Height = yalto
        End Select
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Call PeticionLocal("7")
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Call PeticionLocal("8")
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Call PeticionLocal("9")
    End Sub


    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Call PeticionLocal("0")
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs)
        Call PeticionLocal("00")
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Call PeticionLocal(Button16.Text)
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Call PeticionLocal("3")
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Call PeticionLocal("2")
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Call PeticionLocal("1")
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Call PeticionLocal("4")
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Call PeticionLocal("5")
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Call PeticionLocal("6")
    End Sub
    Sub PeticionLocal(char1 As String)
        Select Case char1

            Case "!"
                ' Searches for the typed text with option 1. The panel changes only on a True
                ' result.
                Dim op As Boolean = LocalCliente(lbladd.Text, 1)
                If op Then
                    Call Preparar(1)
                End If
            Case "<"
                'borrar
                If lbladd.Text <> "" Then
                    ' Drops the last typed character, so "12345" becomes "1234".
                    lbladd.Text = lbladd.Text.Remove(lbladd.Text.Length - 1, 1)
                Else
                    ' Backspacing on an empty entry resets the customer labels and writes the
                    ' prompt text into lbladd.
                    Call NuevoCliente()
                End If

            Case Else
                lbladd.Text &= char1
        End Select

    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Call PeticionLocal("<")
    End Sub


    ''' <summary>
    ''' Puts placeholders back into the customer labels and LblIdCl back to "0". It also replaces
    ''' lbladd with a prompt, so the typed number is no longer shown.
    ''' </summary>
    Sub NuevoCliente()

        lbladd.Text = "Digite su Número de Identificación"

        LblCliente.Text = "Cliente XXXX"
        LblRifCL.Text = ""
        LblDirCL.Text = ""
        LblIdCl.Text = "0"
        LblTelCL.Text = ""
        LblEmail.Text = ""
        lblComantario.Text = "Luego, Pulse Buscar"

    End Sub

    Friend Function LocalCliente(Bfind As String, Op As Int16) As Boolean

        ' An empty entry or "0" returns False without touching the labels.
        If Bfind = "" Then Return False
        If Bfind = "0" Then Return False


        Try
            Dim rst As Boolean = False
            ' Clears the labels before the query, so an empty or failed lookup shows placeholders
            ' rather than the previous customer's data.
            Call NuevoCliente()
            Dim renglon As String

            ' analizar que buscar argumentos
            renglon = ObtenerDatosdeClientes(Bfind, Op)

            If renglon <> "" Then
                ' Fields 0 to 16 are read by index, so a record needs at least 17 fields. With
                ' fewer, the index error is caught and False is returned, but labels already
                ' filled from the earlier fields stay as set.
                Dim Datos() As String = Split(renglon, "|")
                LblIdCl.Text = Val(Datos(0)) ' id 0

                LblCliente.Text = Datos(1) ' razonZZ 1
                LblRifCL.Text = Datos(2) ' rif 2
                LblDirCL.Text = Datos(3) ' dir 3
                LblTelCL.Text = Datos(4) ' tel 4
                LblEmail.Text = Datos(5) ' email 5
                Dim CCL As Double = 0
                Dim Desc1 As Double = 0
                Dim Desc2 As Double = 0
                Dim DescP As Double = 0
                Dim Desc3 As Double = 0

                If IsNumeric(Datos(6)) Then CCL = Datos(6)
                If IsNumeric(Datos(7)) Then Desc1 = Datos(7)

                If IsNumeric(Datos(8)) Then Desc3 = Datos(8)
                If IsNumeric(Datos(15)) Then Desc2 = Datos(15)
                If IsNumeric(Datos(16)) Then DescP = Datos(16)

                ' Val gives 0 for a blank or non-numeric field. So "1" yields True, while "0" or
                ' "" leaves the result False.
                Dim Nreten As Integer = Val(Datos(12))
                If Nreten = 1 Then rst = True


            End If
            Return rst
        Catch ex As Exception
            ' Any exception during lookup or parsing is reported as "not found".
            Return False
        End Try


    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call PeticionLocal(Button2.Text)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call PeticionLocal(Button1.Text)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call PeticionLocal(Button4.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call PeticionLocal(Button3.Text)
    End Sub

    ''' <summary>
    ''' Checks the entry before searching. An empty entry or one shorter than seven characters, such
    ''' as "123456", only updates lblComantario.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If lbladd.Text = "" Then
            lblComantario.Text = "!Debe escribir el número de Identificación!--->"
            Exit Sub
        End If

        If lbladd.Text.Length < 7 Then
            lblComantario.Text = "!La Identificación es Incorrecta! ---:)"
            Exit Sub
        End If

        Call PeticionLocal("!")
    End Sub
End Class
