Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_Tipo_Posto_Horario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Vip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Fases_Polos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Grandeza_Medida_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Modulo_Corte_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Modulo_Display_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Comunicacao_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoNotavel_Estruturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estrutura_Tipo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estrutura_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estrutura_Altura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estrutura_Esforco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Caracteristica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoNotavel_Estruturas_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Bitola_Condutor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Interna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Pessoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoIluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Posicao_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Ponto_Iluminacao_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Lampada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Braco_Luminaria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Luminaria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Potencia_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Controle_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Eq_Partida_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoIluminacao_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_PontoIluminacao_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuManutencao_ConfiguraTabelasDDA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_ConfiguraDadosTabelas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_MCPSE_Tabelas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Material_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Isolacao_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Seccionador_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Equipamentos_CompensadorReativo_Separator1 As System.Windows.Forms.ToolStripSeparator
End Class
