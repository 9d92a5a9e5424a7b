Imports ADODB
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_Posicao_Eq_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Eq_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_CriaPesquisaDinamico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Consumidores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Grupo_Tarifario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Situacao_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Posicao_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Unidade_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Classe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Classe_Sub As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGerencial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGerencial_Unidades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGerencial_Unidades_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_MCPSE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_MCPSE_TipoBem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_DDA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Potencia_Reativa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_CompensadorReativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Tipos_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_CompensadorReativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Posicao_Eq_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Eq_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Eq_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Tipos_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Un_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Un_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Operacao_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Temporizador_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Posicao_Eq_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Eq_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Eq_Regulador As System.Windows.Forms.ToolStripMenuItem

End Class
