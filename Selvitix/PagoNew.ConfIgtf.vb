' Saves and restores the search-mode choice (by the IDpais label or by membership) in a local text
' file, adds a negative "Cambio Saldo a Favor" row to the payments grid, and works out the IGTF
' surcharge. Menu handlers change the IGTF mode only while DbPagos is empty. ValidarIgtfTotalico
' stores the flag siAplicaIGTFenpagos and the base amount MOntoAplicanteIGTF, then calls
' SumaPagos. CheckIGTFNew reads those two fields to fill the surcharge labels.
Imports System.IO

Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nqui 0 selects the first search mode and shows IDpais in the label. Any other value selects
    ''' membership mode. The search box is cleared and focused so the next query starts empty.
    ''' </summary>
    Private Sub AjustarPOrdondeBusco(ByVal Nqui As Short)
        If Nqui = 0 Then
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Unchecked
            LblPordonde.Text = IDpais.ToString
        Else
            PorRIFToolStripMenuItem.CheckState = CheckState.Unchecked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked
            LblPordonde.Text = "Membresía"
        End If
        TxtSearch.Clear()
        TxtSearch.Focus()
    End Sub

    Friend Sub LocalConfSave()
        Dim Ardch As String = RutaLocal.ToString + "COVPG1LOCAL.DAT"
        ' Passing False overwrites the file each time rather than appending to it.
        Dim Writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Ardch, False)
        Try
            ' Each of the nine lines starts with "x". LocalConfOpen drops that first character
            ' with Mid. Only the first two lines carry data: the CheckState as an integer, so
            ' Unchecked is 0 and Checked is 1. The other seven lines hold only "x".
            Writer.WriteLine("x" & CInt(PorRIFToolStripMenuItem.CheckState))
            Writer.WriteLine("x" & CInt(PorMembresíaToolStripMenuItem.CheckState))
            Writer.WriteLine("x")
            Writer.WriteLine("x")
            Writer.WriteLine("x")
            Writer.WriteLine("x")
            Writer.WriteLine("x")
            Writer.WriteLine("x")
            Writer.WriteLine("x")
            Writer.Close()
            Writer.Dispose()
        Catch ex As Exception
            Writer.Close()
            Writer.Dispose()
        End Try
    End Sub

    Private Sub LocalConfOpen()
        Dim Ardch As String = RutaLocal.ToString + "COVPG1LOCAL.DAT"
        If Not My.Computer.FileSystem.FileExists(Ardch) Then
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            AjustarPOrdondeBusco(0)
        Else
            Try
                Dim objReader As New System.IO.StreamReader(Ardch)
                Dim stLine As String = ""
                Dim counterLine As Integer = 0
                ' The array has eleven slots, indexes 0 to 10. A file longer than eleven lines
                ' raises an exception, and the Catch then resets the form to the first search
                ' mode.
                Dim xNewData(10) As String

                Do
                    stLine = objReader.ReadLine()
                    If stLine IsNot Nothing Then
                        ' For example, "x1" becomes Mid "1", then Val 1, stored as the string "1".
                        xNewData(counterLine) = Val(Mid(stLine, 2))
                    End If
                    counterLine = counterLine + 1
                Loop While stLine IsNot Nothing

                PorRIFToolStripMenuItem.CheckState = CInt(Val(xNewData(0)))
                PorMembresíaToolStripMenuItem.CheckState = CInt(Val(xNewData(1)))
                Dim BBU As Short = 0
                ' The mode comes only from the membership item, so if both items were saved as
                ' checked, membership mode wins.
                If PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked Then BBU = 1
                AjustarPOrdondeBusco(BBU)
                objReader.Close()
                objReader.Dispose()
            Catch ex As Exception
                PorRIFToolStripMenuItem.CheckState = CheckState.Checked
                AjustarPOrdondeBusco(0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Split on "|" leaves an empty sito(0) before the leading pipe, so the fields start at index
    ''' 1. For example, "|2|150|150|4.1|..." gives iMetodo 2, Cmoney 150 and MUntoEnDolares 4.1.
    ''' </summary>
    Friend Function CargarLineadeSaldoaFavor_PagoFalso() As Boolean
        'Estructura
        '|MetodoPago|MontoAbonado|MontoEnBolivares|MontoEnDolares|Strsql
        Dim sito As String() = LblLineaSaldoaFavor.Text.Split("|")
        Dim iMetodo As Byte = Val(sito(1))
        Dim Cmoney As Double = CDbl(sito(2))
        Dim Munt As Double = CDbl(sito(3))
        Dim MUntoEnDolares As Double = CDbl(sito(4))

        Dim Tipo As Byte = 0
        Dim Mdescrip As String = "Cambio Saldo a Favor"
        Dim NoabonaCliente As Boolean = True
        Dim Signo As String = "-"
        Dim iCodigoTipoMedioPago As Byte = 5

        ' Both amount columns get Cmoney with a "-" prefix, so the row counts against the
        ' payments. The category text comes from the fixed code 5.
        DbPagos.Rows.Add(Nothing, Mdescrip, Mone.ToString, Signo + My_Formati(Cmoney, DecTot, 1), Signo + My_Formati(Cmoney, DecTot, 1), 1083, 0, 0, Val(LblPedidoE.Tag), Esther.DevCategoriaMedioPagoSTR(iCodigoTipoMedioPago), My_Formati(MUntoEnDolares, DecTot, 1), Main.LblFecaja.Text, Main.lblhora.Text, 0, NoabonaCliente, False, False, Main.LblFecaja.Text, 0, "", Main.LblFecaja.Text, 0, 0, False, 0)
        ' The taller row leaves room for the image placed in cell 0 below.
        DbPagos.Rows(DbPagos.RowCount - 1).Height = 60

        Dim Archi As String = RutaMain.ToString + EmpFolder + "Servicios\ppayp" & 0 & ".png"
        Dim FileDefault As String = RutaLocal.ToString + "Others\xidefault.png"
        Try
            ' If the service image is missing, the local default image is used instead.
            If Not My.Computer.FileSystem.FileExists(Archi) Then Archi = FileDefault
            Using nimg As Image = Image.FromFile(Archi)
                ' The Bitmap copy outlives the disposed nimg, so the image file is not held open.
                ' On any load error the cell is left empty.
                DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
            End Using
        Catch ex As Exception
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
        End Try
    End Function

    Public Sub ValidarIgtfTotalico()
        ' The text "Total" means IGTF applies to the whole sale total. The "Auto" mode turns the
        ' flag off and sets the base to zero.
        If LblIgtfMUestra.Text = "Total" Then
            Me.siAplicaIGTFenpagos = True
            Me.MOntoAplicanteIGTF = CDbl(ventas.Lbltotalventa.Text)
        Else
            Me.siAplicaIGTFenpagos = False
            Me.MOntoAplicanteIGTF = 0
        End If
        SumaPagos()
    End Sub

    Friend Sub CheckIGTFNew()
        ' Zeroing the labels first means every early exit below leaves no stale surcharge on
        ' screen.
        lblcaligtf.Text = My_Formati(0, DecTot, 1)
        lbltotigtf.Text = My_Formati(0, DecTot, 1)
        LblFinal.Text = ventas.Lbltotalventa.Text
        If MyCodeCountry <> 862 Then Exit Sub
        If IsAgenteRetIva = False Then Exit Sub
        If Me.siAplicaIGTFenpagos = False Then Exit Sub
        If Me.MOntoAplicanteIGTF <= 0 Then Exit Sub
        Dim TotalVenta As Double = CDbl(ventas.Lbltotalventa.Text)
        Dim MontoEnOtraMonedaqueUsa As Double = Me.MOntoAplicanteIGTF
        ' When deContadoOaCRedito is True, the stored base is replaced by the full sale total.
        If Me.deContadoOaCRedito Then MontoEnOtraMonedaqueUsa = TotalVenta
        If MontoEnOtraMonedaqueUsa = 0 Then Exit Sub
        ' The base is capped at the total. For example, with a total of 1000 and a base of 400,
        ' the surcharge is 12 and LblFinal is 1012. A base of 1500 is capped to 1000, giving 30
        ' and 1030.
        If MontoEnOtraMonedaqueUsa >= TotalVenta Then MontoEnOtraMonedaqueUsa = TotalVenta
        Dim porCentDeIgtf As Double = 3.0
        lblcaligtf.Text = My_Formati(MontoEnOtraMonedaqueUsa, DecTot, 1)
        lbltotigtf.Text = My_Formati(MontoEnOtraMonedaqueUsa * porCentDeIgtf / 100.0, DecTot, 1)
        ' The surcharge is re-read from its formatted label, so the final sum uses the value
        ' rounded to DecTot.
        LblFinal.Text = My_Formati(TotalVenta + CDbl(lbltotigtf.Text), DecTot, 1)
    End Sub

    Private Sub IGTFSobreElMontoTotalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGTFSobreElMontoTotalToolStripMenuItem.Click
        ' The mode can only be switched before any payment is registered, so existing rows never
        ' mix two IGTF bases.
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Para aplicar esta función no puede tener Pagos registrados!", vbExclamation, "No valido en el estado actual")
        Else
            LblIgtfMUestra.Text = "Total"
            ValidarIgtfTotalico()
        End If
    End Sub

    Private Sub SobrePagoDeterminadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SobrePagoDeterminadoToolStripMenuItem.Click
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Para aplicar esta función no puede tener Pagos registrados!", vbExclamation, "No valido en el estado actual")
        Else
            LblIgtfMUestra.Text = "Auto"
            ValidarIgtfTotalico()
        End If
    End Sub

    Public Sub CerrarTeclado()
        ' The open-form check looks for the name "KeyBoardnew", and only then is the KeyboardNew
        ' instance closed and disposed.
        If FormIsOpenYet("KeyBoardnew") = True Then
            KeyboardNew.Close()
            KeyboardNew.Dispose()
        End If
    End Sub

    Private Sub MetodoPrincipalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MetodoPrincipalToolStripMenuItem.Click
        ' The two menu items act as a radio pair: MetodoFacturaUNooDos is 0 for the principal
        ' method and 1 for the secondary one.
        MetodoFacturaUNooDos = 0
        MetodoSecundarioToolStripMenuItem.Checked = False
        MetodoPrincipalToolStripMenuItem.Checked = True
    End Sub

    Private Sub MetodoSecundarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MetodoSecundarioToolStripMenuItem.Click
        MetodoFacturaUNooDos = 1
        MetodoSecundarioToolStripMenuItem.Checked = True
        MetodoPrincipalToolStripMenuItem.Checked = False
    End Sub
End Class
