Partial Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

End Class
