Partial Class FrmOptions
    Inherits System.Windows.Forms.Form

End Class
