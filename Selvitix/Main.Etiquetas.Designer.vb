Partial Class Main
    Inherits System.Windows.Forms.Form

    Public WithEvents LblSuc As Label
    Public WithEvents lblconfiguration As Label
End Class
