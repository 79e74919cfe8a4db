Partial Public Class MMLED
    Inherits System.Windows.Forms.Form

End Class
