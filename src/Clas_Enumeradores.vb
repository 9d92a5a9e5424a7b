Public Class Clas_Enumeradores

    ''' <summary>
    ''' Tipo de VIP da unidade consumidora (coluna id_tipo_vip, tabela tipo_vip): o mapa pinta de
    ''' vermelho a do poste e de verde a do ponto fixo. Sem tipo (0) fica a cor da camada.
    ''' </summary>
    Public Enum Tipo_vip
        Poste = 1
        Ponto_Fixo = 2
    End Enum
End Class
