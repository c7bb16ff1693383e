Public Class Form_VerDwl
    Inherits System.Windows.Forms.Form
End Class
