Partial Class ExpedientImportation
    Inherits System.Windows.Forms.Form

End Class
