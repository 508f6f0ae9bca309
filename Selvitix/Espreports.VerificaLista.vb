' Keeps running totals in VirtualGrid keyed by column 0: matching rows get three amounts added,
' otherwise a new row starts with a count of 1.
Imports MySql.Data.MySqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Drawing.Printing
Imports Selvitix.Funciones.cFunciones
Imports Selvitix.venMain

Partial Public Class Espreports
    Function VerificaSiestaOnoEstaenLista(ByVal ndatoA As String, ByVal nmonedal As String, ByVal ndatoB As Double, ByVal ndatoC As Double, ByVal ndatoD As Double) As Boolean
        Dim i As Integer
        Dim cntrl As Boolean = False
        ' Every row whose column 0 equals ndatoA is updated, not only the first match.
        For i = 0 To VirtualGrid.Rows.Count - 1
            If VirtualGrid.Item(0, i).Value = ndatoA Then
                Dim salida, salida1, salida2 As Double
                salida = 0
                salida1 = 0
                salida2 = 0
                ' Empty or non-numeric cells count as zero.
                If IsNumeric(VirtualGrid.Item(2, i).Value) = True Then
                    salida = VirtualGrid.Item(2, i).Value
                End If
                If IsNumeric(VirtualGrid.Item(3, i).Value) = True Then
                    salida1 = VirtualGrid.Item(3, i).Value
                End If
                If IsNumeric(VirtualGrid.Item(4, i).Value) = True Then
                    salida2 = VirtualGrid.Item(4, i).Value
                End If


                VirtualGrid.Item(2, i).Value = salida + ndatoB
                VirtualGrid.Item(3, i).Value = salida1 + ndatoC
                VirtualGrid.Item(4, i).Value = salida2 + ndatoD
                ' Column 5 counts how many calls have hit this row.
                VirtualGrid.Item(5, i).Value = Val(VirtualGrid.Item(5, i).Value) + 1
                cntrl = True
            End If
        Next
        If cntrl = False Then
            ' Example: amounts 10, 5 and 2 for an unseen key add the row (ndatoA, nmonedal, 10, 5,
            ' 2, 1), and the function returns False.
            VirtualGrid.Rows.Add(ndatoA, nmonedal, ndatoB, ndatoC, ndatoD, 1)
        End If

        Return cntrl
    End Function

End Class
