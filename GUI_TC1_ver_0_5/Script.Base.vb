Partial Public Class Script
    Inherits System.Windows.Forms.Form

#Region "1. Define Variable"

#End Region

End Class
