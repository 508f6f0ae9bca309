' Loads withholding-tax (ISLR) records from the `peislr` MySQL table into two grids, checks
' whether a retention already exists, keeps a period date range, totals the grids and exports one
' grid as an XML file. Both loaders use the shared objects `CoN`, `MyCommand`, `MyAdapter` and
' `MyData` in the same order: they connect with `ConectaLe`, replace `MyData`, set the SQL and its
' parameters, fill the table and then close `CoN`. Each loader first rebuilds its grid's 26
' columns, so the column index used later in the totals and the export depends on the order of the
' values passed to `Rows.Add`. The totals split rows by the hidden column 12.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills `db1` with every `peislr` row whose `pendice` equals `sss1` with its dashes removed. A
    ''' key written as "AB-CD" therefore matches a stored "ABCD". Returns True only when at least
    ''' one row is loaded. It returns False if the connection fails, no rows match or any exception
    ''' occurs.
    ''' </summary>
    Friend Function OpenRelacionesISLR(ByVal sss1 As String) As Boolean
        sss1 = Replace(sss1, "-", "")
        db1.Rows.Clear()
        db1.Columns.Clear()
        db1.Rows.Clear()
        ' The column order here must match the argument order in `Rows.Add` below. Adding or
        ' moving a column means changing both places, and also the fixed indexes used in
        ' `SumarHere` and the XML export.
        db1.Columns.Add(0, "Periodo")
        db1.Columns.Add(1, "Rif")
        db1.Columns.Add(2, "Sujeto")
        db1.Columns.Add(3, "Fecha documento")
        db1.Columns.Add(4, "Numero de Documento")
        db1.Columns.Add(5, "Numero de control")
        db1.Columns.Add(6, "Codigo")
        db1.Columns.Add(7, "Concepto")
        db1.Columns.Add(8, "Monto Operación")
        db1.Columns.Add(9, "% Retención")
        db1.Columns.Add(10, "Total Retenido")
        db1.Columns.Add(11, "Rif Agente")
        db1.Columns.Add(12, "Esite")
        db1.Columns.Add(13, "Valor1")
        db1.Columns.Add(14, "Valor1")
        db1.Columns.Add(15, "Fecha Ret")
        db1.Columns.Add(16, "Numero")
        db1.Columns.Add(17, "Otros")
        db1.Columns.Add(18, "No Sujeto")
        db1.Columns.Add(19, "Abonado")
        db1.Columns.Add(20, "T. Suma")
        db1.Columns.Add(21, "Recibo Id")
        db1.Columns.Add(22, "Vinculo ID")
        db1.Columns.Add(23, "Control Dig")
        db1.Columns.Add(24, "Total Documento")
        db1.Columns.Add(25, "Total Sustraendo")

        ' The grid is empty at this point, so this resets the count and total labels to zero
        ' before the query runs.
        SumarHere()
        db1.Columns(12).Visible = False
        db1.Columns(13).Visible = False
        db1.Columns(14).Visible = False
        db1.Columns(17).Visible = False
        db1.Columns(18).Visible = False
        db1.Columns(21).Visible = False
        db1.Columns(23).Visible = False

        ' Opening the connection sets the shared `CoN` that every later step here uses, and each
        ' exit path closes it again.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN

        MyCommand.CommandText = "Select * from peislr where pendice=@islrPendice Order By perecibo Asc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@islrPendice", sss1)
        SumarHere()

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Clears any rows added before the query, so the grid holds only the result of this
            ' call.
            db1.Rows.Clear()

            If MyData.Rows.Count > 0 Then
                Dim jj As Integer
                For jj = 0 To MyData.Rows.Count - 1

                    ' The numeric fields go through `Reemplazardecimales`, then `CDbl`, then
                    ' `Format` "0.00", so the grid stores text with two decimals in the current
                    ' culture. If a field fails `CDbl`, the exception goes to the Catch, which
                    ' returns False and leaves the rows added so far in the grid. The two fields
                    ' read with `Val` become 0 when they are not numeric.
                    db1.Rows.Add(MyData.Rows(jj)("peperiodo").ToString,
                                 MyData.Rows(jj)("perif").ToString,
                                 MyData.Rows(jj)("pename").ToString,
                                 FechaFormatedCustomFromYMD(MyData.Rows(jj)("pefecha").ToString),
                                 MyData.Rows(jj)("pendoc").ToString,
                                 MyData.Rows(jj)("penctrl").ToString,
                                 MyData.Rows(jj)("pecode").ToString,
                                 MyData.Rows(jj)("peconcepto").ToString,
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("petotope").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("peprreten").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("petotret").ToString)), "0.00"),
                                 RifEmpresa.ToString,
                                 MyData.Rows(jj)("peesite").ToString,
                                 MyData.Rows(jj)("peresiden").ToString,
                                 MyData.Rows(jj)("pejurid").ToString,
                                 FechaFormatedCustomFromYMD(MyData.Rows(jj)("pefechret").ToString),
                                 MyData.Rows(jj)("perecibo").ToString,
                                 MyData.Rows(jj)("pestatus").ToString,
                                 MyData.Rows(jj)("pevinc").ToString,
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("pensujeto").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("peabonado").ToString)), "0.00"),
                                 Val(MyData.Rows(jj)("peempty").ToString),
                                 Val(MyData.Rows(jj)("pvinculoislrid").ToString),
                                 MyData.Rows(jj)("pctrldig").ToString,
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("petotglobal").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("pesustraendo").ToString)), "0.00")
                                )

                Next

                CN_Close(CoN)
                ' Scrolling, row shading and totals are applied only after all rows are added, so
                ' the totals cover the full result.
                Grid_Autoscrolling(db1)
                ColorearInterFilas(db1, Color.LightGray)
                SumarHere()

                ' This re-sorts the rows by the period column as text, replacing the receipt order
                ' that came from the query.
                db1.Sort(db1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

                Return True
            Else
                CN_Close(CoN)
                Return False
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True when at least one row in period `peri2` matches the given RIF `bfind` and
    ''' document number `whereis`. It returns False for an empty RIF or document, a failed
    ''' connection, no match or an error. `u` sets how strict the match is: 0 also requires the same
    ''' operation amount, 1 needs only the RIF and document, and any other value filters by period
    ''' alone.
    ''' </summary>
    Friend Function FindrelacionesISLR(ByVal peri2 As String, ByVal bfind As String, ByVal whereis As String, ByVal whyis As Double, ByVal u As Integer) As Boolean

        If bfind = "" Or whereis = "" Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim sqql As String = ""

        If u = 0 Then
            ' The Double `whyis` is turned into text with the current culture, then commas are
            ' swapped for dots so MySQL reads it as a decimal. For example, 1500.5 shown as
            ' "1500,5" becomes "1500.5".
            sqql = " and perif=@islrPerif and pendoc=@islrPendoc and petotope=" & Replace(whyis, ",", ".") & " "
        ElseIf u = 1 Then
            sqql = " and perif=@islrPerif and pendoc=@islrPendoc "
        End If

        MyCommand.CommandText = "select perif from peislr where pendice=@islrPendice" & sqql & " Order By perecibo Desc;"
        MyCommand.Parameters.Clear()
        ' The RIF and document parameters are added in every case, even when `u` leaves them out
        ' of the SQL.
        MyCommand.Parameters.AddWithValue("@islrPendice", peri2)
        MyCommand.Parameters.AddWithValue("@islrPerif", bfind)
        MyCommand.Parameters.AddWithValue("@islrPendoc", whereis)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim response As Boolean = False

            If MyData.Rows.Count > 0 Then
                response = True
            End If

            CN_Close(CoN)
            Return response

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Looks for an existing retention in any period with the same document date, RIF, document
    ''' number and base amount. If one is found it warns the user and returns True, so True means a
    ''' duplicate exists. It returns False for an empty RIF or document, a failed connection, no
    ''' match or an error.
    ''' </summary>
    Friend Function FindRetISLRAllperiodos(ByVal nrif As String, ByVal ndoc As String, ByVal nbase As Double, ByVal nfecha As String) As Boolean
        If nrif = "" Or ndoc = "" Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The base amount is put into the SQL text in the same way as in `FindrelacionesISLR`:
        ' culture text with commas changed to dots.
        Dim sqql As String = " where pefecha=@islrPefecha and perif=@islrPerif and pendoc=@islrPendoc and petotope=" & Replace(nbase, ",", ".")

        MyCommand.CommandText = "select perecibo,peperiodo from peislr" & sqql & " Order By perecibo Desc;"
        MyCommand.Parameters.Clear()
        ' The date is converted with `FechaFormatedYMD` so it matches the format in which
        ' `pefecha` is stored.
        MyCommand.Parameters.AddWithValue("@islrPefecha", FechaFormatedYMD(nfecha))
        MyCommand.Parameters.AddWithValue("@islrPerif", nrif)
        MyCommand.Parameters.AddWithValue("@islrPendoc", ndoc)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Because the rows are sorted by `perecibo` in descending order, the message shows
                ' the period and the highest receipt number among the matches.
                MsgBox("¡Ya existe esta retención de ISLR en el Periodo " & MyData.Rows(0)("peperiodo").ToString & ", con el número " & MyData.Rows(0)("perecibo").ToString & "!", MsgBoxStyle.Exclamation, "Retención de ISLR encontrada")
                CN_Close(CoN)
                Return True
            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception

            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs only while the user has focus on the start picker. Changes made by code, such as in
    ''' `PreparaNuevo`, therefore do not move the end date a second time.
    ''' </summary>
    Private Sub date1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datePeriodoDesde.ValueChanged
        If datePeriodoDesde.Focused = False Then Exit Sub
        ' Sets the end of the range to the last day of the month of the chosen start date.
        datePeriodoHasta.Value = Fin_del_Mes(datePeriodoDesde.Value)
    End Sub

    ''' <summary>
    ''' Moves the range to the next month. The start becomes the day after the current end, and the
    ''' end becomes the last day of that new month. When the end was a month's last day, the start
    ''' becomes the 1st of the next month.
    ''' </summary>
    Public Sub PreparaNuevo()
        datePeriodoDesde.Value = DateAdd(DateInterval.Day, 1, datePeriodoHasta.Value)
        datePeriodoHasta.Value = Fin_del_Mes(datePeriodoDesde.Value)
    End Sub

    ''' <summary>
    ''' Counts the rows in `db1` and sums their "Total Retenido" values (column 10), split by the
    ''' hidden column 12. Only a value whose first two characters equal "0", that is exactly "0",
    ''' goes to the first group. Every other value goes to the second group. Cells that are not
    ''' numeric are counted but not added to the sum.
    ''' </summary>
    Public Sub SumarHere()
        Dim ij As Int16
        Dim totsin As Double
        Dim totcon As Double
        Dim countsin As Integer
        Dim countcon As Integer
        For ij = 0 To db1.Rows.Count - 1
            If VB.Left(db1(12, ij).Value, 2) = "0" Then
                countsin += 1
                If IsNumeric(db1(10, ij).Value) Then totsin += CDbl(db1(10, ij).Value)
            Else
                countcon += 1
                If IsNumeric(db1(10, ij).Value) Then totcon += CDbl(db1(10, ij).Value)
            End If
        Next
        ' `Label17`/`Label11` show the count and sum of the "0" group, and `Label16`/`Label12`
        ' show those of the other group. The sums are formatted with `DecTot` decimals.
        Label17.Text = countsin
        Label11.Text = My_Formati(totsin, DecTot, 1)
        Label16.Text = countcon
        Label12.Text = My_Formati(totcon, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Applies the same grouping and counting as `SumarHere`, but to `db2` and its own labels.
    ''' </summary>
    Public Sub SumarHere2()
        Dim ij As Int16
        Dim totsin As Double
        Dim totcon As Double
        Dim countsin As Integer
        Dim countcon As Integer
        For ij = 0 To db2.Rows.Count - 1
            If VB.Left(db2(12, ij).Value, 2) = "0" Then
                countsin += 1
                If IsNumeric(db2(10, ij).Value) Then totsin += CDbl(db2(10, ij).Value)
            Else
                countcon += 1
                If IsNumeric(db2(10, ij).Value) Then totcon += CDbl(db2(10, ij).Value)
            End If
        Next
        Label19.Text = countsin
        Label24.Text = My_Formati(totsin, DecTot, 1)
        Label26.Text = countcon
        Label25.Text = My_Formati(totcon - totsin, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Does the same as `OpenRelacionesISLR`, but for `db2` and its totals in `SumarHere2`. It uses
    ''' the same shared connection objects, so it must not run at the same time as the other loader.
    ''' </summary>
    Private Function OpenRelacionesISLR_Olders(ByVal sss1 As String) As Boolean
        sss1 = Replace(sss1, "-", "")
        db2.Rows.Clear()
        db2.Columns.Clear()
        db2.Rows.Clear()
        db2.Columns.Add(0, "Periodo")
        db2.Columns.Add(1, "Rif")
        db2.Columns.Add(2, "Sujeto")
        db2.Columns.Add(3, "Fecha documento")
        db2.Columns.Add(4, "Numero de Documento")
        db2.Columns.Add(5, "Numero de control")
        db2.Columns.Add(6, "Codigo")
        db2.Columns.Add(7, "Concepto")
        db2.Columns.Add(8, "Monto Operación")
        db2.Columns.Add(9, "% Retención")
        db2.Columns.Add(10, "Total Retenido")
        db2.Columns.Add(11, "Rif Agente")
        db2.Columns.Add(12, "Esite")
        db2.Columns.Add(13, "Valor1")
        db2.Columns.Add(14, "Valor1")
        db2.Columns.Add(15, "Fecha Ret")
        db2.Columns.Add(16, "Numero")
        db2.Columns.Add(17, "Otros")
        db2.Columns.Add(18, "No Sujeto")
        db2.Columns.Add(19, "Abonado")
        db2.Columns.Add(20, "T. Suma")
        db2.Columns.Add(21, "Recibo ID")
        db2.Columns.Add(22, "Vinculo ID")
        db2.Columns.Add(23, "Control Dig")
        db2.Columns.Add(24, "Total Documento")
        db2.Columns.Add(25, "Total Sustraendo")
        db2.Columns(12).Visible = False
        db2.Columns(13).Visible = False
        db2.Columns(14).Visible = False
        db2.Columns(17).Visible = False
        db2.Columns(18).Visible = False
        db2.Columns(21).Visible = False
        db2.Columns(23).Visible = False
        ' Resets the `db2` labels to zero while the grid is still empty.
        SumarHere2()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from peislr where pendice=@islrPendice Order By perecibo ASC;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@islrPendice", sss1)
        SumarHere2()

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db2.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim jj As Integer
                For jj = 0 To MyData.Rows.Count - 1

                    db2.Rows.Add(MyData.Rows(jj)("peperiodo").ToString,
                                 MyData.Rows(jj)("perif").ToString,
                                 MyData.Rows(jj)("pename").ToString,
                                 FechaFormatedCustomFromYMD(MyData.Rows(jj)("pefecha").ToString),
                                 MyData.Rows(jj)("pendoc").ToString,
                                 MyData.Rows(jj)("penctrl").ToString,
                                 MyData.Rows(jj)("pecode").ToString,
                                 MyData.Rows(jj)("peconcepto").ToString,
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("petotope").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("peprreten").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("petotret").ToString)), "0.00"),
                                 RifEmpresa.ToString,
                                 MyData.Rows(jj)("peesite").ToString,
                                 MyData.Rows(jj)("peresiden").ToString,
                                 MyData.Rows(jj)("pejurid").ToString,
                                 FechaFormatedCustomFromYMD(MyData.Rows(jj)("pefechret").ToString),
                                 MyData.Rows(jj)("perecibo").ToString,
                                 MyData.Rows(jj)("pestatus").ToString,
                                 MyData.Rows(jj)("pevinc").ToString,
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("pensujeto").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("peabonado").ToString)), "0.00"),
                                 Val(MyData.Rows(jj)("peempty").ToString),
                                 Val(MyData.Rows(jj)("pvinculoislrid").ToString),
                                 MyData.Rows(jj)("pctrldig").ToString,
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("petotglobal").ToString)), "0.00"),
                                 Format(CDbl(Reemplazardecimales(MyData.Rows(jj)("pesustraendo").ToString)), "0.00")
                                )
                Next

                CN_Close(CoN)

                Grid_Autoscrolling(db2)
                ColorearInterFilas(db2, Color.LightGray)
                SumarHere2()
                db2.Sort(db2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)


                Return True
            Else
                CN_Close(CoN)
                Return False
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the rows of `spp` whose column 12 equals 0 to an XML file chosen by the user, using
    ''' the system's default ANSI encoding. Returns True after the file is written. It returns False
    ''' for an empty grid, a cancelled dialog or a write error, and in the error case it shows the
    ''' message.
    ''' </summary>
    Friend Function Save_ISLR_Seniat_SueldosySalarios(ByVal sss1 As String, ByVal spp As DataGridView) As Boolean
        If spp.Rows.Count = 0 Then Exit Function
        Dim sfd As New SaveFileDialog
        sfd.Title = "Guardar Archivo de Relaciones"
        sfd.Filter = "Archivos Estructurados XML |*.xml"
        sfd.FileName = "Sueldos y Salarios " & sss1
        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Function
        ' The period attribute is the four-digit year of the date in `lbldesde` followed by a
        ' two-digit month. For example, month 7 adds "07" after the year.
        Dim deed As Date = lbldesde.Text
        Dim sssp As String = deed.Year & Format(deed.Month, "00")

        Dim writer1 As New XmlTextWriter(sfd.FileName, System.Text.Encoding.Default)
        Dim i As Integer
        Try
            writer1.WriteStartDocument()
            writer1.Formatting = Formatting.Indented
            writer1.WriteComment("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas-admin.example " & Today.Date)
            ' Adds two XML comments: a banner line and the licensed company's name, RIF, address
            ' and phone.
            writer1.WriteComment("Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")")
            writer1.WriteStartElement("RelacionRetencionesISLR")
            ' The agent's RIF is written without dashes.
            writer1.WriteAttributeString("RifAgente", Replace(RifEmpresa.ToString, "-", ""))
            writer1.WriteAttributeString("Periodo", sssp)
            For i = 0 To spp.Rows.Count - 1
                ' Only rows whose hidden column 12 equals 0 become a `DetalleRetencion` element.
                ' All other rows are skipped.
                If spp(12, i).Value = 0 Then
                    writer1.WriteStartElement("DetalleRetencion")
                    ' Each field is cut to a fixed width. The RIF keeps its first 10 characters
                    ' after trimming. The invoice number, control number and date keep their last
                    ' 10 characters, and the control number then loses its dashes, so it can end
                    ' up shorter than 10. The concept code keeps its first 3 characters.
                    writer1.WriteElementString("RifRetenido", VB.Left(Trim(spp(1, i).Value), 10))
                    writer1.WriteElementString("NumeroFactura", VB.Right(spp(4, i).Value, 10))
                    writer1.WriteElementString("NumeroControl", Replace(VB.Right(spp(5, i).Value, 10), "-", ""))
                    writer1.WriteElementString("FechaOperacion", VB.Right(spp(3, i).Value, 10))
                    writer1.WriteElementString("CodigoConcepto", Trim(VB.Left(spp(6, i).Value, 3)))
                    ' The grid stores amounts in the "0.00" culture format, so commas are replaced
                    ' with dots. For example, "1234,50" becomes "1234.50".
                    writer1.WriteElementString("MontoOperacion", Replace(spp(8, i).Value, ",", "."))
                    writer1.WriteElementString("PorcentajeRetencion", Replace(spp(9, i).Value, ",", "."))
                    writer1.WriteEndElement()
                End If
            Next

            ' Closes the root element. The writer must be flushed and closed before returning so
            ' that the file is complete on disk.
            writer1.WriteEndElement()
            writer1.WriteEndDocument()
            writer1.Flush()
            writer1.Close()
            Return True

        Catch ex As Exception
            ' Closes the file handle even after a failure, which can leave a partly written file.
            writer1.Close()
            MsgBox(ex.Message)
            Return False

        End Try

    End Function

End Class
