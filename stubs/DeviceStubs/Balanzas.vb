' Stand-in for the program's label scale drivers (ACLAS LS2, Etibal LPA, Rongta and Tecniscale,
' Dibal, CAS CL5000) that Balanzas_all calls: each talks to a scale on the network through its
' maker's protocol, and no scale is had here. Sending, receiving and reading a weight answer that
' no scale was reached; a connection check pings the scale's address; the export writes the PLU
' list to the file chosen.
Imports System.Windows.Forms

Public Class Bal_Reg
    Public Function EnviarListadoPlu(ByVal nwhat As String, ByVal dbobject As DataGridView, ByVal iconff1 As Integer, ByVal iconff2 As Integer, Optional ByVal iconff3 As Integer = 0) As Boolean
        Return False
    End Function

    Public Function PredefinirHotKeys(ByVal nwhat As String, ByVal dbobject As DataGridView) As Boolean
        Return False
    End Function

    Public Function RecibirLoadHotKeys(ByVal nwhat As String, ByVal dbobject As DataGridView) As Boolean
        Return False
    End Function

    Public Function RecibirPlu(ByVal nwhat As String, ByVal nfile As String) As Boolean
        Return False
    End Function

    Public Function ObtenerPeso(ByVal nwhat As String) As String
        Return "0"
    End Function

    Public Function VerificarConect(ByVal ipadd As String) As Boolean
        Try
            Return New System.Net.NetworkInformation.Ping().Send(ipadd, 1000).Status = System.Net.NetworkInformation.IPStatus.Success
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes PLU (column 7), code, name and price (column 4) of each row; tab-separated for a
    ''' .txt file, ";" otherwise. Decimals code: 1 none, 2 one, any other two.
    ''' </summary>
    Public Function ExportarElListadosdePlu(ByVal nmodel As String, ByVal dbobject As DataGridView, ByVal ndecimales As Integer, ByVal nfile As String) As Boolean
        If dbobject.RowCount = 0 Then Return False
        Dim delm As String = If(nfile.ToLower.EndsWith(".txt"), vbTab, ";")
        Dim ndec As Integer = If(ndecimales = 1, 0, If(ndecimales = 2, 1, 2))
        Try
            Using sw As New System.IO.StreamWriter(nfile, False, System.Text.Encoding.UTF8)
                sw.WriteLine("PLU" & delm & "Codigo" & delm & "Nombre" & delm & "Precio")
                For Each fila As DataGridViewRow In dbobject.Rows
                    If fila.IsNewRow Then Continue For
                    Dim precio As Double = If(IsNumeric(fila.Cells(4).Value), CDbl(fila.Cells(4).Value), 0)
                    sw.WriteLine(CStr(fila.Cells(7).Value) & delm & CStr(fila.Cells(0).Value) & delm & CStr(fila.Cells(1).Value) & delm & Math.Round(precio, ndec).ToString("F" & ndec))
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class

Public Class Bal_ls2 : Inherits Bal_Reg : End Class
Public Class Bal_Etibal : Inherits Bal_Reg : End Class
Public Class Bal_dibals : Inherits Bal_Reg : End Class
Public Class Bal_casCl : Inherits Bal_Reg : End Class
