Namespace Global.Falcon_Cad

    ''' <summary>
    ''' Cadastro de Segmento de Baixa Tensão: o cadastro genérico sobre a tabela Clas_Objetos.CO_Table_Segmento_Baixa_Tensao. O mapa o abre
    ''' com o critério do registro clicado ("id = n").
    ''' </summary>
    Public Class Frm_Cadastro_Segmento_Baixa_Tensao
        Inherits Frm_Cadastro

        Public Sub New(ByVal Call_Form As Falcon_Dic.Clas_Forms.Call_Forms)
            MyBase.New(Clas_Objetos.CO_Table_Segmento_Baixa_Tensao, "Segmento de Baixa Tensão", Call_Form)
        End Sub
    End Class

End Namespace
