Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

End Class
