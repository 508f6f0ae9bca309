' Menu commands here move every control on the panel the form is currently showing. They pick
' PHeaders when ndondeestoyHoy is 0 and Pfinal when it is 2, then pass that panel and a movement
' kind to MoverControles. Any other value of ndondeestoyHoy makes each command do nothing.
' CheckBoxData is a separate plain class holding a checkbox's name, position, size, style, checked
' state and text as simple values.
Imports System.Xml.Serialization
Imports MySql.Data
Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

#Region "Sub y Funnciones"

#End Region

#Region "Items Menu"

    Private Sub MoverTodosHastaAbajoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoverTodosHastaAbajoToolStripMenuItem.Click
        ' Only states 0 and 2 have a target panel, and each handler below repeats the same two-way
        ' choice.
        If ndondeestoyHoy = 0 Then
            MoverControles(PHeaders, TipoMovimiento.MoverAlTopeInferior)
        ElseIf ndondeestoyHoy = 2 Then
            MoverControles(Pfinal, TipoMovimiento.MoverAlTopeInferior)
        End If
    End Sub

    Private Sub VerTodosHaciaArribaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerTodosHaciaArribaToolStripMenuItem.Click
        If ndondeestoyHoy = 0 Then
            MoverControles(PHeaders, TipoMovimiento.MoverAlTopeSuperior)
        ElseIf ndondeestoyHoy = 2 Then
            MoverControles(Pfinal, TipoMovimiento.MoverAlTopeSuperior)
        End If
    End Sub

    Private Sub MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem.Click
        If ndondeestoyHoy = 0 Then
            MoverControles(PHeaders, TipoMovimiento.Desplazar10PixelesAbajo)
        ElseIf ndondeestoyHoy = 2 Then
            MoverControles(Pfinal, TipoMovimiento.Desplazar10PixelesAbajo)
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as the other handlers, passing the Desplazar10PixelesArriba movement kind.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If ndondeestoyHoy = 0 Then
            MoverControles(PHeaders, TipoMovimiento.Desplazar10PixelesArriba)
        ElseIf ndondeestoyHoy = 2 Then
            MoverControles(Pfinal, TipoMovimiento.Desplazar10PixelesArriba)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Explicit values 0 to 3 fix the integer each movement kind maps to wherever it is stored or
    ''' compared as a number.
    ''' </summary>
    Private Enum TipoMovimiento As Integer
        MoverAlTopeSuperior = 0
        MoverAlTopeInferior = 1
        Desplazar10PixelesArriba = 2
        Desplazar10PixelesAbajo = 3
    End Enum

End Class

''' <summary>
''' Every member is a public read/write property of a primitive or string type, so an instance
''' carries only plain data and no behavior.
''' </summary>
Public Class CheckBoxData

    Public Property Name As String
    Public Property LocationX As Integer
    Public Property LocationY As Integer
    Public Property SizeWidth As Integer
    Public Property SizeHeight As Integer
    Public Property ItemStyle As Byte
    Public Property statusCheck As Boolean
    Public Property Texto As String
End Class
