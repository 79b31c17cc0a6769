Partial Public Class TaskConfigurator
    Inherits WorkSpace
#Region "Properties"
#End Region

End Class
