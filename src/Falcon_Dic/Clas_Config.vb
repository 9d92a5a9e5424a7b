Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Configurações carregadas no início da sessão (e a cada troca de regional) a partir da
    ''' tabela de configurações e das tabelas de camadas do mapa.
    ''' </summary>
    Public Module Clas_Config

#Region "DECLARAÇÕES"

        ' Schemas das integrações (chaves schema.*); vazio quando a integração não existe
        Public Schema_Cep As String = String.Empty
        Public Schema_Life As String = String.Empty
        Public Schema_Meterage As String = String.Empty
        Public Schema_Warehouse As String = String.Empty

        ' Critérios SQL por grupo de unidades (chaves criterio.<grupo>)
        Public Criterions_Group_Unity As New Dictionary(Of String, String)

        ' Tabelas de integração (chaves integracao.tabela.<nome>)
        Public Integration_Tables As New Dictionary(Of String, String)

        ' Id da camada (cnf_layer) de cada índice de camada do mapa (chaves camada.<Layer_Index>)
        Public Layer_Index_Id As New Dictionary(Of Integer, Integer)

#End Region

#Region "CARGA"

        ''' <summary>
        ''' Executa a consulta (valores como parâmetros posicionais ?) e devolve as suas linhas
        ''' numa DataTable; vazia quando a consulta falha (o erro vai para o log).
        ''' </summary>
        Public Function Load_Table_Rows(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Try
                Return Falcon_Sys.Bd_Get_Table(Sql, Values)
            Catch ex As Exception
                Clas_MySQL.Log_Error(Sql, ex)
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Chaves da tabela de configurações que começam por Prefix, sem o prefixo, com os seus valores.
        ''' </summary>
        Private Function Load_Config_Group(ByVal Table As String, ByVal Prefix As String) As Dictionary(Of String, String)
            Dim ldic_Grupo As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each ldtr_Linha As DataRow In Load_Table_Rows("SELECT `chave`, `valor` FROM `" & Table.Replace("`", "") & "` WHERE `chave` LIKE ?", Prefix & "%").Rows
                ldic_Grupo(CStr(ldtr_Linha("chave")).Substring(Prefix.Length)) = IIf(IsDBNull(ldtr_Linha("valor")), "", ldtr_Linha("valor")).ToString
            Next
            Return ldic_Grupo
        End Function

#End Region

#Region "INICIALIZAÇÃO"

        ''' <summary>
        ''' Schemas das integrações: comercial (Integracao.BD_LinkCenter), CEP, vida útil, medição e almoxarifado.
        ''' </summary>
        Public Sub Initialize_Schema_Name_Integration(ByVal Table As String)
            Dim ldic_Schemas As Dictionary(Of String, String) = Load_Config_Group(Table, "schema.")
            Clas_Main.Integracao.BD_LinkCenter = If(ldic_Schemas.ContainsKey("comercial"), ldic_Schemas("comercial"), "")
            Schema_Cep = If(ldic_Schemas.ContainsKey("cep"), ldic_Schemas("cep"), "")
            Schema_Life = If(ldic_Schemas.ContainsKey("vida"), ldic_Schemas("vida"), "")
            Schema_Meterage = If(ldic_Schemas.ContainsKey("medicao"), ldic_Schemas("medicao"), "")
            Schema_Warehouse = If(ldic_Schemas.ContainsKey("almoxarifado"), ldic_Schemas("almoxarifado"), "")
        End Sub

        Public Sub Initialize_Criterions_Group_Unity(ByVal Table As String)
            Criterions_Group_Unity = Load_Config_Group(Table, Falcon_Plg.Mod_Forms.CO_Prefix_Criterion)
        End Sub

        ''' <summary>
        ''' Sistema de coordenadas (código EPSG) das coordenadas gravadas, chave gps.epsg.
        ''' </summary>
        Public Sub Intialize_Gps(ByVal Table As String)
            Clas_Main.Gps.Epsg = CInt(Clas_MySQL.Get_Config("gps.epsg", 0, "", Table))
        End Sub

        Public Sub Initialize_Integration_Tables(ByVal Table As String)
            Integration_Tables = Load_Config_Group(Table, "integracao.tabela.")
        End Sub

        ''' <summary>
        ''' Para cada índice de camada do mapa (Clas_Objetos.Layer_Index), o id da camada em cnf_layer.
        ''' </summary>
        Public Sub Initialize_Layer_Index(ByVal Table As String)
            Dim ldic_Camadas As Dictionary(Of String, String) = Load_Config_Group(Table, "camada.")
            Layer_Index_Id.Clear()
            For Each lint_Indice As Clas_Objetos.Layer_Index In [Enum].GetValues(GetType(Clas_Objetos.Layer_Index))
                If ldic_Camadas.ContainsKey(lint_Indice.ToString) AndAlso IsNumeric(ldic_Camadas(lint_Indice.ToString)) Then
                    Layer_Index_Id(lint_Indice) = CInt(ldic_Camadas(lint_Indice.ToString))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Camadas do mapa (cnf_layer) em Clas_Objetos.Layer.
        ''' </summary>
        Public Sub Load_Cnf_Layer()
            Clas_Objetos.Layer.Clear()
            For Each ldtr_Linha As DataRow In Load_Table_Rows("SELECT `id`, `nome`, `tabela`, `geometria` FROM `cnf_layer` ORDER BY `id`").Rows
                Clas_Objetos.Layer.Add(New Clas_Layer With {.Id = CInt(ldtr_Linha("id")),
                                                            .Name = ldtr_Linha("nome").ToString,
                                                            .Table_Layer = ldtr_Linha("tabela").ToString,
                                                            .Geometry = ldtr_Linha("geometria").ToString})
            Next
        End Sub

        ''' <summary>
        ''' Regras das camadas (cnf_layer_rules) com as suas definições de exibição (cnf_layer_dsh) em Clas_Layer_Dsh.Layer_Dsh.
        ''' </summary>
        Public Sub Load_Cnf_Layer_Rules()
            Clas_Layer_Dsh.Layer_Dsh.Clear()
            For Each ldtr_Linha As DataRow In Load_Table_Rows("SELECT `r`.`id`, `r`.`id_cnf_layer`, `r`.`descricao`, `r`.`criterio`, `d`.`cor`, `d`.`escala_minima` " &
                                                              "FROM `cnf_layer_rules` `r` LEFT JOIN `cnf_layer_dsh` `d` ON `d`.`id_cnf_layer_rules` = `r`.`id` ORDER BY `r`.`id_cnf_layer`, `r`.`id`").Rows
                Clas_Layer_Dsh.Layer_Dsh.Add(New Clas_Layer_Dsh With {.Id_Cnf_Layer_Rules = CInt(ldtr_Linha("id")),
                                                                      .Id_Cnf_Layer = CInt(ldtr_Linha("id_cnf_layer")),
                                                                      .Descricao = ldtr_Linha("descricao").ToString,
                                                                      .Criterio = ldtr_Linha("criterio").ToString,
                                                                      .Cor = ldtr_Linha("cor").ToString,
                                                                      .Min_Scale = IIf(IsDBNull(ldtr_Linha("escala_minima")), 0, ldtr_Linha("escala_minima"))})
            Next
        End Sub

#End Region

    End Module

End Namespace
