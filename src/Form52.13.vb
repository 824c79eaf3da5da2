Partial Public Class Form52
    Inherits System.Windows.Forms.Form

End Class
