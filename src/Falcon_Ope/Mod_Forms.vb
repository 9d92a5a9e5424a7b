Namespace Global.Falcon_Ope

    ''' <summary>
    ''' Cadastros do menu Operação: o item clicado abre o cadastro da sua tabela (o nome do item sem
    ''' "MenuOperacao_", em minúsculas).
    ''' </summary>
    Public Module Mod_Forms

        Public Sub Call_Form(ByVal Owner As Form, ByVal Sender As Object, ByVal Id As Double, ByVal Criterion_Owner As String,
                             ByVal Method_Exclude_Form_List As String, ByVal Method_Add_Form_List As String)
            Call Falcon_Cad.Mod_Forms.Open_Form(Owner, Sender, New Falcon_Dic.Clas_Forms.Call_Forms With {.Id = Id, .Criterion_Owner = Criterion_Owner,
                                                .Method_Exclude_Form_List = Method_Exclude_Form_List, .Method_Add_Form_List = Method_Add_Form_List}, "menuoperacao_")
        End Sub
    End Module

End Namespace
