<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly read or replace this field, and WithEvents turns
    ''' it into a property whose setter moves event bindings. When a new item is assigned, any
    ''' method that names this field in a Handles clause is detached from the old item and attached
    ''' to the new one. Assigning Nothing detaches those handlers entirely. So if this field is
    ''' renamed, every Handles clause that names it must be renamed too, or the handler stops
    ''' compiling.
    ''' </summary>
    Friend WithEvents MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Segmentos_Condutor As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripMenuItem raises Click only for itself. Items placed in its DropDownItems raise
    ''' their own Click, so a handler bound to a parent item does not run when the user picks one of
    ''' its children. A parent that only opens a submenu usually needs no handler at all.
    ''' </summary>
    Friend WithEvents MenuBdgd_Unidades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Compensadora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Compensadora_AltaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Compensadora_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Compensadora_BaixaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Consumidora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Consumidora_AltaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Consumidora_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Consumidora_BaixaTensao As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each of these fields holds a distinct ToolStripMenuItem instance. Two fields that point at
    ''' items with the same text are still separate objects, and each needs its own handler or its
    ''' own Handles entry.
    ''' </summary>
    Friend WithEvents MenuBdgd_Unidades_Geradora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Geradora_AltaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Geradora_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Geradora_BaixaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Reguladora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Reguladora_AltaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Reguladora_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Seccionadora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Seccionadora_AltaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Seccionadora_MediaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Seccionadora_BaixaTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Transformadora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Transformadora_Distribuicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Unidades_Transformadora_Subestacao As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a dividing line between neighbouring items. It cannot be
    ''' selected with the keyboard or mouse at run time, so although it is declared WithEvents like
    ''' the other fields, it gives the user nothing to click.
    ''' </summary>
    Friend WithEvents MenuBdgd_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_Auxiliares As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores_Bitola As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores_Formacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores_Geometria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Condutores_Isolacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Transformador_TipoLigacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Transformador_PotenciaAparente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Regulador_RelacaoTransformacaoTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Regulador_RelacaoTransformacaoTP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Equipamentos_Regulador_Tipo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Seccionadora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Seccionadora_PosicaoNormalOperacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Seccionadora_MeioIsolante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Transformadora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Transformadora_PostoTransformacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Transformadora_Tipo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Compensadora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_Compensadora_PotenciaReativa As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declaration order in this list does not decide where an item appears on screen. Display
    ''' order follows the order in which items are added to their owner's Items or DropDownItems
    ''' collection, so moving a field here changes nothing visible.
    ''' </summary>
    Friend WithEvents MenuBdgd_Auxiliares_Unidades_TipoUnidade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel_Tipo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel_Altura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel_Esforco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_PontoNotavel_Estrutura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_AreaLocalizacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_CapacidadeEloFusivel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_ConfiguracaoCircuito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_Corrente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_Posse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_SituacaoAtivacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_FasesConexao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Auxiliares_Tipos_GrupoTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Comerciais As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators are ordinary items in the owner's collection. Hiding or removing the items on one
    ''' side of a separator does not hide the separator itself, which can leave a stray line at the
    ''' edge of a menu.
    ''' </summary>
    Friend WithEvents MenuBdgd_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBdgd_AreAtuacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Barramento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Base As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_Bay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBdgd_ConjuntoEletrico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Clientes_Pendentes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Separator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Clicking anywhere on a ToolStripDropDownButton opens its drop-down; unlike a split button,
    ''' it has no separate action for its main face. Whichever child is chosen raises its own Click,
    ''' and the button also raises DropDownItemClicked with that item in the event arguments, so one
    ''' handler there can serve every child.
    ''' </summary>
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Un_Transformador As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' A ToolStripItem belongs to only one owner at a time, and adding it to another ToolStrip's
    ''' collection removes it from the first. An entry that must appear both on the toolbar and in a
    ''' menu therefore needs two separate item fields, each with its own handler.
    ''' </summary>
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGerencial_Fisico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Un_Seccionador As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Un_Regulador As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each of these separators is also a single instance, so the same separator object cannot
    ''' divide two different menus. Every menu that shows a divider needs its own field.
    ''' </summary>
    Friend WithEvents MenuCadastros_Unidades_Seccionador_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Unidades_Compensador_Reativo_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Unidades_Regullador_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentas_Sql_Commander As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuMovimentos_Tipo_Laudo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Laudo_Origem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Tipo_Laudo_Destino As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuMovimentos_Laudo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_Tipos_Separator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Enabling, disabling or hiding an item affects only that instance. A command reachable from
    ''' both a menu item and a toolbar item has to be updated on both fields to stay consistent.
    ''' </summary>
    Friend WithEvents MenuCadastros_Tipo_Conjunto_Medicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Local_Instalacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_ConjuntoMedicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Conjunto_Medicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Equipamentos_ConjuntoMedicao_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Situacao_Conjunto_Medicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Posicao_Conjunto_Medicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Relacao_Transformacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Classe_Exatidao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Movimentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Ponto_Notavel_Dmv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Segmento_Media_Tensao_Dmv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMovimentos_Segmento_Baixa_Tensao_Dmv As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like every field in this list, this item reaches its handler only through a Handles clause
    ''' naming the field, or through an explicit AddHandler on the item it currently holds.
    ''' </summary>
    Friend WithEvents TesteSynevexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatorios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatorios_Saldos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatorios_Saldos_Equipamentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Patrimonio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencao_CriaPrj As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton raises Click once for each press. If its CheckOnClick property is set, it
    ''' also flips Checked on each click before raising CheckedChanged, so a handler reading Checked
    ''' sees the new state.
    ''' </summary>
    Friend WithEvents Tsp_BarraPrincipal_Tsb_Mapa As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuCadastros_Ponto_Iluminacao_Tipos_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Tipo_Rele As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Controle_Rele As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Tipo_Potencia_Rele As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PontoIluminacao_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Reles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Estruturas_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastros_Pn_Estrutura_Protecao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_Pn_Estrutura_Estais As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Setting Enabled to False on an item that owns a submenu blocks the user from opening it, and
    ''' with it every child beneath. Disabling a parent is therefore enough to shut off a whole
    ''' branch.
    ''' </summary>
    Friend WithEvents MenuMapa_Mapa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMapa_Mapa_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuMapa_Configuracoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMapa_Cnf_Layer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMapa_Cnf_Layer_Rules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMapa_Cnf_Layer_Dsh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastros_PermissoesEspecial As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Because each field is Friend WithEvents, replacing one from outside this class at run time
    ''' leaves the old item displayed wherever it was added. The field and its handlers move to the
    ''' new object, while the visible item on the menu stays the old one unless it is swapped in the
    ''' collection as well.
    ''' </summary>
    Friend WithEvents MenuMapa_Cnf_Layer_Criterions As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These fields are Private, but FrmPrincipal is a partial class, so every part of the class
    ''' shares them.
    ''' </summary>
    Private idtb_Tabela As New DataTable
    ''' <summary>
    ''' The New initializer runs once for each FrmPrincipal instance, so every form starts with its
    ''' own empty DataSet that has no tables and is not Nothing. A DataTable can sit in only one
    ''' DataSet's Tables collection: adding idtb_Tabela here while it belongs to another DataSet
    ''' throws ArgumentException. Adding a second table under a name already present in idts_Dados
    ''' throws DuplicateNameException. Calling Clear on the DataSet removes the rows of every table
    ''' but keeps the tables and their columns, whereas Tables.Clear removes the tables themselves.
    ''' </summary>
    Private idts_Dados As New DataSet
    ''' <summary>
    ''' A DataRow always belongs to one DataTable. Reading the fields of a row that has been deleted
    ''' throws DeletedRowInaccessibleException. A row that has been removed from its table reports
    ''' RowState Detached.
    ''' </summary>
    Private idtr_Registros As DataRow

End Class
