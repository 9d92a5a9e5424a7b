Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_PontoNotavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Auxiliares As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoNotavel_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuManutencao_CriaAuditoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Regiao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Proprietario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estruturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Grupo_Estruturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Subgrupo_Estruturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Conjunto_Eletrico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Area_Atuacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Distribuidora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoNotavel_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Situacao_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estruturas_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Estruturas_Materiais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Estrutura_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Unidade_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Estruturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estruturas_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Empresa_Usuo_Mutuo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Circuito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Circuito_AltaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Circuito_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Transformador_Distribuicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Transformador_Medida As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Transformador_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_CompensadorReativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Equipamentos_SistemaAterramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Segmentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Segmentos_SistemaDistribuicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao As System.Windows.Forms.ToolStripMenuItem
End Class
