Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastros_Tipo_Unidade As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Tipos_Separator2 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Configuracao_Circuito As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Separator1 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Unidades_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Un_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Transformador_Separator1 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Un_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Posto_Transformacao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Interrupcao_Assimetrica As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Empresa_Terceirizada As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_Separator4 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Fabricante As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Tap As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Nucleo As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Ligacao_Ventilacao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Eq_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Eq_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Posicao_Eq_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator1 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Equipamentos_Transformador_Separator1 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Auxiliares_Tipos As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Classe_Tensao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Tensao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Corrente As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Capacidade_Elo_Fusivel As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Potencia_Aparente As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Auxiliares_Tipos_Separator1 As ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Posicao_Normal_Operacao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Meio_Isolante As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Controle As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Grupo_Tensao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Unidades_Seccionador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Un_Seccionador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Un_Seccionador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Posicao_Estado_Operacao As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Unidade_Transformador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Seccionador As ToolStripMenuItem
    Friend WithEvents MenuCadastros_Situacao_Eq_Seccionador As ToolStripMenuItem
End Class
