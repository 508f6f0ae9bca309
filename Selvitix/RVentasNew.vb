' Declares the toolbar and menu controls and the per-instance state fields of a Windows Forms
' form. Because the class is partial, its other declarations share these members, and each field
' here holds its type's default until that code assigns it.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach with Handles clauses, and assigning a
    ''' new item to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents tlimpreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblCriterio As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlmoned As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorDatosEnDirecciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDetalladoDeTodosLosMediosDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorVentasSuperiorAlMontoDeterminadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarUnRegistroDeManeraAleatoriaEstiloSorteoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Integer fields start at 0 in each new form instance.
    ''' </summary>
    Dim Slrow1 As Integer
    Dim Slrow2 As Integer
    Dim Page1 As Integer
    Dim Fctdicsindec As Integer
    Dim Amores As Prod_listados
    ''' <summary>
    ''' Int16 limits this value to -32768 through 32767.
    ''' </summary>
    Dim Dondeestoy As Int16
    Dim ContenidofueCambiado As Boolean
    ''' <summary>
    ''' ReadOnly means only a declaration initializer or a constructor of this class can assign it.
    ''' </summary>
    ReadOnly Esther As Prod_listados

End Class
