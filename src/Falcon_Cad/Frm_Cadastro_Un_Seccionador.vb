Namespace Global.Falcon_Cad

    ''' <summary>
    ''' Cadastro de Unidade Seccionadora: o cadastro genérico sobre a tabela Clas_Objetos.CO_Table_Un_Seccionador. O mapa o abre
    ''' com o critério do registro clicado ("id = n").
    ''' </summary>
    Public Class Frm_Cadastro_Un_Seccionador
        Inherits Frm_Cadastro

        Public Sub New(ByVal Call_Form As Falcon_Dic.Clas_Forms.Call_Forms)
            MyBase.New(Clas_Objetos.CO_Table_Un_Seccionador, "Unidade Seccionadora", Call_Form)
        End Sub
    End Class

End Namespace
