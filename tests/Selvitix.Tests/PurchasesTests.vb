Imports Selvitix

' Purchases of products (compraspro) and supplier payments (PagoProveedores): what each screen sets
' up as it opens, through the calls its Load makes.
Public Class PurchasesTests
    <Fact>
    Public Sub ThePurchaseDocumentPanelOpensWithItsEightSections()
        Using f As New compraspro
            f.IniciarPpanel1()
            f.Ajustarpanel1()
            Assert.Equal(582, f.TableLayoutPanel6.Height)
        End Using
    End Sub

    <Fact>
    Public Sub TheSupplierPaymentHistoryOpensOnTheMonthOfTheBusinessDate()
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/03/2026"
        Using f As New PagoProveedores
            f.InicioReporte()
            Assert.Equal("Mes Actual", f.tlwhere.Text)
            Assert.Equal(New Date(2026, 3, 1), f.date1.Value.Date)
            Assert.Equal(New Date(2026, 3, 14), f.date2.Value.Date)
        End Using
    End Sub
End Class
