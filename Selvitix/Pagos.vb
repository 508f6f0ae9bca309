' Declares the designer-generated fields of a partial Windows Forms form: its labels, panels,
' picture boxes, buttons, one menu item and one checkbox, all as Friend WithEvents fields, plus
' one private Byte field.
Imports merchant
Imports DPFPShared
Imports System.ComponentModel
Imports PrtFiscal_DevPrSeInst_Lib
Imports System.Drawing.Printing
Imports RestSharp
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Pagos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any Handles clause in this class bind to these controls' events, and
    ''' handlers move automatically to the new control whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents lbltotigtf As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents piigtf As System.Windows.Forms.PictureBox
    Friend WithEvents pirecargo As System.Windows.Forms.PictureBox
    Friend WithEvents pidcto As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblcaligtf As System.Windows.Forms.Label
    Friend WithEvents pnlinternacional As System.Windows.Forms.Panel
    Friend WithEvents btninternacional As System.Windows.Forms.Button
    Friend WithEvents lblinternacional As System.Windows.Forms.Label
    Friend WithEvents pnlerrorpagos As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbldet_internacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_otrnacional As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripMenuItem appears only once it is added to a menu or strip's Items collection;
    ''' this field only holds the reference.
    ''' </summary>
    Friend WithEvents mnumedio11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkcalcularigt As System.Windows.Forms.CheckBox
    Friend WithEvents lblotro3 As System.Windows.Forms.Label
    Friend WithEvents LblUltimoPago As System.Windows.Forms.Label

    ''' <summary>
    ''' As a Byte it holds only 0 to 255 and starts at 0 until assigned.
    ''' </summary>
    Private SienlaceVpos As Byte

End Class
