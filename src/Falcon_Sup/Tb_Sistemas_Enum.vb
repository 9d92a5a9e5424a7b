Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Falcon is explicitly 1, so no member of this enum has the value 0.
    ''' </summary>
    Public Enum Tb_Sistemas_Enum
        Falcon = 1
    End Enum

End Namespace
