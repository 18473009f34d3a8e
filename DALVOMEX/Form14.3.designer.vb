Partial Class Form14
    Inherits System.Windows.Forms.Form

End Class
