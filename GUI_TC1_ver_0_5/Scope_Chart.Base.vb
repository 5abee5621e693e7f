Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

End Class
