Namespace Global.Falcon_Cad

    ''' <summary>
    ''' Abre, a partir do item de menu clicado, o cadastro da sua tabela: o nome do item sem o prefixo
    ''' do menu, em minúsculas (MenuCadastros_Tipo_Subestacao -> tipo_subestacao), a mesma regra com
    ''' que os botões da barra principal acham o item de menu da tabela.
    ''' </summary>
    Public Module Mod_Forms

        ''' <summary>Itens dos menus Cadastros, Movimentação (tipos e pendentes) e Projeto.</summary>
        Public Sub Call_Form(ByVal Owner As Form, ByVal Sender As Object, ByVal Call_Form As Falcon_Dic.Clas_Forms.Call_Forms)
            Call Open_Form(Owner, Sender, Call_Form, "menucadastros_", "menumovimentos_", "menuprojeto_")
        End Sub

        ''' <summary>Itens de movimento (DMV) do menu Movimentação: o cadastro das movimentações da tabela do item.</summary>
        Public Sub Call_Form_Mov(ByVal Owner As Form, ByVal Sender As Object, ByVal Call_Form As Falcon_Dic.Clas_Forms.Call_Forms)
            Call Open_Form(Owner, Sender, Call_Form, "menumovimentos_")
        End Sub

        ''' <summary>
        ''' Abre, com dono Owner, o cadastro da tabela do item de menu Sender (o nome do item sem o
        ''' primeiro dos Prefixes com que começa, em minúsculas). O cadastro se põe na lista de janelas
        ''' abertas do dono e se retira dela pelos métodos de Call_Form, e seleciona o registro de
        ''' Call_Form.Id / Criterion_Owner quando dados.
        ''' </summary>
        Public Function Open_Form(ByVal Owner As Form, ByVal Sender As Object, ByVal Call_Form As Falcon_Dic.Clas_Forms.Call_Forms, ByVal ParamArray Prefixes() As String) As Frm_Cadastro
            Dim ltsi_Item As ToolStripItem = CType(Sender, ToolStripItem)
            Dim lstr_Tabela As String = ltsi_Item.Name.ToLower
            Dim lstr_Titulo As String = ltsi_Item.Text.Replace("&", "")

            For Each lstr_Prefixo As String In Prefixes
                If lstr_Tabela.StartsWith(lstr_Prefixo) Then
                    lstr_Tabela = lstr_Tabela.Substring(lstr_Prefixo.Length)
                    Exit For
                End If
            Next

            ' Vários itens têm o mesmo texto ("Tipo", "Situação"): o título leva o do menu acima.
            If ltsi_Item.OwnerItem IsNot Nothing Then
                lstr_Titulo = ltsi_Item.OwnerItem.Text.Replace("&", "").Replace("...", "").Trim & " - " & lstr_Titulo
            End If

            Dim lfrm_Cadastro As New Frm_Cadastro(lstr_Tabela, lstr_Titulo, Call_Form)
            lfrm_Cadastro.Show(Owner)
            Return lfrm_Cadastro
        End Function

    End Module

End Namespace
