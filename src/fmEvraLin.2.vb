Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

End Class
