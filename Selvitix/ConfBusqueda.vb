''' <summary>
''' Lets the user pick which columns of another form's grid to use, and stores a number for each one
''' in a per-grid file. On load, the form's Tag selects the source grid, Llena adds one row per
''' source column (check in cell 0, header in cell 1, number in cell 2), and Locali reads the saved
''' numbers. TlSave normalises the rows, writes them through Local_Cierra and then tells the source
''' form to reload. Predef and Soplin come from the file's trailing "#|" line and are written back
''' unchanged.
''' </summary>
Public Class ConfBusqueda
    Dim Predef As Short = 0
    Dim Soplin As String = ""
    ''' <summary>
    ''' Key that selects the source grid and prefixes the file name; a non-empty Tag replaces the
    ''' default "B1S".
    ''' </summary>
    Dim NparametroMain As String = "B1S"
    Dim NparametroSec As String = "1LI.DAT"
    Private Sub ConfBusqueda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Tag <> "" Then
            NparametroMain = Me.Tag
        End If

        ' Llena must run before Locali, because Locali writes its values into rows that Llena
        ' creates.
        Llena()
        Locali(NparametroMain & NparametroSec)
    End Sub
    Sub Llena()
        Dim I As Integer

        If NparametroMain = "cpcc" Or NparametroMain = "cppc" Or NparametroMain = "cppp" Then
            For I = 0 To Cuenta.Db1.Columns.Count - 1
                db1.Rows.Add(1, Cuenta.Db1.Columns(I).HeaderText)
            Next
        ElseIf NparametroMain = "B3S" Then
            For I = 0 To ListadoServicios.db1.Columns.Count - 1
                db1.Rows.Add(1, ListadoServicios.db1.Columns(I).HeaderText)
            Next
        ElseIf NparametroMain = "lrep" Then
            ' For "lrep" the file suffix comes from LblStilo, so a label text of "X" gives the
            ' file "lrepX.DAT"; this must be set before Locali builds the name.
            NparametroSec = LblStilo.Text & ".DAT"
            For I = 0 To Lreports.Dbh.Columns.Count - 1
                db1.Rows.Add(1, Lreports.Dbh.Columns(I).HeaderText)
            Next

        ElseIf NparametroMain = "fptc" Then
            For I = 0 To FrmProveedor.Db1.Columns.Count - 1
                db1.Rows.Add(1, FrmProveedor.Db1.Columns(I).HeaderText)
            Next
        Else
            For I = 0 To Busqueda.Db1.Columns.Count - 1
                db1.Rows.Add(1, Busqueda.Db1.Columns(I).HeaderText)
            Next
        End If
    End Sub
    Private Sub Locali(ByVal NfileName As String)
        Dim NlineaActual As String
        Dim NarchivoAalmacenar As String = RutaLocal.ToString & NfileName
        If NparametroMain = "lrep" Then
            ' "lrep" files live under the company Data folder and all others under RutaLocal;
            ' Local_Cierra uses the same rule, so reads and writes hit the same file.
            NarchivoAalmacenar = RutaMain.ToString & EmpFolder & "Data\" & NfileName
        End If
        If My.Computer.FileSystem.FileExists(NarchivoAalmacenar) Then
            ' Holds RowCount+3 slots. The "#|" line also uses a slot, so a file with more lines
            ' than that throws, and the Catch below resets Predef and Soplin.
            Dim indice(db1.RowCount + 2) As String
            Dim linea As Integer
            Try
                FileOpen(1, NarchivoAalmacenar, OpenMode.Input)
                Do Until EOF(1)
                    NlineaActual = LineInput(1)
                    If Strings.Left(NlineaActual, 2) = ".*" Then
                        ' Each ".*" line holds one row's value in row order; bare numeric lines
                        ' are read the same way.
                        indice(linea) = Val(Mid(NlineaActual, 3))
                    ElseIf Strings.Left(NlineaActual, 2) = "#|" Then
                        ' Third character is Predef; the rest becomes Soplin only when Predef is
                        ' 1, so "#|1abc" gives Soplin "abc" and "#|0abc" gives "".
                        Predef = Val(Mid(NlineaActual, 3, 1))
                        If Predef = 1 And Mid(NlineaActual, 4) <> "" Then
                            Soplin = Mid(NlineaActual, 4)
                        Else
                            Soplin = ""
                        End If
                    Else
                        indice(linea) = Val(NlineaActual)
                    End If
                    linea += 1


                Loop
                FileClose(1)
                Dim iArray As Integer = 0
                For iArray = 0 To (db1.RowCount - 1)
                    ' A row with no matching line gets Val of an unset entry, which is 0, so that
                    ' row ends up unchecked.
                    db1.Item(2, iArray).Value = Val(indice(iArray))
                    If Val(db1.Item(2, iArray).Value) > 0 Then
                        db1.Item(0, iArray).Value = 1
                    Else
                        db1.Item(0, iArray).Value = 0
                    End If
                Next iArray
            Catch ex As Exception
                Predef = 0
                Soplin = ""
                FileClose(1)
            End Try
        End If
    End Sub
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TlSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSave.Click
        Dim I As Integer
        Dim nCuenta As Integer = 0

        For I = 0 To db1.Rows.Count - 1
            ' An unchecked row saves 0, and a checked row with 0 saves 100, so after a reload the
            ' check marks match because Locali checks only rows whose value is above 0.
            If Not CBool(db1.Item(0, I).Value) Then
                db1.Item(2, I).Value = 0
            Else
                If Val(db1.Item(2, I).Value) = 0 Then
                    db1.Item(2, I).Value = 100
                End If
            End If
        Next
        Try
            ' If the write fails, the error is shown and the source form is not refreshed.
            Local_Cierra(NparametroMain & NparametroSec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Configuración")
            Exit Sub
        End Try
        MsgBox("¡Configuración Almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Configuración Almacenada")
        If NparametroMain = "cpcc" Or NparametroMain = "cppc" Or NparametroMain = "cppp" Then
            Cuenta.Local_inicia(NparametroMain)
        ElseIf NparametroMain = "B3S" Then
            ListadoServicios.Local_inicia()
        ElseIf NparametroMain = "fptc" Then
            FrmProveedor.Local_inicia()

        Else
            Busqueda.Local_inicia()
        End If
    End Sub
    Private Sub Local_Cierra(ByVal NfileName As String)

        Dim Narchivo As String = RutaLocal.ToString & NfileName
        Dim I As Integer
        If NparametroMain = "lrep" Then
            Narchivo = RutaMain.ToString & EmpFolder & "Data\" & NfileName
        End If
        Try
            FileOpen(1, Narchivo, OpenMode.Output)
            For I = 0 To (db1.Rows.Count - 1)
                PrintLine(1, ".*" & Val(db1.Item(2, I).Value))
            Next
            ' The trailer goes after every row line, so for example Predef 1 with Soplin "abc" is
            ' written as "#|1abc".
            PrintLine(1, "#|" & Predef & Soplin)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            ' Rethrown after closing the file so that TlSave can report the error.
            Throw
        End Try
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim I As Integer
        Dim Pos As Integer = -1
        For I = 0 To db1.Rows.Count - 1
            ' Checks every row and gives 100 to any row that has 0; the "DspEr" row is then reset
            ' below.
            db1.Item(0, I).Value = 1
            If Val(db1.Item(2, I).Value) = 0 Then
                db1.Item(2, I).Value = 100
            End If
            ' If no row is headed "DspEr", Pos stays -1 and the reset hides no column.
            If db1.Item(1, I).Value = "DspEr" Then
                Pos = I
            End If
        Next
        If Pos >= 0 Then
            db1.Item(2, Pos).Value = 0
            db1.Item(0, Pos).Value = 0
        End If
    End Sub
End Class
