Partial Class RventasNew
    Inherits System.Windows.Forms.Form

    Friend WithEvents tmrefresh As System.Windows.Forms.Timer
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl25 As System.Windows.Forms.Label
    Friend WithEvents Date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CmbMoving As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents InformeDeVentasACreditoPorCobrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeCobrosPorVentasACreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeAbonosPorApartadosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeEgresosSalidasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeDocumentosConIGTFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSeeRepdocall0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeUtilidadOGananciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EncontrarSerialesEnDocumentosToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EncontrarProductosEnDocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EncontrarLotesEnDocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mnuseeproductos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TLImprimir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ReporteDeDocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeTotalGeneralYFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents LoQueEstoyViendoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarElContenidoDeCadaDocumentoEnUnArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexport_indiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblTit1 As System.Windows.Forms.Label
    Friend WithEvents LblCampo23 As System.Windows.Forms.Label
    Friend WithEvents LblCampo1 As System.Windows.Forms.Label
    Friend WithEvents LblCampo22 As System.Windows.Forms.Label
    Friend WithEvents LblCampo21 As System.Windows.Forms.Label
    Friend WithEvents LblCampo20 As System.Windows.Forms.Label
    Friend WithEvents LblCampo19 As System.Windows.Forms.Label
    Friend WithEvents LblCampo18 As System.Windows.Forms.Label
    Friend WithEvents LblTit23 As System.Windows.Forms.Label
    Friend WithEvents LblTit22 As System.Windows.Forms.Label
    Friend WithEvents LblTit21 As System.Windows.Forms.Label
    Friend WithEvents LblTit20 As System.Windows.Forms.Label

End Class
