Imports System.Drawing.Printing
Partial Public Class OpcionPrint

    ''' <summary>
    ''' Prints or previews a cheque page. Modo 0 prints the cheque (CheckBasic), 1 the guide sheet
    ''' that shows where each field falls, 2 the cheque over the guide, and 3 the endorsement on the
    ''' back. For modes 0 to 2 datos holds the twelve slots tset_cheques fills (0 date, 1 number, 2
    ''' account, 3 holder, 4 bank, 5 payee, 6 concept, 7 amount, 8 place, 9 blank lines, 10
    ''' not-endorsable, 11 deposit-only); for mode 3 it holds account, beneficiary and bank.
    ''' Simprime True shows the print dialog and prints, False opens a preview. Returns False only
    ''' when an exception is caught or the dialog is cancelled.
    ''' </summary>
    Friend Function MadeBankingData(ByVal Simprime As Boolean, ByVal modo As Byte, ByVal datos() As String, ByVal ajuste As Boolean) As Boolean
        Dim myPreviewDialog = New PrintPreviewDialog
        Dim objDialogoMr As New PrintDialog
        objDialogoMr.UseEXDialog = True
        mtotales = datos
        ajustecheque = ajuste
        Dim Docprint = New PrintDocument
        Docprint.DefaultPageSettings = New System.Drawing.Printing.PageSettings
        objDialogoMr.Document = Docprint
        If modo = 1 Or modo = 2 Then AddHandler Docprint.PrintPage, AddressOf CheckGuia
        If modo = 0 Or modo = 2 Then AddHandler Docprint.PrintPage, AddressOf CheckBasic
        If modo = 3 Then AddHandler Docprint.PrintPage, AddressOf CheckEndoso
        Try
            If Simprime = True Then
                If objDialogoMr.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
                Docprint.PrintController = New StandardPrintController()
                Docprint.Print()
            Else
                myPreviewDialog.Document = Docprint
                myPreviewDialog.ShowDialog()
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error de Impresión " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The guide sheet: the cheque's outline and a caption where CheckBasic draws each field, moved
    ''' down by the same blank lines (slot 9).
    ''' </summary>
    Private Sub CheckGuia(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim gFont As New Font("Arial", 7, FontStyle.Regular)
        Dim corey As Single = Val(mtotales(9)) * 3
        ev.Graphics.DrawRectangle(Pens.Gray, 20, corey, 680, 260)
        ev.Graphics.DrawString("Monto", gFont, Brushes.Gray, 530, corey)
        ev.Graphics.DrawString("Páguese a la orden de", gFont, Brushes.Gray, 25, corey + 62)
        ev.Graphics.DrawLine(Pens.Gray, 110, corey + 80, 690, corey + 80)
        ev.Graphics.DrawString("La cantidad de", gFont, Brushes.Gray, 25, corey + 92)
        ev.Graphics.DrawLine(Pens.Gray, 105, corey + 102, 690, corey + 102)
        ev.Graphics.DrawString("Lugar y fecha", gFont, Brushes.Gray, 25, corey + 115)
        ev.Graphics.DrawString(mtotales(4) & "  " & mtotales(2) & "  " & mtotales(3) & "  N° " & mtotales(1), gFont, Brushes.Gray, 25, corey + 245)
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' The endorsement on the back of a cheque: the account, beneficiary and bank it is deposited to.
    ''' </summary>
    Private Sub CheckEndoso(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim bFont As New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Endosado para ser depositado en la cuenta N° " & mtotales(0), bFont, Brushes.Black, 40, 40)
        ev.Graphics.DrawString("A nombre de " & mtotales(1), bFont, Brushes.Black, 40, 60)
        ev.Graphics.DrawString("Banco " & mtotales(2), bFont, Brushes.Black, 40, 80)
        ev.HasMorePages = False
    End Sub

End Class
