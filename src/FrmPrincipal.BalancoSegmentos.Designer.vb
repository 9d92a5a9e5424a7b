Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuBdgd_EnergiaPassante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_IndicadoresGerenciais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_PontoNotavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_IluminacaoPublica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Comerciais_GrupoTarifario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Comerciais_CNAE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Comerciais_ClasseSubclasse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Comerciais_ClasseTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao_Alimentadores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Segmentos_RamalLigacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Balanco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Balanco_BalancoEnergia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Balanco_OrigemEnergia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Balanco_Subgrupo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Balanco_SituacaoContabil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Perda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Perda_Tecnica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Perda_NaoTecnica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Perda_Categoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Perda_Alocacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Condutor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Condutor_Geometria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Condutor_Formacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Condutor_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Condutor_Bitola As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Condutor_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Condutor_Isolacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Segmentos_Distribuicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmento_Alta_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmento_Media_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmento_Baixa_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Separator2 As System.Windows.Forms.ToolStripSeparator

End Class
