' Clicking tlmonea or tlmoneb copies its text into lblmoneda and lblhidemoneda, may swap the
' hidden label for txtnameotrmone's text, then calls DeterminaElCambio once both labels are set.
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    Private Sub Tlmonea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonea.Click
        lblmoneda.Text = tlmonea.Text
        lblhidemoneda.Text = lblmoneda.Text
        ' txtnameotrmone overrides the hidden label only when it is non-empty and the chosen text
        ' differs from Mone.ToString; otherwise both labels match.
        If lblhidemoneda.Text <> Mone.ToString And txtnameotrmone.Text <> "" Then lblhidemoneda.Text = txtnameotrmone.Text
        DeterminaElCambio()
    End Sub

    Private Sub Tlmoneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmoneb.Click
        lblmoneda.Text = tlmoneb.Text
        lblhidemoneda.Text = lblmoneda.Text
        ' The same override rule as the tlmonea handler.
        If lblhidemoneda.Text <> Mone.ToString And txtnameotrmone.Text <> "" Then lblhidemoneda.Text = txtnameotrmone.Text
        DeterminaElCambio()
    End Sub

End Class
