Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuOperacao_Tipo_Km_Movimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Situacao_OS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Situacao_Sub_OS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Os_Comercial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Grupo_Clas_Com As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Os As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Prazo_Situacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Operacao_OS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Motivo_Liberar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperacao_Tipo_Motivo_Projeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_ConverteDadosU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Local_Eq_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Bypass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tss_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tss_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_BarraPrincipal_Tss_Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuManutencao_DbUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_CriaVisoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentas_Empresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Disjuntor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Instalacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Padrao_Medicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Resistencia_Regulatoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Grupo_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Custos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Tipo_Projeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Tipo_Item_Projeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Tipo_Classe_Projeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Projeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Situacao_Projeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Sistema_Atendimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Prj As System.Windows.Forms.ToolStripMenuItem
End Class
