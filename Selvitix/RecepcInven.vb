' Declares the designer-managed half of a Windows Forms form, holding its menu items, status-bar
' labels, labels and a combo box as WithEvents fields, so that handlers can attach to them through
' Handles clauses, plus integer fields as form-level state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecepcInven
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AplicarExistenciasAlInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuincluirpeso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblMonedaOrden As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Cmborigena As System.Windows.Forms.ComboBox
    Friend WithEvents MnuFileFromFilial As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these Private fields, and each starts at zero.
    ''' </summary>
    Dim EsMuyNuevo, Slrow, Slrow1, Nclaseexport, Slselect As Integer
    ''' <summary>
    ''' Int16 holds only -32768 to 32767; assigning a larger value raises an overflow.
    ''' </summary>
    Dim Nsatuscomo As Int16

End Class
