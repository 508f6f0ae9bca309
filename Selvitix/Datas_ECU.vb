''' <summary>
''' Loads a combo box passed in as an Object with three identification types, RUC, Cédula and
''' Pasaporte, after clearing any items it already held.
''' </summary>
Public Class Datas_ECU
    '------------------------------------------------------------------
    '--                      Llenar COMBO Identificacion
    '------------------------------------------------------------------
    Friend Sub Listar_Identificacion(ByVal oblo As Object)
        Dim Cblo As New ComboBox
        Cblo = oblo
        Cblo.Items.Clear()
        Cblo.Items.Add("RUC")
        Cblo.Items.Add("Cédula")
        Cblo.Items.Add("Pasaporte")
    End Sub

End Class
