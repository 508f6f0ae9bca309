' Declares the fields of a Windows Forms form class that is split across partial class files and
' marked as designer generated. Toolbar labels, text boxes, buttons and separators, menu items, a
' table layout panel, a check box and a label are held as fields. These sit beside three private
' per-instance state fields: one Integer and two Booleans.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Accmore
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso de código

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is declared Friend WithEvents, so any code in the same assembly can reach
    ''' it and a Handles clause in this class can attach to its events. Assigning a new control to
    ''' one of these fields detaches those handlers from the old control and attaches them to the
    ''' new one.
    ''' </summary>
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblaa1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtfilt1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblaa2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtfilt2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tlapplic As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblacciones As System.Windows.Forms.Label
    Friend WithEvents lbliddepart As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblwhat As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlcheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblresultado As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarProductosSinMovimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuajustacostomonedasx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoDeUnidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarTipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chktodos As CheckBox
    Friend WithEvents AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirPrecioIgualAOtroPrecioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuGanSobreGan As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' At class level Dim makes these three fields Private to the form. They start at 0 and False
    ''' and keep their values for the life of each form instance, shared by every member of the
    ''' partial class that reads or writes them.
    ''' </summary>
    Dim slrow As Integer
    Dim sliminarproduct As Boolean
    Dim notificadoCambiosBackup As Boolean

End Class
