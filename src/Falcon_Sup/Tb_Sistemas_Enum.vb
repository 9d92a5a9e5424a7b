Namespace Global.Falcon_Sup

    Public Enum Tb_Sistemas_Enum
        Falcon
    End Enum

End Namespace
