' Sets up the report options form. On load it fills the currency list, selects the current
' currency and disables the list when neither alternate currency is set. It then reads the local
' settings file from RutaLocal. LocalConfSave rewrites that same file, so the two methods share
' its path and line layout.
Imports System.IO.File
Public Class ReporConfM
    
    Private Sub ReporConfM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dev_Moneda_ListAdd(CmbMonedareportes)
        CmbMonedareportes.Enabled = True
        CmbMonedareportes.Text = Mone.ToString
        'VERIFICAR LA MONEDA DE TRABAJO DE LA EMPRESA -- EN VARIAS OPCIONES SE UTILIZA EN LA SIGUIENTE FUNCION
        Dim Gmonedaxerotrab As Int16 = 0
        If Monex1.ToString <> "" Then Gmonedaxerotrab += 1
        If Monex2.ToString <> "" Then Gmonedaxerotrab += 1
        If Gmonedaxerotrab = 0 Then CmbMonedareportes.Enabled = False
        'MONEDA
        LocalConfOpen()
    End Sub

    Friend Sub LocalConfSave()
        Dim Gtempresaux As String = RutaLocal.ToString & "COVPG1LOCAL.DAT"
        Dim LeerArchTxt As System.IO.StreamWriter
        Dim auxlinx As String
        ' False overwrites any existing file. The file is opened before the Try, so a failure to
        ' open goes to the caller.
        LeerArchTxt = My.Computer.FileSystem.OpenTextFileWriter(Gtempresaux, False)
        Try
            ' Each setting takes one line of six, and the value follows the first character, which
            ' is how LocalConfOpen parses it.
            auxlinx = "x"
            LeerArchTxt.WriteLine(auxlinx)
            'IMPRESORAS
            auxlinx = "x"
            LeerArchTxt.WriteLine(auxlinx)
            'AJUSTES DE ARTICULOS
            auxlinx = "x"
            LeerArchTxt.WriteLine(auxlinx)

            auxlinx = "x"
            LeerArchTxt.WriteLine(auxlinx)

            auxlinx = "x"
            LeerArchTxt.WriteLine(auxlinx)

            auxlinx = "x"
            LeerArchTxt.WriteLine(auxlinx)

            LeerArchTxt.Close()
            LeerArchTxt.Dispose()
        Catch ex As Exception
            ' Closes the writer after a failed write, so the file is not left open.
            LeerArchTxt.Close()
            LeerArchTxt.Dispose()
        End Try
    End Sub
    Private Sub LocalConfOpen()
        '************************************************************************
        'DEFINIR EL ARCHIVO A LEER
        '************************************************************************
        Dim Gtempresaux As String = RutaLocal.ToString & "COVPG1LOCAL.DAT"

        ' If the file is absent, the defaults set on load stay as they are.
        If My.Computer.FileSystem.FileExists(Gtempresaux) Then
            Dim archivo As System.IO.StreamReader
            Dim linea As String
            Dim xcc As Int32

            Try
                archivo = New System.IO.StreamReader(Gtempresaux)
                linea = ""
                xcc = 0
                Dim aux5() As String
                ' There are slots for indexes 0 to 10. A file with more lines ends the read in the
                ' empty Catch.
                ReDim aux5(10)
                Do
                    linea = archivo.ReadLine()
                    If Not IsNothing(linea) Then
                        aux5(xcc) = Val(Mid(linea, 2))
                    End If
                    xcc += 1
                Loop Until IsNothing(linea)
                archivo.Close()
                archivo.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
