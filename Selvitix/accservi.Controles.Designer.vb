Partial Class accservi
    Inherits System.Windows.Forms.Form

    Friend WithEvents dbchargue As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlypanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblacciones As System.Windows.Forms.Label
    Friend WithEvents tlopccion As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pb1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarcaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueContengaLaPalabraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblavise As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DefinirUnPorcentajeDeDescuentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComisiónesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirUnPorcentajeDeComisiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisminuirPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpuestoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirTodosAExentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirTodosAIVA1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirTodosAIVA2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirTodosAIVA3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorcentajeSobrePreciosDeVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstablecerPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirTodosLosPreciosDeVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
