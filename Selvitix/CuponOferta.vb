''' <summary>
''' Manages discount coupons stored in the promoting table. A grid lists them, filtered by whether
''' the main form's cash date falls inside each coupon's date range. Double-clicking a row or
''' pressing Enter on it loads the coupon into editable fields, from which it can be inserted,
''' updated or deleted. While btnsave is enabled the form is in edit mode, and refreshing, printing,
''' exporting, deleting and loading from the grid are refused. ihace, set by the New and Edit
''' handlers, decides whether saving builds an INSERT or an UPDATE. After each save the coupon's QR
''' image is rewritten by CrearImageCode to a jpg named after its ppid in the Clientes folder, which
''' FindPromoting later shows in pbcupon.
''' </summary>
Public Class CuponOferta
    ''' <summary>
    ''' Read only by btnsave_Click: 0 builds an INSERT, 1 an UPDATE of the row whose id is in
    ''' lblidpro.
    ''' </summary>
    Dim ihace As Integer = 0
    ''' <summary>
    ''' Grid row index captured on click and key-up; laccion1 reads the coupon id from column 0 of
    ''' this row.
    ''' </summary>
    Dim slrow As Integer
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True after the JPEG is written; on any exception it shows the message and returns
    ''' False. The save handlers ignore the result, so a failure there is only reported by that
    ''' message box.
    ''' </summary>
    Friend Function CrearImageCode(ancho As Integer, alto As Integer, UBICACIONsAVED As String, textcode As String, textmsg As String) As Boolean
        Dim CodigosBarras As New CodigosBarraAll

        Dim bmp As New Bitmap(CodigosBarras.ReturnCodeBarQR(textcode))
        Dim bmpDestino As New Bitmap(ancho, alto) 'tamaño del bitmap que vamos a crear

        Dim g As System.Drawing.Graphics 'creo un objeto Graphics a partir del bitmap
        g = System.Drawing.Graphics.FromImage(bmpDestino)

        Try
            ' defino el tamaño de la imagen destino
            Dim height, width, stH, stW As Integer

            ' Fits the source inside the canvas keeping its aspect ratio, centred on the short
            ' axis. Example: a 300×200 source on 250×250 gives height 167, width 250 and stH 42
            ' after Integer rounding. A square QR takes the Else branch and fills the whole canvas
            ' with stW 0.
            If bmp.Width > bmp.Height Then
                height = (ancho * bmp.Height) / bmp.Width
                width = ancho
                stH = (alto / 2) - (height / 2)
                stW = 0
            Else
                width = (alto * bmp.Width) / bmp.Height
                height = alto
                stW = (ancho / 2) - (width / 2)
                stH = 0
            End If
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            ' Clearing first makes any margins left by the scaling white rather than the new
            ' bitmap's empty default.
            g.Clear(Color.White)
            g.DrawImage(bmp, New Rectangle(stW, stH, width, height), New Rectangle(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)

            ' NoClip lets text that overruns the 40-pixel box still be drawn; Center aligns it
            ' horizontally within the box.
            Dim Format As New Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
            Format.Alignment = Drawing.StringAlignment.Center

            Using Font As New Drawing.Font("Arial", 14)
                Using Brush As New Drawing.SolidBrush(Color.Blue)
                    ' The text box is sized from the scaled image width, not the canvas, and is
                    ' drawn over the top of the code image.
                    Dim rect As New Rectangle(10, 10, width - 10, 40)
                    g.DrawString(textmsg, Font, Brush, rect, Format)
                End Using
            End Using

            ' Saving fails if the target file is open elsewhere, for example while shown in
            ' pbcupon, so the callers release and delete the old file first.
            bmpDestino.Save(UBICACIONsAVED, System.Drawing.Imaging.ImageFormat.Jpeg)

            bmp.Dispose()
            g.Dispose()
            bmpDestino.Dispose()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            bmp.Dispose()
            g.Dispose()
            bmpDestino.Dispose()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' True makes the three text boxes read-only and disables the date pickers and rbmultiple;
    ''' False unlocks them all. The flag is inverted midway because ReadOnly and Enabled have
    ''' opposite senses.
    ''' </summary>
    Sub BloquearCampos(ick As Boolean)

        txtnamepr.ReadOnly = ick
        txtcodig.ReadOnly = ick
        txtvaldesc.ReadOnly = ick
        ick = Not ick
        date1.Enabled = ick
        date2.Enabled = ick
        rbmultiple.Enabled = ick
    End Sub
    ''' <summary>
    ''' Both dates take the main form's cash date label, which must convert to a date. lblidpro set
    ''' to 0 means no coupon is loaded, and Edit and Delete test for that.
    ''' </summary>
    Sub Lclear()
        txtnamepr.Text = ""
        txtcodig.Text = ""
        date1.Value = My.Forms.Main.LblFecaja.Text
        date2.Value = My.Forms.Main.LblFecaja.Text
        txtvaldesc.Text = 0
        rbmultiple.Checked = True
        lblalcance.Text = 0
        lblaplica.Text = ""
        lblidpro.Text = 0
        lblenbs.Text = 0

        pbcupon.Image = Nothing

    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuevo.Click
        ' Refused while already editing. ihace 0 below makes the next save insert a new row.
        If btnsave.Enabled = True Then Exit Sub
        BloquearCampos(False)
        Lclear()
        ihace = 0
        btnnuevo.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        txtnamepr.Focus()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If btnsave.Enabled = True Then Exit Sub
        ' Edit needs a loaded coupon; without one lblidpro is 0 and nothing happens.
        If Val(lblidpro.Text) = 0 Then Exit Sub
        BloquearCampos(False)

        btnnuevo.Enabled = False
        btnedit.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        txtnamepr.Focus()
        ihace = 1
    End Sub

    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        If Val(lblidpro.Text) = 0 Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub

        ' Reloads the coupon by id (old=0) so txtcodig, used in the Seguro description, matches
        ' the stored row.
        Call FindPromoting(Val(lblidpro.Text), 0)

        Dim bestrin As String = MsgBox("¿Desea Eliminar este cupón de descuento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar promoción")
        ' Only an explicit No cancels; any other answer continues.
        If bestrin = vbNo Then Exit Sub

        ' HrespA is cleared before Seguro and checked after it; deletion goes ahead only if it is
        ' True once Seguro returns.
        HrespA = False
        Call Seguro(98, "Eliminar Cupón - " & txtcodig.Text)
        If HrespA = False Then Exit Sub
        If CrearVarios("DELETE FROM promoting where ppid=" & Val(lblidpro.Text) & ";", 0) = True Then
            Try
                ' Image.FromFile keeps the jpg open while it is displayed, so the image is
                ' disposed and messages pumped before deleting. Errors here, such as no image
                ' being loaded, are swallowed so the success message still appears.
                pbcupon.Image.Dispose()
                pbcupon.Image = Nothing
                System.Windows.Forms.Application.DoEvents()
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                    My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg")
                End If
            Catch ex As Exception
            End Try
            MsgBox("¡Cupón Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Cupón Eliminado")
            Call Lclear()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
        ' Whatever the outcome, the grid returns to active coupons and the list tab.
        RadioButton1.Checked = True
        Call ListarCupones(1)
        TabControl1.SelectTab(0)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click

        ' Any validation failure leaves edit mode on, so the user can correct the field and save
        ' again.
        If txtnamepr.Text = "" Then
            MsgBox("¡Debe especificar el nombre de la promoción!", MsgBoxStyle.Exclamation, "Nombre de Promoción incorrecta")
            txtnamepr.Focus()
            Exit Sub
        End If

        If txtcodig.Text = "" Then
            MsgBox("Código del cupón incorrecto", MsgBoxStyle.Exclamation, "Código incorrecto")
            txtcodig.Focus()
            Exit Sub
        End If

        If IsNumeric(txtvaldesc.Text) = False Then
            MsgBox("Monto del descuento incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            txtvaldesc.Focus()
            Exit Sub
        End If
        ' The text is compared as a number, which IsNumeric above makes convertible. Example: "0"
        ' and "100" are rejected, while "0.5" and "99" pass.
        If txtvaldesc.Text > 99 Or txtvaldesc.Text <= 0 Then
            MsgBox("¡El valor del descuento debe estar en un valor correcto!", MsgBoxStyle.Exclamation, "Valor porcentual de descuento incorrecto")
            txtvaldesc.Focus()
            Exit Sub
        End If

        If ihace = 0 Then 'nuevo
            ' Quotes and backslashes are stripped from the code and name before they go into the
            ' SQL text. The discount is replaced comma→dot after CDbl, so the literal uses a dot
            ' even where the culture writes commas. rbmultiple.Checked is concatenated as its
            ' Boolean text.
            Dim LAmounts As String = "Insert INTO promoting(ppcod,ppromo,ppcount,pplace,pdateini,pdateend,ppclass,ppaclance,ppromoting,ppmount,ppindice) Values ('" & Replace(Replace(txtcodig.Text, "'", ""), "\", "") & "','" & Replace(Replace(txtnamepr.Text, "'", ""), "\", "") & "',0,0,'" & FechaFormatedYMD(Me.date1.Text) & "','" & FechaFormatedYMD(Me.date2.Text) & "'," & rbmultiple.Checked & ",0,0," & Replace(CStr(CDbl(txtvaldesc.Text)), ",", ".") & ",0);"

            If CrearVarios(LAmounts, 0) = True Then
                ' The new ppid is unknown until the row is read back by code (old=1), which fills
                ' lblidpro for the jpg name. If several rows share the code, the first one
                ' returned is used.
                Call FindPromoting(txtcodig.Text, 1)

                ' A file with the new id's name may remain from an earlier coupon; it is removed
                ' so the fresh image can be written.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                    Try
                        pbcupon.Image.Dispose()
                        pbcupon.Image = Nothing
                        System.Windows.Forms.Application.DoEvents()
                        My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg")
                    Catch ex As Exception
                    End Try
                End If
                CrearImageCode(250, 250, RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg", txtcodig.Text, txtnamepr.Text)

                MsgBox("Cupón (" & txtcodig.Text & ") Creado Satisfactoriamente", MsgBoxStyle.Information, "Cupón Nuevo Creado")
            End If
        Else
            ' MODIFICADO
            Dim LAmounts As String = "UPDATE promoting SET ppcod='" & Replace(Replace(txtcodig.Text, "'", ""), "\", "") & "',ppromo='" & Replace(Replace(txtnamepr.Text, "'", ""), "\", "") & "',ppcount=0,pplace=0,pdateini='" & FechaFormatedYMD(date1.Value) & "',pdateend='" & FechaFormatedYMD(date2.Value) & "',ppclass=" & rbmultiple.Checked & ",ppmount=" & Replace(CStr(CDbl(txtvaldesc.Text)), ",", ".") & " WHERE ppid=" & Val(lblidpro.Text) & ";"

            ' The UPDATE built above resets ppcount and pplace to 0, leaves ppaclance, ppromoting
            ' and ppindice unchanged, and targets the row by lblidpro.
            If CrearVarios(LAmounts, 0) = True Then

                ' The image is rebuilt on every update because both the code and the name are
                ' drawn into it.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                    Try
                        pbcupon.Image.Dispose()
                        pbcupon.Image = Nothing
                        System.Windows.Forms.Application.DoEvents()
                        My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg")
                    Catch ex As Exception
                    End Try
                End If
                CrearImageCode(250, 250, RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg", txtcodig.Text, txtnamepr.Text)

                MsgBox("Cupón (" & txtcodig.Text & ") Modificado Satisfactoriamente", MsgBoxStyle.Information, "Cupón Editado")

            End If

        End If

        ' Reloads by id whether or not the write succeeded. After a failed insert lblidpro is 0,
        ' no row is found and the fields are blanked.
        Call FindPromoting(lblidpro.Text, 0)
        RadioButton1.Checked = True
        Call ListarCupones(1)
        Call BloquearCampos(True)
        btnnuevo.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by reloading the stored row; for a cancelled new coupon lblidpro is
    ''' 0, so the fields are cleared.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Call FindPromoting(lblidpro.Text, 0)
        Call BloquearCampos(True)
        btnnuevo.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
    End Sub


    Private Sub Txtvaldesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvaldesc.KeyPress

        ' A typed period or comma is swapped for the character whose code Cambiadecimales returns.
        ' Digits, backspace, Enter, comma and period pass through, and any other key is discarded.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else : e.KeyChar = ""
        End Select

        If e.KeyChar = Chr(13) Then rbmultiple.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus through the fields in this order: name, discount, rbmultiple, code, date1,
    ''' date2, toolbar.
    ''' </summary>
    Private Sub Txtnamepr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnamepr.KeyPress
        If e.KeyChar = Chr(13) Then txtvaldesc.Focus()
    End Sub

    Private Sub rbmultiple_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rbmultiple.KeyPress
        If e.KeyChar = Chr(13) Then txtcodig.Focus()
    End Sub


    Private Sub Txtcodig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcodig.KeyPress
        If e.KeyChar = Chr(13) Then date1.Focus()
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then date2.Focus()
    End Sub

    Private Sub date2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(13) Then ToolStrip1.Focus()
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        ' Printing needs at least one listed row and is refused in edit mode.
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        Call imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Only i = 0 produces output, with one array entry for each of the nine grid columns.
    ''' </summary>
    Public Sub imprimirtodos(i As Int16, iNorma As Boolean)
        Dim Opcionprinter As New OpcionPrint
        If i = 0 Then

            Dim iSW(8), iSWA(8), iSize(8), ialigment(8) As Integer

            Dim itax(8) As String, igrav(8) As Integer
            For ice = 0 To 8
                itax(ice) = "" : igrav(ice) = 0
            Next

            ' Only the last column, the total, gets alignment 1; the others use 0.
            ialigment = {0, 0, 0, 0, 0, 0, 0, 0, 1}
            iSW = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8}
            iSize = New Integer() {80, 200, 100, 100, 100, 100, 100, 100, 100}
            ' Each iSWA entry equals the previous column's iSize, for example 80 before the
            ' 200-wide name column, and the first entry is 0.
            iSWA = New Integer() {0, 80, 200, 100, 100, 100, 100, 100, 100}

            ' The row count minus 1 is passed, i.e. the last row index.
            Call Opcionprinter.MadeReportPrinted(iNorma, dbpromoting, dbpromoting.Rows.Count - 1, "Cupones de Descuento", Label86.Text, 6, 7, False, iSW, iSize, iSWA, ialigment, itax, igrav, 0, True)
        End If
    End Sub
    Private Sub ExportarLIstadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarLIstadoToolStripMenuItem.Click
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        Dim vl As New SaveFileDialog
        vl.Title = "Exportar Listado de Cupones Activos"
        vl.Filter = "Archivo de Excel (*.csv) |*.csv"
        Try
            If vl.ShowDialog = DialogResult.OK Then
                ' Fields are separated by tabs in the chosen .csv file. A False result is
                ' reported, while exceptions are ignored.
                If Not ExportarReporteS(dbpromoting, "Cupones de Descuento", vl.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, vl.Title)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the columns on each call, reads every promoting row ordered by name and classifies
    ''' each with GetAplica. Stodos 1 keeps "Activo" rows; 0 keeps everything else, including
    ''' "Vencido" and "Error". The Total column shows ppindice.
    ''' </summary>
    Private Sub ListarCupones(Stodos As Integer)
        dbpromoting.Columns.Clear()
        dbpromoting.Columns.Add(0, "ID")
        dbpromoting.Columns.Add(1, "Promoción")
        dbpromoting.Columns.Add(2, "Código")
        dbpromoting.Columns.Add(3, "Desc %")
        dbpromoting.Columns.Add(4, "Alcance")

        dbpromoting.Columns.Add(5, "Fecha Inicia")
        dbpromoting.Columns.Add(6, "Fecha Final")
        dbpromoting.Columns.Add(7, "Status")
        dbpromoting.Columns.Add(8, "Total " & Mone.ToString)
        dbpromoting.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbpromoting.Columns(0).Width = 50
        dbpromoting.Columns(1).Width = 200
        Label86.Text = "Cupones Activos"
        If Stodos = 0 Then Label86.Text = "Cupones Vencidos"
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ppid,ppcod,ppromo,ppcount,pplace,pdateini,pdateend,ppclass,ppaclance,ppromoting,ppmount,ppindice FROM promoting order by ppromo asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dbpromoting.Rows.Clear()
            For i As Integer = 0 To MyData.Rows.Count - 1
                ' Example: with a cash date on the 15th, a 1st–10th range gives "Vencido" and only
                ' appears in the expired list. A coupon starting after the cash date is also
                ' "Vencido".
                Dim glistaf As Boolean = False, estv As String = GetAplica(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pdateini").ToString), FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pdateend").ToString))
                If Stodos = 1 Then
                    If estv = "Activo" Then
                        glistaf = True
                    End If
                Else
                    If Not estv = "Activo" Then
                        glistaf = True
                    End If
                End If
                If glistaf = True Then dbpromoting.Rows.Add(MyData.Rows(i).Item("ppid").ToString, MyData.Rows(i).Item("ppromo").ToString, MyData.Rows(i).Item("ppcod").ToString, Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i).Item("ppmount").ToString), 3, 0)), MyData.Rows(i).Item("ppaclance").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pdateini").ToString), FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pdateend").ToString), estv, Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i).Item("ppindice").ToString), 3, 0)))
            Next i
            ' The connection is closed on both the success and the exception path.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    Private Sub CuponOferta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label86.BackColor = MyColorDordaBex
        Label11.Text = "Total en " & Mone.ToString
        ' The form opens with blank fields and the active-coupon list.
        Call Lclear()
        Call ListarCupones(1)

    End Sub
    ''' <summary>
    ''' old = 0 searches by ppid, any other value by ppcod. An empty key returns False without
    ''' touching the form. It returns True only if a row was found and loaded without an exception.
    ''' </summary>
    Private Function FindPromoting(bfind As String, old As Integer) As Boolean
        If bfind = "" Then Return False
        bfind = Replace(Replace(bfind, "'", ""), "\", "")
        Dim opa As Object = " where ppcod='" & bfind & "'"
        If old = 0 Then opa = " where ppid='" & bfind & "'"
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM promoting" & opa & ";"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim finda As Boolean = False
            ' The image and the copy button are reset before each lookup, so a coupon with no jpg
            ' shows none.
            pbcupon.Image = Nothing
            tlcopypict.Enabled = False
            If MyData.Rows.Count > 0 Then
                ' Only the first matching row is used.
                lblidpro.Text = Val(MyData.Rows(0).Item("ppid").ToString)
                txtcodig.Text = MyData.Rows(0).Item("ppcod").ToString
                txtnamepr.Text = MyData.Rows(0).Item("ppromo").ToString
                date1.Value = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("pdateini").ToString)
                date2.Value = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("pdateend").ToString)
                rbmultiple.Checked = MyData.Rows(0).Item("ppclass").ToString
                lblalcance.Text = Val(MyData.Rows(0).Item("ppaclance").ToString)
                txtvaldesc.Text = Reemplazardecimales(My_Formati(CDbl(MyData.Rows(0).Item("ppmount").ToString), 3, 0))
                lblenbs.Text = Reemplazardecimales(My_Formati(CDbl(MyData.Rows(0).Item("ppindice").ToString), 3, 0))
                ' The status is computed from the pickers just set, against the cash date.
                lblaplica.Text = GetAplica(date1.Value, date2.Value)
                finda = True
                ' The jpg is looked up by ppid, the same name the save handlers write.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg") Then
                    pbcupon.Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Clientes\" & lblidpro.Text & ".jpg")
                    tlcopypict.Enabled = True
                End If
                ' Edit and Delete are enabled here but not disabled on the not-found path; there
                ' lblidpro 0 makes those handlers exit.
                btnedit.Enabled = True
                btnkill.Enabled = True
            Else
                lblidpro.Text = 0
                txtnamepr.Text = ""
                txtcodig.Text = ""
                date1.Value = My.Forms.Main.LblFecaja.Text
                date2.Value = My.Forms.Main.LblFecaja.Text
                txtvaldesc.Text = 0
                rbmultiple.Checked = True
                lblalcance.Text = ""
                lblaplica.Text = ""
                lblenbs.Text = 0
            End If
            CN_Close(CoN)
            Return finda
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns "Activo" when the cash date lies in [d1, d2] inclusive and "Vencido" otherwise, or
    ''' "Error" if any of the three values fails to convert. Example: d1 = d2 = cash date gives
    ''' "Activo".
    ''' </summary>
    Public Function GetAplica(d1 As String, d2 As String) As String
        Try
            Dim dini As DateTime = d1
            Dim dfin As DateTime = d2
            Dim dfec As DateTime = My.Forms.Main.LblFecaja.Text
            Dim ct As String = "Vencido"
            If dfec >= dini And dfec <= dfin Then ct = "Activo"
            Return ct
        Catch ex As Exception
            Return "Error"
        End Try
    End Function
    Private Sub dbpromoting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbpromoting.Click
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        ' Index is stored for laccion1; click and key-up keep it current.
        slrow = dbpromoting.CurrentRow.Index
    End Sub

    Private Sub dbpromoting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbpromoting.KeyUp
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        slrow = dbpromoting.CurrentRow.Index
    End Sub

    Private Sub dbpromoting_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbpromoting.DoubleClick
        If dbpromoting.Rows.Count = 0 Then Exit Sub
        Call laccion1()
    End Sub
    Private Sub dbpromoting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dbpromoting.KeyPress
        If e.KeyChar = Chr(13) Then
            If dbpromoting.Rows.Count = 0 Then Exit Sub
            Call laccion1()
        End If
    End Sub
    ''' <summary>
    ''' Loads the coupon whose id is in column 0 of slrow and switches to the detail tab only when
    ''' FindPromoting finds it. Refused in edit mode.
    ''' </summary>
    Private Sub laccion1()
        If btnsave.Enabled = True Then Exit Sub
        If FindPromoting(Val(dbpromoting(0, slrow).Value), 0) = True Then
            TabControl1.SelectTab(1)
        End If
    End Sub
    Private Sub Tlcopypict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcopypict.Click
        If btnsave.Enabled = True Then Exit Sub
        Dim vl As New SaveFileDialog
        vl.Title = "Guardar Imagen de Cupon Actual"
        vl.Filter = "Archivo de Imagen (*.jpg) |*.jpg"
        Try
            If vl.ShowDialog = DialogResult.OK Then
                ' The image is regenerated from the current field values into the chosen file, not
                ' copied from the stored jpg.
                Call CrearImageCode(250, 250, vl.FileName, txtcodig.Text, txtnamepr.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' The Focused test lets only user clicks refresh the list. Setting Checked in code, as the
        ' save and delete handlers do, is skipped because those handlers call ListarCupones
        ' themselves.
        If RadioButton1.Focused = False Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        Call ListarCupones(1)
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Focused = False Then Exit Sub
        If btnsave.Enabled = True Then Exit Sub
        ' Shows the non-active list: expired, not yet started, or dates that failed to parse.
        Call ListarCupones(0)

    End Sub
End Class
