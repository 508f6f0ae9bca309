''' <summary>
''' A configuration form that loads, edits and saves one digital invoicing profile, keyed by the
''' text of Lblmodel. PreparaEntorno sets that key, and Load reads it, so PreparaEntorno must run
''' before the form loads. Load asks FctDigital for the profile and fills the controls, then fills
''' in a default service URL if none was loaded. The profile is stored as one "||"-delimited string,
''' written by Save_ConfDfacture and read back by index in Open_confDfacture. The Edit and Save
''' buttons take turns being enabled, and BloquearCampos locks or unlocks the fields around them.
''' </summary>
Public Class Fact_digi_config
    ''' <summary>
    ''' Shared FctDigital instance used for the option list, the default URL and both platform
    ''' checks; the save and open methods create their own instances instead.
    ''' </summary>
    Dim Bclos As New FctDigital
    Private Sub Fact_digi_config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Bclos.ListarConfigOptions(Me.Lblmodel.Text)
        Call Open_confDfacture()
        If MyCodeCountry = 862 Then
            GroupBox2.Visible = False
            Me.Height = 420
        End If
        ' Runs after Open_confDfacture, so the default URL is used only when the stored profile
        ' has no URL or failed to load.
        If txtUrldelServicio.Text = "" Then
            txtUrldelServicio.Text = Bclos.ObtrenerUrlDefault(Me.Lblmodel.Text)
        End If
    End Sub

    ''' <summary>
    '''  configura el entorno para la toma de datos
    ''' </summary>
    Friend Sub PreparaEntorno(Nide As String)
        Me.VerificarComuicaciónToolStripMenuItem.Visible = True
        ' Nide is passed by value, so stripping the prefix changes only the local copy. For
        ' example, "Factura Digital ABC" becomes "ABC", and that becomes the key for every
        ' FctDigital call.
        Nide = Replace(Nide, "Factura Digital ", "")
        Me.Lblmodel.Text = Nide
    End Sub

    ''' <summary>
    ''' Almacena los datos de configuración para Facturación Digitaal
    ''' </summary>
    Function Save_ConfDfacture() As Boolean
        Try
            Dim Stresult As String
            ' The index comments must match the latabla indices in Open_confDfacture. The trailing
            ' "||||" adds empty fields after field 19. TxtExtraNonUse is saved and loaded but
            ' never locked by BloquearCampos.
            Stresult = TxtTokenEmpresa.Text & "||" &    ' 0
                TxtRefer1.Text & "||" &                 ' 1
                Me.Txtprofile.Text & "||" &             ' 2
                Me.CmbM1.Text & "||" &                  ' 3
                Me.CmbM2.Text & "||" &                  ' 4
                Me.CmbM3.Text & "||" &                  ' 5
                Me.CmbM4.Text & "||" &                  ' 6
                Me.TxtResolution.Text & "||" &          ' 7
                Me.TxtRangoDesde1.Text & "||" &         ' 8
                Me.TxtRangoHasta1.Text & "||" &         ' 9
                Me.TxtRangoDesde2.Text & "||" &         ' 10
                Me.TxtRangoHasta2.Text & "||" &         ' 11
                Me.TxtprefixFCT1.Text & "||" &             ' 12
                Me.TxtprefixFCT2.Text & "||" &             ' 13
                Me.TxtprefixNCD.Text & "||" &             ' 14
                Me.TxtprefixNDB.Text & "||" &             ' 15
                Me.TxtprefixNAJ.Text & "||" &             ' 16
                Me.TxtExtraNonUse.Text & "||" &         ' 17
                Me.TxtProfileExt.Text & "||" &          ' 18
                Me.txtUrldelServicio.Text & "||" &      ' 19
                "||||"

            Dim REG As New FctDigital
            ' Any exception while building or saving the string also gives False, through the
            ' Catch.
            If REG.SaveProfileConFact(Me.Lblmodel.Text, Stresult) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' obtiene los datos de config para Facturación Digital
    ''' </summary>
    Function Open_confDfacture() As Boolean
        Try
            Dim REG As New FctDigital
            Dim latabla() As String
            ' StrDup uses only the first character of its string argument, so this appends "|||"
            ' before splitting. Fewer than nine fields returns False before any control is
            ' touched. If a field from index 9 to 19 is missing, the exception is caught and False
            ' is returned, but the controls already assigned keep their new text.
            latabla = Split(REG.OpenProfileConFact(Me.Lblmodel.Text) & StrDup(3, "||"), "||")
            If UBound(latabla) < 8 Then Return False

            TxtTokenEmpresa.Text = latabla(0)
            TxtRefer1.Text = latabla(1)
            Txtprofile.Text = latabla(2)

            Me.CmbM1.Text = latabla(3)
            Me.CmbM2.Text = latabla(4)
            Me.CmbM3.Text = latabla(5)
            Me.CmbM4.Text = latabla(6)

            Me.TxtResolution.Text = latabla(7)
            Me.TxtRangoDesde1.Text = latabla(8)
            Me.TxtRangoHasta1.Text = latabla(9)
            Me.TxtRangoDesde2.Text = latabla(10)
            Me.TxtRangoHasta2.Text = latabla(11)

            Me.TxtprefixFCT1.Text = latabla(12)
            Me.TxtprefixFCT2.Text = latabla(13)
            Me.TxtprefixNCD.Text = latabla(14)
            Me.TxtprefixNDB.Text = latabla(15)
            Me.TxtprefixNAJ.Text = latabla(16)
            Me.TxtExtraNonUse.Text = latabla(17)

            Me.TxtProfileExt.Text = latabla(18)
            Me.txtUrldelServicio.Text = latabla(19)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles tldsave.Click
        ' The buttons switch before the save result is known. On failure the fields stay editable,
        ' but Save stays disabled until Edit is clicked again.
        Me.tldsave.Enabled = False
        Me.tledit.Enabled = True
        If Save_ConfDfacture() Then
            MsgBox("Almacenado Satisfactoriamente", MsgBoxStyle.Information, "Configuración Satsfactoria")
            ' Fields are locked only after a successful save.
            Call BloquearCampos(True)
        Else
            MsgBox("No se Almacenaron los cambios", MsgBoxStyle.Exclamation, "Configuración Incompleta")
        End If
    End Sub

    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        Call BloquearCampos(False)
        Me.tldsave.Enabled = True
        Me.tledit.Enabled = False
        Me.TxtTokenEmpresa.Focus()
    End Sub

    ''' <summary>
    ''' activa o desactiva ReadOnly dewpebdo del entorno,
    ''' </summary>
    ''' <param name="trueo"></param>
    Sub BloquearCampos(trueo As Boolean)
        Me.TxtRefer1.ReadOnly = trueo
        Me.TxtTokenEmpresa.ReadOnly = trueo
        Me.Txtprofile.ReadOnly = trueo
        Me.TxtProfileExt.ReadOnly = trueo
        Me.txtUrldelServicio.ReadOnly = trueo
        Me.TxtResolution.ReadOnly = trueo
        Me.TxtRangoDesde1.ReadOnly = trueo
        Me.TxtRangoHasta1.ReadOnly = trueo
        Me.TxtRangoDesde2.ReadOnly = trueo
        Me.TxtRangoHasta2.ReadOnly = trueo
        Me.TxtprefixFCT1.ReadOnly = trueo
        Me.TxtprefixFCT2.ReadOnly = trueo
        Me.TxtprefixNCD.ReadOnly = trueo
        Me.TxtprefixNDB.ReadOnly = trueo
        Me.TxtprefixNAJ.ReadOnly = trueo
        ' Inverts the flag because the combo boxes use Enabled, the opposite sense of ReadOnly.
        ' Locking with True therefore disables them.
        If trueo = True Then trueo = False Else trueo = True
        Me.CmbM1.Enabled = trueo
        Me.CmbM2.Enabled = trueo
        Me.CmbM3.Enabled = trueo
        Me.CmbM4.Enabled = trueo
    End Sub

    ''' <summary>
    ''' Verifica la comunicación con la Plataforma de facturación electrónica
    ''' </summary>
    Private Sub VerificarComuicaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerificarComuicaciónToolStripMenuItem.Click
        ' Without a token, the check exits silently and shows no message.
        If Me.TxtTokenEmpresa.Text = "" Then Exit Sub
        If Bclos.CheckComunica(Me.Lblmodel.Text) Then
            MsgBox("Plataforma funcionando correctamente", MsgBoxStyle.Information, "Validación Satsfactoria")
        Else
            MsgBox("No hay comunicación con la Plataforma", MsgBoxStyle.Exclamation, "Validación fallida")
        End If
    End Sub

    Private Sub ValidarNumeraciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValidarNumeraciónToolStripMenuItem.Click
        If Me.TxtTokenEmpresa.Text = "" Then Exit Sub
        ' Only failure is reported here; on success this handler shows nothing, whatever
        ' ValidarCorrelatios may do itself.
        If Not Bclos.ValidarCorrelatios(Me.Lblmodel.Text) Then
            MsgBox("No se pudieron obtener los datos de la Plataforma", MsgBoxStyle.Exclamation, "Proceso fallido")
        End If
    End Sub

End Class
