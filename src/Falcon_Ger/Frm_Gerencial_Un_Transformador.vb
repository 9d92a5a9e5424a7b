Namespace Global.Falcon_Ger

    ''' <summary>
    ''' Gerencial das unidades transformadoras: quantidade e potência instalada (kVA) por
    ''' alimentador e situação, com a linha de total, lidas da tabela un_transformador ao abrir e a
    ''' cada Atualizar.
    ''' </summary>
    Public Class Frm_Gerencial_Un_Transformador
        Inherits Falcon_Sys.Frm_Base_Tabela

        Private Const CO_Sql As String =
            "SELECT COALESCE(`a`.`descricao`, '(sem alimentador)') AS `Alimentador`, COALESCE(`s`.`descricao`, '(sem situação)') AS `Situação`, " &
            "COUNT(*) AS `Quantidade`, COALESCE(SUM(`u`.`vl_potencia`), 0) AS `Potência (kVA)` FROM `un_transformador` `u` " &
            "LEFT JOIN `alimentador` `a` ON `a`.`id` = `u`.`id_alimentador` " &
            "LEFT JOIN `situacao_un_transformador` `s` ON `s`.`id` = `u`.`id_situacao_un_transformador` " &
            "GROUP BY `a`.`id`, `a`.`descricao`, `s`.`id`, `s`.`descricao` " &
            "UNION ALL SELECT 'Total', '', COUNT(*), COALESCE(SUM(`vl_potencia`), 0) FROM `un_transformador`"

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Method_Exclude_Form_List"> Método do dono que retira a janela da lista de janelas abertas</param>
        '''</summary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("Gerencial - Unidades Transformadoras", Method_Exclude_Form_List, CO_Sql)
        End Sub

    End Class

End Namespace
