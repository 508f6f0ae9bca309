Partial Class Plantillado
    Inherits System.Windows.Forms.Form

End Class
