' Drives a fiscal printer through text commands. Each routine builds a command string, sends it
' with SendCmdToLast using an argument of 50, and pauses 50 ms between steps. The configuration
' routines (audit report, tax rates, date and time, header and footer lines, cheque slip) each
' open the port with BIO_Iniciopts first and close it with BIO_Closeport on each shown return
' path. BIO_LeerFlagsAll copies the printer's flag table into shared fields, and BIO_CodigoBarra
' later reads SItipCodBar from them, so the flags must be read first for the barcode type to match
' the printer. The payment routines open and close no port, so they send into whatever session the
' caller has open.
#Region "Imports"
Imports System.Threading
#End Region


Partial Public Class FiscalPrinters_TheFactory

#Region "Declaraciones"

#End Region


#Region "Impresora Olivetti"

    ''' <summary>
    ''' Requests an audit-memory report between two dates: tipa goes right after "R", followed by
    ''' the two six-character dates. Worked: "01/02/2023" loses its slashes to "01022023", then
    ''' Remove(4, 2) drops the characters at positions 4 and 5 ("20"), leaving "010223". Each date
    ''' needs at least six characters once the slashes are gone, or Remove throws.
    ''' </summary>
    Friend Function BIO_RepMemAuditoriaFecha(lfecha1 As String, lfecha2 As String, tipa As String) As Boolean
        BIO_Iniciopts()

        ' Both dates pass through EformatTime and CDate before any command is sent, so a value
        ' CDate cannot convert raises an exception here.
        Dim LFechaI As Date = CDate(EformatTime(lfecha1))
        Dim LFechaF As Date = CDate(EformatTime(lfecha2))

        Dim sUva1 As String, sUva2 As String
        lfecha1 = Trim(Replace(lfecha1, "/", ""))
        lfecha2 = Trim(Replace(lfecha2, "/", ""))

        sUva1 = lfecha1
        sUva2 = lfecha2

        sUva1 = sUva1.Remove(4, 2)
        sUva2 = sUva2.Remove(4, 2)

        ' The report's result is the send's own result; the port is closed after a 50 ms pause
        ' either way.
        Dim T_can2 As Boolean = SendCmdToLast("R" & tipa & sUva1 & sUva2, 50)
        Thread.Sleep(50)
        BIO_Closeport()
        Return T_can2

    End Function

    ''' <summary>
    ''' Sends three tax rates in one "PT" command, each as four digits with the decimal separator
    ''' stripped and a "0" placed before it. Worked: 16 formats as "16.00" (or "16,00" under a comma
    ''' culture) and becomes "1600", so rates 16, 8 and 0 give "PT016000080000000". A rate of 100 or
    ''' more produces five digits, because the "00.00" pattern only sets a minimum width.
    ''' </summary>
    Friend Function BIO_CambiarTasasIva(t1 As Double, t2 As Double, t3 As Double) As Boolean
        ' 10.00
        Dim ct1 As String = Replace(Replace(Format(t1, "00.00"), ",", ""), ".", "")
        Dim ct2 As String = Replace(Replace(Format(t2, "00.00"), ",", ""), ".", "")
        Dim ct3 As String = Replace(Replace(Format(t3, "00.00"), ",", ""), ".", "")

        BIO_Iniciopts()
        Dim Ret As Boolean = SendCmdToLast("PT" & 0 & ct1 & 0 & ct2 & 0 & ct3, 50)
        Thread.Sleep(50)
        BIO_Closeport()

        If Ret = True Then
            Return True
        End If
        Return False


    End Function

    ''' <summary>
    ''' Sets the printer clock with two commands: "PG" plus the date as DDMMYY, then "PF" plus the
    ''' time as HHMMSS. Worked: "15/03/2024" becomes "15032024", and Left 4 plus Right 2 gives
    ''' "150324"; "14:30:59" becomes "143059". The time is sent only when the date command succeeds,
    ''' and the returned value follows that date command alone.
    ''' </summary>
    Friend Function BIO_CambiarFechaHora(cfecha As String, chora As String) As Boolean
        'fecha dia/mes/año 1020 hora hh/nn/ss 1121
        cfecha = Replace(cfecha, "/", "")
        cfecha = Left(cfecha, 4) & Right(cfecha, 2)

        chora = Replace(chora, ":", "")
        ' Left keeps at most six digits, so "14:30:59.5" becomes "143059.5" and is cut back to
        ' "143059".
        chora = Left(chora, 6)

        BIO_Iniciopts()
        Dim t_can2 As Boolean = SendCmdToLast("PG" & cfecha, 50)
        Thread.Sleep(50)
        If t_can2 = True Then
            t_can2 = SendCmdToLast("PF" & chora, 50)
            BIO_Closeport()
            Return True
        Else
            BIO_Closeport()
            Return False
        End If
    End Function

    Friend Function BIO_CambiarEncabezados(t1 As String, t2 As String, t3 As String, t4 As String, t5 As String, t6 As String, t7 As String, t8 As String) As Boolean
        'Solamente 40 Caracteres
        BIO_Iniciopts()
        Dim t_can2 As Boolean = SendCmdToLast("PH01" & Left(t1, 40), 50)
        Thread.Sleep(50)
        If t_can2 = True Then
            t_can2 = SendCmdToLast("PH02" & Left(t2, 40), 50)
            t_can2 = SendCmdToLast("PH03" & Left(t3, 40), 50)
            t_can2 = SendCmdToLast("PH04" & Left(t4, 40), 50)
            t_can2 = SendCmdToLast("PH05" & Left(t5, 40), 50)
            t_can2 = SendCmdToLast("PH06" & Left(t6, 40), 50)
            t_can2 = SendCmdToLast("PH07" & Left(t7, 40), 50)
            t_can2 = SendCmdToLast("PH08" & Left(t8, 40), 50)
            BIO_Closeport()
            Return True
        Else
            BIO_Closeport()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same scheme for the eight footer lines, numbered "PH91" to "PH98", with a 50 ms pause after
    ''' each send except the last.
    ''' </summary>
    Friend Function BIO_CambiarPiedePagina(t1 As String, t2 As String, t3 As String, t4 As String, t5 As String, t6 As String, t7 As String, t8 As String) As Boolean
        'Solamente 40 Caracteres
        BIO_Iniciopts()
        Dim t_can2 As Boolean = SendCmdToLast("PH91" & Left(t1, 40), 50)
        Thread.Sleep(50)
        If t_can2 = True Then
            t_can2 = SendCmdToLast("PH92" & Left(t2, 40), 50)
            Thread.Sleep(50)
            t_can2 = SendCmdToLast("PH93" & Left(t3, 40), 50)
            Thread.Sleep(50)
            t_can2 = SendCmdToLast("PH94" & Left(t4, 40), 50)
            Thread.Sleep(50)
            t_can2 = SendCmdToLast("PH95" & Left(t5, 40), 50)
            Thread.Sleep(50)
            t_can2 = SendCmdToLast("PH96" & Left(t6, 40), 50)
            Thread.Sleep(50)
            t_can2 = SendCmdToLast("PH97" & Left(t7, 40), 50)
            Thread.Sleep(50)
            t_can2 = SendCmdToLast("PH98" & Left(t8, 40), 50)
            BIO_Closeport()
            Return True
        Else
            BIO_Closeport()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a barcode command by appending the data to cmd according to SItipCodBar, which
    ''' BIO_LeerFlagsAll sets from printer flag 43. Type 0 accepts only numeric input and pads it to
    ''' twelve digits. Types 1 to 3 keep the first 20 characters and types 4 and 5 the first 120.
    ''' Any other type value yields an empty string, as does non-numeric input for type 0.
    ''' </summary>
    Public Function BIO_CodigoBarra(inuma As String, cmd As String) As String
        'aqui no se usa los codigo de las normas sino el cmd de la impresora con su caracter
        'final, aqui se calcula de acuerdo al tipo
        Dim rt As String = ""
        'Numerico
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) Then
                ' Worked: "12345" becomes "000000012345" after Val and the twelve-zero pattern. A
                ' decimal such as 123.7 is rounded by the pattern to "000000000124". A value with
                ' more than twelve digits formats longer, and Left keeps its first twelve.
                rt = cmd & Left(Format(Val(inuma), "000000000000"), 12)
            Else
                rt = ""
            End If

            'CODE 39
        ElseIf SItipCodBar = 1 Then
            rt = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then '128 dado por cero
            rt = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then '128 dado por a
            rt = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then '2/5 IEATA
            rt = cmd & Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then 'EAN 13
            rt = cmd & Left(inuma, 120)
        End If
        Return rt
    End Function

    ''' <summary>
    ''' Reads the status block that carries the full system flag table and copies chosen flags into
    ''' shared fields. Flags 21 and 50 are always copied. Then, depending on the model name held in
    ''' ImpFact, either the paper size comes from flag 44 or the barcode type comes from flag 43.
    ''' Any exception returns False, including a failed read or a table with fewer than 51 entries.
    ''' </summary>
    Public Function BIO_LeerFlagsAll() As Boolean
        Try
            Dim S3Data As TfhkaNet.IF.VE.S3PrinterData = Impr_thfka.GetS3PrinterData()
            Thread.Sleep(50)
            Dim VgFlags() As Integer = S3Data.AllSystemFlags
            ' SIcodigobarra is cleared first, so a model not named below ends with barcodes off;
            ' each named model except the first turns it back on.
            SIcodigobarra = False
            VlFlag21 = CInt(Val(VgFlags(21)))
            VlFlag50 = CInt(Val(VgFlags(50)))
            ' For this model only flag 44 is read, into SItamPapel; a value other than 0 or 1
            ' leaves SItamPapel unchanged.
            If ImpFact.ToString = "Impresora Fiscal OKI" Then
                If VgFlags(44) = 0 Then
                    SItamPapel = 0
                ElseIf VgFlags(44) = 1 Then
                    SItamPapel = 1
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125" Or ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125_OLD" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                ElseIf VgFlags(43) = 3 Then
                    SItipCodBar = 3
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom DT230" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                ElseIf VgFlags(43) = 3 Then
                    SItipCodBar = 3
                ElseIf VgFlags(43) = 4 Then
                    SItipCodBar = 4
                ElseIf VgFlags(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-350" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-812" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                ElseIf VgFlags(43) = 3 Then
                    SItipCodBar = 3
                ElseIf VgFlags(43) = 4 Then
                    SItipCodBar = 4
                ElseIf VgFlags(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 112" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                ElseIf VgFlags(43) = 3 Then
                    SItipCodBar = 3
                ElseIf VgFlags(43) = 4 Then
                    SItipCodBar = 4
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 80" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                ElseIf VgFlags(43) = 3 Then
                    SItipCodBar = 3
                ElseIf VgFlags(43) = 4 Then
                    SItipCodBar = 4
                ElseIf VgFlags(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal STAR HSP7000" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Custom Kube" Then
                SIcodigobarra = True
                If VgFlags(43) = 0 Then
                    SItipCodBar = 0
                ElseIf VgFlags(43) = 1 Then
                    SItipCodBar = 1
                Else
                    SItipCodBar = 2
                End If
            End If
            ' Assigning to the function name sets the return value, so reaching this point returns
            ' True.
            BIO_LeerFlagsAll = True

        Catch ex As Exception
            BIO_LeerFlagsAll = False
        End Try

    End Function

    ''' <summary>
    ''' Sends payments to the printer in one of two modes. A single "1xx" command is used when the
    ''' method is not category 11, the tendered amount does not exceed the amount due and no
    ''' transaction tax applies. Otherwise each amount in MontosPagados goes out as its own "2xx"
    ''' command followed by a formatted amount.
    ''' </summary>
    Private Function BIO_MediosdePagos(MedioP As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago As Double, MontoPagado As Double, ElIGTF As Double) As Boolean
        Dim cadena As String, comando As String, Msg As String

        Dim LaTasa As String
        ' LaTasa is the Format$ pattern used for every amount; commas and dots are then stripped
        ' so only digits are sent. Worked: if the pattern yields "150.50", the command carries
        ' "15050".
        LaTasa = DevFormatePayforFlag()

        ' IdMedio starts at 1, so category 11 always takes the split-amount path. For other
        ' methods it drops to 0 unless overpayment or tax puts it back to 1. Worked: Mipago 120
        ' against MontoPagado 100 takes the split path.
        Dim TipoPrint As New Prod_listados : Dim IdMedio As Byte = 1
        If MedioP <> TipoPrint.DevCategoriaMedioPagoSTR(11) Then 'Medio Simple
            IdMedio = 0
            If Mipago > MontoPagado Then IdMedio = 1
            If ElIGTF > 0 Then IdMedio = 1

        End If

        If IdMedio = 0 Then
            ' Maps each category returned by DevCategoriaMedioPagoSTR to a fixed single-payment
            ' code; an unmatched category falls to "104".
            Select Case MedioP
                Case TipoPrint.DevCategoriaMedioPagoSTR(0)
                    comando = "109"
                Case TipoPrint.DevCategoriaMedioPagoSTR(1)
                    comando = "101"
                Case TipoPrint.DevCategoriaMedioPagoSTR(2)
                    comando = "102"
                Case TipoPrint.DevCategoriaMedioPagoSTR(3)
                    comando = "103"
                Case TipoPrint.DevCategoriaMedioPagoSTR(4)
                    comando = "104"
                Case TipoPrint.DevCategoriaMedioPagoSTR(5)
                    comando = "107"
                Case TipoPrint.DevCategoriaMedioPagoSTR(6)
                    comando = "106"
                Case TipoPrint.DevCategoriaMedioPagoSTR(7)
                    comando = "108"
                Case TipoPrint.DevCategoriaMedioPagoSTR(8)
                    comando = "113"
                Case TipoPrint.DevCategoriaMedioPagoSTR(9)
                    comando = "112"
                Case TipoPrint.DevCategoriaMedioPagoSTR(10)
                    comando = "105"
                Case TipoPrint.DevCategoriaMedioPagoSTR(10)
                    comando = "111"
                Case Else
                    comando = "104"
            End Select

            ' The send's result is the function's result. The loop that follows only sleeps: about
            ' 50 ms when the send succeeded, and about 2.5 seconds (50 sleeps of 50 ms) when it
            ' failed.
            BIO_MediosdePagos = SendCmdToLast(comando, 50)
            Thread.Sleep(50)
            Dim hh As Integer = 0
            Do
                Thread.Sleep(50)
                hh += 1
            Loop While BIO_MediosdePagos = False And hh <> 50
        Else

            Dim vabien As Boolean = False
            Dim contos As Integer = 0
            Dim contbi As Integer = 0
            Dim totalpagos As Double = 0
            Dim suredtotal As Double = 0
            Dim sumo As Integer
            Dim faltante As Double


            For sumo = 0 To UBound(MontosPagados)
                If IsNumeric(MontosPagados(sumo)) Then
                    totalpagos += MontosPagados(sumo)
                End If
            Next

            ' A shortfall is added to index 3 before anything is sent. Worked: MontoPagado 100
            ' with entries summing 80 adds 20 to index 3. Arrays are reference types, so the
            ' caller's array sees the change too.
            If totalpagos < MontoPagado Then
                faltante = MontoPagado - totalpagos
                MontosPagados(3) += faltante
            End If


            suredtotal = 0
            Dim myos As Integer = 0
            Dim sumado As Double = 0

            ' The transaction tax goes first, as "220" plus its formatted amount, ahead of every
            ' payment method.
            If ElIGTF > 0 Then
                cadena = "220" & Replace(Replace(Format$(ElIGTF, LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                ' contbi counts attempted sends, while contos and sumado count and total the
                ' failed ones. Each wait loop follows the same pattern as the single-payment path:
                ' about 50 ms on success, about 2.5 seconds on failure.
                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += ElIGTF
                End If
            End If

            ' Each index has its own code: 0 "201", 1 "202", 2 "203", 3 "204", 4 "205", 5 "212", 6
            ' "207", 7 "208", 9 "213", 10 "211", 11 "206". A zero or negative amount is skipped.
            If MontosPagados(0) > 0 Then 'Efectivo moneda local
                cadena = "201" & Replace(Replace(Format$(MontosPagados(0), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(0)
                End If

            End If

            If MontosPagados(1) > 0 Then 'Cheque
                cadena = "202" & Replace(Replace(Format$(MontosPagados(1), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(1)
                End If
            End If

            If MontosPagados(2) > 0 Then 'Tarjeta/debito
                cadena = "203" & Replace(Replace(Format$(MontosPagados(2), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(2)
                End If
            End If

            If MontosPagados(3) > 0 Then 'dolar
                Dim Mp4 As Double = MontosPagados(3)
                cadena = "204" & Replace(Replace(Format$(MontosPagados(3), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += Mp4
                End If
            End If

            ' The tax is deducted from this amount and the result passes through My_Formati with
            ' DecTot. Worked: 50 with a tax of 3 sends 47. If the tax is 50 or more, the result is
            ' not positive and nothing is sent.
            If MontosPagados(4) > 0 Then 'Pesos
                Dim Mp4 As Double = MontosPagados(4)
                If ElIGTF > 0 Then
                    Mp4 = CDbl(My_Formati(MontosPagados(4) - ElIGTF, DecTot, 0))
                End If
                If Mp4 > 0 Then
                    cadena = "205" & Replace(Replace(Format$(Mp4, LaTasa), ",", ""), ".", "")
                    vabien = SendCmdToLast(cadena, 50)

                    Dim hh As Integer = 0
                    Do
                        Thread.Sleep(50)
                        hh += 1
                    Loop While vabien = False And hh <> 50

                    contbi += 1
                    If vabien = False Then
                        contos += 1
                        sumado += Mp4
                    End If
                End If
            End If

            If MontosPagados(5) > 0 Then 'Criptomoneda
                cadena = "212" & Replace(Replace(Format$(MontosPagados(5), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(5)
                End If
            End If

            If MontosPagados(6) > 0 Then 'Puntos
                cadena = "207" & Replace(Replace(Format$(MontosPagados(6), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(6)
                End If
            End If

            If MontosPagados(7) > 0 Then 'puntos bono
                cadena = "208" & Replace(Replace(Format$(MontosPagados(7), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(7)
                End If
            End If

            If MontosPagados(9) > 0 Then 'Transferencia nacional
                cadena = "213" & Replace(Replace(Format$(MontosPagados(9), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(9)
                End If
            End If

            If MontosPagados(10) > 0 Then 'Transferencia extranjera
                Dim Mp10 As Double = MontosPagados(10)
                ' Worked: with index 4 at 2, a tax of 3 and index 10 at 100, index 4 computes -1
                ' and sends nothing, while index 10 sends 100 - (3 - 2) = 99. With index 4 at 0 it
                ' sends 97, and with index 4 at exactly 3 it sends the full 100.
                If ElIGTF > 0 AndAlso Not (MontosPagados(4) > ElIGTF) Then
                    ' Same deduction of the transaction tax as for index 4, of the part that index 4 did not take.
                    Mp10 = CDbl(My_Formati(MontosPagados(10) - (ElIGTF - MontosPagados(4)), DecTot, 0))
                End If
                If Mp10 > 0 Then
                    cadena = "211" & Replace(Replace(Format$(Mp10, LaTasa), ",", ""), ".", "")
                    vabien = SendCmdToLast(cadena, 50)

                    Dim hh As Integer = 0
                    Do
                        Thread.Sleep(50)
                        hh += 1
                    Loop While vabien = False And hh <> 50

                    contbi += 1
                    If vabien = False Then
                        contos += 1
                        sumado += Mp10
                    End If
                End If
            End If

            If MontosPagados(11) > 0 Then 'Tarjeta Credito Internacional
                cadena = "206" & Replace(Replace(Format$(MontosPagados(11), LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50

                contbi += 1
                If vabien = False Then
                    contos += 1
                    sumado += MontosPagados(11)
                End If
            End If

            ' After all payments, item 0 of BIO_ReadStatusS2Invoice is read as the change due;
            ' CDbl throws if that item is not numeric. A positive value is sent with the same
            ' "204" code as index 3.
            Dim ElVuelto As Double = CDbl(BIO_ReadStatusS2Invoice(0))

            If ElVuelto > 0 Then
                cadena = "204" & Replace(Replace(Format$(ElVuelto, LaTasa), ",", ""), ".", "")
                vabien = SendCmdToLast(cadena, 50)

                Dim hh As Integer = 0
                Do
                    Thread.Sleep(50)
                    hh += 1
                Loop While vabien = False And hh <> 50
                ' On the split path, the returned value comes only from this change send, or is
                ' True when no change is due.
                BIO_MediosdePagos = vabien
            Else
                BIO_MediosdePagos = True
            End If


        End If

    End Function

    ''' <summary>
    ''' Prints extra payment detail lines: each non-empty entry becomes "i" plus a two-digit line
    ''' number plus its first 48 characters. Worked: with dondevoyenI at 3 and entries "A", "" and
    ''' "B", the sends are "i04A" and "i05B"; empty entries use no number. Past 99 the number grows
    ''' to three digits. dondevoyenI is passed by value, so the increments stay local.
    ''' </summary>
    Private Sub BIO_ExtraDatosdePagos(MontosPagadosDet() As String, dondevoyenI As Integer)
        Dim CadenaE As String, vabien As Boolean
        Dim LaTasa As String
        LaTasa = DevFormatePayforFlag()

        Dim TipoPrint As New Prod_listados

        Dim i As Integer = 0
        For i = 0 To UBound(MontosPagadosDet)
            Dim Registro As String = MontosPagadosDet(i)
            If Registro <> "" Then
                dondevoyenI += 1
                CadenaE = "i" & Format(dondevoyenI, "00") & Left(Registro, 48)
                vabien = SendCmdToLast(CadenaE, 50)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Prints a cheque on the slip station in its own port session. The order is: run BIO_CancelTR
    ''' when BIO_GetReadStatus reports True, confirm a cheque is in the slip, open the slip with
    ''' ":1", send the print command, then end with ":0". The port is closed on each exit, and an
    ''' exception returns False.
    ''' </summary>
    Friend Function BIO_ChequeSlip(etotalcheque As Double, ecliente As String, lafecha As String) As Boolean

        '+0(1)+1(1)+<Espacio>+<Corchete>+N°MP+Total+Nombre+Fecha+<ETB>
        ': [:0<CR> Finaliza la operación de apertura, sincronizando la impresora con el sistema.
        '':1<CR> Inicializa la impresora de cheques, trabajando con un slip diferente a la boleta,
        'recibo, nota de crédito o devolución.

        'Variables Auxiliares
        BIO_ChequeSlip = False : Dim vRet As Boolean

        Dim vABien As Boolean = False

        BIO_Iniciopts() : If BIO_GetReadStatus() = True Then BIO_CancelTR()

        Try

            Dim S6Data As TfhkaNet.IF.VE.S6PrinterData = Impr_thfka.GetS6PrinterData()
            ' Bit_Slip must read 1; any other value shows a warning and returns False before any
            ' command is sent.
            If Val(S6Data.Bit_Slip) <> 1 Then
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", vbExclamation, "No esta el Cheque en el Slip")
                BIO_Closeport()
                Return False
            End If

            vABien = SendCmdToLast(":1", 50) 'Inicializa Slip

            ' If the slip cannot be initialised, ":0" is still sent to end the operation before
            ' returning.
            If Not vABien Then
                SendCmdToLast(":0", 50)
                BIO_Closeport()
                Return False
            End If

            ' Total uses IdBsFormat and only commas are removed from it, so a dot stays as the
            ' decimal mark. Worked: if the pattern gives "1,234.50", the command carries
            ' "1234.50".
            Dim Total As String
            Total = Format(etotalcheque, IdBsFormat)

            '1> deposito(cuenta corriente 1000 o 101/Caja de ahorro 102)
            '2>Mayor Benificiario (Sin requerir nro Cuenta 103 --------------------
            '3 cantidad copias(000)
            '4 (no usado)Sello + FechaActualiz(201512312000)
            '5 Ancho(034)
            '6 Total del Cheque (600.00)
            '7 Nombre Beneficiario
            '8 Fecha
            vABien = SendCmdToLast("<" & 0 & 2 & 1 & 1 & 3 _
                                   & Replace(Total, ",", "") & Left(ecliente & Space(50), 50) _
                                   & Left(lafecha & Space(50), 50), 50)
            ' The command just sent begins "<02113", built from the concatenated digits. The total
            ' follows, then the beneficiary name and the date, each padded with spaces or cut to
            ' exactly 50 characters. Worked: "ANA" becomes "ANA" plus 47 spaces.
            Thread.Sleep(50)

            ' ":0" is sent whether or not the print command succeeded, and the returned value
            ' reflects only the print command.
            SendCmdToLast(":0", 50) 'Finaliza operación
            BIO_Closeport()

            If vABien Then
                Return True
            Else
                Return False
            End If

        Catch exx As Exception
            BIO_Closeport()
            Return False
        End Try

    End Function


#End Region

End Class
