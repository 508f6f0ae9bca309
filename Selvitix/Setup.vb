' Declares the Setup window as a Windows Forms form, along with the controls it holds as fields,
' in the layout the Windows Forms designer generates. Each control field is marked WithEvents, so
' any method whose Handles clause names that field receives the control's events. No logic runs
' here; the code only names the controls and one numeric field that the form can read and change.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DFiscalCOM
Imports PrtFiscal_DevPrSeInst
Imports PrtFiscal_DevPrSeInst.DevPrSeInst
Imports System.Net.Mail
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components added to this container are disposed together when the container is disposed; the
    ''' field stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend lets code anywhere in the assembly reach the control. WithEvents moves any
    ''' Handles-bound handlers to the new instance whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents btnImplemenCtrlCobro As System.Windows.Forms.Button
    Friend WithEvents BtnEditTax As System.Windows.Forms.Button
    Friend WithEvents btnKillTickeBalanza As System.Windows.Forms.Button
    Friend WithEvents btnKillAct As System.Windows.Forms.Button
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents chlFormProvee As System.Windows.Forms.CheckBox
    Friend WithEvents chlPedTineVirt As System.Windows.Forms.CheckBox
    Friend WithEvents btnAtrasar10 As System.Windows.Forms.Button
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Pbsello As System.Windows.Forms.PictureBox
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents BtnImplementaFct As System.Windows.Forms.Button
    Friend WithEvents BtnNewEmpresa As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtSerieNumberA As System.Windows.Forms.TextBox
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents chkexigirpiezasinproducts As System.Windows.Forms.CheckBox
    Friend WithEvents gpAutoSoporte As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdFixDate As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents ChkSmsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStrasarTodoDB As System.Windows.Forms.Button
    Friend WithEvents Label256 As System.Windows.Forms.Label
    Friend WithEvents CmbOrdenCompra As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOrdenCompra As System.Windows.Forms.Button
    Friend WithEvents Label265 As System.Windows.Forms.Label
    Friend WithEvents Label266 As System.Windows.Forms.Label
    Friend WithEvents TxtCodeUniqEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents chkExigeRefPaysAll As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label267 As System.Windows.Forms.Label
    Friend WithEvents chkAduanas As System.Windows.Forms.CheckBox
    Friend WithEvents Label268 As System.Windows.Forms.Label
    Friend WithEvents Label269 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblRutaPlu As System.Windows.Forms.Label
    Friend WithEvents Label270 As System.Windows.Forms.Label
    Friend WithEvents Label271 As System.Windows.Forms.Label
    Friend WithEvents cmbCharacLineBal As System.Windows.Forms.ComboBox
    Friend WithEvents Label273 As System.Windows.Forms.Label
    Friend WithEvents cmbEquipoDefault As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSerieNumberB As System.Windows.Forms.TextBox
    Friend WithEvents Label272 As System.Windows.Forms.Label
    Friend WithEvents chkExigeVendeItems As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The type name is unqualified, so it must resolve through an import in effect for the whole
    ''' project, because none of the Imports above names System.Windows.Forms.
    ''' </summary>
    Friend WithEvents LinkLabel5 As LinkLabel
    ''' <summary>
    ''' Dim at class level makes this a Private field. As an Int16 it starts at zero and can hold
    ''' only values from -32768 to 32767.
    ''' </summary>
    Dim ECuenta As Int16
End Class
