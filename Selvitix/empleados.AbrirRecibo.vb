' Loads a saved employee pay receipt from an XML file into the receipt controls, resets those
' controls when the user cancels, moves focus between entry fields when Enter is pressed, and
' fills the salary controls from a row of the emprofile table. The receipt loader streams the XML
' with an XmlTextReader. It pairs each element name with its text in one row of a two-column
' array, and when the element closes it copies the value to the control that matches the name.
' GetSueldosID opens a connection through ConectaLe, fills MyData through the shared MyCommand and
' MyAdapter on CoN, and closes CoN with CN_Close on both its success and failure paths.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Imports DPFP
Imports DPFP.Processing

Partial Public Class Empleados
    Inherits Form

    ''' <summary>
    ''' Returns True once every node has been read. If the file is absent, Exit Function leaves the
    ''' Boolean at its default of False and shows no message. Any exception during reading or
    ''' assignment closes the reader, shows the message and returns False, though controls set
    ''' before the failure keep their new values.
    ''' </summary>
    Private Function Abrir_ReciboPagoXml(nrorecibo As Integer, nrifempoy As String) As Boolean
        ' Hyphens are removed and the RIF is trimmed so it can form part of a file name:
        ' "J-1234-5" with receipt 7 becomes "RecipJ123457.xml".
        nrifempoy = Trim(Replace(nrifempoy, "-", ""))
        Dim Xf As String = RutaMain.ToString + EmpFolder + "Cuentas\Employs\Recip" + nrifempoy & nrorecibo & ".xml"
        Dim fileExist As Boolean = My.Computer.FileSystem.FileExists(Xf)
        If Not fileExist Then Exit Function 'No hay archivo que leer
        ' The reader is created before the Try block, so both the success branch and the Catch
        ' branch must close it.
        Dim objReader As XmlTextReader = New XmlTextReader(Xf)
        Try
            '******Arreglos******
            '******Tienen que estar dimensionados z
            Dim matriz(46, 1) As String
            ' Campo is True from a field's start tag until its end tag. hasta marks that the
            ' current row is complete and ready to be applied.
            Dim Campo As Boolean = False
            Dim hasta As Boolean = False
            Dim c As Integer = 0        'Iniciar campo 0 y dimensionar matriz(tamdatos-1)
            ' Runs once, before any field from the file is applied.
            PrepararlosDataRecibovisible()
            '******************************
            '******************************
            Do While (objReader.Read())
                Dim nvcampo As Boolean
                Dim elementos As String
                Dim TextoC As String
                Dim registroact As String

                nvcampo = False
                elementos = ""
                TextoC = ""

                Select Case objReader.NodeType
                    Case XmlNodeType.Element
                        elementos = objReader.Name    ' El nombre del nodo Elemento o Element
                        ''''Aqui se coloca y se guarda el valor de cada advertencia en el primer campo de la matriz ''
                        If elementos <> "" And elementos <> "ReciboEmpleado" Then
                            matriz(c, 0) = elementos
                            Campo = True
                        End If
                    Case XmlNodeType.Text ' El texto de cada elemento es independiente del nombre
                        TextoC = objReader.Value
                        ' Text is stored only while a field element is open, so text outside any
                        ' field is ignored.
                        If Campo = True Then matriz(c, 1) = TextoC
                    Case XmlNodeType.EndElement 'Display end of element. nodo final de cada linea
                        If Campo = True Then
                            hasta = True              'Es nodo final, listo para colocrlo todo en su sitio
                            Campo = False           'No coloco esto esto xq es elemento de fin
                            '********************************************************************************************************************************************************************************
                        End If
                End Select
                ' Applies the completed row. Names not listed below still use up a row, because c
                ' advances for every committed element.
                If hasta Then           'Coloca los datos leidos en los objetos
                    registroact = matriz(c, 0)
                    Select Case registroact
                        Case "Periodo"
                            lblperiodo.Text = matriz(c, 1)
                        Case "FDesde"
                            ' The string is converted implicitly when assigned. Text that does not
                            ' convert raises an exception, which ends the load with False.
                            deldate.Value = matriz(c, 1)
                        Case "Fhasta"
                            aldate.Value = matriz(c, 1)
                        Case "SueldoBase"
                            ' Monetary totals go through My_Formati with DecTot decimals. Count
                            ' fields are mostly assigned as raw strings.
                            lblsueldobas.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nHorasExtras"
                            ' Only this count uses Val, so text that is not numeric gives 0 here
                            ' instead of raising the conversion error the other counts would.
                            nhorasextrasf.Value = Val(matriz(c, 1))
                        Case "tHorasExtras"
                            lbltothorasestrasf.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nHorasExtrasAd"
                            nhorasextrasad.Value = matriz(c, 1)
                        Case "tHorasExtrasAd"
                            lbltothorasadic.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nHorasExtrasAdnoche"
                            nhorasextrasadnoche.Value = matriz(c, 1)
                        Case "tHorasExtrasAdnoche"
                            lbltothorasadicnoche.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDiasAd"
                            ndiasadic.Value = matriz(c, 1)
                        Case "tDiasAd"
                            lbltotdiasadic.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDiasFer"
                            ndiasferi.Value = matriz(c, 1)
                        Case "tDiasFer"
                            lbltotdiasfer.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDiasBonoA"
                            ndiasbonoA.Value = matriz(c, 1)
                        Case "tDiasBonoA"
                            lbltotdiasbonoa.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDiasBonoB"
                            ndiasbonoB.Value = matriz(c, 1)
                        Case "tDiasBonoB"
                            lbltotdiasbonoB.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nHorasBonoA"
                            nhorasbonoA.Value = matriz(c, 1)
                        Case "tHorasBonoA"
                            lbltothorasbonoa.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tComisiones"
                            txtcomisionesAll.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tBonificaA"
                            txtbonificacionA.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tBonificaB"
                            txtbonificacionB.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescDeuda"
                            txtdescuentadeuda.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDiasFalta"
                            ndiasfaltados.Value = matriz(c, 1)
                        Case "tDiasFalta"
                            lbltotdiasfalta.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nHorasFalta"
                            nhorasfaltadas.Value = matriz(c, 1)
                        Case "tHorasFalta"
                            lbltothorasfalta.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor1"
                            lblnv1.Text = matriz(c, 1)
                        Case "tDescValor1"
                            lbltotvalor1.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor2"
                            lblnv2.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor2"
                            lbltotvalor2.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor3"
                            lblnv3.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor3"
                            lbltotvalor3.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor4"
                            lblnv4.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor4"
                            lbltotvalor4.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor5"
                            lblnv5.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor5"
                            lbltotvalor5.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor6"
                            lblnv6.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor6"
                            lbltotvalor6.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor7"
                            lblnv7.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor7"
                            lbltotvalor7.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor8"
                            lblnv8.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor8"
                            lbltotvalor8.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "nDescValor9"
                            lblnv9.Text = My_Formati(matriz(c, 1), DecTot, 1)
                        Case "tDescValor9"
                            lbltotvalor9.Text = My_Formati(matriz(c, 1), DecTot, 1)
                    End Select
                    ' Moves to the next row and clears both flags, so the next start tag begins a
                    ' new field.
                    c = c + 1
                    hasta = False
                    Campo = False
                End If
            Loop
            objReader.Close()
            Return True
        Catch ex As Exception
            objReader.Close()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Puts the receipt screen back in its pre-payment state. The pay button and the date pickers
    ''' are disabled, tlPrepararpagos is enabled again, the first tab is selected and the receipt
    ''' fields are cleared.
    ''' </summary>
    Private Sub btnnocancel_Click(sender As Object, e As EventArgs) Handles btnnocancel.Click
        BloquearPanelesdeRecibo(False)
        Btnpagar1.Enabled = False
        tlPrepararpagos.Enabled = True
        btnnocancel.Enabled = False
        TabC3.SelectTab(0)
        lblestado.Text = "Proceso cancelado"
        ClearReciboE()
        deldate.Enabled = False
        aldate.Enabled = False
    End Sub
    Private Sub cmbperiodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbperiodo.KeyPress
        Dim key As Char = e.KeyChar
        ' Every key except Enter (Chr(13)) is overwritten before the focus check, so only Enter
        ' can pass the test below.
        If key = Chr(13) Then
        Else
            e.KeyChar = ""
        End If

        If e.KeyChar = Chr(13) Then txtfecini.Focus()
    End Sub

    Private Sub cmbperiodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbperiodo.SelectedIndexChanged
        ' The period is adjusted first, then the salary is recomputed for the profile text
        ' currently shown in cmbsueldo.
        ajustarPeriodo()
        ajustarSueldoI(cmbsueldo.Text)
    End Sub

    Private Sub Txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        ' Enter moves focus through txtrif, txtdir, txttel, txtcorreo, txtobserva and then
        ' cmbsueldo. A separate step goes from txtfecini to chkprv1.
        If e.KeyChar = Chr(13) Then txtdir.Focus()
    End Sub

    Private Sub Txtdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then txttel.Focus()
    End Sub

    Private Sub Txttel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then txtcorreo.Focus()
    End Sub

    Private Sub Txtcorreo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcorreo.KeyPress
        If e.KeyChar = Chr(13) Then txtobserva.Focus()
    End Sub

    Private Sub Txtobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = Chr(13) Then cmbsueldo.Focus()
    End Sub
    Private Sub Txtfecini_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfecini.KeyPress
        If e.KeyChar = Chr(13) Then chkprv1.Focus()
    End Sub
    ''' <summary>
    ''' An id of 0 means no profile is chosen, and the method returns False without connecting. It
    ''' also returns False if ConectaLe fails or the query throws. Otherwise it returns True even
    ''' when no row matches, and in that case the salary controls are left cleared.
    ''' </summary>
    Private Function GetSueldosID(instrsueldo As Integer) As Boolean
        If instrsueldo = 0 Then Return False
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The Integer parameter is formatted straight into the statement, so only its digits
            ' and sign can appear in the SQL text.
            MyCommand.CommandText = "select * from emprofile where emprid=" & instrsueldo & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Clearing happens before the row count is checked, so a missing profile leaves empty
            ' controls rather than the previous profile's values.
            sueldoclear()
            If MyData.Rows.Count > 0 Then
                lblidsueldos.Text = Val(MyData.Rows(0).Item("emprid").ToString())
                txtdetallesueldo.Text = MyData.Rows(0).Item("emprdet").ToString()
                ' Amounts from the database go through Reemplazardecimales before My_Formati. Day
                ' and hour counts use Val, so a null or non-numeric column becomes 0.
                txtsueldobase.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emprtotals").ToString()), DecTot, 1)
                ndiasxsemana.Value = Val(MyData.Rows(0).Item("emprdiasxsemanas").ToString())
                nhorasxdia.Value = Val(MyData.Rows(0).Item("emprhorasxdia").ToString())
                txbono1.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emprbono1").ToString()), DecTot, 1)
                txbono2i.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("emprbono2").ToString()), DecTot, 1)
                ' Totals are recalculated only after every salary field has been filled, so the
                ' sum uses the newly loaded values.
                Calsuma()
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            ' Errors are not shown to the user here, unlike in the receipt loader. The caller sees
            ' only the False result.
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Class
