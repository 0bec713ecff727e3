Partial Class ordersheet
    Inherits System.Windows.Forms.Form

End Class
