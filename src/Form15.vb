Public Class Form15
    Inherits System.Windows.Forms.Form

End Class
