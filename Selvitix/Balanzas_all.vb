''' <summary>
''' Maps a scale model name, matched as an exact string, to the code that serves it. PLU upload and
''' export, hot keys, weight and connection checks go to Bal_ls2, Bal_Etibal, Bal_Reg, Bal_dibals or
''' Bal_casCl, or to a local semicolon-delimited file writer. In the hot-key and connection methods,
''' listed models lacking the feature show a warning and give 0 or False. A name matching no branch
''' leaves the Integer and Boolean results at their defaults of 0 and False. For weight-only serial
''' scales, PesoOnly_BalanzaNumber opens the shared port Selvitix.Main.PrTBalanza from the globals
''' BalTipo and BalPuerto, and PesoOnly_PrDataReceived parses the reply into the shared Answer_bal.
''' </summary>
Public Class Balanzas_all

    ''' <summary>
    ''' Clears and refills the ComboBox passed as oblo with the label-scale model names. Each entry
    ''' must match, letter for letter, a string compared in the methods below, since they dispatch
    ''' by plain string equality. The first entry matches no branch, and no entry here reaches the
    ''' Bal_Etibal branches, whose model string must come from elsewhere.
    ''' </summary>
    Friend Sub Balanzas_listadas(ByVal oblo As Object)
        Dim objeto As New ComboBox
        ' The late-bound assignment throws an InvalidCastException if oblo is not a ComboBox.
        objeto = oblo
        objeto.Items.Clear()
        objeto.Items.Add("Ninguna")
        objeto.Items.Add("Balanza ACLAS LS2")
        objeto.Items.Add("Balanza XACTA XAC-30E")
        objeto.Items.Add("Balanza RONGTA RLS1000")
        objeto.Items.Add("Balanza TECNISCALE LS-30")
        objeto.Items.Add("Balanza DIBAL Serie 500")
        objeto.Items.Add("Balanza DIBAL Serie 900")
        objeto.Items.Add("Balanza DIBAL Serie 2200")
        objeto.Items.Add("Balanza CAS CL5000 Series")
    End Sub

    ''' <summary>
    ''' Returns the help text for a model: either how its network card must be set up, or that its
    ''' data goes through an exported file. Any string not listed, including the first combo entry,
    ''' returns an empty string.
    ''' </summary>
    Friend Function NmensajedeFunciones(ByVal nmodel As String) As String
        If nmodel = "Balanza ACLAS LS2" Then
            NmensajedeFunciones = "Para que una balanza ACLAS LS2 pueda ser configurada debe tener una configuración especial en la tarjeta de red. (IP fija Local y puerta de enlace la IP de la balanza)"
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            NmensajedeFunciones = "Esta balanza no permite la conexión con el software, pero se puede crear un archivo del tipo *.CSV para subir los datos a la balanza con el software del fabricante"
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            NmensajedeFunciones = "Esta balanza no permite la conexión con el software, pero se puede crear un archivo del tipo *.XLS para subir los datos a la balanza con el software del fabricante"
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            NmensajedeFunciones = "Para que una balanza Dibal pueda ser configurada debe tener una configuración especial en la tarjeta de red. (IP fija Local y puerta de enlace la IP de la balanza) o Tambien permite subir los PLU a traves de archivos CSV en Ruta de Extracción definida en configuración"
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            NmensajedeFunciones = "Esta modelo permite subir los PLU a traves de archivos CSV en Ruta de Extracción definida en configuración"
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            NmensajedeFunciones = "Esta modelo permite subir los PLU a traves de archivos CSV en Ruta de Extracción definida en configuración"
        ElseIf nmodel = "Balanza Etibal LPA" Then
            NmensajedeFunciones = "Para que una balanza Etibal LPA pueda ser configurada debe tener una configuración especial en la tarjeta de red. (IP fija Local y puerta de enlace la IP de la balanza)"
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            NmensajedeFunciones = "Para que una balanza Balanza TECNISCALE LS-30 pueda ser configurada debe tener una configuración especial en la tarjeta de red. (IP fija Local y puerta de enlace la IP de la balanza)"
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            NmensajedeFunciones = "Para que una balanza Balanza Balanza RONGTA RLS1000 pueda ser configurada debe tener una configuración especial en la tarjeta de red. (IP fija Local y puerta de enlace la IP de la balanza)"
        Else
            NmensajedeFunciones = ""
        End If
    End Function

    ''' <summary>
    ''' True only for the Bal_ls2 model and the two Bal_Reg models, the same three whose connection
    ''' VerificarConection actually checks. Every other listed model gives False, and an unlisted
    ''' name leaves the result at the Boolean default False.
    ''' </summary>
    Friend Function CheckValidarCheckOptions(ByVal nmodel As String) As Boolean
        If nmodel = "Balanza ACLAS LS2" Then
            CheckValidarCheckOptions = True
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            CheckValidarCheckOptions = False
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            CheckValidarCheckOptions = False
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            CheckValidarCheckOptions = False
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            CheckValidarCheckOptions = False
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            CheckValidarCheckOptions = False
        ElseIf nmodel = "Balanza Etibal LPA" Then
            CheckValidarCheckOptions = False
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            CheckValidarCheckOptions = True
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            CheckValidarCheckOptions = True
        End If
    End Function

    ''' <summary>
    ''' Sends or exports the PLU rows of dbobject for the chosen model and returns 1 on success, or
    ''' 0 on failure or for an unmatched name. Network models hand nwhat, the grid and
    ''' iconff1/iconff2 to their device class. File models write Datos0PLU.txt under the global
    ''' RutaPlusFromFilesCSV, or to a file picked in a save dialog when that route is empty. iubica
    ''' is used only on the Bal_dibals path.
    ''' </summary>
    Friend Function EnviarListadosPlu(ByVal nmodel As String, ByVal nwhat As String, ByVal dbobject As DataGridView, ByVal iubica As String, ByVal iconff1 As Integer, ByVal iconff2 As Integer) As Integer
        Dim objBal As Bal_ls2
        Dim csv_ As String

        If nmodel = "Balanza ACLAS LS2" Then
            objBal = New Bal_ls2
            If objBal.EnviarListadoPlu(nwhat, dbobject, iconff1, iconff2) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If
        ElseIf nmodel = "Balanza Etibal LPA" Then
            Dim objBal_E As Bal_Etibal
            objBal_E = New Bal_Etibal
            If objBal_E.EnviarListadoPlu(nwhat, dbobject, iconff1, iconff2) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            ' csv_ starts empty so that the emptiness test below decides between the configured
            ' route and the dialog.
            csv_ = ""
            ' The route is joined to the file name with no separator added, so it must end in one:
            ' a route of D:\Datos\ gives D:\Datos\Datos0PLU.txt. ToString() throws if the global
            ' is Nothing.
            If Not String.IsNullOrEmpty(RutaPlusFromFilesCSV.ToString()) Then
                csv_ = RutaPlusFromFilesCSV.ToString() & "Datos0PLU.txt"
            End If
            ' The user is asked for a path only when no route is configured. A cancelled dialog
            ' leaves csv_ empty, and that empty path still goes to ExportarenCSV.
            If String.IsNullOrEmpty(csv_) Then
                Dim sdFile1 As New SaveFileDialog
                sdFile1.Title = "Exportar Archivos en formato *.CSV para subir a Balanza "
                sdFile1.Filter = "Archivo de Datos (*.csv) |*.csv"
                If (sdFile1.ShowDialog = DialogResult.OK) Then
                    csv_ = sdFile1.FileName
                End If
            End If


            ' The same semicolon-delimited writer serves every file-based model, whatever the file
            ' extension; its True maps to 1.
            If ExportarenCSV(dbobject, csv_) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_E As Bal_Reg
            objBal_E = New Bal_Reg
            If objBal_E.EnviarListadoPlu(nwhat, dbobject, iconff1, iconff2) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_E As Bal_Reg
            objBal_E = New Bal_Reg
            If objBal_E.EnviarListadoPlu(nwhat, dbobject, iconff1, iconff2) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If

        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            ' For this model the route decides the transport. A configured route exports the file,
            ' while an empty route sends through Bal_dibals instead; no dialog is shown on either
            ' path.
            csv_ = ""
            If Not String.IsNullOrEmpty(RutaPlusFromFilesCSV.ToString()) Then
                csv_ = RutaPlusFromFilesCSV.ToString() & "Datos0PLU.txt"
            End If

            If String.IsNullOrEmpty(csv_) Then
                Dim objBal_E As Bal_dibals
                objBal_E = New Bal_dibals
                ' iubica is read with Val, which takes leading digits and stops at the first other
                ' character: "12abc" gives 12 and "" gives 0. CInt then makes it an Integer.
                ' iconff1 is not passed on this path, and the last argument is fixed at 0.
                If objBal_E.EnviarListadoPlu(nwhat, dbobject, CInt(Val(iubica)), iconff2, 0) Then
                    EnviarListadosPlu = 1
                Else
                    EnviarListadosPlu = 0
                End If
            Else
                ' With a route set, every export goes to the same Datos0PLU.txt under it, and
                ' output mode replaces the earlier file's contents.
                If ExportarenCSV(dbobject, csv_) Then
                    EnviarListadosPlu = 1
                Else
                    EnviarListadosPlu = 0
                End If
            End If

        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            ' Same route-or-dialog choice as the first file model, with its own local path
            ' variable.
            Dim csv__ As String = ""
            If Not String.IsNullOrEmpty(RutaPlusFromFilesCSV.ToString()) Then
                csv__ = RutaPlusFromFilesCSV.ToString() & "Datos0PLU.txt"
            End If

            If String.IsNullOrEmpty(csv__) Then
                Dim sdFile1 As New SaveFileDialog
                sdFile1.Title = "Exportar Archivos en formato *.CSV para subir a Balanza "
                sdFile1.Filter = "Archivo de Datos (*.csv) |*.csv"
                If (sdFile1.ShowDialog = DialogResult.OK) Then
                    csv__ = sdFile1.FileName
                End If
            End If

            If ExportarenCSV(dbobject, csv__) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If

        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            Dim csv__ As String = ""
            If Not String.IsNullOrEmpty(RutaPlusFromFilesCSV.ToString()) Then
                csv__ = RutaPlusFromFilesCSV.ToString() & "Datos0PLU.txt"
            End If

            If String.IsNullOrEmpty(csv__) Then
                Dim sdFile1 As New SaveFileDialog
                sdFile1.Title = "Exportar Archivos en formato *.CSV para subir a Balanza "
                sdFile1.Filter = "Archivo de Datos (*.csv) |*.csv"
                If (sdFile1.ShowDialog = DialogResult.OK) Then
                    csv__ = sdFile1.FileName
                End If
            End If

            If ExportarenCSV(dbobject, csv__) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            Dim csv__ As String = ""
            If Not String.IsNullOrEmpty(RutaPlusFromFilesCSV.ToString()) Then
                csv__ = RutaPlusFromFilesCSV.ToString() & "Datos0PLU.txt"
            End If

            If String.IsNullOrEmpty(csv__) Then
                Dim sdFile1 As New SaveFileDialog
                sdFile1.Title = "Exportar Archivos en formato *.CSV para subir a Balanza "
                sdFile1.Filter = "Archivo de Datos (*.csv) |*.csv"
                If (sdFile1.ShowDialog = DialogResult.OK) Then
                    csv__ = sdFile1.FileName
                End If
            End If

            If ExportarenCSV(dbobject, csv__) Then
                EnviarListadosPlu = 1
            Else
                EnviarListadosPlu = 0
            End If
        End If

    End Function

    ''' <summary>
    ''' Sets up the scale's hot keys from the grid by delegating to Bal_ls2, Bal_Etibal or Bal_Reg,
    ''' turning their Boolean into 1 or 0. The other listed models show a warning box and return 0;
    ''' an unmatched name returns 0 without a message.
    ''' </summary>
    Friend Function PredefinirHotKeys(ByVal nmodel As String, ByVal nwhat As String, ByVal dbobject As DataGridView) As Integer
        Dim objBal As Bal_ls2
        Dim objBal_E As Bal_Etibal

        If nmodel = "Balanza ACLAS LS2" Then
            objBal = New Bal_ls2
            If objBal.PredefinirHotKeys(nwhat, dbobject) Then
                PredefinirHotKeys = 1
            Else
                PredefinirHotKeys = 0
            End If
        ElseIf nmodel = "Balanza Etibal LPA" Then
            objBal_E = New Bal_Etibal
            If objBal_E.PredefinirHotKeys(nwhat, dbobject) Then
                PredefinirHotKeys = 1
            Else
                PredefinirHotKeys = 0
            End If
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            ' MsgBox is modal, so the call blocks here until the user closes the warning.
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            PredefinirHotKeys = 0
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_R As Bal_Reg
            objBal_R = New Bal_Reg
            If objBal_R.PredefinirHotKeys(nwhat, dbobject) Then
                PredefinirHotKeys = 1
            Else
                PredefinirHotKeys = 0
            End If
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_R As Bal_Reg
            objBal_R = New Bal_Reg
            If objBal_R.PredefinirHotKeys(nwhat, dbobject) Then
                PredefinirHotKeys = 1
            Else
                PredefinirHotKeys = 0
            End If
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            PredefinirHotKeys = 0
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            PredefinirHotKeys = 0
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            PredefinirHotKeys = 0
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            PredefinirHotKeys = 0
        End If

    End Function

    ''' <summary>
    ''' Same dispatch as PredefinirHotKeys, but it passes nwhat and dbobject to each class's
    ''' RecibirLoadHotKeys. It gives the same 1/0 results and warnings for unsupported models.
    ''' </summary>
    Friend Function RecibirLoadHotKeys(ByVal nmodel As String, ByVal nwhat As String, ByVal dbobject As DataGridView) As Integer
        Dim objBal As Bal_ls2
        Dim objBal_E As Bal_Etibal

        If nmodel = "Balanza ACLAS LS2" Then
            objBal = New Bal_ls2
            If objBal.RecibirLoadHotKeys(nwhat, dbobject) Then
                RecibirLoadHotKeys = 1
            Else
                RecibirLoadHotKeys = 0
            End If
        ElseIf nmodel = "Balanza Etibal LPA" Then
            objBal_E = New Bal_Etibal
            If objBal_E.RecibirLoadHotKeys(nwhat, dbobject) Then
                RecibirLoadHotKeys = 1
            Else
                RecibirLoadHotKeys = 0
            End If
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            RecibirLoadHotKeys = 0
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_R As Bal_Reg
            objBal_R = New Bal_Reg
            If objBal_R.RecibirLoadHotKeys(nwhat, dbobject) Then
                RecibirLoadHotKeys = 1
            Else
                RecibirLoadHotKeys = 0
            End If

        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_R As Bal_Reg
            objBal_R = New Bal_Reg
            If objBal_R.RecibirLoadHotKeys(nwhat, dbobject) Then
                RecibirLoadHotKeys = 1
            Else
                RecibirLoadHotKeys = 0
            End If

        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            RecibirLoadHotKeys = 0

        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            RecibirLoadHotKeys = 0
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            RecibirLoadHotKeys = 0
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            RecibirLoadHotKeys = 0
        End If

    End Function

    ''' <summary>
    ''' Writes dbobject to ipadd as semicolon-delimited text: a header line, then one line per grid
    ''' row from columns 0, 1 and 4 in that order, each cleaned by iReemplace. Because cells are
    ''' read by column index, the grid's column order fixes the file layout. OpenMode.Output creates
    ''' or overwrites the file. The fixed VB file number 1 is used, and FileOpen throws if that
    ''' number is already open.
    ''' </summary>
    Private Function ExportarenCSV(ByVal dbobject As DataGridView, ByVal ipadd As String) As Boolean

        Const delm As String = ";"
        Try

            ' An empty grid writes nothing and leaves any existing file at ipadd untouched.
            If dbobject.RowCount = 0 Then
                Return False
            End If

            FileSystem.FileOpen(1, ipadd, OpenMode.Output)
            ' The header names the three exported columns. The delimiter must not appear inside a
            ' value, which is why iReemplace strips semicolons.
            PrintLine(1, "Numero" & delm & "Nombre" & delm & "Precio")
            Dim i As Integer
            For i = 0 To dbobject.RowCount - 1
                PrintLine(1, iReemplace(dbobject.Item(0, i).Value) & delm & iReemplace(dbobject.Item(1, i).Value) & delm & iReemplace(dbobject.Item(4, i).Value))
            Next

            FileSystem.FileClose(1)

            ' After a For loop the counter is one past the last value, so i equals RowCount here:
            ' a 3-row grid leaves i = 3 and returns True.
            If i > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ept As Exception
            ' Any failure, such as an empty or invalid path, lands here and returns False. Lines
            ' already written stay in the file.
            FileSystem.FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Normalizes a value for the export. It upper-cases it, removes commas, periods, semicolons,
    ''' acute accents, apostrophes, hyphens and underscores, and maps accented capital vowels and Ñ
    ''' to plain letters. Upper-casing first means only the capital accented forms need mapping. For
    ''' example, "Café-Olé, 1kg" becomes "CAFEOLE 1KG", and a price "1.250,50" becomes "125050", so
    ''' decimal marks are lost too.
    ''' </summary>
    Private Function iReemplace(ByVal idato As String) As String
        Dim mystr As String
        mystr = Replace(idato.ToUpper, ",", "")
        mystr = Replace(mystr, ".", "")
        mystr = Replace(mystr, ",", "")
        mystr = Replace(mystr, ";", "")
        mystr = Replace(mystr, "´", "")
        mystr = Replace(mystr, "'", "")
        mystr = Replace(mystr, "-", "")
        mystr = Replace(mystr, "_", "")
        mystr = Replace(mystr, "Á", "A")
        mystr = Replace(mystr, "É", "E")
        mystr = Replace(mystr, "Í", "I")
        mystr = Replace(mystr, "Ó", "O")
        mystr = Replace(mystr, "Ú", "U")
        mystr = Replace(mystr, "Ñ", "N")
        iReemplace = mystr
    End Function

    ''' <summary>
    ''' Reads PLU data back from a scale. Only the two Bal_Reg models act: they ask for an .xls path
    ''' in a save dialog and pass nwhat and that path to RecibirPlu. Every other listed model
    ''' returns False, and so does a cancelled dialog, since the result is then never assigned.
    ''' </summary>
    Friend Function RecibirFromPlu(ByVal nmodel As String, ByVal nwhat As String) As Boolean

        If nmodel = "Balanza ACLAS LS2" Then
            RecibirFromPlu = False
        ElseIf nmodel = "Balanza Etibal LPA" Then
            RecibirFromPlu = False
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            RecibirFromPlu = False
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_E As Bal_Reg
            Dim sdFile1 As New SaveFileDialog
            sdFile1.Title = "Exportar Archivos en formato *.xls para Balanza "
            sdFile1.Filter = "Archivo de Datos (*.xls) |*.xls"
            If (sdFile1.ShowDialog = DialogResult.OK) Then
                objBal_E = New Bal_Reg
                If objBal_E.RecibirPlu(nwhat, sdFile1.FileName) Then
                    RecibirFromPlu = True
                Else
                    RecibirFromPlu = False
                End If
            End If
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_E As Bal_Reg
            Dim sdFile1 As New SaveFileDialog
            sdFile1.Title = "Exportar Archivos en formato *.xls para Balanza "
            sdFile1.Filter = "Archivo de Datos (*.xls) |*.xls"
            If (sdFile1.ShowDialog = DialogResult.OK) Then
                objBal_E = New Bal_Reg
                If objBal_E.RecibirPlu(nwhat, sdFile1.FileName) Then
                    RecibirFromPlu = True
                Else
                    RecibirFromPlu = False
                End If
            End If
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            RecibirFromPlu = False
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            RecibirFromPlu = False
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            RecibirFromPlu = False
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            RecibirFromPlu = False
        End If

    End Function

    ''' <summary>
    ''' Returns the current weight as text. The two Bal_Reg models ask ObtenerPeso with nwhat and
    ''' return its text unchanged; every other name, listed or not, returns "0".
    ''' </summary>
    Friend Function ObtenerPesodeBalanzas(ByVal nmodel As String, ByVal nwhat As String, ByVal dbobject As DataGridView) As String

        If nmodel = "Balanza ACLAS LS2" Then
            ObtenerPesodeBalanzas = "0"
        ElseIf nmodel = "Balanza Etibal LPA" Then
            ObtenerPesodeBalanzas = "0"
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            ObtenerPesodeBalanzas = "0"
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_E As Bal_Reg
            Dim pesob As String
            objBal_E = New Bal_Reg
            pesob = objBal_E.ObtenerPeso(nwhat)
            ObtenerPesodeBalanzas = pesob
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_E As Bal_Reg
            Dim pesob As String
            objBal_E = New Bal_Reg
            pesob = objBal_E.ObtenerPeso(nwhat)
            ObtenerPesodeBalanzas = pesob
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            ObtenerPesodeBalanzas = "0"
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            ObtenerPesodeBalanzas = "0"
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            ObtenerPesodeBalanzas = "0"
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            ' The Integer 0 is converted implicitly, so this returns the same "0" as the other
            ' branches.
            ObtenerPesodeBalanzas = 0
        Else
            ObtenerPesodeBalanzas = "0"
        End If

    End Function

    ''' <summary>
    ''' Checks that the scale at ipadd answers; only the Bal_ls2 model and the two Bal_Reg models
    ''' call VerificarConect. The result starts False, so a failed check, an unsupported model or an
    ''' unmatched name all return False; unsupported listed models also show a warning.
    ''' </summary>
    Friend Function VerificarConection(ByVal nmodel As String, ByVal ipadd As String) As Boolean
        Dim objBal As Bal_ls2
        VerificarConection = False

        If nmodel = "Balanza ACLAS LS2" Then
            objBal = New Bal_ls2
            If objBal.VerificarConect(ipadd) Then
                VerificarConection = True
            End If
        ElseIf nmodel = "Balanza Etibal LPA" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            ' Return False ends the call the same way as assigning False in the other unsupported
            ' branches.
            Return False
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            VerificarConection = False
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_E As Bal_Reg
            objBal_E = New Bal_Reg
            If objBal_E.VerificarConect(ipadd) Then
                VerificarConection = True
            End If

        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_E As Bal_Reg
            objBal_E = New Bal_Reg
            If objBal_E.VerificarConect(ipadd) Then
                VerificarConection = True
            End If
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            VerificarConection = False
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            VerificarConection = False
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            VerificarConection = False
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            MsgBox("No Compatible con este modelo " & nmodel, MsgBoxStyle.Exclamation, "Función no compatible con Balanza")
            VerificarConection = False
        End If

    End Function

    ''' <summary>
    ''' Exports the grid's PLU list to a file the user picks. The dialog comes first for every
    ''' model, and a cancel returns False before any device class is created. The chosen path and
    ''' ndecimales then go to the model's class, or the path alone goes to ExportarenCSV for the
    ''' CSV-only model. An unmatched name still shows the dialog and then returns False.
    ''' </summary>
    Friend Function ExportarListadosPlu(ByVal nmodel As String, ByVal dbobject As DataGridView, ByVal ndecimales As Integer) As Boolean
        Dim objBal As Bal_ls2
        Dim objBal_E As Bal_Etibal

        Dim sdFile As New SaveFileDialog
        sdFile.Title = "Exportar Listado de PLU en Balanza"
        ' The filter offers CSV, then tab-delimited text. Only FileName is passed on, not which
        ' filter the user picked.
        sdFile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' This model is limited to CSV because its export goes through ExportarenCSV, which writes
        ' only the semicolon layout.
        If nmodel = "Balanza XACTA XAC-30E" Then
            sdFile.Filter = "Archivo de Excel (*.csv) |*.csv"
        End If


        Dim csvfile As Boolean = False
        If sdFile.ShowDialog = DialogResult.OK Then
            csvfile = True
        End If

        If Not csvfile Then
            Return False
        End If

        If nmodel = "Balanza ACLAS LS2" Then
            objBal = New Bal_ls2
            ExportarListadosPlu = objBal.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza Etibal LPA" Then
            objBal_E = New Bal_Etibal
            ExportarListadosPlu = objBal_E.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza XACTA XAC-30E" Then
            ExportarListadosPlu = ExportarenCSV(dbobject, sdFile.FileName)
        ElseIf nmodel = "Balanza RONGTA RLS1000" Then
            Dim objBal_R As Bal_Reg
            objBal_R = New Bal_Reg
            ExportarListadosPlu = objBal_R.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza TECNISCALE LS-30" Then
            Dim objBal_R As Bal_Reg
            objBal_R = New Bal_Reg
            ExportarListadosPlu = objBal_R.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza DIBAL Serie 500" Then
            Dim objBal_R As Bal_dibals
            objBal_R = New Bal_dibals
            ExportarListadosPlu = objBal_R.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza DIBAL Serie 900" Then
            Dim objBal_R As Bal_dibals
            objBal_R = New Bal_dibals
            ExportarListadosPlu = objBal_R.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza DIBAL Serie 2200" Then
            Dim objBal_R As Bal_dibals
            objBal_R = New Bal_dibals
            ExportarListadosPlu = objBal_R.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        ElseIf nmodel = "Balanza CAS CL5000 Series" Then
            Dim objBal_R As Bal_casCl
            objBal_R = New Bal_casCl
            ExportarListadosPlu = objBal_R.ExportarElListadosdePlu(nmodel, dbobject, ndecimales, sdFile.FileName)
        End If


    End Function

    '---------------- SOLO PESO DE BALANZAS ------------------'
    Friend Sub PesoOnly_ListAll(ByVal oblo As Object)
        ' Fills oblo with the weight-only serial scale models. These strings are compared with
        ' BalTipo in PesoOnly_BalanzaNumber and PesoOnly_PrDataReceived, and "No Definida" is the
        ' value PesoOnly_BalanzaNumber treats as no scale configured.
        Dim objeto As New ComboBox
        objeto = oblo
        objeto.Items.Clear()
        objeto.Items.Add("No Definida")
        objeto.Items.Add("CAS AD-25")

        objeto.Items.Add("CAS PD I")
        objeto.Items.Add("CAS PD II")
        objeto.Items.Add("CAS ER II")
        objeto.Items.Add("CAS PR II")
        objeto.Items.Add("CAPEL V3")
        objeto.Items.Add("DIBAL DPOS 400")
        objeto.Items.Add("PS1XD ACLAS")
        objeto.Items.Add("PBX02-A30")
        objeto.Items.Add("TECNISCALE TBG-30")
        objeto.Items.Add("TECNISCALE TBG-60")
        objeto.Items.Add("TECNISCALE TBG-200")
        objeto.Items.Add("TECNISCALE TBG-300")
        objeto.Items.Add("TECNISCALE FG-3000")
        objeto.Items.Add("XACTA XAC-30")
        objeto.Items.Add("XACTA KSP-30")

    End Sub

    ''' <summary>
    ''' Takes one weight reading from the serial scale named by BalTipo on port BalPuerto and
    ''' returns the parsed text. It returns "X" when no model is set, when the port name doesn't
    ''' start with COM, or when setting up, writing or reading the port throws. An unreadable reply
    ''' instead comes back as an empty string from PesoOnly_PrDataReceived. Its sleeps block the
    ''' calling thread for at least half a second.
    ''' </summary>
    Friend Function PesoOnly_BalanzaNumber() As String
        If BalTipo.ToString() = "" Or BalTipo.ToString() = "No Definida" Then
            Return "X"
        End If
        ' Only COM-style names pass: "COM3" continues, while a name like "/dev/ttyS0" returns "X".
        If Not Left(BalPuerto.ToString(), 3) = "COM" Then
            Return "X"
        End If

        ' Clearing the shared buffer first keeps a previous reading from being returned if parsing
        ' appends nothing.
        Answer_bal.Length = 0

        ' CheckForIllegalCrossThreadCalls is a static setting, so from the first call on this
        ' turns off cross-thread checks for every control in the application.
        Control.CheckForIllegalCrossThreadCalls = False
        Try

            ' The port is closed before its settings change, because SerialPort refuses a new
            ' PortName while open.
            If Selvitix.Main.PrTBalanza.IsOpen Then
                Selvitix.Main.PrTBalanza.Close()
            End If

            ' Starts from 9600 baud, no parity, 7 data bits and one stop bit, then overrides these
            ' per model. For example, one model ends with 8 data bits at 4800 baud and another at
            ' 2400, while models missing from the If keep 7 bits at 9600.
            With Selvitix.Main.PrTBalanza
                .PortName = BalPuerto.ToString()
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 7

                .StopBits = System.IO.Ports.StopBits.One
                If BalTipo.ToString() = "CAS AD-25" Then
                    .DataBits = 8
                ElseIf BalTipo.ToString() = "XACTA KSP-30" Then
                    .DataBits = 8
                    .BaudRate = 4800
                ElseIf BalTipo.ToString() = "CAPEL V3" Then
                    .DataBits = 8
                    .BaudRate = 2400
                ElseIf BalTipo.ToString() = "CAS PR II" Then
                    .DataBits = 8
                ElseIf BalTipo.ToString() = "TECNISCALE FG-3000" Then
                    .DataBits = 8
                Else
                    .DataBits = 7
                End If

            End With


            ' Opening an already open SerialPort throws, so the port is checked once more right
            ' before Open.
            If Selvitix.Main.PrTBalanza.IsOpen Then
                Selvitix.Main.PrTBalanza.Close()
            End If
            Selvitix.Main.PrTBalanza.Open()

            ' Pauses 200 ms after opening, then writes the model's request. Some models also pause
            ' after writing, and a model with no branch here sends nothing and only waits for
            ' data.
            Threading.Thread.Sleep(200)
            If BalTipo.ToString() = "CAS PD I" Then
                Selvitix.Main.PrTBalanza.Write("9")

            ElseIf BalTipo.ToString() = "CAS PD II" Or BalTipo.ToString() = "CAS ER II" Then
                Selvitix.Main.PrTBalanza.Write("W")
                Threading.Thread.Sleep(50)

            ElseIf BalTipo.ToString() = "CAS PR II" Then
                Threading.Thread.Sleep(50)
            ElseIf BalTipo.ToString() = "DIBAL DPOS 400" Then
                Selvitix.Main.PrTBalanza.Write("W")
                Threading.Thread.Sleep(50)

            ElseIf BalTipo.ToString() = "TECNISCALE TBG-30" Then
                Selvitix.Main.PrTBalanza.Write("W")
            ElseIf BalTipo.ToString() = "TECNISCALE TBG-60" Then
                Selvitix.Main.PrTBalanza.Write("W")
            ElseIf BalTipo.ToString() = "TECNISCALE TBG-200" Then
                Selvitix.Main.PrTBalanza.Write("W")
            ElseIf BalTipo.ToString() = "TECNISCALE TBG-300" Then
                Selvitix.Main.PrTBalanza.Write("W")

            ElseIf BalTipo.ToString() = "CAS AD-25" Then
                ' Two single control characters, Chr(5) then Chr(17), are written one after
                ' another as this model's request.
                Selvitix.Main.PrTBalanza.Write(Chr(5))
                Selvitix.Main.PrTBalanza.Write(Chr(17))
            ElseIf BalTipo.ToString() = "PS1XD ACLAS" Then
                Selvitix.Main.PrTBalanza.Write("W")
            ElseIf BalTipo.ToString() = "PBX02-A30" Then
                Selvitix.Main.PrTBalanza.Write("W")
            ElseIf BalTipo.ToString() = "XACTA XAC-30" Then
                Selvitix.Main.PrTBalanza.Write("W")
                Selvitix.Main.PrTBalanza.Write(Chr(13))
            ElseIf BalTipo.ToString() = "CAPEL V3" Then
                Threading.Thread.Sleep(65)
                Selvitix.Main.PrTBalanza.Write("a")
            ElseIf BalTipo.ToString() = "XACTA KSP-30" Then
                Selvitix.Main.PrTBalanza.Write("W")
                Selvitix.Main.PrTBalanza.Write(Chr(13))
            ElseIf BalTipo.ToString() = "XACTA KSP-30" Then
                Selvitix.Main.PrTBalanza.Write("W")
                Selvitix.Main.PrTBalanza.Write(Chr(13))
            ElseIf BalTipo.ToString() = "TECNISCALE FG-3000" Then
                Selvitix.Main.PrTBalanza.Write("P")
            End If

            ' A further 300 ms lets the reply arrive before PesoOnly_PrDataReceived starts
            ' polling.
            Threading.Thread.Sleep(300)

            ' The parser also closes the port, so every reading that gets this far leaves the port
            ' closed.
            PesoOnly_BalanzaNumber = PesoOnly_PrDataReceived()

        Catch ex As Exception
            ' An exception from setup, Open, Write or the read loop in PesoOnly_PrDataReceived
            ' lands here. The port is closed so the next call can reopen it, and "X" marks the
            ' failure.
            If Selvitix.Main.PrTBalanza.IsOpen Then
                Selvitix.Main.PrTBalanza.Close()
            End If
            PesoOnly_BalanzaNumber = "X"
        End Try

    End Function

    ''' <summary>
    ''' Polls the open port, parses the reply according to BalTipo into the shared Answer_bal,
    ''' closes the port and returns Answer_bal's text. Each model branch catches its own parse
    ''' errors and appends an empty string, so a garbled reply returns "" rather than throwing.
    ''' Errors from the read loop escape to the caller.
    ''' </summary>
    Private Function PesoOnly_PrDataReceived() As String

        Dim iBuffer As String = ""
        Dim ix As Integer = 0

        ' ReadExisting returns at once with whatever is buffered, so the loop polls up to 30
        ' times, 50 ms apart (about 1.5 s), and stops at the first non-empty read. Bytes arriving
        ' after that read are not parsed, and iBuffer may still be empty when the loop gives up.
        Do
            iBuffer = Selvitix.Main.PrTBalanza.ReadExisting()
            Threading.Thread.Sleep(50)
            ix = ix + 1
        Loop Until ((iBuffer.Length > 0) Or (ix = 30))

        'Función para balanzas CAS PD I, CAS PD II, PS1XD ACLAS
        If BalTipo.ToString() = "CAS PD I" Or BalTipo.ToString() = "CAS PD II" Or BalTipo.ToString() = "PS1XD ACLAS" Then
            Try
                ' Drops the first and last characters of the reply: a 7-character reply X01250Y
                ' leaves 01250. A 2-character reply leaves an empty string, and a single character
                ' is kept as is.
                If iBuffer.Length > 1 Then
                    iBuffer = Strings.Mid(iBuffer, 2, Strings.Len(iBuffer) - 2)
                End If
                Answer_bal.Length = 0

                ' The status reply ?P gives a zero weight, while ?A, ?D and an empty reply give an
                ' empty string. Format with "0.000" uses the current culture's decimal mark, so
                ' the zero may read 0,000.
                Select Case iBuffer
                    Case "?P"
                        Answer_bal.Append(Format(0, "0.000"))
                    Case "?A"
                        Answer_bal.Append("")
                    Case "?D"
                        Answer_bal.Append("")
                    Case ""
                        Answer_bal.Append("")
                    Case Else
                        ' Otherwise the first two characters are the integer part and the next
                        ' three the decimals, always joined with a comma. For example, 01250 gives
                        ' 1,250 because Integer.Parse drops the leading zero. A non-digit in the
                        ' first two characters throws, and the catch returns an empty string.
                        Answer_bal.Append(Integer.Parse(Strings.Mid(iBuffer, 1, 2)) & "," & Strings.Mid(iBuffer, 3, 3)) 'Formatear numero
                End Select

            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas Dibal Dpos 400
        ElseIf BalTipo.ToString() = "DIBAL DPOS 400" Then
            Try
                If iBuffer.Length > 1 Then
                    iBuffer = Strings.Mid(iBuffer, 2, Strings.Len(iBuffer) - 2)
                End If
                ' Same trimming, status codes and number layout as the branch above.
                Answer_bal.Length = 0

                Select Case iBuffer
                    Case "?P"
                        Answer_bal.Append(Format(0, "0.000"))
                    Case "?A"
                        Answer_bal.Append("")
                    Case "?D"
                        Answer_bal.Append("")
                    Case ""
                        Answer_bal.Append("")
                    Case Else
                        Answer_bal.Append(Integer.Parse(Strings.Mid(iBuffer, 1, 2)) & "," & Strings.Mid(iBuffer, 3, 3)) 'Formatear numero
                End Select

            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas CAS ER II
        ElseIf BalTipo.ToString() = "CAS ER II" Then
            Try
                If iBuffer.Length > 1 Then
                    iBuffer = Strings.Mid(iBuffer, 2, Strings.Len(iBuffer) - 2)
                End If
                Answer_bal.Length = 0

                Select Case iBuffer
                    Case "?P"
                        Answer_bal.Append(Format(0, "0.000"))
                    Case "?A"
                        Answer_bal.Append("")
                    Case "?D"
                        Answer_bal.Append("")
                    Case ""
                        Answer_bal.Append("")
                    Case Else
                        ' In "0,000" the comma is a format character, a thousands separator, not a
                        ' literal decimal comma.
                        Answer_bal.Append(Format(CDbl(iBuffer), "0,000")) 'Formatear numero
                End Select

            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            Try
                ' Answer_bal is reset here, so this block alone decides the result for this model.
                ' iBuffer has already lost its first and last characters above.
                Answer_bal.Length = 0
                iBuffer = Replace(iBuffer, vbCr, "")
                iBuffer = Replace(iBuffer, vbLf, "")
                ' Keeps the first 8 characters after removing line breaks, then trims spaces. The
                ' text must pass IsNumeric, or the result is empty.
                iBuffer = Trim(Strings.Left(iBuffer, 8))

                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(Format(CDbl(iBuffer), "0,000"))
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas CAS PR II
        ElseIf BalTipo.ToString() = "CAS PR II" Then
            Try
                Answer_bal.Length = 0

                If iBuffer.Length > 1 Then
                    ' Splits on CR LF and reads the second line, so a reply without a line break
                    ' throws on strArray(1) and the catch returns an empty string.
                    Dim strArray() As Object = Strings.Split(iBuffer, vbCrLf)
                    Dim strBuff_ As String


                    strBuff_ = Trim(strArray(1))
                    strBuff_ = Trim(Replace(strBuff_, "ST,GS,+", ""))
                    strBuff_ = Replace(strBuff_, "lb", "")
                    strBuff_ = Replace(strBuff_, "kg", "00")
                    ' The status prefix and lb are removed, and kg becomes 00 so that dropping two
                    ' characters strips it. For example, ST,GS,+ 1.250kg becomes 1.25000, then
                    ' 1.250, then 1,250. With lb the last two digits go instead, so 2.500lb gives
                    ' 2,5. Four characters or fewer append nothing.
                    If strBuff_.Length > 4 Then
                        strBuff_ = strBuff_.Remove(strBuff_.Length - 2, 2)
                        strBuff_ = Replace(strBuff_, ".", ",")
                        Answer_bal.Append(strBuff_)
                    End If
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas CAS AD 25
        ElseIf BalTipo.ToString() = "CAS AD-25" Then
            Try
                Answer_bal.Length = 0

                ' Removes Chr(2) and the pair Chr(3) & Chr(4) wherever they occur in the reply.
                iBuffer = Replace(iBuffer, Chr(02), "")
                iBuffer = Replace(iBuffer, Chr(03) & Chr(04), "")
                Dim pot As String = Trim(Strings.Mid(iBuffer, 1, 1))
                ' Drops the first character and the last three: A12345BCD gives 12345. A buffer
                ' shorter than four characters gives Mid a negative length, which throws and
                ' yields an empty string.
                iBuffer = Trim(Strings.Mid(iBuffer, 2, Strings.Len(iBuffer) - 4))

                ' The numeric text is returned as received, without reformatting its decimal mark.
                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(iBuffer)
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try


            'Función para balanzas TECNISCALE TBG-30 y TBG-60
        ElseIf BalTipo.ToString() = "TECNISCALE TBG-30" Or BalTipo.ToString() = "TECNISCALE TBG-60" Then
            Try
                Answer_bal.Length = 0

                iBuffer = Replace(iBuffer, vbCr, "")
                iBuffer = Replace(iBuffer, vbLf, "")
                ' Same cleanup as the second block of the earlier model: the first 8 characters
                ' without line breaks, trimmed, then formatted with "0,000" when numeric.
                iBuffer = Trim(Strings.Left(iBuffer, 8))

                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(Format(CDbl(iBuffer), "0,000"))
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas TECNISCALE TBG-200 y TBG-300
        ElseIf BalTipo.ToString() = "TECNISCALE TBG-200" Or BalTipo.ToString() = "TECNISCALE TBG-300" Then
            Try
                Answer_bal.Length = 0

                iBuffer = Replace(iBuffer, vbCr, "")
                iBuffer = Replace(iBuffer, vbLf, "")
                iBuffer = Trim(Strings.Left(iBuffer, 8))

                If IsNumeric(iBuffer) Then

                    ' The last two digits are treated as decimals: 12345 becomes 123,45, which
                    ' CDbl reads by the current culture before My_Formati formats it. Two or fewer
                    ' digits give an empty string.
                    If iBuffer.Length > 2 Then
                        Dim newpeso As String
                        newpeso = Left(iBuffer, iBuffer.Length - 2) & "," & Right(iBuffer, 2)
                        Answer_bal.Append(My_Formati(CDbl(newpeso), 3, 1))
                    Else
                        Answer_bal.Append("")
                    End If
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas XACTA
        ElseIf BalTipo.ToString() = "XACTA XAC-30" Then
            Try

                ' After removing Chr(2) and trimming, six characters from the second position form
                ' the number, with the period turned into a comma for conversion.
                iBuffer = Trim(Replace(iBuffer, Chr(02), ""))
                iBuffer = Strings.Mid(iBuffer, 2, 6)
                iBuffer = Replace(iBuffer, ".", ",")
                Answer_bal.Length = 0
                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(Format(CDbl(iBuffer), "0.000"))
                    ' The string is converted to a number for this comparison, and a negative
                    ' reading is reported as XI instead of a weight.
                    If iBuffer < 0 Then
                        Answer_bal.Length = 0
                        Answer_bal.Append("XI")
                    End If
                Else
                    ' For a non-numeric reply the first three characters act as a status. S10
                    ' starts a fresh reading through PesoOnly_BalanzaNumber, which reopens the
                    ' port and refills the shared Answer_bal, so the text returned below is that
                    ' new reading. S01 and S20 give zero, and anything else gives an empty string.
                    Select Case Strings.Left(iBuffer, 3)
                        Case "S10"
                            PesoOnly_BalanzaNumber()
                        Case "S01"
                            Answer_bal.Append(Format(0, "0.000"))
                        Case "S20"
                            Answer_bal.Append(Format(0, "0.000"))
                    End Select
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas CAPEL V3
        ElseIf BalTipo.ToString() = "CAPEL V3" Then
            Try

                iBuffer = Trim(Replace(iBuffer, Chr(02), ""))
                Dim ix1 As Integer
                Dim ix0 As Integer
                Dim strinv As String = ""
                ' Rebuilds the digits in reverse order and puts a period after the first two
                ' reversed characters: 0521 becomes 12.50, then 12,50. ix1 counts the characters
                ' written, so only one separator is inserted.
                For ix0 = 0 To iBuffer.Length - 1
                    ix1 = ix1 + 1

                    strinv = strinv & Strings.Mid(iBuffer, Val(iBuffer.Length) - ix0, 1)
                    If ix1 = 2 Then
                        strinv = strinv & "."
                    End If
                Next
                iBuffer = Replace(strinv, ".", ",")
                Answer_bal.Length = 0
                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(Format(CDbl(iBuffer), "0.000"))
                    If iBuffer < 0 Then
                        Answer_bal.Length = 0
                        Answer_bal.Append("XI")
                    End If
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas PBX02-A30
        ElseIf BalTipo.ToString() = "PBX02-A30" Then
            Try
                ' Parsed with the same trimming, status codes and two-plus-three digit layout as
                ' the first group of models.
                If iBuffer.Length > 1 Then
                    iBuffer = Strings.Mid(iBuffer, 2, Strings.Len(iBuffer) - 2)
                End If
                Answer_bal.Length = 0

                Select Case iBuffer
                    Case "?P"
                        Answer_bal.Append(Format(0, "0.000"))
                    Case "?A"
                        Answer_bal.Append("")
                    Case "?D"
                        Answer_bal.Append("")
                    Case ""
                        Answer_bal.Append("")
                    Case Else
                        Answer_bal.Append(Integer.Parse(Strings.Mid(iBuffer, 1, 2)) & "," & Strings.Mid(iBuffer, 3, 3)) 'Formatear numero
                End Select

            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas XACTA KSP-30
        ElseIf BalTipo.ToString() = "XACTA KSP-30" Then
            Try
                Dim io As Integer
                ' InStr returns 0 when there is no S, and Mid with a start of 0 throws, so such a
                ' reply ends in the catch with an empty string.
                io = InStr(iBuffer, "S")

                iBuffer = Trim(Replace(iBuffer, Chr(02), ""))
                iBuffer = Strings.Mid(iBuffer, io, 10)
                ' The seven characters after the leading S form the number: the slice S  1.250kg
                ' gives "  1,250", which IsNumeric accepts.
                iBuffer = Replace(Strings.Mid(iBuffer, 2, 7), ".", ",")
                Answer_bal.Length = 0
                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(Format(CDbl(iBuffer), "0.000"))
                    If iBuffer < 0 Then
                        Answer_bal.Length = 0
                        Answer_bal.Append("XI")
                    End If
                Else
                    ' Non-numeric statuses: gP0 and 000 start a fresh reading that refills
                    ' Answer_bal, S20 and an empty slice give zero, and any other text gives 0
                    ' without decimals.
                    Select Case Strings.Left(iBuffer, 3)
                        Case "gP0"
                            PesoOnly_BalanzaNumber()
                        Case "000"
                            PesoOnly_BalanzaNumber()
                        Case ""
                            Answer_bal.Append(Format(0, "0.000"))
                        Case "S20"
                            Answer_bal.Append(Format(0, "0.000"))
                        Case Else
                            Answer_bal.Append("0")
                    End Select
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

            'Función para balanzas TECNISCALE FG-3000
        ElseIf BalTipo.ToString() = "TECNISCALE FG-3000" Then
            Try
                Answer_bal.Length = 0

                If iBuffer.Length > 1 Then
                    Dim strArray() As Object = Strings.Split(iBuffer, vbCrLf)
                    Dim strBuff_ As String

                    ' Only the first line is used. After Gross and lb are removed, kg becomes 00
                    ' and the period a comma, so Gross 1.25kg gives 1,2500, which CDbl reads by
                    ' the current culture. Without a decimal point, 125kg becomes 12500.
                    strBuff_ = Trim(strArray(0))
                    strBuff_ = Trim(Replace(strBuff_, "Gross", ""))
                    strBuff_ = Replace(strBuff_, "lb", "")
                    strBuff_ = Replace(strBuff_, "kg", "00")
                    strBuff_ = Replace(strBuff_, ".", ",")
                    Answer_bal.Append(Format(CDbl(strBuff_), "0.000"))
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

        Else
            ' Fallback for any BalTipo not matched above. It uses the same stripping as the branch
            ' that removes Chr(2) and Chr(3) & Chr(4), and returns the middle text unchanged when
            ' numeric.
            Try
                Answer_bal.Length = 0
                iBuffer = Replace(iBuffer, Chr(02), "")
                iBuffer = Replace(iBuffer, Chr(03) & Chr(04), "")
                Dim pot As String = Trim(Strings.Mid(iBuffer, 1, 1))
                iBuffer = Trim(Strings.Mid(iBuffer, 2, Strings.Len(iBuffer) - 4))

                If IsNumeric(iBuffer) Then
                    Answer_bal.Append(iBuffer)
                Else
                    Answer_bal.Append("")
                End If
            Catch ex As Exception
                Answer_bal.Append("")
            End Try

        End If
        ' Closing here means every reading reopens and reconfigures the port in
        ' PesoOnly_BalanzaNumber. A nested re-read may already have closed it, hence the IsOpen
        ' check.
        If Selvitix.Main.PrTBalanza.IsOpen Then
            Selvitix.Main.PrTBalanza.Close()
        End If
        ' Returns whatever the chosen branch, or a nested re-read, left in the shared buffer,
        ' which may be empty.
        PesoOnly_PrDataReceived = Answer_bal.ToString()
    End Function

End Class
