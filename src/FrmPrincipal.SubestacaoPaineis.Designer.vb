Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_Segmentos_Condutor_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Segmento_Condutor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao_Subestacao_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Subestacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao_Barramento_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Funcao_Alimentador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Alimentador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Poligonal_Subestacao_Alimentadores_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Alimentador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Relacao_Corrente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Relacao_Potencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlp_principal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_secundario As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_terciario As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Dwg_Formularios As System.Windows.Forms.DataGridView
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Area_Atuacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Subestacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Barramento As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Alimentador As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuCadastros_Segmentos_Distribuicao_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Segmentos_Distribuicao_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Trecho_Segmento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Natureza_Segmento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Jumper_Segmento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Fase_Conexao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Unidades_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Interna_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Tipos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Unidade_Grupo As System.Windows.Forms.ToolStripMenuItem

End Class
