' Validates scanned order numbers: each code typed or scanned into TxtSearch is checked first
' against checkinvoice for an earlier validation, and otherwise against the ventas table for the
' business date shown on Main. When a new match is found, a checkinvoice row is inserted to record
' it. The result is shown through labels, an image and the panel colour, and TrMain later clears
' the screen for the next scan. Both queries share the MyData, MyCommand, MyAdapter and CoN
' objects, so each query opens the connection, fills the data and closes it before the next query
' starts.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Drawing.Printing
Public Class ValidadorDocumentos
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        ' The toolbar button reuses the menu item's handler so both exits behave the same.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub StationCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panelmain.BackColor = MyColorDordaBex

        ' The form opens with empty labels and the cursor in TxtSearch, ready for the first scan.
        LimpiarLocalData()
    End Sub
    Public Sub LimpiarLocalData()
        LblNroPedido.Text = ""
        LbldateTime.Text = ""
        LblTipoDoc.Text = ""
        LblFechaDoc.Text = ""
        LblDiga.Text = ""
        Pb1.Image = Nothing
        TxtSearch.Focus()
    End Sub
    Friend Function AddValidateDoc(ByVal Ncodel As Integer, ByVal cdatel As String, ByVal cvalidar As Integer) As Boolean

        Dim ssql As String = "INSERT INTO checkinvoice(cpedid,cdate,cvalida) VALUES(" & Ncodel & ",'" & cdatel & "'," & cvalidar & ")"
        ' The True or False result of CrearVarios is passed straight through; FindCode reads False
        ' as meaning the order was already validated.
        If CrearVarios(ssql, 0) Then
            Return True
        Else
            Return False
        End If

    End Function
    Friend Function FindCode(ByVal Ncodel As String) As Boolean
        FindCode = False
        If Not IsNumeric(Ncodel) Then

            Exit Function
        End If
        Ncodel = RemoverCbarLast(Ncodel)
        ' Val drops leading zeros, so "000123" becomes "123", which matches the numeric cpedid
        ' column.
        Ncodel = Val(Ncodel)

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
        Else
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM checkinvoice where cpedid=" & Ncodel
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim YaVerificado As Boolean = False
            ' The labels are cleared after the query, so details from the previous scan never stay
            ' next to the new result.
            LimpiarLocalData()
            If MyData.Rows.Count > 0 Then
                LblNroPedido.Text = Val(MyData.Rows(0).Item("cpedid").ToString)
                LbldateTime.Text = MyData.Rows(0).Item("cdate").ToString

                Pb1.Image = Nothing

                YaVerificado = True
            End If
            CN_Close(CoN)

            If YaVerificado Then
                LblDiga.Text = "Documento Previamente validado"
                ' The reset sends a previously validated order to the red branch below, keeping
                ' its "Previamente validado" message, because only a new validation sets the Ok
                ' text.
                YaVerificado = False
                ' This is called only to fill the date and type labels; its result is ignored
                ' here.
                GetMyPedido(Ncodel)
            Else
                LblDiga.Text = "Verificando documento"
                Refresh()
                If GetMyPedido(Ncodel) Then
                    ' The timestamp combines the business date from Main.LblFecaja with the
                    ' current clock time, not the system date.
                    Dim cdatel As String = FechaFormatedYMD(Main.LblFecaja.Text) & " " & Now.ToString("HH:mm:ss")
                    If AddValidateDoc(Ncodel, cdatel, 1) Then
                        YaVerificado = True
                    Else
                        YaVerificado = False
                        LblDiga.Text = "Documento Previamente validado"
                    End If

                Else
                    LblDiga.Text = "Documento No encontrado"
                End If


            End If

            If YaVerificado Then
                Pb1.Image = My.Resources.check2
                LblDiga.Text = "Documento Validado Ok"
                Panelmain.BackColor = MyColorDordaBex
            Else
                Pb1.Image = My.Resources.check1
                Panelmain.BackColor = Color.Red
            End If
            ' The timer is turned on for every outcome, including errors, so the screen always
            ' resets itself.
            TrMain.Enabled = True
            FindCode = YaVerificado
        Catch ex As Exception
            CN_Close(CoN)
            LblDiga.Text = "Error: " & ex.Message
            Pb1.Image = My.Resources.check1
            Panelmain.BackColor = Color.Red
            TrMain.Enabled = True
            FindCode = False
        End Try

    End Function
    Private Function GetMyPedido(ByVal npedido As Integer) As Boolean
        If npedido = 0 Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then

        Else
            ' Without a connection, this returns False, and FindCode reports the document as not
            ' found.
            Return 0
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' An order counts as found only if its fdate equals the business date, so the same number
        ' from another day is rejected.
        Dim WhereisLe As String = "fpedid=" & npedido & " and fdate='" & FechaFormatedYMD(Main.LblFecaja.Text) & "'"

        LblFechaDoc.Text = "No Disponible"
        LblTipoDoc.Text = "No Disponible"
        MyCommand.CommandText = "select fdate,ftipo,fpedid from ventas where " & WhereisLe
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            Dim Cfecha As String = ""
            Dim VerifData As Boolean = False

            Dim tipodocc As String = "FCT"
            If MyData.Rows.Count > 0 Then
                LblNroPedido.Text = Val(MyData.Rows(0).Item("fpedid").ToString)
                LblFechaDoc.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                LblTipoDoc.Text = MyData.Rows(0).Item("ftipo").ToString
                VerifData = True

            End If


            CN_Close(CoN)

            Return VerifData
        Catch ex As Exception
            CN_Close(CoN)
            ' The exception is rethrown so that FindCode's Catch shows the error text and turns
            ' the panel red.
            Throw
        End Try
    End Function

    Private Sub TrMain_Tick(sender As Object, e As EventArgs) Handles TrMain.Tick
        ' The timer runs only once: it switches itself off and then restores the idle screen.
        TrMain.Enabled = False
        Panelmain.BackColor = MyColorDordaBex
        LimpiarLocalData()
    End Sub

    Private Sub StationCheck_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtSearch.Focus()
    End Sub

    Private Sub TxtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If FindCode(TxtSearch.Text) Then
            End If
            ' The box is cleared whatever the result, so the next scan does not add to the old
            ' text.
            TxtSearch.Text = ""
        End If
    End Sub

End Class
