Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Medidor_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Patrimonio As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pat As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Instalacao_Eq_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjeto_Tipo_Prj_Movto_Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Protecao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator5 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Faixa_Tensao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Perdas_Trafo As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Ramal_Ligacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Ramal_Ligacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Ramal_Ligacao_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Ramal_Ligacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Segmentos_Distribuicao_Tipos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Situacao_Segmento_Media_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Segmento_Baixa_Tensao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Eq_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator6 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Motivo_Movimento As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Eq_Movimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_Separador4 As ToolStripSeparator
    Friend WithEvents MenuFerramentas_DePara As ToolStripMenuItem
    Friend WithEvents MenuFerramentas_DePara_Un_Transformador As ToolStripMenuItem
    Friend WithEvents MenuMovimentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Controle_Dmv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Situacao_Dmv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Estorno_Dmv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Pnt_Causas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Pnt_Mov_Clas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Motivo_Movimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Pnt_Movimento As ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Unc_Movimento As ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Un_Consumidor As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes As System.Windows.Forms.ToolStripMenuItem

End Class
