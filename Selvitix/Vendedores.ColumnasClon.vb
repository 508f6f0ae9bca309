' Rebuilds DbClonar's columns so each matches a Db2 column's header text, in the same order.
Imports MySql.Data.MySqlClient
Partial Public Class Vendedores
    Inherits System.Windows.Forms.Form

#Region "Privadas"

#End Region

    Public Sub PreparaColumnasClon()
        DbClonar.Columns.Clear()
        For i = 0 To Db2.Columns.Count - 1
            ' Each column is named by its index as text ("0", "1", …), so it can be matched to the
            ' Db2 column at that position.
            DbClonar.Columns.Add(CStr(i), Db2.Columns(i).HeaderText)
        Next
    End Sub

End Class
