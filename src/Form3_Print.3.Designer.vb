Partial Class Form3_Print
    Inherits System.Windows.Forms.Form

End Class
