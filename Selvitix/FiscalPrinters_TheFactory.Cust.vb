' Sends two kinds of fiscal document to a fiscal printer as a sequence of text commands through
' SendCmdToLast: a sales receipt, and a document whose item commands carry a "d" prefix and whose
' header names an affected invoice and a printer serial. Both methods follow the same order. They
' start the port and check status, send numbered "i" header lines, then send one item command per
' grid row with its follow-up "@" comment lines. After that come the "3" command, the global
' discount and surcharge, numbered footer lines, and finally "109" for credit or BIO_MediosdePagos
' for a cash sale. A checked failure calls BIO_CancelTR and returns False, and only full success
' calls BIO_Closeport. Both methods read and write class fields such as PFNerror and TotalWorkBs,
' and they branch on the Fis flags.
#Region "IMPORTS"
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports VMaxCOMLib
Imports ZXing
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VE
Imports PRINTER_FISCAL_DevPrSeInst
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Web
Imports Microsoft.Win32
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification
Imports itextsharp
#End Region
Partial Public Class FiscalPrinters_TheFactory

#Region "lanrovik_legal"
    ''' <summary>
    ''' Prints a sales receipt from the grid rows in Obji. Column 0 holds the quantity, 1 the code,
    ''' 2 the description, 3 the unit price, 5 the tax name and 7 the warranty. Column 10 holds the
    ''' serials, 16 the item discount percent, and 18 and 19 the lot. Returns True only if every
    ''' checked command succeeds and PFNerror is still False at the end. On every False path the
    ''' receipt is cancelled with BIO_CancelTR.
    ''' </summary>
    Friend Function Cust_Legal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, Optional nota1 As String = "", Optional nota2 As String = "", Optional CuponDesc As String = "") As Boolean
        Dim GDW As DataGridView
        ' The late-bound assignment needs Obji to be a DataGridView. It runs before the Try, so an
        ' object of another type raises an error to the caller instead of reaching the catch
        ' block.
        GDW = Obji
        Dim mjj As Double
        Dim my1 As Double
        Dim tasimp As Char
        Dim rr2 As Boolean
        Dim co As Short
        Dim cp2 As Short
        Dim Col_MedPag As Short = 120
        Dim msg6 As String = ""
        Dim prres1 As Double

        BIO_Iniciopts()
        ' PFNerror is reset here from the printer status, so an error flag left over from an
        ' earlier document does not carry into this one.
        If BIO_GetReadStatus() = True Then PFNerror = True Else PFNerror = False
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            ' mxcar is the width of a header or footer "i" line. Col_MedPag is the width of item
            ' text and "@" comment lines.
            Dim mxcar As Integer = 56
            ' Comparing a String with Nothing in VB also matches an empty string, so the client
            ' block is skipped when either the name or the ID is null or "".
            If clinti <> Nothing And cii <> Nothing Then
                ' Header commands are "i" plus a two-digit line number plus text, so the first
                ' line goes out as "i01…". Only the first two header sends are checked for
                ' failure.
                co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii, 30), 50)
                If rr2 = False Then BIO_CancelTR() : Return False
                ' The name is cut to 47 characters so that "CLIENTE: " plus the name fits in 56.
                ' For example, with a 60-character name, characters 48 to 60 go on the next
                ' numbered line.
                co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), mxcar - 9), mxcar), 50)
                If rr2 = False Then BIO_CancelTR() : Return False
                If clinti.Length > mxcar - 9 Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Mid(UCase(clinti), mxcar - 9 + 1, mxcar), 50)
                If diri <> Nothing Then
                    co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(diri, mxcar), 50)
                    If diri.Length > mxcar Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Mid(diri, mxcar + 1, mxcar), 50)
                End If
                If tili <> Nothing Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, mxcar), 50)
            End If

            Dim msg11 As String = ""

            ' The order part is cut to 19 characters and padded with two spaces. For example,
            ' PedNum 1234 gives "Pedido: 1234  " (14 characters), and a seller name is appended
            ' only when it is longer than two characters.
            msg11 = Microsoft.VisualBasic.Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then msg11 += Microsoft.VisualBasic.Left("Vend: " & vendedor, mxcar - 19)
            co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(msg11, mxcar), 50)

            ' The package part takes at most 16 characters, including its trailing space, and the
            ' carrier part at most 40, so together they fill the 56-character line. The line is
            ' skipped when both parts are empty.
            msg11 = "" : If CajasBul <> Nothing Then msg11 = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) + " "
            If Transporte <> "" Then msg11 += Microsoft.VisualBasic.Left("Transp: " & Transporte, mxcar - 16)
            If msg11.Length > 1 Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(msg11, mxcar), 50)

            ' This block sends the package and carrier text again under the next header number. It
            ' then sends the credit or cash condition under that same number.
            If co < 9 Then
                co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(msg11, mxcar), 50)
                If Cond_pago = True Then rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, mxcar), 50) Else rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", mxcar), 50)
            End If

            Threading.Thread.Sleep(50)
            ' The shared PFNerror flag is read again before any item is sent. A True value cancels
            ' the receipt.
            If PFNerror = True Then BIO_CancelTR() : Return False


            For r As Integer = 0 To GDW.Rows.Count - 1
                ' The tax name in column 5 is matched against DevTaxNameSTR to pick the first
                ' character of the item command. Entries 0 and 5, and any unmatched name, give a
                ' space. Entries 3 and 4 both give "#".
                If GDW.Item(5, r).Value = DevTaxNameSTR(0) Then
                    tasimp = " "
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(1) Then
                    tasimp = "!"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(2) Then
                    tasimp = """"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(3) Then
                    tasimp = "#"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(4) Then
                    tasimp = "#"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(5) Then
                    tasimp = " "
                Else
                    tasimp = " "
                End If
                ' A non-numeric or empty discount cell counts as no item discount.
                If IsNumeric(GDW.Item(16, r).Value) = True Then prres1 = GDW.Item(16, r).Value Else prres1 = 0
                mjj = GDW.Item(3, r).Value
                my1 = mjj * CDbl(GDW.Item(0, r).Value)
                Dim msg7 As String = GDW.Item(2, r).Value
                ' With Fis1 the code is put in front of the description, for example
                ' "A12-Tornillo".
                If Fis1 Then msg7 = GDW.Item(1, r).Value.ToString & "-" & GDW.Item(2, r).Value

                ' A row with zero or negative quantity is printed only as an "@" comment line, so
                ' it adds no amount.
                If CDbl(GDW.Item(0, r).Value) <= 0 Then
                    rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(msg7, Col_MedPag), 50)
                Else
                    Dim m1 As String
                    Dim m2 As String
                    m1 = Replace(Replace(Format(mjj, IdBsFormat), ",", ""), ".", "")
                    ' Separators are stripped so that only digits go out. For example, quantity
                    ' 2.5 formats to "00002.500" and is sent as "00002500". The price follows the
                    ' same rule with the IdBsFormat pattern.
                    m2 = Replace(Replace(Format(CDbl(GDW.Item(0, r).Value), "00000.000"), ",", ""), ".", "")
                    Dim msg9 As String = tasimp & m1 & m2 & Microsoft.VisualBasic.Left(ReemP(msg7), Col_MedPag)
                    Dim intictem As Integer = 0
                    rr2 = SendCmdToLast(msg9, 50)
                    ' A successful send waits one 20 ms pause. A failed send is sent again after
                    ' each 20 ms pause, up to 30 times; then the receipt is cancelled and the line
                    ' total is kept in TotalWorkBs.
                    Do
                        Threading.Thread.Sleep(20)
                        intictem += 1
                        If rr2 = False Then rr2 = SendCmdToLast(msg9, 50)
                    Loop Until rr2 = "True" Or intictem = 30
                    ' TotalWorkBs gets price times quantity of the line that could not be sent,
                    ' and the status is read before the cancel.
                    If intictem >= 30 And rr2 = False Then
                        TotalWorkBs = my1
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' The item discount is sent right after its item, so it applies to that line
                ' alone. It is never sent for comment-only rows.
                If prres1 > 0 And CDbl(GDW.Item(0, r).Value) > 0 Then
                    Dim ss1 As String = Format(prres1, "00.00")
                    ' Both separators are stripped, so the text sent does not depend on the culture.
                    ' With a comma separator 5.5 becomes "05,50" and is sent as "p-0550". With a
                    ' period separator it is also sent as "p-0550".
                    rr2 = SendCmdToLast("p-" & Replace(Replace(ss1, ",", ""), ".", ""), 50)
                    Threading.Thread.Sleep(50)
                    If rr2 = False Then BIO_CancelTR() : Return False
                End If

                ' With Fis3, description text past 120 characters goes out as one extra comment
                ' line of up to 120 more characters.
                If Fis3 And msg7.Length > Col_MedPag Then rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(msg7, Col_MedPag + 1, Col_MedPag), 50)

                ' The lot line is sent only with Fis7 and when both lot cells are non-empty.
                If Fis7 And CStr(GDW.Item(18, r).Value) <> "" And CStr(GDW.Item(19, r).Value) <> "" Then
                    Dim msg8 As String = "Lote # " & GDW.Item(18, r).Value & "-" & GDW.Item(19, r).Value
                    rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(msg8, Col_MedPag), 50)
                End If

                If Fis2 And GDW.Item(7, r).Value <> Nothing Then
                    ' The warranty text is cut to 109 characters.
                    rr2 = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(GDW.Item(7, r).Value, Col_MedPag - 11), 50)
                End If

                ' When PREPARAsERIAL is True, serial lines are left off the receipt.
                If Trim(GDW.Item(10, r).Value) <> "" And (Not PREPARAsERIAL) Then
                    ' The loop stops before the last element of the split, so the text after the
                    ' final "#" is not sent. For example, "A1#B2#" splits into "A1", "B2" and "",
                    ' which prints S/N lines for A1 and B2.
                    Dim nosreial = Split(GDW.Item(10, r).Value, "#")
                    For RR = LBound(nosreial) To UBound(nosreial) - 1
                        rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & nosreial(RR), Col_MedPag), 50) : Threading.Thread.Sleep(20)
                    Next
                End If
            Next
            If CuponDesc <> "" Then
                Dim DCTO1 As String = CuponDesc
                ' The coupon string must have at least three "|"-separated fields. Fields 1 and 2
                ' are printed, and field 0 is ignored.
                Dim xp1() As String = Split(DCTO1, "|")
                rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Left("*** DCTO " & xp1(1) & " - " & xp1(2) & " ***", Col_MedPag), 50)
            End If
            ' "3" follows the last item, and its failure cancels the receipt. The global discount
            ' and surcharge below are sent only after it.
            rr2 = SendCmdToLast("3", 50) : Threading.Thread.Sleep(10) : If rr2 = False Then BIO_CancelTR() : Return False


            If Fis5 Then
                If SIcodigobarra = True Then
                    ' A barcode command is sent only when both Fis5 and SIcodigobarra are set and
                    ' BIO_CodigoBarra returns a non-empty command.
                    Dim cid1 As String = BIO_CodigoBarra(PedNum, "y")
                    If cid1 <> "" Then rr2 = SendCmdToLast(cid1, 50)
                End If
            End If

            ' The global discount "p-" and surcharge "p+" use the same two-decimal, separator-free
            ' form as item discounts. For example, 10 is sent as "p-1000".
            If prdes > 0 Then
                Dim ss1 As String = Format(prdes, "00.00")
                rr2 = SendCmdToLast("p-" & Replace(Replace(ss1, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If rr2 = False Then BIO_CancelTR() : Return False
            End If

            If prRec > 0 Then
                Dim ss1 As String = Format(prRec, "00.00")
                rr2 = SendCmdToLast("p+" & Replace(Replace(ss1, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If rr2 = False Then BIO_CancelTR() : Return False
            End If

            If mensajeNuevo.Length > 2 Then
                ' Footer lines use their own counter cp2, so their numbering starts again at "i01"
                ' regardless of how many header lines were sent.
                cp2 += 1 : rr2 = SendCmdToLast("i" & Format(cp2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, mxcar), 50)
            End If

            ' A dynamic message longer than 56 characters spills onto one more footer line of up
            ' to 56 characters. Anything further is dropped.
            If FisMsgDynamic.Length > 2 Then
                cp2 += 1 : rr2 = SendCmdToLast("i" & Format(cp2, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString(), mxcar), 50)
                If FisMsgDynamic.Length > mxcar Then cp2 += 1 : rr2 = SendCmdToLast("i" & Format(cp2, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString(), mxcar + 1, mxcar), 50)
            End If

            ' With Fis8, a footer line built from MontoApagar by ColetillaTasaCambioFiscal is
            ' added, cut to 56 characters.
            If Fis8 Then cp2 += 1 : rr2 = SendCmdToLast("i" & Format(cp2, "00") & Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), mxcar), 50)

            ' A credit sale sends "109" instead of the payment breakdown. Either one failing
            ' cancels the receipt.
            If Cond_pago = True Then
                rr2 = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
            Else
                rr2 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            If rr2 = False Then BIO_CancelTR() : Return False


            ' Success then depends on PFNerror. The port is closed only on this path.
            If PFNerror = False Then BIO_Closeport() : Return True
            If BIO_GetReadStatus() = True Then BIO_CancelTR()
            Return False

        Catch ex As Exception
            ' Any exception shows a modal error message, cancels the document and sets PFNerror,
            ' so callers that read the flag also see the failure.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.ApplicationModal, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a document whose items are sent with a "d" prefix. It reads the same grid columns as
    ''' Cust_Legal. The header names the affected invoice (nota1 and nota2) and the printer serial
    ''' (serialprt1). It has no order, seller, package or condition lines, no coupon line, and no
    ''' dynamic or exchange-rate footer. The return rules match Cust_Legal: True only when every
    ''' checked step succeeds and PFNerror stays False.
    ''' </summary>
    Friend Function Cust_LegNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String) As Boolean
        Dim GDW As DataGridView
        GDW = Obji
        Dim mjj As Double
        Dim my1 As Double
        Dim tasimp As Char
        Dim rr2 As Boolean
        Dim co As Short
        Dim cp2 As Short
        Dim Col_MedPag As Short = 120
        Dim prres1 As Double

        Dim nota_cred11 As String = "d"

        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then PFNerror = True Else PFNerror = False
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim mxcar As Integer = 56
            If clinti <> Nothing And cii <> Nothing Then
                co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii, 30), 50)
                If rr2 = False Then BIO_CancelTR() : Return False
                co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), mxcar - 9), mxcar), 50)
                If rr2 = False Then BIO_CancelTR() : Return False
                If clinti.Length > mxcar - 9 Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Mid(UCase(clinti), mxcar - 9 + 1, mxcar), 50)
                If diri <> Nothing Then
                    co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left(diri, mxcar), 50)
                    If diri.Length > mxcar Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Mid(diri, mxcar + 1, mxcar), 50)
                End If
                If tili <> Nothing Then co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, mxcar), 50)
            End If

            ' These two header lines always follow the client block, even when no client data was
            ' given. Their send results are not checked.
            co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("Factura Afec: " & nota1 & " - Fecha " & nota2, mxcar), 50)
            co += 1 : rr2 = SendCmdToLast("i" & Format(co, "00") & Microsoft.VisualBasic.Left("Impresora: " + serialprt1, mxcar), 50)

            Threading.Thread.Sleep(50)
            If PFNerror = True Then BIO_CancelTR() : Return False

            For r As Integer = 0 To GDW.Rows.Count - 1

                ' The tax names map to digit codes here instead of the symbols used in Cust_Legal.
                ' Entries 0 and 5, and any unmatched name, give "0", and entries 3 and 4 both give
                ' "3".
                If GDW.Item(5, r).Value = DevTaxNameSTR(0) Then
                    tasimp = "0"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(1) Then
                    tasimp = "1"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(2) Then
                    tasimp = "2"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(3) Then
                    tasimp = "3"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(4) Then
                    tasimp = "3"
                ElseIf GDW.Item(5, r).Value = DevTaxNameSTR(5) Then
                    tasimp = "0"
                Else
                    tasimp = "0"
                End If
                If IsNumeric(GDW.Item(16, r).Value) = True Then prres1 = GDW.Item(16, r).Value Else prres1 = 0
                mjj = GDW.Item(3, r).Value
                my1 = mjj * CDbl(GDW.Item(0, r).Value)
                Dim msg7 As String = GDW.Item(2, r).Value
                If Fis1 Then msg7 = GDW.Item(1, r).Value.ToString & "-" & GDW.Item(2, r).Value

                ' Rows with quantity zero or less send no item line or discount, but their lot,
                ' warranty and serial lines are still sent.
                If CDbl(GDW.Item(0, r).Value) <= 0 Then
                Else
                    Dim m1 As String
                    Dim m2 As String
                    m1 = Replace(Replace(Format(mjj, IdBsFormat), ",", ""), ".", "")
                    m2 = Replace(Replace(Format(CDbl(GDW.Item(0, r).Value), "00000.000"), ",", ""), ".", "")
                    ' The command starts with "d" and the tax digit, followed by price digits,
                    ' eight quantity digits and the description. For example, quantity 1 adds
                    ' "00001000".
                    Dim msg6 As String = "d" & tasimp & m1 & m2 & Microsoft.VisualBasic.Left(ReemP(msg7), Col_MedPag)
                    Dim intictem As Integer = 0
                    rr2 = SendCmdToLast(msg6, 50)
                    Do
                        Threading.Thread.Sleep(20)
                        intictem += 1
                        If rr2 = False Then rr2 = SendCmdToLast(msg6, 50)
                    Loop Until rr2 = "True" Or intictem = 30
                    If intictem >= 30 And rr2 = False Then
                        TotalWorkBs = my1
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If prres1 > 0 And CDbl(GDW.Item(0, r).Value) > 0 Then
                    Dim ss1 As String = Format(prres1, "00.00")
                    rr2 = SendCmdToLast("p-" & Replace(Replace(ss1, ",", ""), ".", ""), 50)
                    Threading.Thread.Sleep(50)
                    If rr2 = False Then BIO_CancelTR() : Return False
                End If

                If Fis3 And msg7.Length > Col_MedPag Then rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(msg7, Col_MedPag + 1, Col_MedPag), 50)

                If Fis7 And CStr(GDW.Item(18, r).Value) <> "" And CStr(GDW.Item(19, r).Value) <> "" Then
                    Dim msg8 As String = "Lote # " & GDW.Item(18, r).Value & "-" & GDW.Item(19, r).Value
                    rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(msg8, Col_MedPag), 50)
                End If

                If Fis2 And GDW.Item(7, r).Value <> Nothing Then
                    rr2 = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(GDW.Item(7, r).Value, Col_MedPag - 11), 50)
                End If

                If Trim(GDW.Item(10, r).Value) <> "" And (Not PREPARAsERIAL) Then
                    Dim nosreial = Split(GDW.Item(10, r).Value, "#")
                    For RR = LBound(nosreial) To UBound(nosreial) - 1
                        rr2 = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & nosreial(RR), Col_MedPag), 50) : Threading.Thread.Sleep(20)
                    Next
                End If

            Next

            ' "3" is followed by a 50 ms pause here, where Cust_Legal waits 10 ms. A failure
            ' cancels the document before any global discount is sent.
            rr2 = SendCmdToLast("3", 50) : Threading.Thread.Sleep(50) : If rr2 = False Then BIO_CancelTR() : Return False
            If Fis5 Then
                If SIcodigobarra = True Then
                    Dim cid1 As String = BIO_CodigoBarra(PedNum, "y")
                    If cid1 <> "" Then rr2 = SendCmdToLast(cid1, 50)
                End If
            End If

            If prdes > 0 Then
                Dim ss1 As String = Format(prdes, "00.00")
                rr2 = SendCmdToLast("p-" & Replace(Replace(ss1, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If rr2 = False Then BIO_CancelTR() : Return False
            End If

            If prRec > 0 Then
                Dim ss1 As String = Format(prRec, "00.00")
                rr2 = SendCmdToLast("p+" & Replace(Replace(ss1, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If rr2 = False Then BIO_CancelTR() : Return False
            End If

            ' Only mensajeNuevo is added as a footer line, numbered from "i01" by cp2.
            If mensajeNuevo.Length > 2 Then
                cp2 += 1 : rr2 = SendCmdToLast("i" & Format(cp2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, mxcar), 50)
            End If

            ' As in the invoice, a failed "109" or payment step cancels the credit note at once.
            If Cond_pago = True Then
                rr2 = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
                If rr2 = False Then BIO_CancelTR() : Return False
            Else
                rr2 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                If rr2 = False Then BIO_CancelTR() : Return False
            End If


            If PFNerror = False Then BIO_Closeport() : Return True
            If BIO_GetReadStatus() = True Then BIO_CancelTR()
            Return False

        Catch ex As Exception
            ' The catch path matches Cust_Legal: it shows the message, cancels, sets PFNerror to
            ' True and returns False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.ApplicationModal, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function
#End Region


End Class
