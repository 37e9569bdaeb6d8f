Partial Public Class myHome
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

End Class
