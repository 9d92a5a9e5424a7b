Partial Public Class FrmPrincipal
    Inherits Form

#Region " Windows Form Designer generated code "

#End Region

End Class
