Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_Equipamentos_Regulador_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Consumidores_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Eq_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Eq_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Eq_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Condutor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Condutor_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Conjunto_Isoladores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Material_Isoladores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Composicao_Isoladores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Segmento_Condutor_Iso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Capacidade_Interrupcao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Tipo_Marca_Veiculo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Tipo_Combustivel_Veiculo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Tipo_Uso_Veiculo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Tipo_Modelo_Veiculo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Veiculo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuOperacao_Auxiliar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Setor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Profissao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Condicao_Clima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Auxiliar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Veiculo_Proprietario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVeiculos_Veiculo_Itens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Motivo_Reprovacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Servico_Executado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Equipe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Colaborador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Prazo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Motivo_Cancelamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Classificacao_Comercial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Servico As System.Windows.Forms.ToolStripMenuItem
End Class
