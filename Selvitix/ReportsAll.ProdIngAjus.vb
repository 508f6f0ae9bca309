' Fills the shared report grid Lreports.Dbh from tab-delimited .Res files found under RutaMain &
' EmpFolder & "Data\", with one procedure per report. Each procedure clears the grid's columns and
' rows and defines its own headers. It then reads its file line by line through file number 1 and
' adds one grid row for each accepted line, formatting money fields with My_Formati and DecTot.
' After reading, it calls a follow-up routine of this class. The result is True only when the
' report got rows. Both procedures use file number 1 and the same grid, so they must run one at a
' time.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Drawing.Printing
Partial Public Class ReportsAll


    ''' <summary>
    ''' Lists the lines of E_A_I&lt;nfile&gt;.Res whose field 0 equals ehow, optionally limited to
    ''' one date, and returns True if at least one line matched. Any open or parse failure returns
    ''' False, and rows already added stay in the grid.
    ''' </summary>
    Friend Function Inf_Prod_Ing_Ajus(ByVal nfile As String, ByVal ehow As Short, ByVal efecha As String) As Boolean

        Dim i As Integer
        Dim eFile As String
        eFile = RutaMain.ToString & EmpFolder & "Data\E_A_I" & nfile & ".Res"
        Dim Strtmp As New System.Text.StringBuilder
        Dim campos() As String
        ReDim campos(22)
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(CStr(0), "Fecha")
            Lreports.Dbh.Columns.Add(CStr(1), "Codigo")
            Lreports.Dbh.Columns.Add(CStr(2), "Producto")
            Lreports.Dbh.Columns.Add(CStr(3), "Cantidad")
            Lreports.Dbh.Columns.Add(CStr(4), "Costo Uni. *")
            Lreports.Dbh.Columns.Add(CStr(5), "Precio 1 *")
            Lreports.Dbh.Columns.Add(CStr(6), "Hora")
            Lreports.Dbh.Columns.Add(CStr(7), "Detalle")
            Lreports.Dbh.Columns.Add(CStr(8), "Usuario")
            Lreports.Dbh.Columns.Add(CStr(9), "Equipo")
            Lreports.Dbh.Columns.Add(CStr(10), "Moneda *")
            ' Right-aligns the numeric columns Cantidad, Costo Uni. and Precio 1.
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            i = 0
            Dim ParteFecha As String
            Dim ParteHora As String
            FileOpen(1, eFile, OpenMode.Input)
            Do While Not EOF(1)
                Strtmp.Length = 0
                Strtmp.Append(LineInput(1))
                ' The five appended tabs let a line that is short by up to five trailing fields
                ' still produce those indexes, as empty strings.
                campos = Split(Strtmp.ToString & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' These declarations carry initializers, so they are reset to empty on every pass
                ' through the loop.
                ParteFecha = "" : Dim PFecha As String = ""
                ParteHora = "" : Dim PHora As String = ""

                ' With efecha empty, both date values stay "" and every line passes. Otherwise
                ' field 4 must equal efecha as exact text, so the same day written in another
                ' format does not match.
                If efecha <> "" Then
                    ParteFecha = efecha
                    PFecha = campos(4)
                End If
                ' ParteHora and PHora are both "" here, so the hour test always holds. Val gives 0
                ' for a non-numeric field 0, so such lines match only when ehow is 0.
                If Val(campos(0)) = ehow And ParteHora = PHora And ParteFecha = PFecha Then
                    ' Val turns an empty or non-numeric currency field 11 into 0 before it is
                    ' passed to DevMonedaSTR.
                    Dim Moneda As String = DevMonedaSTR(CInt(Val(campos(11))))
                    ' File order differs from grid order: field 4 goes to Fecha, 5 to Hora, 7 to
                    ' Costo Uni. and 6 to Precio 1. CDbl on field 3 throws for a non-numeric
                    ' quantity, which ends the whole report through the Catch.
                    Lreports.Dbh.Rows.Add(campos(4), campos(1), campos(2),
                                              CDbl(campos(3)), My_Formati(CDbl(campos(7)), DecTot, 1),
                                 My_Formati(CDbl(campos(6)), DecTot, 1), campos(5), campos(8), campos(9), campos(10), Moneda)
                    i += 1
                End If
            Loop
            ' This runs even when no line matched, so it also sees an empty grid.
            Me.SumaProd_aj_Ing()
            If i > 0 Then
                Inf_Prod_Ing_Ajus = True
            Else
                Inf_Prod_Ing_Ajus = False
            End If
        Catch ex As Exception
            FileClose(1)
            Inf_Prod_Ing_Ajus = False
        Finally
            ' Closing in Finally releases file number 1 on every path, so the next report can open
            ' that same number.
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Builds the monthly production-inventory report from fPRDcc-IN&lt;nfile&gt;.Res, with one
    ''' grid row per line and 34 columns filled from fields 0–33. When the file is missing it
    ''' returns False before the grid is cleared, so the previous report stays on screen.
    ''' </summary>
    Friend Function Inf_InvProduccMensual(ByVal nfile As String, Optional ByVal VeroImprimir As Single = 0) As Boolean
        Dim VerIva As Boolean
        Dim eFile As String
        eFile = RutaMain.ToString & EmpFolder & "Data\fPRDcc-IN" & nfile & ".Res"
        If My.Computer.FileSystem.FileExists(eFile) = False Then Return False

        Dim Strtmp As New System.Text.StringBuilder
        Dim campos() As String
        ReDim campos(33)
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(CStr(0), "Codigo")
            Lreports.Dbh.Columns.Add(CStr(1), "Producto")
            Lreports.Dbh.Columns.Add(CStr(2), "ID Depart")
            Lreports.Dbh.Columns.Add(CStr(3), "Departamento")
            Lreports.Dbh.Columns.Add(CStr(4), "ID Provee")
            Lreports.Dbh.Columns.Add(CStr(5), "Proveedor")
            ' The headers of columns 6, 20 and 33 are built from IVApais, and every money header
            ' ends with Mone, so the labels follow those settings.
            Lreports.Dbh.Columns.Add(CStr(6), IVApais.ToString)
            Lreports.Dbh.Columns.Add(CStr(7), "Inventario Inicial")
            Lreports.Dbh.Columns.Add(CStr(8), "Costo Inicial " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(9), "Costo Promedio " & Mone.ToString)
            ''"En proceso" 
            Lreports.Dbh.Columns.Add(CStr(10), "En Proceso")
            Lreports.Dbh.Columns.Add(CStr(11), "Costo Proceso " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(12), "Producidos")
            Lreports.Dbh.Columns.Add(CStr(13), "Costo Producido " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(14), "Entrada Terminados")
            Lreports.Dbh.Columns.Add(CStr(15), "Costo Entrada Terminados " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(16), "Entrada Compras")
            Lreports.Dbh.Columns.Add(CStr(17), "Costo Entrada Compras " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(18), "Salidas ventas")
            Lreports.Dbh.Columns.Add(CStr(19), "Costo salida ventas " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(20), "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(21), "Ajustado")
            Lreports.Dbh.Columns.Add(CStr(22), "Costo Ajustes " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(23), "Exis. Actual")
            Lreports.Dbh.Columns.Add(CStr(24), "Costo Exis. Actual " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(25), "Tipo")
            Lreports.Dbh.Columns.Add(CStr(26), "Id Line")
            Lreports.Dbh.Columns.Add(CStr(27), "Linea")
            Lreports.Dbh.Columns.Add(CStr(28), "Id Marca")
            Lreports.Dbh.Columns.Add(CStr(29), "Marca")
            Lreports.Dbh.Columns.Add(CStr(30), "Referencia")
            Lreports.Dbh.Columns.Add(CStr(31), "Comisión %")
            Lreports.Dbh.Columns.Add(CStr(32), "Total Comisión " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CStr(33), "Total " & IVApais.ToString & " " & Mone.ToString)
            ' Right-aligns the money columns that are formatted with My_Formati when the row is
            ' added.
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            FileOpen(1, eFile, OpenMode.Input)
            Do While Not EOF(1)
                Strtmp.Length = 0
                Strtmp.Append(LineInput(1))
                ' The twelve appended tabs mean a line with at least 22 fields yields every index
                ' up to 33.
                campos = Split(Strtmp.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' Blank or non-numeric money fields become 0, so the CDbl calls in the row add
                ' cannot fail on them. For example, an empty field 9 shows as a formatted zero.
                If Not IsNumeric(campos(8)) Then campos(8) = 0
                If Not IsNumeric(campos(9)) Then campos(9) = 0
                If Not IsNumeric(campos(11)) Then campos(11) = 0
                If Not IsNumeric(campos(13)) Then campos(13) = 0
                If Not IsNumeric(campos(15)) Then campos(15) = 0
                If Not IsNumeric(campos(17)) Then campos(17) = 0
                If Not IsNumeric(campos(19)) Then campos(19) = 0
                If Not IsNumeric(campos(20)) Then campos(20) = 0
                If Not IsNumeric(campos(22)) Then campos(22) = 0
                If Not IsNumeric(campos(24)) Then campos(24) = 0
                If VerIva Then
                    If YesIva = True Then
                        Dim IVApro As Double
                        Select Case campos(6)
                            Case DevTaxNameSTR(1)
                                IVApro = Iva1
                            Case DevTaxNameSTR(2)
                                IVApro = Iva2
                            Case DevTaxNameSTR(3)
                                IVApro = Iva3
                            Case DevTaxNameSTR(4)
                                IVApro = 0
                            Case Else
                                IVApro = 0
                        End Select
                        campos(20) = My_Formati(CDbl(campos(20)) - ((CDbl(campos(20)) * (CDbl(Format(IVApro, "00.00"))) / 100)), DecTot, 0)
                        campos(33) = My_Formati(CDbl(campos(20)) * (CDbl(Format(IVApro, "00.00"))) / 100, DecTot, 0)
                    End If
                End If

                Dim TotalComi As Double
                ' A variable declared inside a loop without an initializer keeps its value between
                ' passes in VB. Without this reset, a row that fails the checks below would show
                ' the previous row's commission.
                TotalComi = 0
                ' The commission is field 31 percent of the field 20 total. For example, 2 and
                ' 150 give 3. It stays 0 unless both values are numeric and greater than zero.
                If IsNumeric(campos(31)) And IsNumeric(campos(20)) Then
                    If CDbl(campos(31)) > 0 And CDbl(campos(20)) > 0 Then
                        TotalComi = CDbl(My_Formati(((CDbl(campos(31)) * CDbl(campos(20)) / 100)), DecTot, 0))
                    End If
                End If
                ' Each field goes to the column with the same index. Money columns pass through
                ' My_Formati with DecTot decimals, and quantity columns stay as raw text. Column
                ' 32 receives the computed commission instead of field 32.
                Lreports.Dbh.Rows.Add(campos(0), campos(1), campos(2), campos(3), campos(4), campos(5), campos(6), campos(7),
                                   My_Formati(CDbl(campos(8)), DecTot, 1), My_Formati(CDbl(campos(9)), DecTot, 1), campos(10),
                                   My_Formati(CDbl(campos(11)), DecTot, 1), campos(12), My_Formati(CDbl(campos(13)), DecTot, 1),
                                   campos(14), My_Formati(CDbl(campos(15)), DecTot, 1), campos(16),
                                   My_Formati(CDbl(campos(17)), DecTot, 1), campos(18), My_Formati(CDbl(campos(19)), DecTot, 1),
                                   My_Formati(CDbl(campos(20)), DecTot, 1), campos(21), My_Formati(CDbl(campos(22)), DecTot, 1), campos(23),
                                   My_Formati(CDbl(campos(24)), DecTot, 1), campos(25), campos(26), campos(27), campos(28), campos(29),
                                   campos(30), campos(31), My_Formati(TotalComi, DecTot, 1), My_Formati(CDbl(campos(33)), DecTot, 1))
            Loop
            FileClose(1)
            ' Unlike the ingress report, the follow-up routine runs only when at least one row was
            ' added.
            If Lreports.Dbh.RowCount > 0 Then
                Me.Suma_Inf_ProduccInvMensual()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Inf_InvProduccMensual = False
        Finally
            ' The Finally close releases file number 1 after both normal completion and failure.
            FileClose(1)
        End Try
    End Function
End Class
