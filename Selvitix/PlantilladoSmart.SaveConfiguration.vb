' Saves this form's layout template to a pipe-delimited text file and wires the toolbar buttons
' that save, close, preview and print. SaveAllConfiguration walks six containers in a fixed order
' (headers, items, finals, each as a tab container then a panel), turns every supported control
' into a CheckBoxData record, and writes one line per record. The save button builds the template
' name from DevolverAl of lbltipo plus lblmodel. Preview and print both trigger that save before
' handing off to Plantillado.PreDoc.
Imports System.Runtime.InteropServices

Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only ever returns True: a failure while writing the file surfaces as an exception to the
    ''' caller rather than as False.
    ''' </summary>
    Private Function SaveAllConfiguration(elName As String) As Boolean
        ' Record order follows container order and then each container's Controls collection
        ' order, and that order becomes the line order in the file.
        Dim list As New List(Of CheckBoxData)


        ' In the tab containers, checkboxes keep their checked state with empty text, textboxes
        ' keep their text, and NumericUpDown controls keep their value as text; statusCheck is
        ' True for both editable kinds. Any other control type is skipped.
        For Each ctrl As Control In Me.TbHeaders.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                ' Location and Size values are already integers; the implicit string round trip
                ' through Integer.Parse and Boolean.Parse returns the same values. ItemStyle is
                ' always 0 in this method.
                Dim data As New CheckBoxData With {.Name = chkBox.Name, .LocationX = Integer.Parse(chkBox.Location.X), .LocationY = Integer.Parse(chkBox.Location.Y), .SizeWidth = Integer.Parse(chkBox.Size.Width), .SizeHeight = Integer.Parse(chkBox.Size.Height), .ItemStyle = 0, .statusCheck = Boolean.Parse(chkBox.Checked), .Texto = ""}
                list.Add(data)
            ElseIf (TypeOf ctrl Is TextBox) Then
                Dim texbox As TextBox = CType(ctrl, TextBox)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = True, .Texto = texbox.Text}
                list.Add(data)
            ElseIf (TypeOf ctrl Is NumericUpDown) Then
                Dim texbox As NumericUpDown = CType(ctrl, NumericUpDown)
                ' CType of the Decimal value to String follows the current culture, so 2.5 may be
                ' written as "2,5" on a comma-decimal system.
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = True, .Texto = CType(texbox.Value, String)}
                list.Add(data)
            End If
        Next


        ' In the panels only checkboxes and labels are saved; a label records position and size
        ' with statusCheck False and empty Texto, so its caption is not stored.
        For Each ctrl As Control In Me.PHeaders.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                Dim data As New CheckBoxData With {.Name = chkBox.Name, .LocationX = Integer.Parse(chkBox.Location.X), .LocationY = Integer.Parse(chkBox.Location.Y), .SizeWidth = Integer.Parse(chkBox.Size.Width), .SizeHeight = Integer.Parse(chkBox.Size.Height), .ItemStyle = 0, .statusCheck = Boolean.Parse(chkBox.Checked), .Texto = ""}
                list.Add(data)
            ElseIf (TypeOf ctrl Is Label) Then
                Dim texbox As Label = CType(ctrl, Label)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = False, .Texto = ""}
                list.Add(data)
            End If
        Next

        '====== items
        For Each ctrl As Control In Me.TbItems.Controls
            ' Same rules as the header tab container, applied to the items section.
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                Dim data As New CheckBoxData With {.Name = chkBox.Name, .LocationX = Integer.Parse(chkBox.Location.X), .LocationY = Integer.Parse(chkBox.Location.Y), .SizeWidth = Integer.Parse(chkBox.Size.Width), .SizeHeight = Integer.Parse(chkBox.Size.Height), .ItemStyle = 0, .statusCheck = Boolean.Parse(chkBox.Checked), .Texto = ""}
                list.Add(data)
            ElseIf (TypeOf ctrl Is TextBox) Then
                Dim texbox As TextBox = CType(ctrl, TextBox)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = True, .Texto = texbox.Text}
                list.Add(data)
            ElseIf (TypeOf ctrl Is NumericUpDown) Then
                Dim texbox As NumericUpDown = CType(ctrl, NumericUpDown)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = True, .Texto = CType(texbox.Value, String)}
                list.Add(data)
            End If
        Next


        ' Same rules as the header panel: checkboxes with state, labels with geometry only.
        For Each ctrl As Control In Me.PItems.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                Dim data As New CheckBoxData With {.Name = chkBox.Name, .LocationX = Integer.Parse(chkBox.Location.X), .LocationY = Integer.Parse(chkBox.Location.Y), .SizeWidth = Integer.Parse(chkBox.Size.Width), .SizeHeight = Integer.Parse(chkBox.Size.Height), .ItemStyle = 0, .statusCheck = Boolean.Parse(chkBox.Checked), .Texto = ""}
                list.Add(data)
            ElseIf (TypeOf ctrl Is Label) Then
                Dim texbox As Label = CType(ctrl, Label)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = False, .Texto = ""}
                list.Add(data)
            End If
        Next

        '===== final
        For Each ctrl As Control In Me.TbFinals.Controls
            ' Final-section tab container, handled like the header and items tab containers.
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                Dim data As New CheckBoxData With {.Name = chkBox.Name, .LocationX = Integer.Parse(chkBox.Location.X), .LocationY = Integer.Parse(chkBox.Location.Y), .SizeWidth = Integer.Parse(chkBox.Size.Width), .SizeHeight = Integer.Parse(chkBox.Size.Height), .ItemStyle = 0, .statusCheck = Boolean.Parse(chkBox.Checked), .Texto = ""}
                list.Add(data)
            ElseIf (TypeOf ctrl Is TextBox) Then
                Dim texbox As TextBox = CType(ctrl, TextBox)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = True, .Texto = texbox.Text}
                list.Add(data)
            ElseIf (TypeOf ctrl Is NumericUpDown) Then
                Dim texbox As NumericUpDown = CType(ctrl, NumericUpDown)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = True, .Texto = CType(texbox.Value, String)}
                list.Add(data)
            End If
        Next


        ' Final-section panel, the last group written, so its lines end the file.
        For Each ctrl As Control In Me.Pfinal.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                Dim data As New CheckBoxData With {.Name = chkBox.Name, .LocationX = Integer.Parse(chkBox.Location.X), .LocationY = Integer.Parse(chkBox.Location.Y), .SizeWidth = Integer.Parse(chkBox.Size.Width), .SizeHeight = Integer.Parse(chkBox.Size.Height), .ItemStyle = 0, .statusCheck = Boolean.Parse(chkBox.Checked), .Texto = ""}
                list.Add(data)
            ElseIf (TypeOf ctrl Is Label) Then
                Dim texbox As Label = CType(ctrl, Label)
                Dim data As New CheckBoxData With {.Name = texbox.Name, .LocationX = Integer.Parse(texbox.Location.X), .LocationY = Integer.Parse(texbox.Location.Y), .SizeWidth = Integer.Parse(texbox.Size.Width), .SizeHeight = Integer.Parse(texbox.Size.Height), .ItemStyle = 0, .statusCheck = False, .Texto = ""}
                list.Add(data)
            End If
        Next


        ' No separators are inserted between RutaMain and EmpFolder. The name is upper-cased, so
        ' "abc" becomes ...Servicios\ABC.dll. Despite the extension, the content is plain text
        ' lines.
        Dim sFile As String = RutaMain.ToString & EmpFolder & "Servicios\" & elName.ToUpper & ".dll"

        ' Armar linea
        Dim listWriter As New List(Of String)
        Dim data1 As New CheckBoxData
        For Each data1 In list
            ' Eight fields in fixed order, with booleans written as True or False. For example, a
            ' checked checkbox "chkFecha" at (10,20) sized 80x17 gives
            ' "chkFecha|10|20|80|17|0|True|". A Texto containing "|" produces more than eight
            ' fields on that line.
            Dim linea As String = String.Format("{0}|{1}|{2}|{3}|{4}|{5}|{6}|{7}", data1.Name, data1.LocationX, data1.LocationY, data1.SizeWidth, data1.SizeHeight, data1.ItemStyle, data1.statusCheck, data1.Texto)
            listWriter.Add(linea)
        Next

        ' Replaces any existing file at that path entirely; the target directory must already
        ' exist or an exception is thrown.
        System.IO.File.WriteAllLines(sFile, listWriter)

        Return True

    End Function

    ''' <summary>
    ''' The folder prefix from DevolverAl and the model label are joined with no separator before
    ''' being passed as the template name.
    ''' </summary>
    Private Sub TlAlmacena_Click(sender As Object, e As EventArgs) Handles TlAlmacena.Click

        Dim Factu As New Facturacion

        Dim Folder As String = DevolverAl(Me.lbltipo.Text)

        If SaveAllConfiguration(Folder + Me.lblmodel.Text) Then

            ' The status message is set only after SaveAllConfiguration returns True, and Timer1
            ' is enabled after it.
            lblInforma.Text = "Guardado..."
            Me.Timer1.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Close raises FormClosing, which disposes the form in the handler below.
    ''' </summary>
    Private Sub mnuexit_Click(sender As Object, e As EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposing here means a closed instance of this form cannot be shown again.
    ''' </summary>
    Private Sub PlantilladoSmart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The preview and the test print run off the saved template, so the current layout is saved first.
    ''' </summary>
    Private Sub Tlfind_Click(sender As Object, e As EventArgs) Handles TlSeePreview.Click, TlPrint.Click
        ' PerformClick runs TlAlmacena_Click synchronously, so the file is fully written before
        ' the next line executes.
        TlAlmacena.PerformClick()
        ' lbltipo is copied to Plantillado before PreDoc runs. The first argument is True for the
        ' preview button and False for print, and the second is True only when lblStyle reads
        ' "Cuadricula".
        Plantillado.lbltipo.Text = lbltipo.Text : Plantillado.PreDoc(sender Is TlSeePreview, lblStyle.Text = "Cuadricula")

    End Sub


End Class
