Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The section being edited, for the move and mark menus: 0 headers, 1 items, 2 final.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        ndondeestoyHoy = 0
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        ndondeestoyHoy = 1
    End Sub

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        ndondeestoyHoy = 2
    End Sub

    Private Sub MarcarTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcarTodosToolStripMenuItem.Click, DesmarcarTodosToolStripMenuItem.Click
        Dim Paneles() As Panel = {PHeaders, PItems, Pfinal}
        For Each control As Control In Paneles(ndondeestoyHoy).Controls
            If TypeOf control Is CheckBox Then CType(control, CheckBox).Checked = (sender Is MarcarTodosToolStripMenuItem)
        Next
    End Sub

    Private Sub NuDiditosNUmberDoc_ValueChanged(sender As Object, e As EventArgs) Handles nuDiditosNUmberDoc.ValueChanged
        ProcesosInternos()
    End Sub

    ''' <summary>
    ''' The style of the preview and the test print: with the calibration grid or plain.
    ''' </summary>
    Private Sub ImprimirConCuadriculaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirConCuadriculaToolStripMenuItem.Click, ImprmirOriginalToolStripMenuItem.Click
        lblStyle.Text = If(sender Is ImprimirConCuadriculaToolStripMenuItem, "Cuadricula", "Normal")
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        lblInforma.Text = ""
    End Sub

    ''' <summary>
    ''' The template file of the document type and model being edited.
    ''' </summary>
    Private Function ArchivoPlantilla() As String
        Return RutaMain.ToString & EmpFolder & "Servicios\" & (DevolverAl(lbltipo.Text) & lblmodel.Text).ToUpper & ".dll"
    End Function

    ''' <summary>
    ''' Deletes the saved template and closes, so the next opening starts from the designer's layout.
    ''' </summary>
    Private Sub RestaurarPorDefectoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarPorDefectoToolStripMenuItem.Click
        Dim UserQuiere As Int16 = MsgBox("¿Desea cargar los valores por defecto e ignorar esta configuración?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Plantilla por Defecto")
        If UserQuiere = vbNo Then Exit Sub
        System.IO.File.Delete(ArchivoPlantilla())
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the layout and copies its template file where the user chooses.
    ''' </summary>
    Private Sub TlExport_Click(sender As Object, e As EventArgs) Handles tlExport.Click
        Dim Deposf As New SaveFileDialog
        Deposf.Title = "Exportar Configuración"
        Deposf.FileName = System.IO.Path.GetFileName(ArchivoPlantilla())
        If Deposf.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        TlAlmacena.PerformClick()
        System.IO.File.Copy(ArchivoPlantilla(), Deposf.FileName, True)
    End Sub

    ''' <summary>
    ''' Takes a template file chosen by the user as this document's template and shows it.
    ''' </summary>
    Private Sub TlIMportar_Click(sender As Object, e As EventArgs) Handles TlIMportar.Click
        Dim opFile As New OpenFileDialog
        opFile.Title = "Importar Configuración desde archivo"
        If opFile.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        System.IO.File.Copy(opFile.FileName, ArchivoPlantilla(), True)
        IniciarConfDictionary(DevolverAl(lbltipo.Text) & lblmodel.Text)
        AplicarConfAllControles()
    End Sub

End Class
