Namespace Global.Falcon_Bdgd

    ' Cadastros das entidades do BDGD: cada formulário é o cadastro genérico (Falcon_Cad.Frm_Cadastro)
    ' sobre a tabela da sua entidade (tabelas em db/falcon/20_bdgd.sql).

    ''' <summary>
    ''' Segmentos do Sistema de Distribuição: um só formulário para as três tensões; a tabela vem do
    ''' menu ("ssdat", "ssdmt" ou "ssdbt").
    ''' </summary>
    Public Class frmCadastroSegmentoSistemaDistribuicaoBaixaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        ''' <summary>
        ''' Tabela serves both as the table the base form reads and writes and as the suffix of the
        ''' window title. It must not be Nothing, because ToUpper runs on it before the base
        ''' constructor does.
        ''' </summary>
        Public Sub New(ByVal Tabela As String)
            ' For example, "ssdmt" gives the title "Segmento do Sistema de Distribuição - SSDMT".
            ' The base keeps the lower-case code as its table and builds the form Name from it.
            MyBase.New(Tabela, "Segmento do Sistema de Distribuição - " & Tabela.ToUpper)
        End Sub
    End Class

    ''' <summary>
    ''' This class and the ones after it only fix a table code and a title. All loading, searching,
    ''' editing, saving and deleting is done by Frm_Cadastro under the user's access rules.
    ''' </summary>
    Public Class frmCadastroEquipMedidor
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' No Call_Form argument is passed, so this class supplies no Id, no selection
            ' criterion and no owner-list method names. The base receives only the parameter's
            ' default.
            MyBase.New("eqme", "Equipamento Medidor")
        End Sub
    End Class

    Public Class frmCadastroEquipRegulador
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' The code must name a table in the current database. The base looks it up in
            ' information_schema and shows an error message instead of a grid when it is absent.
            MyBase.New("eqre", "Equipamento Regulador")
        End Sub
    End Class

    Public Class frmCadastroEquipSeccionador
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' The form Name becomes the base's list prefix followed by "eqse", so every open
            ' window of this class carries the same Name.
            MyBase.New("eqse", "Equipamento Seccionador")
        End Sub
    End Class

    Public Class frmCadastroEquipTransforSubestação
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' The class name holds a non-ASCII letter, which Visual Basic accepts in identifiers.
            ' The table code passed to the base is plain "eqtrs".
            MyBase.New("eqtrs", "Equipamento Transformador de Subestação")
        End Sub
    End Class

    Public Class frmCadastroEquipTransforDistribuicao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("eqtrd", "Equipamento Transformador de Distribuição")
        End Sub
    End Class

    Public Class frmCadastroEquipTransforMedida
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' Column headers come from the column comments of "eqtrm" when the structure loaded at
            ' startup has them. Otherwise they come from the column names themselves.
            MyBase.New("eqtrm", "Equipamento Transformador de Medida")
        End Sub
    End Class

    Public Class frmCadastroEquipTransforServiAux
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("eqtrsx", "Equipamento Transformador de Serviço Auxiliar")
        End Sub
    End Class

    Public Class frmCadastroEquipCompReativo
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("eqcr", "Equipamento Compensador de Reativo")
        End Sub
    End Class

    Public Class frmCadastroEquipSistAterramento
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("eqsiat", "Equipamento Sistema de Aterramento")
        End Sub
    End Class

    Public Class frmCadastroSegCondutor
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' Columns of "segcon" with binary or geometry types are left out of the grid and never
            ' written back, because the base maps only scalar MySQL types.
            MyBase.New("segcon", "Segmento Condutor")
        End Sub
    End Class

    Public Class frmCadastroRamalLigacao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ramlig", "Ramal de Ligação")
        End Sub
    End Class

    Public Class frmCadastroUnidadeConsumidoraAltaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' The three consumer forms differ only in their code: "ucat", "ucmt" and "ucbt" select
            ' separate tables, each with its own columns and key.
            MyBase.New("ucat", "Unidade Consumidora de Alta Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeConsumidoraMediaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ucmt", "Unidade Consumidora de Média Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeConsumidoraBaixaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ucbt", "Unidade Consumidora de Baixa Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeGeradoraAltaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' The generator forms follow the same pattern as the consumer forms, with one table
            ' per voltage level: "ugat", "ugmt" and "ugbt".
            MyBase.New("ugat", "Unidade Geradora de Alta Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeGeradoraMediaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ugmt", "Unidade Geradora de Média Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeGeradoraBaixaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ugbt", "Unidade Geradora de Baixa Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeCompensadoraReativoAltaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("uncrat", "Unidade Compensadora de Reativo de Alta Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeCompensadoraReativoMediaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("uncrmt", "Unidade Compensadora de Reativo de Média Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeCompensadoraReativoBaixaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("uncrbt", "Unidade Compensadora de Reativo de Baixa Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeReguladoraAltaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' Unlike the consumer, generator and compensator groups, the regulator group has only
            ' two forms here: "unreat" and "unremt".
            MyBase.New("unreat", "Unidade Reguladora de Alta Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeReguladoraMediaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("unremt", "Unidade Reguladora de Média Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeSeccionadoraAltaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("unseat", "Unidade Seccionadora de Alta Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeSeccionadoraMediaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("unsemt", "Unidade Seccionadora de Média Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeSeccionadoraBaixaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("unsebt", "Unidade Seccionadora de Baixa Tensão")
        End Sub
    End Class

    Public Class frmCadastroUnidadeTransformadoraDistribuicao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("untrd", "Unidade Transformadora de Distribuição")
        End Sub
    End Class

    Public Class frmCadastroUnidadeTransformadoraSubestacao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("untrs", "Unidade Transformadora de Subestação")
        End Sub
    End Class

    Public Class frmCadastroCnae
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' Rows of "cnae" are listed ordered by the first primary-key column when one exists.
            ' Otherwise they appear in the order the server returns them.
            MyBase.New("cnae", "CNAE")
        End Sub
    End Class

    Public Class frmCadastroBase
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("base", "Base")
        End Sub
    End Class

    Public Class frmCadastroAreaAtuacao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("arat", "Área de Atuação")
        End Sub
    End Class

    Public Class frmCadastroConj
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("conj", "Conjunto Elétrico")
        End Sub
    End Class

    Public Class frmCadastroSubestacao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' The base wraps the table name in backticks in every statement it builds, so short
            ' codes such as "sub" and "bar" are sent quoted.
            MyBase.New("sub", "Subestação")
        End Sub
    End Class

    Public Class frmCadastroBarramento
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("bar", "Barramento")
        End Sub
    End Class

    Public Class frmCadastroCircuitoAltaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ctat", "Circuito de Alta Tensão")
        End Sub
    End Class

    Public Class frmCadastroCircuitoMediaTensao
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ctmt", "Circuito de Média Tensão")
        End Sub
    End Class

    Public Class frmCadastroPontoNotavel
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ponnot", "Ponto Notável")
        End Sub
    End Class

    Public Class frmCadastroBay
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' A search in this form matches the typed text against all loaded columns of "bay"
            ' joined together, not against a single field.
            MyBase.New("bay", "Bay")
        End Sub
    End Class

    Public Class frmCadastroPontoIluminacaoPublica
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("pip", "Ponto de Iluminação Pública")
        End Sub
    End Class

    Public Class frmCadastroIndicadoresGerenciais
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' Without Rule_Save the grid of "indger" is read-only and the Salvar button is
            ' disabled. Without Rule_Delete the Excluir button is disabled.
            MyBase.New("indger", "Indicadores Gerenciais")
        End Sub
    End Class

    Public Class frmCadastroBalancoEnergia
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("be", "Balanço de Energia")
        End Sub
    End Class

    Public Class frmCadastroEnergiaPassante
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("ep", "Energia Passante")
        End Sub
    End Class

    Public Class frmCadastroPerdaTecnica
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            MyBase.New("pt", "Perda Técnica")
        End Sub
    End Class

    Public Class frmCadastroPerdaNaoTecnica
        Inherits Falcon_Cad.Frm_Cadastro

        Public Sub New()
            ' New rows are inserted with only their non-null columns, so server defaults fill the
            ' remaining columns of "pnt".
            MyBase.New("pnt", "Perda Não Técnica")
        End Sub
    End Class

End Namespace
