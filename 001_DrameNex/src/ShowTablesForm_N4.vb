Public Class ShowTablesForm_N4
    Inherits System.Windows.Forms.Form
End Class
