Partial Class Frm_Teste3
    Inherits System.Windows.Forms.Form

End Class
