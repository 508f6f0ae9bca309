' Keeps a grid of label items and saves it to, or loads it from, tab-separated text files; a
' loaded line with an empty tax column gets a default tax name. A grid row can be pulled back into
' the edit fields, which removes it from the grid. Typing a code looks it up in the products or
' services table and fills those fields, converting the prices between currencies. Enter moves the
' focus field by field, and the label layout settings are written to their own file. Clicks and
' keys on the grid set slrow, which EditarItem reads, and the file routines all use file number 1.
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one line per grid row, with each cell value followed by a tab, so every line ends in
    ''' a tab; EtiquetasOpen reads this layout back. Errors are shown in a message box, and the file
    ''' is closed on every path.
    ''' </summary>
    Private Sub LEtiquetasGuarda(Whoruta As String)
        Dim Line As String

        Try
            FileOpen(1, Whoruta, OpenMode.Output)


            For Ic = 0 To Db1.Rows.Count - 1
                Line = ""
                For Icc As Byte = 0 To Db1.ColumnCount - 1

                    ' An empty cell adds nothing before its tab, so the positions of the later
                    ' columns stay the same.
                    Line &= Db1.Item(Icc, Ic).Value & Chr(9)
                Next
                PrintLine(1, Line)

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            FileClose(1)
            Exit Sub
        Finally
            FileClose(1)

        End Try


    End Sub
    ''' <summary>
    ''' Clears the grid first, then adds one row per file line. It returns False with no message on
    ''' any error, so rows read before the error stay in the grid; sumar1 runs only after a full
    ''' load.
    ''' </summary>
    Private Function EtiquetasOpen(Whoruta As String) As Boolean
        Try
            Db1.Rows.Clear()
            Dim Buf As String
            Dim Lines() As String

            FileOpen(1, Whoruta, OpenMode.Input)


            While Not EOF(1)

                Buf = ""
                ' The five extra tabs give short lines empty trailing fields; for example,
                ' "a<tab>b<tab>c" becomes eight fields, so Lines(6) exists and is empty.
                Buf = LineInput(1) & StrDup(5, Chr(9))

                Lines = Split(Buf, Chr(9))

                ' Column 6 holds the tax name; an empty one gets the first or second default from
                ' DevTaxNameSTR, chosen by IsContribuyente.
                If Lines(6) = "" Then
                    If IsContribuyente = False Then
                        Lines(6) = DevTaxNameSTR(0)
                    Else
                        Lines(6) = DevTaxNameSTR(1)
                    End If

                End If

                ' Copies no more fields than the grid has columns. A saved 13-column line has 13
                ' tabs, plus 5 added, so it splits into 19 fields; Min(18, 12) keeps indexes 0 to
                ' 12 and drops the padding.
                Dim cellsUbound As Integer = Math.Min(UBound(Lines), Db1.ColumnCount - 1)
                Dim Cells As String() = New String(cellsUbound) {}
                For IL = 0 To cellsUbound
                    Cells(IL) = Lines(IL)
                Next


                Db1.Rows.Add(Cells)
            End While

            FileClose(1)
            sumar1()

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records the clicked row in slrow and enables tleditone, whose click runs EditarItem on that
    ''' row.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.Rows.Count < 1 Then
            Exit Sub
        End If
        slrow = Db1.CurrentRow.Index
        tleditone.Enabled = True

    End Sub
    ''' <summary>
    ''' Keyboard moves between rows update slrow the same way a click does.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Db1.CurrentRow.Index
        tleditone.Enabled = True
    End Sub
    ''' <summary>
    ''' After a removal, sumar1 runs again and tleditone is disabled, so slrow can't be edited until
    ''' a row is picked again. If the grid is now empty, both steps are skipped.
    ''' </summary>
    Private Sub db1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles Db1.RowsRemoved
        If Db1.Rows.Count = 0 Then
            Exit Sub

        End If
        sumar1()
        tleditone.Enabled = False
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        Call EditarItem()

    End Sub

    ''' <summary>
    ''' Copies columns 0 to 12 of row slrow into the edit fields, then removes the row, so adding it
    ''' again from the fields doesn't leave a duplicate.
    ''' </summary>
    Sub EditarItem()
        If Db1.RowCount = 0 Then Exit Sub

        txtcode.Text = Db1.Item(0, slrow).Value
        txtdescribe.Text = Db1.Item(1, slrow).Value
        txtprecio.Text = Db1.Item(2, slrow).Value
        txtcant.Text = Db1.Item(3, slrow).Value
        txtref.Text = Db1.Item(4, slrow).Value

        ' A cell that isn't a date is replaced with Main.LblFecaja.Text before CDate, so the date
        ' picker gets a parsed value.
        If IsDate(Db1.Item(5, slrow).Value) = False Then
            Db1.Item(5, slrow).Value = Main.LblFecaja.Text
        End If
        date1.Value = CDate(Db1.Item(5, slrow).Value)

        cmbiva.Text = Db1.Item(6, slrow).Value
        LblPrecio2.Text = Db1.Item(7, slrow).Value
        LblPrecio3.Text = Db1.Item(8, slrow).Value
        LblPrecio4.Text = Db1.Item(9, slrow).Value
        LblPrecio5.Text = Db1.Item(10, slrow).Value
        lblpersonlize.Text = Db1.Item(11, slrow).Value
        lblubicaplace.Text = Db1.Item(12, slrow).Value
        ' This removal also raises db1_RowsRemoved, which runs sumar1 and disables tleditone while
        ' rows remain.
        Db1.Rows.RemoveAt(slrow)
        sumar1()
        tleditone.Enabled = False

    End Sub

    ''' <summary>
    ''' Delete in the list passes the selected entry to deletefila, but only while the grid has
    ''' rows.
    ''' </summary>
    Private Sub ListBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles list1.KeyUp
        If Db1.RowCount = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            deletefila(list1.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Loads the file named by the selected entry from the Servicios/cde folder under RutaMain and
    ''' EmpFolder. A failed load is not reported, because the result is ignored.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles list1.SelectedIndexChanged

        lblreserva.Text = list1.SelectedItem
        EtiquetasOpen(RutaMain.ToString & EmpFolder & "Servicios/cde/" & list1.SelectedItem)

    End Sub

    Private Sub Tleditone_Click(sender As Object, e As EventArgs) Handles tleditone.Click
        EditarItem()
    End Sub

    ''' <summary>
    ''' Enter on the code field sends the focus to quantity when the lookup filled the item, or to
    ''' the description so an unknown item can be typed in by hand.
    ''' </summary>
    Private Sub Txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        If e.KeyChar = Chr(13) Then
            If BuscaEnProductos(txtcode.Text) = True Then
                txtcant.Focus()
            Else
                txtdescribe.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches services instead when lblquees reads "Servicios"; otherwise it queries productos by
    ''' the parameterized code. It returns True only when a row is found; when none is found, lclear
    ''' runs. The connection is closed on every path after connecting.
    ''' </summary>
    Friend Function BuscaEnProductos(Bfind As String) As Boolean
        If lblquees.Text = "Servicios" Then
            Return BuscaEnServicios(Bfind)
        End If

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If


        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim MoreFields As String
        MoreFields = "preferencia,pempaque,"
        ' Features 3 and 7 leave preferencia and pempaque out of the select, so the reads of those
        ' columns below are skipped under the same test; both tests must stay in step.
        If Feature = 3 Or Feature = 7 Then
            MoreFields = ""
        End If
        MyCommand.CommandText = "select pcode," & MoreFields & "pdescribe, pventa1,pventa2,pventa3,pventa4,pventa5, piva,pmoneydif,ptasac,pmaxp2,pmaxp3,pubicaplace FROM productos where pcode=@code;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@code", Bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim SoN As Boolean = False

            If MyData.Rows.Count > 0 Then

                txtcode.Text = MyData.Rows(0)("pcode").ToString
                txtdescribe.Text = MyData.Rows(0)("pdescribe").ToString
                If Feature = 3 Or Feature = 7 Then
                    txtref.Text = ""
                Else
                    txtref.Text = MyData.Rows(0)("preferencia").ToString
                End If

                Dim DifMo As Integer
                Dim TasaCambioIn, VTasac As Double
                ' pmoneydif is a currency index whose internal rate is the default inbound rate.
                ' When per-product rates are on, a positive ptasac replaces it.
                DifMo = Val(MyData.Rows(0)("pmoneydif").ToString)
                TasaCambioIn = DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifMo))
                VTasac = Reemplazardecimales(MyData.Rows(0)("ptasac").ToString)
                If SiTasaCambioxprod = True And VTasac > 0 Then TasaCambioIn = VTasac
                Dim Lista1, Lista2, Lista3, Lista4, Lista5 As Double
                Lista1 = Reemplazardecimales(MyData.Rows(0)("pventa1").ToString)
                Lista2 = Reemplazardecimales(MyData.Rows(0)("pventa2").ToString)
                Lista3 = Reemplazardecimales(MyData.Rows(0)("pventa3").ToString)
                Lista4 = Reemplazardecimales(MyData.Rows(0)("pventa4").ToString)
                Lista5 = Reemplazardecimales(MyData.Rows(0)("pventa5").ToString)

                ' Each of the five price lists goes through PriceInDifMoneyUPS with the inbound
                ' rate.
                Lista1 = PriceInDifMoneyUPS(Lista1, TasaCambioIn)
                Lista2 = PriceInDifMoneyUPS(Lista2, TasaCambioIn)
                Lista3 = PriceInDifMoneyUPS(Lista3, TasaCambioIn)
                Lista4 = PriceInDifMoneyUPS(Lista4, TasaCambioIn)
                Lista5 = PriceInDifMoneyUPS(Lista5, TasaCambioIn)
                ' When the form's currency in lblmoneda differs from Mone, the prices go through
                ' PriceInDifMoneyDownS with that currency's rate. The product's own rate is used
                ' only when lblmoneda is the product's currency.
                If lblmoneda.Text <> Mone.ToString Then
                    Dim TasaCambioOut As Double
                    TasaCambioOut = DevMonedaValorcambioInternaDBL(lblmoneda.Text)
                    If SiTasaCambioxprod = True And VTasac > 0 And lblmoneda.Text = DevMonedaSTR(DifMo) Then TasaCambioOut = VTasac

                    Lista1 = PriceInDifMoneyDownS(Lista1, TasaCambioOut)
                    Lista2 = PriceInDifMoneyDownS(Lista2, TasaCambioOut)
                    Lista3 = PriceInDifMoneyDownS(Lista3, TasaCambioOut)
                    Lista4 = PriceInDifMoneyDownS(Lista4, TasaCambioOut)
                    Lista5 = PriceInDifMoneyDownS(Lista5, TasaCambioOut)
                End If

                Dim txempaque As String
                If Feature = 3 Or Feature = 7 Then
                    txempaque = ""
                Else
                    txempaque = ";" & MyData.Rows(0)("pempaque").ToString
                End If
                Dim PerPerso As String

                ' Builds pmaxp2;pmaxp3, plus ;pempaque when it was selected; for example,
                ' "5;10;12", or "5;10" under features 3 and 7.
                PerPerso = MyData.Rows(0)("pmaxp2").ToString & ";" & MyData.Rows(0)("pmaxp3").ToString & txempaque

                txtprecio.Text = My_Formati(Lista1, DecTot, 1)


                LblPrecio2.Text = My_Formati(Lista2, DecTot, 1)
                LblPrecio3.Text = My_Formati(Lista3, DecTot, 1)
                LblPrecio4.Text = My_Formati(Lista4, DecTot, 1)
                LblPrecio5.Text = My_Formati(Lista5, DecTot, 1)

                ' piva is read as a number and turned into a tax name for the combo box.
                cmbiva.Text = DevTaxNameSTR(Val(MyData.Rows(0)("piva").ToString))
                lblubicaplace.Text = MyData.Rows(0)("pubicaplace").ToString
                lblpersonlize.Text = PerPerso

                SoN = True
            Else

                lclear()
                SoN = False
            End If

            CN_Close(CoN)

            Return SoN

        Catch ex As Exception

            CN_Close(CoN)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Follows the same pattern as BuscaEnProductos against servicios, which has one price list,
    ''' sventa1, and no reference, packaging or location columns.
    ''' </summary>
    Friend Function BuscaEnServicios(Bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable()
        MyCommand.Connection = CoN

        MyCommand.CommandText = "select scode, sdescribe, sventa1, siva, smoneydif,stasac FROM servicios where scode=@code;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@code", Bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim SoN As Boolean = False

            If MyData.Rows.Count > 0 Then

                txtcode.Text = MyData.Rows(0)("scode").ToString
                txtdescribe.Text = MyData.Rows(0)("sdescribe").ToString

                txtref.Text = ""

                Dim DifMo As Integer
                Dim TasaCambioIn, VTasac, Lista1 As Double
                DifMo = Val(MyData.Rows(0)("smoneydif").ToString)
                TasaCambioIn = DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifMo))
                VTasac = Reemplazardecimales(MyData.Rows(0)("stasac").ToString)


                ' The inbound and outbound rates are chosen exactly as in BuscaEnProductos, using
                ' stasac and smoneydif.
                If SiTasaCambioxprod = True And VTasac > 0 Then TasaCambioIn = VTasac
                Lista1 = Reemplazardecimales(MyData.Rows(0)("sventa1").ToString)

                Lista1 = PriceInDifMoneyUPS(Lista1, TasaCambioIn)
                If lblmoneda.Text <> Mone.ToString Then
                    Dim TasaCambioOut As Double
                    TasaCambioOut = DevMonedaValorcambioInternaDBL(lblmoneda.Text)
                    If SiTasaCambioxprod = True And VTasac > 0 And lblmoneda.Text = DevMonedaSTR(DifMo) Then TasaCambioOut = VTasac

                    Lista1 = PriceInDifMoneyDownS(Lista1, TasaCambioOut)

                End If

                txtprecio.Text = My_Formati(Lista1, DecTot, 1)


                ' Services carry a single price list, so lists 2 to 5 show 0 and the personalize
                ' and location texts are emptied.
                LblPrecio2.Text = 0
                LblPrecio3.Text = 0
                LblPrecio4.Text = 0
                LblPrecio5.Text = 0
                lblpersonlize.Text = ""
                lblubicaplace.Text = ""
                cmbiva.Text = DevTaxNameSTR(Val(MyData.Rows(0)("siva").ToString))
                SoN = True
            Else

                lclear()
                SoN = False
            End If

            CN_Close(CoN)

            Return SoN

        Catch ex As Exception

            CN_Close(CoN)
            Return False

        End Try

    End Function
    Private Sub Txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = Chr(13) Then
            txtprecio.Focus()
        End If
    End Sub
    Private Sub Txtprecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio.KeyPress
        ' A dot or comma goes through Cambiadecimales first, so either key gives the character it
        ' returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        ' Only digits, separators, backspace and Enter are kept; any other key is replaced with
        ' Chr(0).
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), ".", ",", vbBack, vbCr
            Case Else : e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then
            cmbiva.Focus()
        End If
    End Sub

    Private Sub Txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' Quantity accepts digits only, with no separators, so it holds whole numbers.
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), vbBack, vbCr
            Case Else : e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txtref.Focus()
        End If
    End Sub

    Private Sub Txtref_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref.KeyPress
        If e.KeyChar = Chr(13) Then
            date1.Focus()
        End If
    End Sub
    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            Button1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' "Personalizada" enables the custom settings group and skips the presets; any other choice
    ''' disables the group and applies DefaulT_config for that name.
    ''' </summary>
    Private Sub cmbpre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbpre.SelectedIndexChanged
        If cmbpre.Text = "Personalizada" Then
            GpPersonal.Enabled = True
            Exit Sub
        End If
        GpPersonal.Enabled = False
        DefaulT_config(cmbpre.Text)
    End Sub
    ''' <summary>
    ''' Writes the layout settings one per line to CDB plus the given name plus .dll in RutaLocal,
    ''' EmpFolder and Servicios. Each value is prefixed with "p", so an empty text still gives a
    ''' line; a setting's meaning depends on its line position, so inserting or reordering lines
    ''' shifts every later setting. It returns False on any error.
    ''' </summary>
    Private Function GuardaNiConf(ByVal TUnombre As String) As Boolean
        Try
            FileOpen(1, RutaLocal.ToString & EmpFolder & "Servicios\" & "CDB" & TUnombre & ".dll", OpenMode.Output)
            PrintLine(1, "p" & cmbcombo.Text)
            PrintLine(1, "p" & ComboBox1.Text)
            PrintLine(1, "p" & cmbpre.Text)
            ' A check box's CheckState goes into the string as its numeric value, for example "p1"
            ' when checked.
            PrintLine(1, "p" & chkbarra.CheckState)
            PrintLine(1, "p" & chkfecha.CheckState)
            PrintLine(1, "p" & chkdatos.CheckState)
            PrintLine(1, "p" & chkl1.CheckState)
            PrintLine(1, "p" & chkl2.CheckState)
            PrintLine(1, "p" & chkl3.CheckState)
            PrintLine(1, "p" & txtli1.Text)
            PrintLine(1, "p" & txtli2.Text)
            PrintLine(1, "p" & txtli3.Text)
            PrintLine(1, "p" & txtprex.Text)
            PrintLine(1, "p" & txtw.Text)
            PrintLine(1, "p" & txth.Text)
            PrintLine(1, "p" & NuLinea1.Value)
            PrintLine(1, "p" & nu2.Value)
            PrintLine(1, "p" & nu3.Value)
            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkiva.CheckState)
            PrintLine(1, "p" & chkotrasmonedas.CheckState)
            PrintLine(1, "p" & cmbdateformar.Text)
            PrintLine(1, "p" & txtnameotrmone.Text)
            PrintLine(1, "p" & chktitulo.CheckState)
            PrintLine(1, "p" & txtmensoferta.Text)
            PrintLine(1, "p" & nuoferta.Value)
            PrintLine(1, "p" & lblimagenruta.Text)
            PrintLine(1, "p" & NuDatosEmpresa.Value)
            PrintLine(1, "p" & NuFecha.Value)
            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkcut.CheckState)
            PrintLine(1, "p" & chkcut.CheckState)
            FileClose(1)

            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

End Class
