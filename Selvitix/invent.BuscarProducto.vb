' Looks up a product by code when Enter is pressed in the search box, then either loads the
' matching row into the inventory form or offers to create a new product. FindProduct queries
' productos through the shared connection, command, adapter and table. With no match, it checks
' the shared-code table through GetPseudoCod and, unless KeepLock is set, asks whether to create
' the product and fills the form with defaults. With a match, it fills the form through Mi_carga,
' loads the picture and resolves names for the stored ids.
Imports System.Drawing
Imports System.Data.OleDb
Imports zxing
Imports zxing.Rendering
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Searching is ignored while cmdsalvar is enabled, so a lookup cannot overwrite form
        ' contents that have not been saved.
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        ' Chr(13) is the Enter key, and the search text is trimmed before the lookup.
        If e.KeyChar = Chr(13) Then
            FindProduct(Trim(txtsearch.Text))
        End If
    End Sub
    Private Function Nlimitado() As Boolean
        Dim BBase As String
        Nlimitado = False
        ' Only the first two characters of Quien_es are checked: a value starting with "23" shows
        ' the warning and returns True, and anything else keeps the False set above.
        BBase = Strings.Left(Quien_es, 2)
        If BBase = "23" Then
            MsgBox("¡Usuario Auditor, sin permisos para modificar en el Inventario!", MsgBoxStyle.Exclamation, "Acceso Limitado")
            Nlimitado = True
            Exit Function
        End If
    End Function
    Public Function HayErroresCaracteresCodigo(ByVal Bfind As String) As Boolean
        Dim otros() As String
        Dim i As Integer
        Dim d As Integer
        Dim hayerrores As Boolean
        ' An empty code counts as valid, and no message is shown.
        If Bfind = "" Then
            HayErroresCaracteresCodigo = False
            Exit Function
        End If
        ' The check ignores case, so "servicio" and "Servicio" are also rejected.
        If UCase(Bfind) = "SERVICIO" Then
            MsgBox("¡No se puede crear un producto con este codigo!", MsgBoxStyle.Exclamation, "Código prohibido")
            HayErroresCaracteresCodigo = True
            Exit Function
        End If
        hayerrores = False
        ReDim otros(14)
        otros(0) = "\"
        otros(1) = "/"
        otros(2) = "*"
        otros(3) = "?"
        otros(4) = "'"
        otros(5) = Chr(34)
        otros(6) = "<"
        otros(7) = ">"
        otros(8) = "|"
        otros(9) = ":"
        otros(10) = ";"
        otros(11) = "!"
        otros(12) = "#"
        otros(13) = "$"
        otros(14) = "&"
        ' The loop stops at the first forbidden character found, so only one message appears
        ' however many there are; for example "AB#1" matches otros(12).
        For i = 0 To otros.Length - 1
            d = Bfind.IndexOf(otros(i))
            If d >= 0 Then
                hayerrores = True
                Exit For
            End If
        Next
        If hayerrores = True Then
            MsgBox("¡No se permiten estos caracteres especiales en un codigo \ / * ? ' " & Chr(34) & " < > | : ; ! ? # $ &", MsgBoxStyle.Exclamation, "Use formato estandar alfanumerico")
        End If
        HayErroresCaracteresCodigo = hayerrores
    End Function
    Friend Sub FindProduct(ByVal Bfind As String)
        If Bfind = "" Then
            Exit Sub
        End If
        ' Apostrophes are removed from the code even though the query below uses a parameter.
        Bfind = Replace(Bfind, "'", "")
        Esnuevo = 0
        ' If the connection cannot be opened, the method returns without a message.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM productos where pcode=@pcode "
        ' MyCommand is shared, so parameters left from earlier calls are cleared before @pcode is
        ' added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then 'Encontrando un producto con el Código
                'vamos a chequear primero si el codigo en cuestion encuentra en la tabla de codigos compartidos
                CN_Close(CoN)
                ' The connection is closed before GetPseudoCod runs.
                Dim Bdexit As Boolean = GetPseudoCod(Bfind)
                If Bdexit = True Then
                    ' The messages show txtsearch.Text rather than the cleaned Bfind, so removed
                    ' apostrophes still appear.
                    MsgBox("¡El Código " & txtsearch.Text & ",ya existe como código asociado, No puede usar este código!", MsgBoxStyle.Exclamation, "Código asociado encontrado")
                    txtsearch.Text = ""
                    txtcode.Text = ""
                    Exit Sub
                Else
                    MsgBox("¡El Código " & txtsearch.Text & ",solicitado no existe!", MsgBoxStyle.Exclamation, "Producto No existente")
                End If
                ' When KeepLock is True, only the not-found message is shown and no creation is
                ' offered.
                If KeepLock = False Then
                    Dim rest As Short = MsgBox("¿Desea crear este producto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Crear Producto Nuevo")
                    If rest = vbYes Then
                        ' This is a separate character check from HayErroresCaracteresCodigo, and
                        ' it returns a count where any value above zero blocks creation.
                        If FindInvalidCharacters(txtsearch.Text) > 0 Then
                            MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*" & Chr(34) & "¿?:<>|", MsgBoxStyle.Exclamation, "Código Incorrecto")
                            txtsearch.Focus()
                            Exit Sub
                        End If
                        VerHistoric(Bfind)
                        ' The new product is created with the code in upper case, while
                        ' VerHistoric gets the code as entered.
                        Call CrearFromCompras(Bfind.ToUpper)
                        cmbuni.Text = DevUniMedidaStr(0)
                        cmbempaque.Text = "N/A"
                        cmbqtyempaque.Text = 1
                        cmbtipoA.Text = DevTipoProdSTR(0)
                        cmbmonedappal.Text = DevMonedaSTR(0)
                        pbpicture.Image = Nothing
                        Call LlamalistaSTR()
                        TabControl1.SelectTab(0)
                        txtdescribe.Focus()
                    Else
                        txtsearch.Text = ""
                        txtcode.Text = ""
                    End If
                End If
            Else 'si la consulta fue positiva 
                Mi_carga(False) 'primera corrida llena el combo
                Mi_carga(True) 'segunda corrida borra los Datos que se copiaron al combo y lo deja vacio   
                Try
                    ' The picture path joins RutaMain, EmpFolder and "Data\" with the code and
                    ' ".jpg"; if loading fails, the picture box is cleared.
                    pbpicture.Image = ReturnImage(txtcode.Text, (RutaMain).ToString & EmpFolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbpicture.Image = Nothing
                End Try
                CN_Close(CoN)
                ' Val returns 0 for blank or non-numeric text, so ids that are not set skip the
                ' lookup; indexes 0 to 3 choose department, subline, classification and brand.
                If Val(txtiddep.Text) > 0 Then
                    txtdepartamento.Text = DevolverDepartayMarcaSTR(0, CInt(Val(txtiddep.Text)))
                End If
                If Val(txtidsublinea.Text) > 0 Then
                    TxtsubDepartamento.Text = DevolverDepartayMarcaSTR(1, CInt(Val(txtidsublinea.Text)))
                End If
                If Val(txtidsublineaA.Text) > 0 Then
                    txtclasificacion.Text = DevolverDepartayMarcaSTR(2, CInt(Val(txtidsublineaA.Text)))
                End If
                If Val(txtidmarca.Text) > 0 Then
                    txtmarca.Text = DevolverDepartayMarcaSTR(3, CInt(Val(txtidmarca.Text)))
                End If
                If Val(txtidprovee.Text) > 0 Then
                    txtprovee.Text = DevolverNombreProveedorSTR(CStr(Val(txtidprovee.Text)), 0)
                End If
                VerHistoric(txtcode.Text)
            End If
        Catch ex As Exception
            ' Any exception during the lookup or form loading only closes the connection, and no
            ' message is shown.
            CN_Close(CoN)
        End Try
    End Sub
End Class
