' Windows form for ISLR withholdings. On load it reads the current withholding period from the
' preten table into labels. It then derives the period pickers and the range before that period,
' and loads the relations for both ranges. It also labels totals with the currency, warns when the
' tax unit is unset, and shows the sustraendo note. CargarConfiGLocal must run before Periolocal,
' which parses lbldesde and lblhasta. Periolocal must run before the older relations load, which
' reads datedesde1 and datedesde2. PrepararEntornoRetISLR fills a new withholding from a
' document's data.
Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    Private Sub RetencionesISLR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarConfiGLocal()
        txtDateEmiteDoc.Enabled = True
        Label4.Text = "Total Ret. (Salarios y Otros) " + Mone.ToString
        Label21.Text = "Total Ret. (Salarios y Otros) " + Mone.ToString
        Label9.Text = "Total de Documentos " + Mone.ToString

        Label10.Text = "Total Ret. (Acciones y Div) " + Mone.ToString
        Label22.Text = "Total de Documentos " + Mone.ToString
        Label23.Text = "Total Ret. (Acciones y Div) " + Mone.ToString

        lbltitislrx.Text = "Histórico de Periodos ISLR"

        ' Replaces the text given to Label21 a few lines above, so this is the text shown.
        Label21.Text = "Total Retenido " + Mone.ToString

        cmbTipoRetenciones.Text = "Salarios y Otras Retenciones"

        Label28.Text = "Selección del Periodo de ISLR"

        Periolocal()

        ' The key is both period label dates joined with every "/" removed.
        OpenRelacionesISLR(Replace(lbldesde.Text + lblhasta.Text, "/", ""))

        InicaColumnasVinculedAll()

        ' Takes the first ten characters of each older-range picker value, joins them and strips
        ' the slashes to build the same kind of key for the range before the current period.
        Dim DataFormat As String = Replace((Strings.Left(datedesde1.Value, 10) + Strings.Left(datedesde2.Value, 10)), "/", "")

        OpenRelacionesISLR_Olders(DataFormat)

        Me.Location = New System.Drawing.Point(3, 5)

        TlTestFile.Enabled = True

        Label7.Text = "Total a Retener " + Mone.ToString

        ' Only a warning; loading continues with the unset value.
        If Unidadtributaria <= 0 Then
            MsgBox("¡El valor de la Unidad tributaría no está definido, ingrese en configuración en formatos y defina el valor de la misma!", MsgBoxStyle.Exclamation, "Parametros incompletos")
        End If
        lblUtvalue.Text = My_Formati(Unidadtributaria, DecTot, 1)

        ValidarSustraendoInfo()
    End Sub

    Public Sub ValidarSustraendoInfo()

        lblexplicasustraendo.Text = "No aplica % Sustraendo"
        lblexplicasustraendo.ForeColor = Color.Blue

        ' The note changes only when lblTipoReten and lbljur are 0 and lblResidentee is 1;
        ' otherwise it keeps the "No aplica" text.
        If lblTipoReten.Text = 0 Then
            'Calculo % sustraendo 
            If lbljur.Text = 0 Then
                If lblResidentee.Text = 1 Then

                    ' The threshold is Unidadtributaria times SusBase, passed through My_Formati
                    ' with DecTot. For example, 10 × 50 gives 500: a base of 600 applies the
                    ' sustraendo, while a base of exactly 500 gets the zero-withholding note.
                    Dim TopeBase As Double = My_Formati(Unidadtributaria * SusBase, DecTot, 0)
                    Dim LegalBaseMonto As Double = 0

                    ' A blank or non-numeric base stays 0 and so always gets the zero-withholding
                    ' note.
                    If IsNumeric(txtb1.Text) Then
                        LegalBaseMonto = txtb1.Text
                    End If

                    If LegalBaseMonto > TopeBase Then
                        lblexplicasustraendo.Text = "Aplica % Sustraendo al superar monto de " & My_Formati(TopeBase, DecTot, 1)
                        lblexplicasustraendo.ForeColor = Color.Maroon
                    Else
                        lblexplicasustraendo.Text = "Retención en Cero por (Base inferior al " & My_Formati(TopeBase, DecTot, 1) & ")"
                    End If
                End If
            End If

        End If


    End Sub

    Friend Sub PrepararEntornoRetISLR(ByVal trif As String, ByVal tnombreprov As String,
                                      ByVal fechaCompro As String, ByVal txtnumDoc As String,
                                      ByVal tCtrlDoc As String, ByVal TotalDocumento As Double,
                                      ByVal MontoBase As Double, ByVal RefNumer As Integer, ByVal vinculoMainId As Integer)

        PulsarBotonNUevo()

        txtrif.Text = trif
        TxtNombre.Text = tnombreprov
        ' Runs after txtrif is set because it reads txtrif.Text.
        BuscarProv(txtrif.Text)
        cmbTipoRetenciones.Text = "Salarios y Otras Retenciones"

        txtDateEmiteDoc.Text = fechaCompro
        txtDateEmiteDocAll.Text = fechaCompro
        txtnum.Text = txtnumDoc
        txtctrl.Text = tCtrlDoc
        lblRefDoc.Text = RefNumer
        lblVinculoMain.Text = vinculoMainId
        TxtTotalDocumento.Text = TotalDocumento

        ' Clears the concept and sets the percentage to 0 before SumarCampos and SumaVinc
        ' recompute from these fields.
        cmConceptpReten.Text = ""
        txtb1.Text = MontoBase
        TxtPorcent.Text = 0

        SumarCampos()

        SumaVinc()

        ' Index 2 selects the third tab.
        TabControl1.SelectTab(2)

    End Sub

    Private Sub CargarConfiGLocal()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then

            MyData = New DataTable

            MyCommand.Connection = CoN
            MyCommand.CommandText = "select isrlestadodia, isrlfecha1, isrlfecha2 FROM preten"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)

                ' Only the first row is used. With no rows, the labels keep their previous text.
                If MyData.Rows.Count > 0 Then
                    lblestado.Text = "Finalizado"
                    ' Any isrlestadodia above 0 marks the period as started.
                    If Val(MyData.Rows(0).Item("isrlestadodia").ToString) > 0 Then
                        lblestado.Text = "Iniciado"
                    End If
                    lbldesde.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("isrlfecha1").ToString)
                    lblhasta.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("isrlfecha2").ToString)
                End If
                ' The connection is closed on both the success and error paths.
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                MsgBox("¡No se pudo cargar la configuración del periodo de ISLR!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error de configuración")
            End Try

        End If
    End Sub

    Public Sub Periolocal()
        datePeriodoDesde.Value = CDate(lbldesde.Text)
        datePeriodoHasta.Value = CDate(lblhasta.Text)
        datePeriodoDesde.Text = lbldesde.Text
        datePeriodoHasta.Text = lblhasta.Text

        ' The older range ends the day before the period starts and begins on the first day of
        ' that month. A period starting on the 1st therefore gives the whole previous month.
        datedesde2.Value = DateAdd(DateInterval.Day, -1, datePeriodoDesde.Value)
        datedesde1.Value = CDate("01/" + Format(datedesde2.Value.Month, "00") + "/" + Format(datedesde2.Value.Year, "0000"))

        ' Only one of the start and finish buttons is enabled, following the period state.
        If lblestado.Text = "Iniciado" Then
            btninicia.Enabled = False
            btnfinaliza.Enabled = True
        Else
            btninicia.Enabled = True
            btnfinaliza.Enabled = False
        End If
    End Sub

End Class
