Public Class Clas_Enumeradores

    Public Enum Tipo_vip
        Poste
        Ponto_Fixo
    End Enum
End Class
