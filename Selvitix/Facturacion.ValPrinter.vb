' Reports whether a given printer name matches any printer installed on this machine, ignoring
' letter case.
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class Facturacion

    Friend Function ValPrinter(ByVal Prntname As String) As Boolean
        Dim found As Boolean = False
        For Each printer As String In PrinterSettings.InstalledPrinters
            ' Both names are upper-cased, so "office" matches "OFFICE"; the loop stops at the
            ' first match.
            If Prntname.ToUpper.Equals(printer.ToUpper) Then
                found = True
                Exit For
            End If
        Next

        Return found
    End Function

End Class
