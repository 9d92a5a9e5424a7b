Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuFerramentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_BancoDeDados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_Configuracoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_BancoDeDados_Configurar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_BancoDeDados_Backup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_BancoDeDados_RestaurarBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Sair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents labelHost As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelHostname As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelUsername As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelEmpresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNomeEmpresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSpring As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelVersao As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelVersaoSistema As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pbx_Superior As System.Windows.Forms.PictureBox
    Friend WithEvents pbx_Esquerda As System.Windows.Forms.PictureBox
    Friend WithEvents pbx_Direita As System.Windows.Forms.PictureBox
    Friend WithEvents MenuAjuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAjuda_VerificarAtualizacoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerCheckUpdate As System.Windows.Forms.Timer
    Friend WithEvents MenuManutencao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_GerarUpdateDat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_ConfiguracoesProxy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_Separador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuManutencao_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuManutencao_Testes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents Tsp_BarraPrincipal As Falcon.ToolStripEx
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Ponto_Notavel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Conjunto_Eletrico As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuCadastros_ContasUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_PermissoesMenus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_Separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentas_RastreamentoErros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_PesquisaAlteracoesAuditoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_TrocarUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_TrocarEmpresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_Separador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentasBancoDeDadosSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuAjuda_VerificarAtualizacoesRedeLocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas_FazerBackupBancoDados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_Conversao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMapa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_CriaFormularios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Separator2 As System.Windows.Forms.ToolStripSeparator

End Class
