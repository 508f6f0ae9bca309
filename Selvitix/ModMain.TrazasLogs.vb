Partial Module ModMain

    ''' <summary>
    ''' Appends one line to a text file, creating the file when it does not exist. A failure to
    ''' write is ignored, so a log never stops the process that writes it.
    ''' </summary>
    Friend Sub GuardarCualquierDato_Append(ByVal NArchivo As String, ByVal NDato As String)
        Dim nFiled As Short = FreeFile()
        Try
            FileOpen(nFiled, NArchivo, OpenMode.Append)
            PrintLine(nFiled, NDato)
            FileClose(nFiled)
        Catch ex As Exception
            FileClose(nFiled)
        End Try
    End Sub

    ''' <summary>
    ''' Writes an error to this station's monthly error log:
    ''' RutaLocal\EmpFolder\Errores\Errores_locales&lt;MMyyyy&gt;.log, one tab-separated line with
    ''' date, time, error number, message, where it happened and the station.
    ''' </summary>
    Friend Sub Errores_locales(ByVal Nnumero As String, ByVal Nmensaje As String, ByVal Ndonde As String)
        GuardarCualquierDato_Append(RutaLocal.ToString & EmpFolder & "Errores\Errores_locales" & Today.ToString("MMyyyy") & ".log",
                                    Today.ToString("dd/MM/yyyy") & vbTab & TimeOfDay.ToString("HH:mm:ss") & vbTab & Nnumero & vbTab & Replace(Replace(Nmensaje, vbCr, " "), vbLf, " ") & vbTab & Replace(Replace(Ndonde, vbCr, " "), vbLf, " ") & vbTab & YoSoy)
    End Sub

    ''' <summary>
    ''' Date of the business day shown in Main, or today when it holds no date.
    ''' </summary>
    Private Function FechaDelDiaLog() As Date
        Dim Dia As String = My.Forms.Main.LblFecaja.Text
        If IsDate(Dia) Then Return CDate(Dia)
        Return Today
    End Function

    ''' <summary>
    ''' Adds a line to the monthly trace of sales steps that ReportsAll.Inf_TrazasLog shows:
    ''' RutaLocal\EmpFolder\Data\Lhohg&lt;M&gt;&lt;yyyy&gt;0.log, fields Fecha|Hora|Acción|Interno|
    ''' Detalles|Equipo|usuarioW|Estación|OperadorTurno. NTraza carries "Acción|Interno|Detalles".
    ''' </summary>
    Friend Sub TrazasLogs(ByVal NTraza As String)
        Dim Dia As Date = FechaDelDiaLog()
        GuardarCualquierDato_Append(RutaLocal.ToString & EmpFolder & "Data\" & "Lhohg" & Dia.Month & Dia.Year & "0" & ".log",
                                    Format(Dia.Day, "00") & "/" & Format(Dia.Month, "00") & "/" & Dia.Year & "|" & TimeOfDay.ToString("HH:mm:ss") & "|" & NTraza & "|" & YoSoy & "|" & Environment.UserName & "|" & EstacionDiarioTurno & "|" & OperadorDiariodeTurno)
    End Sub

    ''' <summary>
    ''' Adds a line to the monthly audit of configuration changes that
    ''' ReportsAll.Inf_auditoriadeCambios shows: a file in the temp folder named by the SHA-256 of
    ''' "lh", &lt;M&gt;&lt;yyyy&gt;0 and the RIF, fields Fecha|Hora|Modulo|Proceso|Detalles|Equipo|
    ''' Usuario|Estación|OperadorTurno. NCambio carries "Modulo|Proceso|Detalles".
    ''' </summary>
    Friend Sub AuditoriadeCambiosMakes(ByVal NCambio As String)
        Dim Dia As Date = FechaDelDiaLog()
        Dim dpd As New Correo
        Dim SecPath As String = FileIO.SpecialDirectories.Temp & "\" & dpd.ObtenerHashSHA256("lh" & Dia.Month & Dia.Year & "0" & RifEmpresa.ToString) & ".tmp"
        GuardarCualquierDato_Append(SecPath, Format(Dia.Day, "00") & "/" & Format(Dia.Month, "00") & "/" & Dia.Year & "|" & TimeOfDay.ToString("HH:mm:ss") & "|" & NCambio & "|" & YoSoy & "|" & UsuarioEnMemoriaTemporal & "|" & EstacionDiarioTurno & "|" & OperadorDiariodeTurno)
    End Sub

    ''' <summary>
    ''' Saves the rows of a grid to a file, one line per row with the cells separated by tabs,
    ''' the layout the screens read back with Split(..., vbTab). Returns False on any error.
    ''' </summary>
    Friend Function GuardarDatosGrid(ByVal Ngrid As DataGridView, ByVal NArchivo As String) As Boolean
        Dim nFiled As Short = FreeFile()
        Try
            FileOpen(nFiled, NArchivo, OpenMode.Output)
            For Each Fila As DataGridViewRow In Ngrid.Rows
                If Fila.IsNewRow Then Continue For
                Dim Linea As New Text.StringBuilder
                For c As Integer = 0 To Ngrid.ColumnCount - 1
                    If c > 0 Then Linea.Append(vbTab)
                    If Fila.Cells(c).Value IsNot Nothing Then Linea.Append(Fila.Cells(c).Value.ToString)
                Next
                PrintLine(nFiled, Linea.ToString)
            Next
            FileClose(nFiled)
            Return True
        Catch ex As Exception
            FileClose(nFiled)
            Errores_locales(Err.Number, ex.Message, "Guardando " & NArchivo)
            Return False
        End Try
    End Function
End Module
