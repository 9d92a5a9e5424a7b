Imports TatukGIS.NDK
Imports TatukGIS.Formats.Shapefile
Imports System.Environment
Imports System.Data.Common
Imports Falcon_Dic


Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

#Region "Variaveis"
    Dim teste_uid As Long = 00000000000

    '################################################################################################################
    'Contem a sequencia de rotinas e pastas presentes em Rotinas_class que nao necessitam ser validadas ao fechar
    '################################################################################################################
    Dim istr_Method_Exclude_Form_List As String = String.Empty

    '--------------------------------------------------------------------------------------------------------------------------------
    'Variaveis designadas para ser usadas novamente em outra verificacao do item selecionado no treeview das simbologias e atividades
    '--------------------------------------------------------------------------------------------------------------------------------
    'Herda o item clicado ao carregar no treeview de simbologia
    Dim istr_button_action As String = String.Empty

    'Variaveis de icones designadas ao onde o mouse entrou ocasionando todos os eventos de movimento do mouse dentro do Gis_canvas
    Dim icur_mouse_hand As Cursor = Cursors.Hand

    'Variavel de icon para o click de rotação do ponto
    Dim icur_mouse_rotation As Cursor = Cursors.NoMove2D

    'Indica que pode ativar o evento de exibir a distancia de linha dado o evento do mouse
    Dim isMeassure_Line As Boolean = False

    'Indica que pode ativar o evento de exibir a area dado o evento do mouse
    Dim isMeassure_Polygon As Boolean = False

    'Bkp dinamico, sendo modificado a cada labelfield em cada selecao individual da camada para poder acessar o item real no gis_canvas
    Dim bkp_label_field As String = String.Empty

    ''Variaveis do legenda
    Dim iint_Layer_Selection As Integer = -1

    'valor minimo e maximo de angulo
    Dim iint_Angulo_Min As Integer = -180
    ''' <summary>
    ''' Together with iint_Angulo_Min this bounds the angle to one full turn of 360 degrees, with 0
    ''' in the middle; a value outside -180..180 falls outside this range.
    ''' </summary>
    Dim iint_Angulo_Max As Integer = 180

    'valor inicial de angulo, que depois de clicado atualiza o label com o mesmo
    Dim iint_Angulo As Integer = 0

    'Armazena o ultimo angulo antes de fechar o formulario
    Dim iint_Angulo_Last_Text As Integer

    'valor inicial da posição do mouse na hora do click, sendo x ou y;
    Dim iint_Angulo_Position_Mouse_X As Integer = 0

    'Vetor de lyaers e shapes do projeto para passar para o form APLC
    Dim ltglv_Camadas(0 To 14) As TGIS_LayerVector
    ''' <summary>
    ''' VB array bounds are inclusive, so 0 To 14 gives 15 slots, the same as ltglv_Camadas; an
    ''' index of 15 or more throws IndexOutOfRangeException. Keep the bounds of these four arrays
    ''' equal when changing any of them.
    ''' </summary>
    Dim ltgsp_Shapes(0 To 14) As TGIS_Shape
    Dim istr_Name_Layer(0 To 14) As String
    Dim ibln_Visible_Layer(0 To 14) As Boolean

    'Size minimo para visualizacao de pontos
    Dim iintMinZoomSize As Integer = -5
    Dim iintSizeConjunto As Integer = -5
    Dim iintSizePoste As Integer = -20
    Dim iintSizeLine As Integer = -5

    'String que guardara informacao sobre os resultados encontrados
    Dim istr_Matches_Found As String = ""

    'Coordenadas do evento linha/poligono, dos pontos atuais...
    Dim idbl_point_x_start As Double = 0
    Dim idbl_point_y_start As Double = 0
    Dim idbl_point_x_into As Double = 0
    Dim idbl_point_y_into As Double = 0

    'Indica que for pressionado o CTRL
    Dim ibln_ctrl_pressed As Boolean = False

    'Herda o form CNF_USER_LAYER

    'Lista de tabelas, id e simbologias para o usuario decidir entre elas (caso exista coincidencia de id geografico)
    Dim icls_id_table_multiselect As New List(Of Clas_Gis_Point)

#End Region

    Private WithEvents dlgSaveImage As System.Windows.Forms.SaveFileDialog
    Private WithEvents Ttp_Info As ToolTip

    ''' <summary>
    ''' InitializeComponent has to run before ActiveControl is set, so that Tgvw_Plotagem already
    ''' refers to a control; setting it first would assign Nothing and the form would open without
    ''' focus on the map.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.ActiveControl = Tgvw_Plotagem
    End Sub

End Class
