' Runs a Windows Forms window that lists the rows of the MySQL `stations` table in the grid Db1
' and lets the user add, rename or delete them. Each query method builds its own connection from
' the shared server, database and credential values, opens it in a Using block and reads the
' results with a data reader. The toolbar buttons drive an edit mode: New or Edit unlocks the text
' boxes, disables the grid and the other buttons, and enables Save and Cancel. Save or Cancel
' reverses that state. LblIdCaja holds the id of the station on screen, and 0 there marks a new
' record.
Imports MySql.Data.MySqlClient

Public Class CajaMain
    ''' <summary>
    ''' Index of the grid row picked last in Selecc; it is used only to read that row's id cell.
    ''' </summary>
    Dim Slrow As Byte = 0
    ''' <summary>
    ''' Set only by PreparaCosa; when True, picking a row closes the form instead of loading the
    ''' station for editing.
    ''' </summary>
    Dim SoloSelect As Boolean = False

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CajaMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' With True, switches the form to pick-only mode: New is disabled and the top panel row
    ''' shrinks to 25. With False, nothing changes.
    ''' </summary>
    Friend Sub PreparaCosa(nlue As Boolean)
        If nlue Then
            tlnew.Enabled = False
            SoloSelect = True
            TableLayoutPanel1.RowStyles(0).Height() = 25
        End If
    End Sub

    ''' <summary>
    ''' The grid gets two columns, name then id, and Selecc reads the id from column index 1.
    ''' </summary>
    Private Sub CajaMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Estación")
        Db1.Columns.Add(1, "Id")
        ListarEstaciones()
    End Sub

    ''' <summary>
    ''' Clears the grid before querying, so any connection or query error, which is caught silently,
    ''' leaves the grid empty. Rows come sorted by station name in ascending order.
    ''' </summary>
    Public Sub ListarEstaciones()
        Dim mCneBuilder As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserDordaBexRoot,
            .Password = PassDordaBexRoot,
            .ConnectionTimeout = 240
        }
        Db1.Rows.Clear()
        Try
            Using mCn As New MySqlConnection(mCneBuilder.ToString)
                mCn.Open()
                Dim sqlp As String = "select nequipo,nidcaja from stations order by nequipo asc"
                Dim mcmd As New MySqlCommand(sqlp, mCn)
                Using mdr As MySqlDataReader = mcmd.ExecuteReader
                    While mdr.Read
                        Db1.Rows.Add(mdr.GetString("nequipo"), mdr.GetInt32("nidcaja"))

                    End While
                    mCn.Close()
                End Using
            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears the fields first, so when no row matches, the label shows 0, the boxes are blank and
    ''' the function returns False. When a row is read it returns True. Any exception also returns
    ''' False.
    ''' </summary>
    Function ObtieneEstation(nid As Integer) As Boolean
        ObtieneEstation = False
        LimpiarTodo()
        Try
            Dim mCneBuilder As New MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserDordaBexRoot,
                .Password = PassDordaBexRoot,
                .ConnectionTimeout = 240
            }
            Using mCn As New MySqlConnection(mCneBuilder.ToString)
                mCn.Open()
                Dim sqlp As String = "select * from stations where nidcaja=" & nid
                Dim mcmd As New MySqlCommand(sqlp, mCn)
                Using mdr As MySqlDataReader = mcmd.ExecuteReader
                    While mdr.Read
                        LblIdCaja.Text = mdr.GetInt32("nidcaja")
                        ' Copies the label's id into the editable id box through Val; for example
                        ' "7" stays "7".
                        TxtIdCaja.Text = Val(LblIdCaja.Text)
                        TxtNombreCaja.Text = mdr.GetString("nequipo")
                        ObtieneEstation = True

                    End While
                    mCn.Close()
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Setting the label to 0 means no station is loaded. Edit and delete then refuse to act, and
    ''' Save treats the entry as a new insert.
    ''' </summary>
    Sub LimpiarTodo()
        LblIdCaja.Text = 0
        TxtNombreCaja.Clear()
        TxtIdCaja.Clear()
    End Sub

    ''' <summary>
    ''' Called on grid click and key-up and uses the grid's current row. In pick-only mode it writes
    ''' the id into LblIdCaja and closes. Otherwise it enables Edit and Delete and loads that
    ''' station into the fields.
    ''' </summary>
    Sub Selecc()
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
        LblIdCaja.Text = Db1.Item(1, Slrow).Value
        If SoloSelect Then
            Me.Close()
            Me.Dispose()
        Else
            tlkill.Enabled = True
            tledit.Enabled = True
            ObtieneEstation(Val(Db1.Item(1, Slrow).Value))
        End If
    End Sub

    ''' <summary>
    ''' Enter in the name box moves focus to the id box.
    ''' </summary>
    Private Sub TxtNombreCaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNombreCaja.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TxtIdCaja.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Proposes the next id as the highest existing one plus one; with a maximum of 12 it suggests
    ''' 13. If the query fails, 0 comes back and 1 is suggested.
    ''' </summary>
    Sub SugerirCodigo()
        TxtIdCaja.Text = ObtenerLastIdCodeMp() + 1
    End Sub

    Private Function ObtenerLastIdCodeMp() As Integer
        Dim mCneBuilder As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserDordaBexRoot,
            .Password = PassDordaBexRoot,
            .ConnectionTimeout = 240
        }
        Dim nro As Integer = 0
        Try
            Using mCn As New MySqlConnection(mCneBuilder.ToString)
                mCn.Open()
                Dim sqlp As String = "select max(nidcaja) as id from stations"
                Dim mcmd As New MySqlCommand(sqlp, mCn)
                Using mdr As MySqlDataReader = mcmd.ExecuteReader
                    While mdr.Read
                        nro = mdr.GetInt32(0)
                    End While
                    mCn.Close()
                End Using
            End Using
            Return nro
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Refuses while a save is pending or no station is loaded. The id box stays read-only, so the
    ''' UPDATE built later writes the same id back.
    ''' </summary>
    Private Sub tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If tlsave.Enabled Then Exit Sub
        If Val(LblIdCaja.Text) = 0 Then Exit Sub
        LockCtrls(False)
        TxtIdCaja.ReadOnly = True
        Db1.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        tlnew.Enabled = False
        tlcancel.Enabled = True
        tlsave.Enabled = True
        TxtNombreCaja.Focus()
    End Sub

    ''' <summary>
    ''' Edit and Delete are disabled before the question is asked, so after a "No" answer both stay
    ''' off until another row is selected. The list is reloaded whether the delete succeeds or
    ''' fails.
    ''' </summary>
    Private Sub Tlkill_Click(sender As Object, e As EventArgs) Handles tlkill.Click
        If Val(LblIdCaja.Text) = 0 Then Exit Sub
        If tlsave.Enabled Then Exit Sub
        tlkill.Enabled = False
        tledit.Enabled = False
        ' The dialog result is stored as a Byte and compared with vbNo.
        Dim res As Byte = MsgBox("¿Desea eliminar la Estación: " & TxtNombreCaja.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                       "Eliminar Estación")
        If res = vbNo Then Exit Sub
        If CrearVarios("delete from stations where nidcaja=" & Val(LblIdCaja.Text), 0) Then
            MsgBox("¡Eliminada satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Resultado Satisfactorio")
            LimpiarTodo()
        Else
            MsgBox("¡No se pudo eliminar la Estación seleccionada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al eliminar la Estación")
        End If
        ListarEstaciones()
    End Sub

    ''' <summary>
    ''' Restores the browsing state without reloading, so the text boxes keep whatever was typed.
    ''' </summary>
    Private Sub tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        Db1.Enabled = True
        tlkill.Enabled = False
        tledit.Enabled = False
        tlnew.Enabled = True
        tlcancel.Enabled = False
        tlsave.Enabled = False
        LockCtrls(True)
    End Sub

    ''' <summary>
    ''' True locks both boxes and sets the top row to 42. False unlocks them and enlarges that row
    ''' to 90 for editing.
    ''' </summary>
    Sub LockCtrls(falsep As Boolean)
        TxtNombreCaja.ReadOnly = falsep
        TxtIdCaja.ReadOnly = falsep
        If falsep Then
            TableLayoutPanel1.RowStyles(0).Height() = 42
        Else
            TableLayoutPanel1.RowStyles(0).Height() = 90
        End If
    End Sub

    ''' <summary>
    ''' LimpiarTodo sets the label to 0, which makes the following Save an insert. The id box is
    ''' then pre-filled with the suggested next id.
    ''' </summary>
    Private Sub tlnew_Click(sender As Object, e As EventArgs) Handles tlnew.Click
        If tlsave.Enabled Then Exit Sub
        LockCtrls(False)
        Db1.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        tlnew.Enabled = False
        LimpiarTodo()
        SugerirCodigo()
        tlcancel.Enabled = True
        tlsave.Enabled = True
        TxtNombreCaja.Focus()
    End Sub

    ''' <summary>
    ''' Example: with label 0, id box "13" and name "Caja 2", it checks that neither id 13 nor that
    ''' name exists, then inserts. With a nonzero label it skips those checks and updates the row
    ''' holding the label's id. On a failed write the form stays in edit mode.
    ''' </summary>
    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        Dim esnuevo As Boolean = False
        If Val(TxtIdCaja.Text) = 0 Then
            MsgBox("Debe definir un numero de ID valido para esta Estación", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            Exit Sub
        End If
        If Val(LblIdCaja.Text) = 0 Then
            If Val(TxtIdCaja.Text) = 0 Then
                MsgBox("Debe definir un numero de ID valido para esta Estación", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
                Exit Sub
            End If
            ' The numeric id is passed as a string. It is numeric, so the lookup runs against
            ' nidcaja.
            If CheckExistEstacion(Val(TxtIdCaja.Text)) Then
                MsgBox("El número de ID usado para esta Estación ya Existe, no puede usarlo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Código de ID existente")
                Exit Sub
            End If
            ' The column is chosen with IsNumeric, so a name made only of digits, such as "5", is
            ' compared against ids rather than names.
            If CheckExistEstacion(TxtNombreCaja.Text) Then
                MsgBox("El Nombre " & TxtNombreCaja.Text & " usado para esta Estación ya Existe, no puede usarlo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Nombre de Estación existente")
                Exit Sub
            End If
            esnuevo = True
        End If
        ' The cleaned name is written back into the box before the empty check, so text that
        ' cleans down to nothing is rejected.
        TxtNombreCaja.Text = LimpiarINjection(ReemP(TxtNombreCaja.Text))
        If TxtNombreCaja.Text = "" Then
            MsgBox("¡Debe definir un Nombre para el pago!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            Exit Sub
        End If
        If CrearEditarCaja(esnuevo, Val(TxtIdCaja.Text), TxtNombreCaja.Text) Then
            MsgBox("Cambios ejecutados Satisfactorimente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Proceso satisfactorio")
        Else
            MsgBox("No se pudo procesar los cambios en el Medio de pago definido", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Proceso fallido")
            Exit Sub
        End If
        Db1.Enabled = True
        tlkill.Enabled = False
        tledit.Enabled = False
        tlcancel.Enabled = False
        tlsave.Enabled = False
        tlnew.Enabled = True
        LockCtrls(True)
        ListarEstaciones()
    End Sub

    Private Function CheckExistEstacion(nid As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim cad As String = "nidcaja=@nid"
        If Not IsNumeric(nid) Then cad = "nequipo=@nid"

        Dim mCneBuilder As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserDordaBexRoot,
            .Password = PassDordaBexRoot,
            .ConnectionTimeout = 240
        }
        Dim nro As Boolean = False
        Try
            Using mCn As New MySqlConnection(mCneBuilder.ToString)
                mCn.Open()
                Dim nrv As Integer = 0
                Dim sqlp As String = "select nidcaja from stations where " & cad
                Dim mcmd As New MySqlCommand(sqlp, mCn)
                mcmd.Parameters.AddWithValue("@nid", nid)
                Using mdr As MySqlDataReader = mcmd.ExecuteReader
                    While mdr.Read
                        nro = True
                    End While
                    mCn.Close()
                End Using
            End Using
            Return nro
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' The id is passed as a Byte, so the Double from Val is converted at the call; a value outside
    ''' 0 to 255 raises an overflow there. The name loses its single quotes and is cut to 30
    ''' characters. An insert sets nparametro to 0, and an update targets the row named by
    ''' LblIdCaja. The result is whatever CrearVarios returns.
    ''' </summary>
    Function CrearEditarCaja(CrearEditar As Boolean, mpidcode As Byte, mequipo As String) As Boolean
        Dim cad As String
        If CrearEditar Then
            cad = "INSERT INTO stations(nidcaja,nequipo,nparametro) VALUES(" & mpidcode & ",'" & Microsoft.VisualBasic.Left(Replace(mequipo, "'", ""), 30) & "',0)"
        Else
            cad = "UPDATE stations set nidcaja=" & mpidcode & ",nequipo='" & Microsoft.VisualBasic.Left(Replace(mequipo, "'", ""), 30) & "' where nidcaja=" & Val(LblIdCaja.Text)
        End If
        If CrearVarios(cad, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs the row selection on every key release as well as on clicks, so arrow-key moves also
    ''' load the current row.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        Selecc()
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        Selecc()
    End Sub
End Class
