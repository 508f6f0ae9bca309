' Reads the plain-text journals in the Servicios and Cuentas folders under RutaMain and EmpFolder
' and turns them into cash-box reconciliation data. One function fills the Lreports.Dbh grid from
' a results file, with amounts split by three currencies (Mone, Monex1, Monex2) and by payment
' form, and then calls SumaRepMoneyVitacora. The other three return pipe-delimited text, one
' CrLf-ended line per matching record. Each treats the first character of a line as a marker and
' drops it before splitting, and returns False or an empty string when the file is missing or a
' record fails to parse. All four read through file number 1 and close it before returning, so one
' call must finish before another starts.
Imports Microsoft.Win32
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Web
Imports ZXing

Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns True only when at least one row ends up in the grid. With nuserm empty, no user
    ''' filter is applied. With nuserm set, ilop 0 matches it against field 3 and any other ilop
    ''' matches it against field 2.
    ''' </summary>
    Friend Function Inf_RepVitacoPorCajasUserMoneyI(ByVal nfile As String, ByVal nuserm As String, ByVal ilop As Short) As Boolean
        ' The file name carries nfile between the fixed prefix and the .Res extension, so each
        ' report key has its own results file.
        Dim nfilevita As String = RutaMain.ToString & EmpFolder & "Servicios\" & "rpfullallxf10_" & nfile & ".Res"

        If My.Computer.FileSystem.FileExists(nfilevita) = True Then
            Dim myregistro As New Text.StringBuilder

            Lreports.lblmor.Text = ""

            Try
                ' Columns and rows are cleared first, so the grid only ever shows the file read by
                ' this call.
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()

                '** Columns ( 0)
                Lreports.Dbh.Columns.Add(0, "Fecha") '01
                Lreports.Dbh.Columns.Add(1, "Concepto") '03
                Lreports.Dbh.Columns.Add(2, "Fondo Caja " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(3, "Fondo Caja " & Monex1.ToString) '05 
                Lreports.Dbh.Columns.Add(4, "Fondo Caja " & Monex2.ToString) '05 
                Lreports.Dbh.Columns.Add(5, "Efectivo " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(6, "Efectivo " & Monex1.ToString) '05 
                Lreports.Dbh.Columns.Add(7, "Efectivo " & Monex2.ToString) '05 
                Lreports.Dbh.Columns.Add(8, "T. Débito " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(9, "T. Débito " & Monex1.ToString) '05 
                Lreports.Dbh.Columns.Add(10, "T. Débito " & Monex2.ToString) '05 
                Lreports.Dbh.Columns.Add(11, "T. Crédito " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(12, "T. Crédito " & Monex1.ToString) '05 
                Lreports.Dbh.Columns.Add(13, "T. Crédito " & Monex2.ToString) '05 
                Lreports.Dbh.Columns.Add(14, "Transferencias " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(15, "Transferencias " & Monex1.ToString) '05 
                Lreports.Dbh.Columns.Add(16, "Transferencias " & Monex2.ToString) '05 
                Lreports.Dbh.Columns.Add(17, "Por Cobrar " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(18, "Notas de Crédito " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(19, "Cheques " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(20, "Retenciones " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(21, "No definido " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(22, "Simbolo ") '05 
                Lreports.Dbh.Columns.Add(23, "Pago Movil " & Mone.ToString) '05 
                Lreports.Dbh.Columns.Add(24, "Pago Movil " & Monex1.ToString) '05 
                Lreports.Dbh.Columns.Add(25, "Pago Movil " & Monex2.ToString) '05 

                '**

                Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Column 22 holds a symbol text rather than an amount, so it keeps the default
                ' alignment.
                Lreports.Dbh.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


                ' Opening number 1 fails if another routine still holds it open, and the Catch
                ' below then returns False.
                FileOpen(1, nfilevita, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

                While Not EOF(1)

                    Dim nrecibe(29) As String
                    myregistro.Length = 0
                    myregistro.Append(LineInput(1))
                    ' Mid drops the leading marker character. The Split result replaces the
                    ' 30-slot array, so the field count comes from the line itself.
                    nrecibe = Split(Mid(myregistro.ToString, 2), "|")

                    Dim nversioni As Boolean = False
                    ' A first field of "**" marks the shifted layout, where every field sits one
                    ' position later. For example, "#**|$|..." gives nrecibe(1) = "$", which
                    ' becomes nrecibe0(0). Such lines need at least 31 fields, or the copy throws
                    ' and the whole call returns False.
                    If nrecibe(0) = "**" Then nversioni = True

                    Dim nrecibe0(29) As String
                    If nversioni = True Then
                        nrecibe0(0) = nrecibe(1)
                        nrecibe0(1) = nrecibe(2)
                        nrecibe0(2) = nrecibe(3)
                        nrecibe0(3) = nrecibe(4)
                        nrecibe0(4) = nrecibe(5)
                        nrecibe0(5) = nrecibe(6)
                        nrecibe0(6) = nrecibe(7)
                        nrecibe0(7) = nrecibe(8)
                        nrecibe0(8) = nrecibe(9)
                        nrecibe0(9) = nrecibe(10)
                        nrecibe0(10) = nrecibe(11)
                        nrecibe0(11) = nrecibe(12)
                        nrecibe0(12) = nrecibe(13)
                        nrecibe0(13) = nrecibe(14)
                        nrecibe0(14) = nrecibe(15)
                        nrecibe0(15) = nrecibe(16)
                        nrecibe0(16) = nrecibe(17)
                        nrecibe0(17) = nrecibe(18)
                        nrecibe0(18) = nrecibe(19)
                        nrecibe0(19) = nrecibe(20)
                        nrecibe0(20) = nrecibe(21)
                        nrecibe0(21) = nrecibe(22)
                        nrecibe0(22) = nrecibe(23)
                        nrecibe0(23) = nrecibe(24)
                        nrecibe0(24) = nrecibe(25)
                        nrecibe0(25) = nrecibe(26)
                        nrecibe0(26) = nrecibe(27)
                        nrecibe0(27) = nrecibe(28)
                        nrecibe0(28) = nrecibe(29)
                        nrecibe0(29) = nrecibe(30)
                    Else
                        ' Old-layout lines are used as split, so from here on both layouts share
                        ' one index scheme.
                        nrecibe0 = nrecibe
                    End If

                    Dim nsi As Boolean = True
                    ' For example, nuserm "U1" with ilop 0 keeps a line only when field 3 is
                    ' exactly "U1". The comparison is case-sensitive and has no trimming.
                    If Not nuserm = "" Then
                        If ilop = 0 Then
                            If Not nuserm = nrecibe0(3) Then nsi = False
                        Else
                            If Not nuserm = nrecibe0(2) Then nsi = False
                        End If
                    End If

                    Dim nivitaotro As New Double
                    Dim nvitaotro As New Double
                    Dim nsivitaotro As New Double

                    ' Fields 25–27 hold the mobile-payment amounts and may be absent or blank.
                    ' Here they fall back to zero, while fields 5–24 below go straight through
                    ' CDbl, and any non-numeric value there throws into the Catch.
                    If IsNumeric(nrecibe0(25)) Then nivitaotro = CDbl(nrecibe0(25))
                    If IsNumeric(nrecibe0(26)) Then nvitaotro = CDbl(nrecibe0(26))
                    If IsNumeric(nrecibe0(27)) Then nsivitaotro = CDbl(nrecibe0(27))

                    If nsi = True Then

                        ' Grid order differs from file order. Field 1 goes to the date column,
                        ' field 4 to the concept column, fields 5–24 to columns 2–21, field 0 to
                        ' the symbol column 22, and the three mobile-payment values to columns
                        ' 23–25. Every amount is formatted with DecTot decimals through
                        ' My_Formati.
                        Lreports.Dbh.Rows.Add _
                          (nrecibe0(1),
                           nrecibe0(4),
                           My_Formati(CDbl(nrecibe0(5)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(6)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(7)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(8)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(9)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(10)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(11)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(12)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(13)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(14)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(15)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(16)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(17)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(18)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(19)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(20)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(21)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(22)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(23)), DecTot, 1),
                           My_Formati(CDbl(nrecibe0(24)), DecTot, 1),
                           nrecibe0(0),
                           My_Formati(nivitaotro, DecTot, 1),
                           My_Formati(nvitaotro, DecTot, 1),
                           My_Formati(nsivitaotro, DecTot, 1))
                    End If

                End While

                FileClose(1)
                ' Runs only after the file is closed and every filtered row is in the grid, so the
                ' totals it works from are complete.
                SumaRepMoneyVitacora()

                If Lreports.Dbh.RowCount > 0 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' A parse error part-way through leaves the rows added so far in the grid while
                ' the function reports False.
                FileClose(1)
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns one "field4|field5|incoming|outgoing" line per matching "Ü" record, or an empty
    ''' string when the file is missing, nothing matches, or reading fails.
    ''' </summary>
    Function GetUserTransSess(ByVal nCombinaUserStation As String, ByVal nfecha As String) As String
        ' Slashes in nfecha become dashes so the date can form part of a file name, for example
        ' "a/b/c" gives Altrxs_a-b-c.hab.
        Dim nnfile As String = RutaMain.ToString & EmpFolder & "Servicios\" & "Altrxs_" & Replace(nfecha, "/", "-") & ".hab"

        If My.Computer.FileSystem.FileExists(nnfile) = False Then
            Return ""
        End If

        Try
            FileOpen(1, nnfile, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

            Dim nreg As String = ""

            While Not EOF(1)

                Dim nregi As String = LineInput(1)

                ' Only lines whose marker is "Ü" are transaction records. Every other line is
                ' ignored.
                If Left(nregi, 1) = "Ü" Then

                    Dim part() As String = Split(Mid(nregi, 2), "|")

                    ' At least nine fields are required, since fields 0–6 are read and shorter
                    ' lines are skipped silently.
                    If UBound(part) > 7 Then

                        Dim nconsi As Boolean = False

                        ' The key matches either field 3 alone or fields 2 and 3 joined. For
                        ' example, "U1ST2" matches field 2 "U1" with field 3 "ST2", and "ST2"
                        ' matches field 3 directly.
                        If part(3) = nCombinaUserStation Then
                            nconsi = True
                        Else
                            Dim ncombina As String = part(2) & part(3)
                            If nCombinaUserStation = ncombina Then nconsi = True
                        End If

                        If nconsi = True Then

                            Dim nsaldom As String
                            Dim nsaldomo As String
                            ' A "-" in field 0 places the formatted amount of field 6 in the last
                            ' output column and "0" in the one before. Any other value reverses
                            ' the two.
                            If part(0) = "-" Then
                                nsaldom = My_Formati(CDbl(part(6)), DecTot, 1)
                                nsaldomo = CStr(0)
                            Else
                                nsaldom = CStr(0)
                                nsaldomo = My_Formati(CDbl(part(6)), DecTot, 1)
                            End If

                            nreg = nreg & part(4) & "|" & part(5) & "|" & nsaldomo & "|" & nsaldom & vbCrLf
                        End If
                    End If

                End If

            End While

            FileClose(1)

            Return nreg

        Catch ex As Exception
            FileClose(1)
            Return ""

        End Try
    End Function


    ''' <summary>
    ''' Filters a user's payment journal by record type, chosen through ilop, and optionally by an
    ''' exact field-0 value in nexacta. Each kept record becomes one 13-field pipe line.
    ''' </summary>
    Function GetUserOtherPay(ByVal nuserm As String, ByVal nfile As String, ByVal nexacta As String, ByVal ilop As Short) As String
        Dim nchaco As String = RutaMain.ToString & EmpFolder & "Cuentas\" & "VitUs\"
        If Not My.Computer.FileSystem.DirectoryExists(nchaco) Then
            ' The VitUs folder is created even when the journal file turns out not to exist.
            My.Computer.FileSystem.CreateDirectory(nchaco)
        End If

        ' Slashes and dashes are removed from nfile before the user name and fixed suffix are
        ' appended, for example "a/b-c" with user "U1" gives abcU1pvitus.pvt.
        Dim nvitacora As String = nchaco & Replace(Replace(nfile, "/", ""), "-", "") & nuserm & "pvitus.pvt"

        If My.Computer.FileSystem.FileExists(nvitacora) = False Then
            Return ""
        End If

        Dim myregistro As New Text.StringBuilder

        Try
            FileOpen(1, nvitacora, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

            Dim nregtot As String = ""

            While Not EOF(1)

                Dim nrecw(15) As String
                myregistro.Length = 0
                myregistro.Append(LineInput(1))
                ' Records use the four-character sequence "|i¢|" as the separator, so a single "|"
                ' inside a field does not split it.
                nrecw = Split(Mid(myregistro.ToString, 2), "|i¢|")

                Dim nsi As Boolean = True
                If Not nexacta = "" Then
                    If Not nexacta = nrecw(0) Then nsi = False
                End If

                Dim nv_op1 As String = nrecw(0)
                Dim nv_cp1 As String = nrecw(1)
                Dim nvcon1 As String = nrecw(4)
                Dim nvmn1 As String = nrecw(9)
                Dim nvtc1 As String = nrecw(7)
                Dim nvm1 As String = nrecw(5)
                Dim nvco1 As String = nrecw(10)
                ' These conversions run for every line before the ilop branch. Fields 8, 11 and 12
                ' must therefore be numeric even when ilop 3 later replaces them, and a line with
                ' fewer than 15 fields throws into the Catch.
                Dim nva1 As Double = CDbl(nrecw(8))
                Dim nva2 As Double = CDbl(nrecw(11))
                Dim nva3 As Double = CDbl(nrecw(12))
                Dim nrefx As String = nrecw(13)
                Dim nobsv As String = nrecw(14)

                ' Field 2 is the type code. ilop 0 keeps type 12 unless the concept in field 4 is
                ' "PAGO MOVIL" (case-insensitive), ilop 1 keeps 13, ilop 2 keeps 14, and ilop 3
                ' keeps only type-12 "PAGO MOVIL" lines. Any other ilop applies no type filter.
                If ilop = 0 Then
                    If Not Val(nrecw(2)) = 12 Then nsi = False
                    If UCase(nrecw(4)) = "PAGO MOVIL" Then nsi = False
                ElseIf ilop = 1 Then
                    If Not Val(nrecw(2)) = 13 Then nsi = False
                ElseIf ilop = 2 Then
                    If Not Val(nrecw(2)) = 14 Then nsi = False
                ElseIf ilop = 3 Then ' pago movil

                    If Not Val(nrecw(2)) = 12 Then nsi = False
                    If Not UCase(nrecw(4)) = "PAGO MOVIL" Then nsi = False

                    ' Mobile-payment records store their values at different positions, so the
                    ' output columns are remapped. The concept column then repeats field 0, and
                    ' the first amount comes from field 5.
                    nvcon1 = nrecw(0)
                    nvmn1 = nrecw(4)
                    nvtc1 = nrecw(8)
                    nvm1 = nrecw(6)
                    nvco1 = nrecw(9)
                    nva1 = CDbl(nrecw(5))
                    nva2 = CDbl(nrecw(11))
                    nva3 = CDbl(nrecw(12))
                    nrefx = nrecw(13)
                    nobsv = nrecw(14)

                End If

                If nsi = True Then
                    Dim TTl As String = "Ingreso"
                    Dim ORD As String = ""
                    ' A "-" in field 3 turns the line into "Egreso" and prefixes "-" to the first
                    ' amount only. The other two amounts stay as formatted.
                    If nrecw(3) = "-" Then
                        ORD = "-"
                        TTl = "Egreso"
                    End If
                    ' Output order is field 0, field 1, Ingreso/Egreso, concept, then the three
                    ' text columns, the three amounts, reference and observation.
                    nregtot = nregtot &
                           nv_op1 & "|" &
                           nv_cp1 & "|" &
                           TTl & "|" &
                           nvcon1 & "|" &
                           nvmn1 & "|" &
                           nvtc1 & "|" &
                           nvm1 & "|" &
                           nvco1 & "|" &
                           ORD & My_Formati(nva1, DecTot, 1) & "|" &
                           My_Formati(nva2, DecTot, 1) & "|" &
                           My_Formati(nva3, DecTot, 1) & "|" &
                           nrefx & "|" &
                           nobsv & vbCrLf
                End If

            End While

            FileClose(1)
            Return nregtot


        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try

    End Function


    'Infor de Montos cargados a la moneda para reflejar en cuadre de caja
    Function GetUserCuadreCaja(ByVal nuserlo As String, ByVal nfecha As String) As String
        ' "Caja Unica" stands for the shared box, whose file name has no user part. This gives
        ' NOpe_ followed directly by the date.
        If nuserlo = "Caja Unica" Then nuserlo = ""

        Dim nnfile As String = RutaMain.ToString & EmpFolder & "Servicios\" & "NOpe_" & nuserlo & Replace(nfecha, "/", "-") & ".hab"

        If My.Computer.FileSystem.FileExists(nnfile) = False Then
            Return ""
        End If

        Try
            FileOpen(1, nnfile, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Dim nregtot As String = ""

            While Not EOF(1)

                Dim nreg As String = LineInput(1)

                ' Lines marked "Ã" produce nothing. "Ü" lines and every other line are handled by
                ' the branches below.
                If Left(nreg, 1) = "Ã" Then
                    'x20
                ElseIf Left(nreg, 1) = "Ü" Then

                    ' These records are split on "ø" and re-emitted as "x21|" followed by fields
                    ' 0-15 joined with "|". Lines with 15 or fewer fields are skipped.
                    Dim npartx() As String = Split(Mid(nreg, 2), "ø")
                    If UBound(npartx) > 14 Then
                        nregtot = nregtot &
                                    "x21" & "|" &
                                  npartx(0) & "|" &
                                  npartx(1) & "|" &
                                  npartx(2) & "|" &
                                  npartx(3) & "|" &
                                  npartx(4) & "|" &
                                  npartx(5) & "|" &
                                  npartx(6) & "|" &
                                  npartx(7) & "|" &
                                  npartx(8) & "|" &
                                  npartx(9) & "|" &
                                  npartx(10) & "|" &
                                  npartx(11) & "|" &
                                  npartx(12) & "|" &
                                  npartx(13) & "|" &
                                  npartx(14) & "|" &
                                  npartx(15) & vbCrLf

                    End If

                Else
                    'Recanto
                    Dim nnrpart() As String = Split(Mid(nreg, 2), "ø")

                    ' Any other marker, including an empty line, comes here. A line needs at least
                    ' three "ø" parts, because an empty or single-part line has UBound 0 and is
                    ' skipped.
                    If UBound(nnrpart) > 1 Then
                        ' "|" inside the three parts becomes "Çç" and the parts are joined with
                        ' "*~", so the record keeps exactly one "|", the one after its tag. For
                        ' example, "Ra|bøcød" gives "x22|aÇçb*~c*~d".
                        nregtot = nregtot &
                            "x22" & "|" &
                            Replace(nnrpart(0), "|", "Çç") & "*~" &
                                Replace(nnrpart(1), "|", "Çç") & "*~" &
                                Replace(nnrpart(2), "|", "Çç") & vbCrLf
                    End If

                End If

            End While

            FileClose(1)
            Return nregtot

        Catch ex As Exception
            ' Any read or split failure discards everything collected so far, so the caller gets
            ' an empty string just as when the file is missing.
            FileClose(1)
            Return ""
        End Try

    End Function


End Class
