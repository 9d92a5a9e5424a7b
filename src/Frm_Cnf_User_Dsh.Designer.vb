<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Cnf_User_Dsh
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim CSUnits1 As TatukGIS.NDK.TGIS_CSUnits = New TatukGIS.NDK.TGIS_CSUnits()
        Me.Tsp_Barra_Opcoes = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Barra_Opcoes_Tsb_Salvar = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Barra_Opcoes_Tsb_Fechar = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Barra_Opcoes_Tss_Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Barra_Opcoes_Tsb_Padrao = New System.Windows.Forms.ToolStripButton()
        Me.Gbx_ViewerWnd = New System.Windows.Forms.GroupBox()
        Me.Lbl_vd_selectionwidth = New System.Windows.Forms.Label()
        Me.Nud_vd_selectionwidth = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_vd_seleciontransparency = New System.Windows.Forms.Label()
        Me.Nud_vd_seleciontransparency = New System.Windows.Forms.NumericUpDown()
        Me.Chk_vd_selectionoutlineonly = New System.Windows.Forms.CheckBox()
        Me.Pbx_vd_selectioncolor = New System.Windows.Forms.PictureBox()
        Me.Btn_vd_selectioncolor = New System.Windows.Forms.Button()
        Me.Lbl_vd_selectioncolor = New System.Windows.Forms.Label()
        Me.Cbx_vd_font_name = New System.Windows.Forms.ComboBox()
        Me.Lbl_vd_font_name = New System.Windows.Forms.Label()
        Me.Btn_vd_backcolor = New System.Windows.Forms.Button()
        Me.Pbx_vd_backcolor = New System.Windows.Forms.PictureBox()
        Me.Lbl_vd_backcolor = New System.Windows.Forms.Label()
        Me.Sts_Barra_Situacao = New System.Windows.Forms.StatusStrip()
        Me.Sts_Barra_Situacao_Tssl_Data_Cadastro = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Sts_Barra_Situacao_Tssl_Ultima_Movimentacao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Sts_Barra_Situacao_Tssl_Usuario_Data = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Fdg_Fontes = New System.Windows.Forms.FontDialog()
        Me.Gbx_NorthArrow = New System.Windows.Forms.GroupBox()
        Me.Lbl__na_style = New System.Windows.Forms.Label()
        Me.Cbx_na_style = New System.Windows.Forms.ComboBox()
        Me.Chk_na_transparent = New System.Windows.Forms.CheckBox()
        Me.Pbx_na_forecolor = New System.Windows.Forms.PictureBox()
        Me.Btn_na_forecolor = New System.Windows.Forms.Button()
        Me.Nud_na_font_size = New System.Windows.Forms.NumericUpDown()
        Me.Chk_na_font_underline = New System.Windows.Forms.CheckBox()
        Me.Chk_na_font_strikeout = New System.Windows.Forms.CheckBox()
        Me.Chk_na_font_italic = New System.Windows.Forms.CheckBox()
        Me.Chk_na_font_bold = New System.Windows.Forms.CheckBox()
        Me.Cbx_na_font_name = New System.Windows.Forms.ComboBox()
        Me.Lbl_na_font_name = New System.Windows.Forms.Label()
        Me.Btn_na_rose_bordercolor = New System.Windows.Forms.Button()
        Me.Pbx_na_rose_bordercolor = New System.Windows.Forms.PictureBox()
        Me.Lbl_na_rose_bordercolor = New System.Windows.Forms.Label()
        Me.Btn_na_rose_backcolor = New System.Windows.Forms.Button()
        Me.Pbx_na_rose_backcolor = New System.Windows.Forms.PictureBox()
        Me.Lbl_na_rose_backcolor = New System.Windows.Forms.Label()
        Me.Btn_na_backcolor = New System.Windows.Forms.Button()
        Me.Pbx_na_backcolor = New System.Windows.Forms.PictureBox()
        Me.Lbl_na_backcolor = New System.Windows.Forms.Label()
        Me.Lbl_na_font_size = New System.Windows.Forms.Label()
        Me.Tgvw_Plotagem = New TatukGIS.NDK.WinForms.TGIS_ViewerWnd()
        Me.Txt_vd_font_name = New System.Windows.Forms.TextBox()
        Me.Tgsc_Escala = New TatukGIS.NDK.WinForms.TGIS_ControlScale()
        Me.Tgna_Rose = New TatukGIS.NDK.WinForms.TGIS_ControlNorthArrow()
        Me.Gbx_ControlScale = New System.Windows.Forms.GroupBox()
        Me.Chk_sc_transparent = New System.Windows.Forms.CheckBox()
        Me.Pbx_sc_forecolor = New System.Windows.Forms.PictureBox()
        Me.Btn_sc_forecolor = New System.Windows.Forms.Button()
        Me.Nud_sc_font_size = New System.Windows.Forms.NumericUpDown()
        Me.Chk_sc_font_underline = New System.Windows.Forms.CheckBox()
        Me.Chk_sc_font_strikeout = New System.Windows.Forms.CheckBox()
        Me.Chk_sc_font_italic = New System.Windows.Forms.CheckBox()
        Me.Chk_sc_font_bold = New System.Windows.Forms.CheckBox()
        Me.Cbx_sc_font_name = New System.Windows.Forms.ComboBox()
        Me.Lbl_sc_font_name = New System.Windows.Forms.Label()
        Me.Btn_sc_dividercolor2 = New System.Windows.Forms.Button()
        Me.Pbx_sc_dividercolor2 = New System.Windows.Forms.PictureBox()
        Me.Lbl_sc_dividercolor2 = New System.Windows.Forms.Label()
        Me.Btn_sc_dividercolor1 = New System.Windows.Forms.Button()
        Me.Pbx_sc_dividercolor1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_sc_dividercolor1 = New System.Windows.Forms.Label()
        Me.Btn_sc_backcolor = New System.Windows.Forms.Button()
        Me.Pbx_sc_backcolor = New System.Windows.Forms.PictureBox()
        Me.Lbl_sc_backcolor = New System.Windows.Forms.Label()
        Me.Lbl_sc_font_size = New System.Windows.Forms.Label()
        Me.Pnl_Plotagem = New System.Windows.Forms.Panel()
        Me.Tsp_Barra_Opcoes.SuspendLayout()
        Me.Gbx_ViewerWnd.SuspendLayout()
        CType(Me.Nud_vd_selectionwidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_vd_seleciontransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_vd_selectioncolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_vd_backcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sts_Barra_Situacao.SuspendLayout()
        Me.Gbx_NorthArrow.SuspendLayout()
        CType(Me.Pbx_na_forecolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_na_font_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_na_rose_bordercolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_na_rose_backcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_na_backcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tgvw_Plotagem.SuspendLayout()
        Me.Gbx_ControlScale.SuspendLayout()
        CType(Me.Pbx_sc_forecolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_sc_font_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_sc_dividercolor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_sc_dividercolor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pbx_sc_backcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Plotagem.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tsp_Barra_Opcoes
        '
        Me.Tsp_Barra_Opcoes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tsp_Barra_Opcoes.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tsp_Barra_Opcoes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Barra_Opcoes_Tsb_Salvar, Me.Tsp_Barra_Opcoes_Tsb_Fechar, Me.Tsp_Barra_Opcoes_Tss_Separator4, Me.Tsp_Barra_Opcoes_Tsb_Padrao})
        Me.Tsp_Barra_Opcoes.Location = New System.Drawing.Point(0, 0)
        Me.Tsp_Barra_Opcoes.Name = "Tsp_Barra_Opcoes"
        Me.Tsp_Barra_Opcoes.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Tsp_Barra_Opcoes.Size = New System.Drawing.Size(784, 54)
        Me.Tsp_Barra_Opcoes.TabIndex = 0
        Me.Tsp_Barra_Opcoes.Text = "ToolStrip1"
        '
        'Tsp_Barra_Opcoes_Tsb_Salvar
        '
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.Image = Global.Falcon.My.Resources.Resources.accept
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.Name = "Tsp_Barra_Opcoes_Tsb_Salvar"
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.Size = New System.Drawing.Size(42, 51)
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.Text = "&Salvar"
        Me.Tsp_Barra_Opcoes_Tsb_Salvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsp_Barra_Opcoes_Tsb_Fechar
        '
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Image = Global.Falcon.My.Resources.Resources.home
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Name = "Tsp_Barra_Opcoes_Tsb_Fechar"
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Size = New System.Drawing.Size(46, 51)
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Text = "&Fechar"
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsp_Barra_Opcoes_Tss_Separator4
        '
        Me.Tsp_Barra_Opcoes_Tss_Separator4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Opcoes_Tss_Separator4.Name = "Tsp_Barra_Opcoes_Tss_Separator4"
        Me.Tsp_Barra_Opcoes_Tss_Separator4.Size = New System.Drawing.Size(6, 54)
        '
        'Tsp_Barra_Opcoes_Tsb_Padrao
        '
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.Image = Global.Falcon.My.Resources.Resources.start32x32
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.Name = "Tsp_Barra_Opcoes_Tsb_Padrao"
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.Size = New System.Drawing.Size(48, 51)
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.Text = "Padrão"
        Me.Tsp_Barra_Opcoes_Tsb_Padrao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Gbx_ViewerWnd
        '
        Me.Gbx_ViewerWnd.Controls.Add(Me.Lbl_vd_selectionwidth)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Nud_vd_selectionwidth)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Lbl_vd_seleciontransparency)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Nud_vd_seleciontransparency)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Chk_vd_selectionoutlineonly)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Pbx_vd_selectioncolor)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Btn_vd_selectioncolor)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Lbl_vd_selectioncolor)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Cbx_vd_font_name)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Lbl_vd_font_name)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Btn_vd_backcolor)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Pbx_vd_backcolor)
        Me.Gbx_ViewerWnd.Controls.Add(Me.Lbl_vd_backcolor)
        Me.Gbx_ViewerWnd.Location = New System.Drawing.Point(12, 57)
        Me.Gbx_ViewerWnd.Name = "Gbx_ViewerWnd"
        Me.Gbx_ViewerWnd.Size = New System.Drawing.Size(537, 82)
        Me.Gbx_ViewerWnd.TabIndex = 1
        Me.Gbx_ViewerWnd.TabStop = False
        Me.Gbx_ViewerWnd.Text = "Plotagem"
        '
        'Lbl_vd_selectionwidth
        '
        Me.Lbl_vd_selectionwidth.AutoSize = True
        Me.Lbl_vd_selectionwidth.Location = New System.Drawing.Point(422, 56)
        Me.Lbl_vd_selectionwidth.Name = "Lbl_vd_selectionwidth"
        Me.Lbl_vd_selectionwidth.Size = New System.Drawing.Size(55, 15)
        Me.Lbl_vd_selectionwidth.TabIndex = 9
        Me.Lbl_vd_selectionwidth.Text = "Área (%):"
        '
        'Nud_vd_selectionwidth
        '
        Me.Nud_vd_selectionwidth.Location = New System.Drawing.Point(483, 52)
        Me.Nud_vd_selectionwidth.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.Nud_vd_selectionwidth.Name = "Nud_vd_selectionwidth"
        Me.Nud_vd_selectionwidth.Size = New System.Drawing.Size(43, 23)
        Me.Nud_vd_selectionwidth.TabIndex = 10
        Me.Nud_vd_selectionwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Nud_vd_selectionwidth.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Lbl_vd_seleciontransparency
        '
        Me.Lbl_vd_seleciontransparency.AutoSize = True
        Me.Lbl_vd_seleciontransparency.Location = New System.Drawing.Point(264, 56)
        Me.Lbl_vd_seleciontransparency.Name = "Lbl_vd_seleciontransparency"
        Me.Lbl_vd_seleciontransparency.Size = New System.Drawing.Size(103, 15)
        Me.Lbl_vd_seleciontransparency.TabIndex = 7
        Me.Lbl_vd_seleciontransparency.Text = "Transparência (%):"
        '
        'Nud_vd_seleciontransparency
        '
        Me.Nud_vd_seleciontransparency.Location = New System.Drawing.Point(373, 52)
        Me.Nud_vd_seleciontransparency.Name = "Nud_vd_seleciontransparency"
        Me.Nud_vd_seleciontransparency.Size = New System.Drawing.Size(43, 23)
        Me.Nud_vd_seleciontransparency.TabIndex = 8
        Me.Nud_vd_seleciontransparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Nud_vd_seleciontransparency.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Chk_vd_selectionoutlineonly
        '
        Me.Chk_vd_selectionoutlineonly.AutoSize = True
        Me.Chk_vd_selectionoutlineonly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_vd_selectionoutlineonly.Location = New System.Drawing.Point(148, 54)
        Me.Chk_vd_selectionoutlineonly.Name = "Chk_vd_selectionoutlineonly"
        Me.Chk_vd_selectionoutlineonly.Size = New System.Drawing.Size(108, 19)
        Me.Chk_vd_selectionoutlineonly.TabIndex = 6
        Me.Chk_vd_selectionoutlineonly.Text = "Somente Linha:"
        Me.Chk_vd_selectionoutlineonly.UseVisualStyleBackColor = True
        '
        'Pbx_vd_selectioncolor
        '
        Me.Pbx_vd_selectioncolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_vd_selectioncolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_vd_selectioncolor.Location = New System.Drawing.Point(90, 52)
        Me.Pbx_vd_selectioncolor.Name = "Pbx_vd_selectioncolor"
        Me.Pbx_vd_selectioncolor.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_vd_selectioncolor.TabIndex = 9
        Me.Pbx_vd_selectioncolor.TabStop = False
        '
        'Btn_vd_selectioncolor
        '
        Me.Btn_vd_selectioncolor.AutoSize = True
        Me.Btn_vd_selectioncolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_vd_selectioncolor.FlatAppearance.BorderSize = 0
        Me.Btn_vd_selectioncolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_vd_selectioncolor.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_vd_selectioncolor.Location = New System.Drawing.Point(62, 52)
        Me.Btn_vd_selectioncolor.Name = "Btn_vd_selectioncolor"
        Me.Btn_vd_selectioncolor.Size = New System.Drawing.Size(22, 22)
        Me.Btn_vd_selectioncolor.TabIndex = 5
        Me.Btn_vd_selectioncolor.UseVisualStyleBackColor = True
        '
        'Lbl_vd_selectioncolor
        '
        Me.Lbl_vd_selectioncolor.AutoSize = True
        Me.Lbl_vd_selectioncolor.Location = New System.Drawing.Point(6, 56)
        Me.Lbl_vd_selectioncolor.Name = "Lbl_vd_selectioncolor"
        Me.Lbl_vd_selectioncolor.Size = New System.Drawing.Size(50, 15)
        Me.Lbl_vd_selectioncolor.TabIndex = 4
        Me.Lbl_vd_selectioncolor.Text = "Seleção:"
        '
        'Cbx_vd_font_name
        '
        Me.Cbx_vd_font_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_vd_font_name.FormattingEnabled = True
        Me.Cbx_vd_font_name.Location = New System.Drawing.Point(191, 22)
        Me.Cbx_vd_font_name.Name = "Cbx_vd_font_name"
        Me.Cbx_vd_font_name.Size = New System.Drawing.Size(335, 23)
        Me.Cbx_vd_font_name.TabIndex = 3
        '
        'Lbl_vd_font_name
        '
        Me.Lbl_vd_font_name.AutoSize = True
        Me.Lbl_vd_font_name.Location = New System.Drawing.Point(145, 26)
        Me.Lbl_vd_font_name.Name = "Lbl_vd_font_name"
        Me.Lbl_vd_font_name.Size = New System.Drawing.Size(40, 15)
        Me.Lbl_vd_font_name.TabIndex = 2
        Me.Lbl_vd_font_name.Text = "Fonte:"
        '
        'Btn_vd_backcolor
        '
        Me.Btn_vd_backcolor.AutoSize = True
        Me.Btn_vd_backcolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_vd_backcolor.FlatAppearance.BorderSize = 0
        Me.Btn_vd_backcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_vd_backcolor.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_vd_backcolor.Location = New System.Drawing.Point(62, 22)
        Me.Btn_vd_backcolor.Name = "Btn_vd_backcolor"
        Me.Btn_vd_backcolor.Size = New System.Drawing.Size(22, 22)
        Me.Btn_vd_backcolor.TabIndex = 1
        Me.Btn_vd_backcolor.UseVisualStyleBackColor = True
        '
        'Pbx_vd_backcolor
        '
        Me.Pbx_vd_backcolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_vd_backcolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_vd_backcolor.Location = New System.Drawing.Point(90, 22)
        Me.Pbx_vd_backcolor.Name = "Pbx_vd_backcolor"
        Me.Pbx_vd_backcolor.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_vd_backcolor.TabIndex = 1
        Me.Pbx_vd_backcolor.TabStop = False
        '
        'Lbl_vd_backcolor
        '
        Me.Lbl_vd_backcolor.AutoSize = True
        Me.Lbl_vd_backcolor.Location = New System.Drawing.Point(12, 26)
        Me.Lbl_vd_backcolor.Name = "Lbl_vd_backcolor"
        Me.Lbl_vd_backcolor.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_vd_backcolor.TabIndex = 0
        Me.Lbl_vd_backcolor.Text = "Fundo:"
        '
        'Sts_Barra_Situacao
        '
        Me.Sts_Barra_Situacao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Barra_Situacao_Tssl_Data_Cadastro, Me.Sts_Barra_Situacao_Tssl_Ultima_Movimentacao, Me.Sts_Barra_Situacao_Tssl_Usuario_Data})
        Me.Sts_Barra_Situacao.Location = New System.Drawing.Point(0, 375)
        Me.Sts_Barra_Situacao.Name = "Sts_Barra_Situacao"
        Me.Sts_Barra_Situacao.Size = New System.Drawing.Size(784, 22)
        Me.Sts_Barra_Situacao.TabIndex = 5
        Me.Sts_Barra_Situacao.Text = "StatusStrip1"
        '
        'Sts_Barra_Situacao_Tssl_Data_Cadastro
        '
        Me.Sts_Barra_Situacao_Tssl_Data_Cadastro.Name = "Sts_Barra_Situacao_Tssl_Data_Cadastro"
        Me.Sts_Barra_Situacao_Tssl_Data_Cadastro.Size = New System.Drawing.Size(140, 17)
        Me.Sts_Barra_Situacao_Tssl_Data_Cadastro.Text = "Cadastrado em:__/__/____"
        '
        'Sts_Barra_Situacao_Tssl_Ultima_Movimentacao
        '
        Me.Sts_Barra_Situacao_Tssl_Ultima_Movimentacao.Name = "Sts_Barra_Situacao_Tssl_Ultima_Movimentacao"
        Me.Sts_Barra_Situacao_Tssl_Ultima_Movimentacao.Size = New System.Drawing.Size(128, 17)
        Me.Sts_Barra_Situacao_Tssl_Ultima_Movimentacao.Text = "Última Movimentação:"
        '
        'Sts_Barra_Situacao_Tssl_Usuario_Data
        '
        Me.Sts_Barra_Situacao_Tssl_Usuario_Data.Name = "Sts_Barra_Situacao_Tssl_Usuario_Data"
        Me.Sts_Barra_Situacao_Tssl_Usuario_Data.Size = New System.Drawing.Size(0, 17)
        '
        'Gbx_NorthArrow
        '
        Me.Gbx_NorthArrow.Controls.Add(Me.Lbl__na_style)
        Me.Gbx_NorthArrow.Controls.Add(Me.Cbx_na_style)
        Me.Gbx_NorthArrow.Controls.Add(Me.Chk_na_transparent)
        Me.Gbx_NorthArrow.Controls.Add(Me.Pbx_na_forecolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Btn_na_forecolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Nud_na_font_size)
        Me.Gbx_NorthArrow.Controls.Add(Me.Chk_na_font_underline)
        Me.Gbx_NorthArrow.Controls.Add(Me.Chk_na_font_strikeout)
        Me.Gbx_NorthArrow.Controls.Add(Me.Chk_na_font_italic)
        Me.Gbx_NorthArrow.Controls.Add(Me.Chk_na_font_bold)
        Me.Gbx_NorthArrow.Controls.Add(Me.Cbx_na_font_name)
        Me.Gbx_NorthArrow.Controls.Add(Me.Lbl_na_font_name)
        Me.Gbx_NorthArrow.Controls.Add(Me.Btn_na_rose_bordercolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Pbx_na_rose_bordercolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Lbl_na_rose_bordercolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Btn_na_rose_backcolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Pbx_na_rose_backcolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Lbl_na_rose_backcolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Btn_na_backcolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Pbx_na_backcolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Lbl_na_backcolor)
        Me.Gbx_NorthArrow.Controls.Add(Me.Lbl_na_font_size)
        Me.Gbx_NorthArrow.Location = New System.Drawing.Point(12, 145)
        Me.Gbx_NorthArrow.Name = "Gbx_NorthArrow"
        Me.Gbx_NorthArrow.Size = New System.Drawing.Size(537, 110)
        Me.Gbx_NorthArrow.TabIndex = 2
        Me.Gbx_NorthArrow.TabStop = False
        Me.Gbx_NorthArrow.Text = "Rosa dos ventos"
        '
        'Lbl__na_style
        '
        Me.Lbl__na_style.AutoSize = True
        Me.Lbl__na_style.Location = New System.Drawing.Point(306, 84)
        Me.Lbl__na_style.Name = "Lbl__na_style"
        Me.Lbl__na_style.Size = New System.Drawing.Size(82, 15)
        Me.Lbl__na_style.TabIndex = 37
        Me.Lbl__na_style.Text = "Estilo da Rosa:"
        '
        'Cbx_na_style
        '
        Me.Cbx_na_style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_na_style.FormattingEnabled = True
        Me.Cbx_na_style.Location = New System.Drawing.Point(394, 80)
        Me.Cbx_na_style.Name = "Cbx_na_style"
        Me.Cbx_na_style.Size = New System.Drawing.Size(132, 23)
        Me.Cbx_na_style.TabIndex = 16
        '
        'Chk_na_transparent
        '
        Me.Chk_na_transparent.AutoSize = True
        Me.Chk_na_transparent.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_na_transparent.Location = New System.Drawing.Point(186, 82)
        Me.Chk_na_transparent.Name = "Chk_na_transparent"
        Me.Chk_na_transparent.Size = New System.Drawing.Size(96, 19)
        Me.Chk_na_transparent.TabIndex = 15
        Me.Chk_na_transparent.Text = "Transparente:"
        Me.Chk_na_transparent.UseVisualStyleBackColor = True
        '
        'Pbx_na_forecolor
        '
        Me.Pbx_na_forecolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_na_forecolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_na_forecolor.Location = New System.Drawing.Point(477, 50)
        Me.Pbx_na_forecolor.Name = "Pbx_na_forecolor"
        Me.Pbx_na_forecolor.Size = New System.Drawing.Size(49, 25)
        Me.Pbx_na_forecolor.TabIndex = 36
        Me.Pbx_na_forecolor.TabStop = False
        '
        'Btn_na_forecolor
        '
        Me.Btn_na_forecolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_na_forecolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_na_forecolor.Image = Global.Falcon.My.Resources.Resources.text_color16x16
        Me.Btn_na_forecolor.Location = New System.Drawing.Point(440, 50)
        Me.Btn_na_forecolor.Name = "Btn_na_forecolor"
        Me.Btn_na_forecolor.Size = New System.Drawing.Size(36, 25)
        Me.Btn_na_forecolor.TabIndex = 12
        Me.Btn_na_forecolor.UseVisualStyleBackColor = True
        '
        'Nud_na_font_size
        '
        Me.Nud_na_font_size.Location = New System.Drawing.Point(248, 51)
        Me.Nud_na_font_size.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Nud_na_font_size.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.Nud_na_font_size.Name = "Nud_na_font_size"
        Me.Nud_na_font_size.Size = New System.Drawing.Size(43, 23)
        Me.Nud_na_font_size.TabIndex = 7
        Me.Nud_na_font_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Nud_na_font_size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Chk_na_font_underline
        '
        Me.Chk_na_font_underline.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_na_font_underline.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_na_font_underline.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_na_font_underline.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_na_font_underline.Location = New System.Drawing.Point(366, 50)
        Me.Chk_na_font_underline.Name = "Chk_na_font_underline"
        Me.Chk_na_font_underline.Size = New System.Drawing.Size(36, 25)
        Me.Chk_na_font_underline.TabIndex = 10
        Me.Chk_na_font_underline.Text = "S"
        Me.Chk_na_font_underline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_na_font_underline.UseVisualStyleBackColor = False
        '
        'Chk_na_font_strikeout
        '
        Me.Chk_na_font_strikeout.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_na_font_strikeout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_na_font_strikeout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_na_font_strikeout.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_na_font_strikeout.Location = New System.Drawing.Point(403, 50)
        Me.Chk_na_font_strikeout.Name = "Chk_na_font_strikeout"
        Me.Chk_na_font_strikeout.Size = New System.Drawing.Size(36, 25)
        Me.Chk_na_font_strikeout.TabIndex = 11
        Me.Chk_na_font_strikeout.Text = "abc"
        Me.Chk_na_font_strikeout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_na_font_strikeout.UseVisualStyleBackColor = False
        '
        'Chk_na_font_italic
        '
        Me.Chk_na_font_italic.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_na_font_italic.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_na_font_italic.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_na_font_italic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_na_font_italic.Location = New System.Drawing.Point(329, 50)
        Me.Chk_na_font_italic.Name = "Chk_na_font_italic"
        Me.Chk_na_font_italic.Size = New System.Drawing.Size(36, 25)
        Me.Chk_na_font_italic.TabIndex = 9
        Me.Chk_na_font_italic.Text = "I"
        Me.Chk_na_font_italic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_na_font_italic.UseVisualStyleBackColor = False
        '
        'Chk_na_font_bold
        '
        Me.Chk_na_font_bold.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_na_font_bold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_na_font_bold.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_na_font_bold.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_na_font_bold.Location = New System.Drawing.Point(292, 50)
        Me.Chk_na_font_bold.Name = "Chk_na_font_bold"
        Me.Chk_na_font_bold.Size = New System.Drawing.Size(36, 25)
        Me.Chk_na_font_bold.TabIndex = 8
        Me.Chk_na_font_bold.Text = "N"
        Me.Chk_na_font_bold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_na_font_bold.UseVisualStyleBackColor = False
        '
        'Cbx_na_font_name
        '
        Me.Cbx_na_font_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_na_font_name.FormattingEnabled = True
        Me.Cbx_na_font_name.Location = New System.Drawing.Point(191, 22)
        Me.Cbx_na_font_name.Name = "Cbx_na_font_name"
        Me.Cbx_na_font_name.Size = New System.Drawing.Size(335, 23)
        Me.Cbx_na_font_name.TabIndex = 3
        '
        'Lbl_na_font_name
        '
        Me.Lbl_na_font_name.AutoSize = True
        Me.Lbl_na_font_name.Location = New System.Drawing.Point(145, 26)
        Me.Lbl_na_font_name.Name = "Lbl_na_font_name"
        Me.Lbl_na_font_name.Size = New System.Drawing.Size(40, 15)
        Me.Lbl_na_font_name.TabIndex = 2
        Me.Lbl_na_font_name.Text = "Fonte:"
        '
        'Btn_na_rose_bordercolor
        '
        Me.Btn_na_rose_bordercolor.AutoSize = True
        Me.Btn_na_rose_bordercolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_na_rose_bordercolor.FlatAppearance.BorderSize = 0
        Me.Btn_na_rose_bordercolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_na_rose_bordercolor.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_na_rose_bordercolor.Location = New System.Drawing.Point(62, 80)
        Me.Btn_na_rose_bordercolor.Name = "Btn_na_rose_bordercolor"
        Me.Btn_na_rose_bordercolor.Size = New System.Drawing.Size(22, 22)
        Me.Btn_na_rose_bordercolor.TabIndex = 14
        Me.Btn_na_rose_bordercolor.UseVisualStyleBackColor = True
        '
        'Pbx_na_rose_bordercolor
        '
        Me.Pbx_na_rose_bordercolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_na_rose_bordercolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_na_rose_bordercolor.Location = New System.Drawing.Point(90, 80)
        Me.Pbx_na_rose_bordercolor.Name = "Pbx_na_rose_bordercolor"
        Me.Pbx_na_rose_bordercolor.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_na_rose_bordercolor.TabIndex = 23
        Me.Pbx_na_rose_bordercolor.TabStop = False
        '
        'Lbl_na_rose_bordercolor
        '
        Me.Lbl_na_rose_bordercolor.AutoSize = True
        Me.Lbl_na_rose_bordercolor.Location = New System.Drawing.Point(15, 84)
        Me.Lbl_na_rose_bordercolor.Name = "Lbl_na_rose_bordercolor"
        Me.Lbl_na_rose_bordercolor.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_na_rose_bordercolor.TabIndex = 13
        Me.Lbl_na_rose_bordercolor.Text = "Borda:"
        '
        'Btn_na_rose_backcolor
        '
        Me.Btn_na_rose_backcolor.AutoSize = True
        Me.Btn_na_rose_backcolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_na_rose_backcolor.FlatAppearance.BorderSize = 0
        Me.Btn_na_rose_backcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_na_rose_backcolor.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_na_rose_backcolor.Location = New System.Drawing.Point(62, 51)
        Me.Btn_na_rose_backcolor.Name = "Btn_na_rose_backcolor"
        Me.Btn_na_rose_backcolor.Size = New System.Drawing.Size(22, 22)
        Me.Btn_na_rose_backcolor.TabIndex = 5
        Me.Btn_na_rose_backcolor.UseVisualStyleBackColor = True
        '
        'Pbx_na_rose_backcolor
        '
        Me.Pbx_na_rose_backcolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_na_rose_backcolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_na_rose_backcolor.Location = New System.Drawing.Point(90, 51)
        Me.Pbx_na_rose_backcolor.Name = "Pbx_na_rose_backcolor"
        Me.Pbx_na_rose_backcolor.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_na_rose_backcolor.TabIndex = 20
        Me.Pbx_na_rose_backcolor.TabStop = False
        '
        'Lbl_na_rose_backcolor
        '
        Me.Lbl_na_rose_backcolor.AutoSize = True
        Me.Lbl_na_rose_backcolor.Location = New System.Drawing.Point(21, 55)
        Me.Lbl_na_rose_backcolor.Name = "Lbl_na_rose_backcolor"
        Me.Lbl_na_rose_backcolor.Size = New System.Drawing.Size(35, 15)
        Me.Lbl_na_rose_backcolor.TabIndex = 4
        Me.Lbl_na_rose_backcolor.Text = "Rosa:"
        '
        'Btn_na_backcolor
        '
        Me.Btn_na_backcolor.AutoSize = True
        Me.Btn_na_backcolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_na_backcolor.FlatAppearance.BorderSize = 0
        Me.Btn_na_backcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_na_backcolor.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_na_backcolor.Location = New System.Drawing.Point(62, 22)
        Me.Btn_na_backcolor.Name = "Btn_na_backcolor"
        Me.Btn_na_backcolor.Size = New System.Drawing.Size(22, 22)
        Me.Btn_na_backcolor.TabIndex = 1
        Me.Btn_na_backcolor.UseVisualStyleBackColor = True
        '
        'Pbx_na_backcolor
        '
        Me.Pbx_na_backcolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_na_backcolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_na_backcolor.Location = New System.Drawing.Point(90, 22)
        Me.Pbx_na_backcolor.Name = "Pbx_na_backcolor"
        Me.Pbx_na_backcolor.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_na_backcolor.TabIndex = 17
        Me.Pbx_na_backcolor.TabStop = False
        '
        'Lbl_na_backcolor
        '
        Me.Lbl_na_backcolor.AutoSize = True
        Me.Lbl_na_backcolor.Location = New System.Drawing.Point(12, 26)
        Me.Lbl_na_backcolor.Name = "Lbl_na_backcolor"
        Me.Lbl_na_backcolor.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_na_backcolor.TabIndex = 0
        Me.Lbl_na_backcolor.Text = "Fundo:"
        '
        'Lbl_na_font_size
        '
        Me.Lbl_na_font_size.AutoSize = True
        Me.Lbl_na_font_size.Location = New System.Drawing.Point(183, 55)
        Me.Lbl_na_font_size.Name = "Lbl_na_font_size"
        Me.Lbl_na_font_size.Size = New System.Drawing.Size(59, 15)
        Me.Lbl_na_font_size.TabIndex = 6
        Me.Lbl_na_font_size.Text = "Tamanho:"
        '
        'Tgvw_Plotagem
        '
        Me.Tgvw_Plotagem.BackColor = System.Drawing.Color.White
        Me.Tgvw_Plotagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tgvw_Plotagem.Controls.Add(Me.Txt_vd_font_name)
        Me.Tgvw_Plotagem.Controls.Add(Me.Tgsc_Escala)
        Me.Tgvw_Plotagem.Controls.Add(Me.Tgna_Rose)
        Me.Tgvw_Plotagem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tgvw_Plotagem.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgvw_Plotagem.KeepScale = True
        Me.Tgvw_Plotagem.Location = New System.Drawing.Point(0, 0)
        Me.Tgvw_Plotagem.MinZoomSize = -5
        Me.Tgvw_Plotagem.Mode = CType(5, TatukGIS.NDK.TGIS_ViewerMode)
        Me.Tgvw_Plotagem.Name = "Tgvw_Plotagem"
        Me.Tgvw_Plotagem.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tgvw_Plotagem.SelectionTransparency = 30
        Me.Tgvw_Plotagem.SelectionWidth = 110
        Me.Tgvw_Plotagem.Size = New System.Drawing.Size(217, 303)
        Me.Tgvw_Plotagem.TabIndex = 0
        '
        'Txt_vd_font_name
        '
        Me.Txt_vd_font_name.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_vd_font_name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_vd_font_name.Location = New System.Drawing.Point(14, 17)
        Me.Txt_vd_font_name.Multiline = True
        Me.Txt_vd_font_name.Name = "Txt_vd_font_name"
        Me.Txt_vd_font_name.ReadOnly = True
        Me.Txt_vd_font_name.Size = New System.Drawing.Size(189, 56)
        Me.Txt_vd_font_name.TabIndex = 11
        Me.Txt_vd_font_name.TabStop = False
        Me.Txt_vd_font_name.Text = "Aa Bb Ll Ss Zz"
        Me.Txt_vd_font_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tgsc_Escala
        '
        Me.Tgsc_Escala.BackColor = System.Drawing.Color.Transparent
        Me.Tgsc_Escala.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Tgsc_Escala.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tgsc_Escala.DividerColor1 = System.Drawing.Color.Black
        Me.Tgsc_Escala.DividerColor2 = System.Drawing.Color.White
        Me.Tgsc_Escala.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgsc_Escala.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tgsc_Escala.GIS_Viewer = Me.Tgvw_Plotagem
        Me.Tgsc_Escala.Location = New System.Drawing.Point(53, 214)
        Me.Tgsc_Escala.Name = "Tgsc_Escala"
        Me.Tgsc_Escala.PrepareEvent = Nothing
        Me.Tgsc_Escala.Size = New System.Drawing.Size(117, 23)
        Me.Tgsc_Escala.TabIndex = 1
        CSUnits1.DescriptionEx = Nothing
        Me.Tgsc_Escala.Units = CSUnits1
        Me.Tgsc_Escala.UnitsEPSG = 0
        '
        'Tgna_Rose
        '
        Me.Tgna_Rose.BackColor = System.Drawing.Color.Transparent
        Me.Tgna_Rose.Color1 = System.Drawing.Color.Black
        Me.Tgna_Rose.Color2 = System.Drawing.Color.Black
        Me.Tgna_Rose.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Tgna_Rose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Tgna_Rose.GIS_Viewer = Me.Tgvw_Plotagem
        Me.Tgna_Rose.Location = New System.Drawing.Point(53, 99)
        Me.Tgna_Rose.Name = "Tgna_Rose"
        Me.Tgna_Rose.Path = Nothing
        Me.Tgna_Rose.Size = New System.Drawing.Size(117, 79)
        Me.Tgna_Rose.Style = CType(6, TatukGIS.NDK.TGIS_ControlNorthArrowStyle)
        Me.Tgna_Rose.TabIndex = 0
        '
        'Gbx_ControlScale
        '
        Me.Gbx_ControlScale.Controls.Add(Me.Chk_sc_transparent)
        Me.Gbx_ControlScale.Controls.Add(Me.Pbx_sc_forecolor)
        Me.Gbx_ControlScale.Controls.Add(Me.Btn_sc_forecolor)
        Me.Gbx_ControlScale.Controls.Add(Me.Nud_sc_font_size)
        Me.Gbx_ControlScale.Controls.Add(Me.Chk_sc_font_underline)
        Me.Gbx_ControlScale.Controls.Add(Me.Chk_sc_font_strikeout)
        Me.Gbx_ControlScale.Controls.Add(Me.Chk_sc_font_italic)
        Me.Gbx_ControlScale.Controls.Add(Me.Chk_sc_font_bold)
        Me.Gbx_ControlScale.Controls.Add(Me.Cbx_sc_font_name)
        Me.Gbx_ControlScale.Controls.Add(Me.Lbl_sc_font_name)
        Me.Gbx_ControlScale.Controls.Add(Me.Btn_sc_dividercolor2)
        Me.Gbx_ControlScale.Controls.Add(Me.Pbx_sc_dividercolor2)
        Me.Gbx_ControlScale.Controls.Add(Me.Lbl_sc_dividercolor2)
        Me.Gbx_ControlScale.Controls.Add(Me.Btn_sc_dividercolor1)
        Me.Gbx_ControlScale.Controls.Add(Me.Pbx_sc_dividercolor1)
        Me.Gbx_ControlScale.Controls.Add(Me.Lbl_sc_dividercolor1)
        Me.Gbx_ControlScale.Controls.Add(Me.Btn_sc_backcolor)
        Me.Gbx_ControlScale.Controls.Add(Me.Pbx_sc_backcolor)
        Me.Gbx_ControlScale.Controls.Add(Me.Lbl_sc_backcolor)
        Me.Gbx_ControlScale.Controls.Add(Me.Lbl_sc_font_size)
        Me.Gbx_ControlScale.Location = New System.Drawing.Point(12, 261)
        Me.Gbx_ControlScale.Name = "Gbx_ControlScale"
        Me.Gbx_ControlScale.Size = New System.Drawing.Size(537, 109)
        Me.Gbx_ControlScale.TabIndex = 3
        Me.Gbx_ControlScale.TabStop = False
        Me.Gbx_ControlScale.Text = "Escala"
        '
        'Chk_sc_transparent
        '
        Me.Chk_sc_transparent.AutoSize = True
        Me.Chk_sc_transparent.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_sc_transparent.Location = New System.Drawing.Point(186, 82)
        Me.Chk_sc_transparent.Name = "Chk_sc_transparent"
        Me.Chk_sc_transparent.Size = New System.Drawing.Size(96, 19)
        Me.Chk_sc_transparent.TabIndex = 15
        Me.Chk_sc_transparent.Text = "Transparente:"
        Me.Chk_sc_transparent.UseVisualStyleBackColor = True
        '
        'Pbx_sc_forecolor
        '
        Me.Pbx_sc_forecolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_sc_forecolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_sc_forecolor.Location = New System.Drawing.Point(477, 50)
        Me.Pbx_sc_forecolor.Name = "Pbx_sc_forecolor"
        Me.Pbx_sc_forecolor.Size = New System.Drawing.Size(49, 25)
        Me.Pbx_sc_forecolor.TabIndex = 56
        Me.Pbx_sc_forecolor.TabStop = False
        '
        'Btn_sc_forecolor
        '
        Me.Btn_sc_forecolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_sc_forecolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_sc_forecolor.Image = Global.Falcon.My.Resources.Resources.text_color16x16
        Me.Btn_sc_forecolor.Location = New System.Drawing.Point(440, 50)
        Me.Btn_sc_forecolor.Name = "Btn_sc_forecolor"
        Me.Btn_sc_forecolor.Size = New System.Drawing.Size(36, 25)
        Me.Btn_sc_forecolor.TabIndex = 12
        Me.Btn_sc_forecolor.UseVisualStyleBackColor = True
        '
        'Nud_sc_font_size
        '
        Me.Nud_sc_font_size.Location = New System.Drawing.Point(248, 51)
        Me.Nud_sc_font_size.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Nud_sc_font_size.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.Nud_sc_font_size.Name = "Nud_sc_font_size"
        Me.Nud_sc_font_size.Size = New System.Drawing.Size(43, 23)
        Me.Nud_sc_font_size.TabIndex = 7
        Me.Nud_sc_font_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Nud_sc_font_size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Chk_sc_font_underline
        '
        Me.Chk_sc_font_underline.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_sc_font_underline.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_sc_font_underline.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_sc_font_underline.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_sc_font_underline.Location = New System.Drawing.Point(366, 50)
        Me.Chk_sc_font_underline.Name = "Chk_sc_font_underline"
        Me.Chk_sc_font_underline.Size = New System.Drawing.Size(36, 25)
        Me.Chk_sc_font_underline.TabIndex = 10
        Me.Chk_sc_font_underline.Text = "S"
        Me.Chk_sc_font_underline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_sc_font_underline.UseVisualStyleBackColor = False
        '
        'Chk_sc_font_strikeout
        '
        Me.Chk_sc_font_strikeout.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_sc_font_strikeout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_sc_font_strikeout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_sc_font_strikeout.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_sc_font_strikeout.Location = New System.Drawing.Point(403, 50)
        Me.Chk_sc_font_strikeout.Name = "Chk_sc_font_strikeout"
        Me.Chk_sc_font_strikeout.Size = New System.Drawing.Size(36, 25)
        Me.Chk_sc_font_strikeout.TabIndex = 11
        Me.Chk_sc_font_strikeout.Text = "abc"
        Me.Chk_sc_font_strikeout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_sc_font_strikeout.UseVisualStyleBackColor = False
        '
        'Chk_sc_font_italic
        '
        Me.Chk_sc_font_italic.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_sc_font_italic.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_sc_font_italic.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_sc_font_italic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_sc_font_italic.Location = New System.Drawing.Point(329, 50)
        Me.Chk_sc_font_italic.Name = "Chk_sc_font_italic"
        Me.Chk_sc_font_italic.Size = New System.Drawing.Size(36, 25)
        Me.Chk_sc_font_italic.TabIndex = 9
        Me.Chk_sc_font_italic.Text = "I"
        Me.Chk_sc_font_italic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_sc_font_italic.UseVisualStyleBackColor = False
        '
        'Chk_sc_font_bold
        '
        Me.Chk_sc_font_bold.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_sc_font_bold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_sc_font_bold.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Chk_sc_font_bold.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_sc_font_bold.Location = New System.Drawing.Point(292, 50)
        Me.Chk_sc_font_bold.Name = "Chk_sc_font_bold"
        Me.Chk_sc_font_bold.Size = New System.Drawing.Size(36, 25)
        Me.Chk_sc_font_bold.TabIndex = 8
        Me.Chk_sc_font_bold.Text = "N"
        Me.Chk_sc_font_bold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_sc_font_bold.UseVisualStyleBackColor = False
        '
        'Cbx_sc_font_name
        '
        Me.Cbx_sc_font_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_sc_font_name.FormattingEnabled = True
        Me.Cbx_sc_font_name.Location = New System.Drawing.Point(191, 22)
        Me.Cbx_sc_font_name.Name = "Cbx_sc_font_name"
        Me.Cbx_sc_font_name.Size = New System.Drawing.Size(335, 23)
        Me.Cbx_sc_font_name.TabIndex = 3
        '
        'Lbl_sc_font_name
        '
        Me.Lbl_sc_font_name.AutoSize = True
        Me.Lbl_sc_font_name.Location = New System.Drawing.Point(145, 26)
        Me.Lbl_sc_font_name.Name = "Lbl_sc_font_name"
        Me.Lbl_sc_font_name.Size = New System.Drawing.Size(40, 15)
        Me.Lbl_sc_font_name.TabIndex = 2
        Me.Lbl_sc_font_name.Text = "Fonte:"
        '
        'Btn_sc_dividercolor2
        '
        Me.Btn_sc_dividercolor2.AutoSize = True
        Me.Btn_sc_dividercolor2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_sc_dividercolor2.FlatAppearance.BorderSize = 0
        Me.Btn_sc_dividercolor2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_sc_dividercolor2.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_sc_dividercolor2.Location = New System.Drawing.Point(62, 80)
        Me.Btn_sc_dividercolor2.Name = "Btn_sc_dividercolor2"
        Me.Btn_sc_dividercolor2.Size = New System.Drawing.Size(22, 22)
        Me.Btn_sc_dividercolor2.TabIndex = 14
        Me.Btn_sc_dividercolor2.UseVisualStyleBackColor = True
        '
        'Pbx_sc_dividercolor2
        '
        Me.Pbx_sc_dividercolor2.BackColor = System.Drawing.Color.Black
        Me.Pbx_sc_dividercolor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_sc_dividercolor2.Location = New System.Drawing.Point(90, 80)
        Me.Pbx_sc_dividercolor2.Name = "Pbx_sc_dividercolor2"
        Me.Pbx_sc_dividercolor2.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_sc_dividercolor2.TabIndex = 45
        Me.Pbx_sc_dividercolor2.TabStop = False
        '
        'Lbl_sc_dividercolor2
        '
        Me.Lbl_sc_dividercolor2.AutoSize = True
        Me.Lbl_sc_dividercolor2.Location = New System.Drawing.Point(9, 84)
        Me.Lbl_sc_dividercolor2.Name = "Lbl_sc_dividercolor2"
        Me.Lbl_sc_dividercolor2.Size = New System.Drawing.Size(47, 15)
        Me.Lbl_sc_dividercolor2.TabIndex = 13
        Me.Lbl_sc_dividercolor2.Text = "Barra B:"
        '
        'Btn_sc_dividercolor1
        '
        Me.Btn_sc_dividercolor1.AutoSize = True
        Me.Btn_sc_dividercolor1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_sc_dividercolor1.FlatAppearance.BorderSize = 0
        Me.Btn_sc_dividercolor1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_sc_dividercolor1.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_sc_dividercolor1.Location = New System.Drawing.Point(62, 51)
        Me.Btn_sc_dividercolor1.Name = "Btn_sc_dividercolor1"
        Me.Btn_sc_dividercolor1.Size = New System.Drawing.Size(22, 22)
        Me.Btn_sc_dividercolor1.TabIndex = 5
        Me.Btn_sc_dividercolor1.UseVisualStyleBackColor = True
        '
        'Pbx_sc_dividercolor1
        '
        Me.Pbx_sc_dividercolor1.BackColor = System.Drawing.Color.Black
        Me.Pbx_sc_dividercolor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_sc_dividercolor1.Location = New System.Drawing.Point(90, 51)
        Me.Pbx_sc_dividercolor1.Name = "Pbx_sc_dividercolor1"
        Me.Pbx_sc_dividercolor1.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_sc_dividercolor1.TabIndex = 42
        Me.Pbx_sc_dividercolor1.TabStop = False
        '
        'Lbl_sc_dividercolor1
        '
        Me.Lbl_sc_dividercolor1.AutoSize = True
        Me.Lbl_sc_dividercolor1.Location = New System.Drawing.Point(8, 55)
        Me.Lbl_sc_dividercolor1.Name = "Lbl_sc_dividercolor1"
        Me.Lbl_sc_dividercolor1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_sc_dividercolor1.TabIndex = 4
        Me.Lbl_sc_dividercolor1.Text = "Barra A:"
        '
        'Btn_sc_backcolor
        '
        Me.Btn_sc_backcolor.AutoSize = True
        Me.Btn_sc_backcolor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_sc_backcolor.FlatAppearance.BorderSize = 0
        Me.Btn_sc_backcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_sc_backcolor.Image = Global.Falcon.My.Resources.Resources.color_setup16x16
        Me.Btn_sc_backcolor.Location = New System.Drawing.Point(62, 22)
        Me.Btn_sc_backcolor.Name = "Btn_sc_backcolor"
        Me.Btn_sc_backcolor.Size = New System.Drawing.Size(22, 22)
        Me.Btn_sc_backcolor.TabIndex = 1
        Me.Btn_sc_backcolor.UseVisualStyleBackColor = True
        '
        'Pbx_sc_backcolor
        '
        Me.Pbx_sc_backcolor.BackColor = System.Drawing.Color.Black
        Me.Pbx_sc_backcolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbx_sc_backcolor.Location = New System.Drawing.Point(90, 22)
        Me.Pbx_sc_backcolor.Name = "Pbx_sc_backcolor"
        Me.Pbx_sc_backcolor.Size = New System.Drawing.Size(49, 23)
        Me.Pbx_sc_backcolor.TabIndex = 39
        Me.Pbx_sc_backcolor.TabStop = False
        '
        'Lbl_sc_backcolor
        '
        Me.Lbl_sc_backcolor.AutoSize = True
        Me.Lbl_sc_backcolor.Location = New System.Drawing.Point(12, 26)
        Me.Lbl_sc_backcolor.Name = "Lbl_sc_backcolor"
        Me.Lbl_sc_backcolor.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_sc_backcolor.TabIndex = 0
        Me.Lbl_sc_backcolor.Text = "Fundo:"
        '
        'Lbl_sc_font_size
        '
        Me.Lbl_sc_font_size.AutoSize = True
        Me.Lbl_sc_font_size.Location = New System.Drawing.Point(183, 55)
        Me.Lbl_sc_font_size.Name = "Lbl_sc_font_size"
        Me.Lbl_sc_font_size.Size = New System.Drawing.Size(59, 15)
        Me.Lbl_sc_font_size.TabIndex = 6
        Me.Lbl_sc_font_size.Text = "Tamanho:"
        '
        'Pnl_Plotagem
        '
        Me.Pnl_Plotagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_Plotagem.Controls.Add(Me.Tgvw_Plotagem)
        Me.Pnl_Plotagem.Location = New System.Drawing.Point(559, 65)
        Me.Pnl_Plotagem.Name = "Pnl_Plotagem"
        Me.Pnl_Plotagem.Size = New System.Drawing.Size(219, 305)
        Me.Pnl_Plotagem.TabIndex = 4
        '
        'Frm_Cnf_User_Dsh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 397)
        Me.Controls.Add(Me.Pnl_Plotagem)
        Me.Controls.Add(Me.Gbx_ControlScale)
        Me.Controls.Add(Me.Gbx_NorthArrow)
        Me.Controls.Add(Me.Sts_Barra_Situacao)
        Me.Controls.Add(Me.Gbx_ViewerWnd)
        Me.Controls.Add(Me.Tsp_Barra_Opcoes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Cnf_User_Dsh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração Geral"
        Me.Tsp_Barra_Opcoes.ResumeLayout(False)
        Me.Tsp_Barra_Opcoes.PerformLayout()
        Me.Gbx_ViewerWnd.ResumeLayout(False)
        Me.Gbx_ViewerWnd.PerformLayout()
        CType(Me.Nud_vd_selectionwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_vd_seleciontransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_vd_selectioncolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_vd_backcolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sts_Barra_Situacao.ResumeLayout(False)
        Me.Sts_Barra_Situacao.PerformLayout()
        Me.Gbx_NorthArrow.ResumeLayout(False)
        Me.Gbx_NorthArrow.PerformLayout()
        CType(Me.Pbx_na_forecolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_na_font_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_na_rose_bordercolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_na_rose_backcolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_na_backcolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tgvw_Plotagem.ResumeLayout(False)
        Me.Tgvw_Plotagem.PerformLayout()
        Me.Gbx_ControlScale.ResumeLayout(False)
        Me.Gbx_ControlScale.PerformLayout()
        CType(Me.Pbx_sc_forecolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_sc_font_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_sc_dividercolor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_sc_dividercolor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pbx_sc_backcolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Plotagem.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tsp_Barra_Opcoes As ToolStrip
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Salvar As ToolStripButton
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Fechar As ToolStripButton
    Friend WithEvents Gbx_ViewerWnd As GroupBox
    Friend WithEvents Sts_Barra_Situacao As StatusStrip
    Friend WithEvents Sts_Barra_Situacao_Tssl_Data_Cadastro As ToolStripStatusLabel
    Friend WithEvents Sts_Barra_Situacao_Tssl_Ultima_Movimentacao As ToolStripStatusLabel
    Friend WithEvents Sts_Barra_Situacao_Tssl_Usuario_Data As ToolStripStatusLabel
    Friend WithEvents Lbl_vd_backcolor As Label
    Friend WithEvents Fdg_Fontes As FontDialog
    Friend WithEvents Btn_vd_backcolor As Button
    Friend WithEvents Pbx_vd_backcolor As PictureBox
    Friend WithEvents Lbl_vd_font_name As Label
    Friend WithEvents Cbx_vd_font_name As ComboBox
    Friend WithEvents Lbl_vd_seleciontransparency As Label
    Friend WithEvents Nud_vd_seleciontransparency As NumericUpDown
    Friend WithEvents Chk_vd_selectionoutlineonly As CheckBox
    Friend WithEvents Pbx_vd_selectioncolor As PictureBox
    Friend WithEvents Btn_vd_selectioncolor As Button
    Friend WithEvents Lbl_vd_selectioncolor As Label
    Friend WithEvents Lbl_vd_selectionwidth As Label
    Friend WithEvents Nud_vd_selectionwidth As NumericUpDown
    Friend WithEvents Gbx_NorthArrow As GroupBox
    Friend WithEvents Btn_na_rose_bordercolor As Button
    Friend WithEvents Pbx_na_rose_bordercolor As PictureBox
    Friend WithEvents Lbl_na_rose_bordercolor As Label
    Friend WithEvents Btn_na_rose_backcolor As Button
    Friend WithEvents Pbx_na_rose_backcolor As PictureBox
    Friend WithEvents Lbl_na_rose_backcolor As Label
    Friend WithEvents Btn_na_backcolor As Button
    Friend WithEvents Pbx_na_backcolor As PictureBox
    Friend WithEvents Lbl_na_backcolor As Label
    Friend WithEvents Cbx_na_font_name As ComboBox
    Friend WithEvents Lbl_na_font_name As Label
    Friend WithEvents Chk_na_font_bold As CheckBox
    Friend WithEvents Chk_na_font_underline As CheckBox
    Friend WithEvents Chk_na_font_strikeout As CheckBox
    Friend WithEvents Chk_na_font_italic As CheckBox
    Friend WithEvents Lbl_na_font_size As Label
    Friend WithEvents Nud_na_font_size As NumericUpDown
    Friend WithEvents Btn_na_forecolor As Button
    Friend WithEvents Pbx_na_forecolor As PictureBox
    Friend WithEvents Cbx_na_style As ComboBox
    Friend WithEvents Chk_na_transparent As CheckBox
    Private WithEvents Tgvw_Plotagem As TatukGIS.NDK.WinForms.TGIS_ViewerWnd
    Friend WithEvents Tgna_Rose As TatukGIS.NDK.WinForms.TGIS_ControlNorthArrow
    Friend WithEvents Tgsc_Escala As TatukGIS.NDK.WinForms.TGIS_ControlScale
    Friend WithEvents Gbx_ControlScale As GroupBox
    Friend WithEvents Chk_sc_transparent As CheckBox
    Friend WithEvents Pbx_sc_forecolor As PictureBox
    Friend WithEvents Btn_sc_forecolor As Button
    Friend WithEvents Nud_sc_font_size As NumericUpDown
    Friend WithEvents Chk_sc_font_underline As CheckBox
    Friend WithEvents Chk_sc_font_strikeout As CheckBox
    Friend WithEvents Chk_sc_font_italic As CheckBox
    Friend WithEvents Chk_sc_font_bold As CheckBox
    Friend WithEvents Cbx_sc_font_name As ComboBox
    Friend WithEvents Lbl_sc_font_name As Label
    Friend WithEvents Btn_sc_dividercolor2 As Button
    Friend WithEvents Pbx_sc_dividercolor2 As PictureBox
    Friend WithEvents Lbl_sc_dividercolor2 As Label
    Friend WithEvents Btn_sc_dividercolor1 As Button
    Friend WithEvents Pbx_sc_dividercolor1 As PictureBox
    Friend WithEvents Lbl_sc_dividercolor1 As Label
    Friend WithEvents Btn_sc_backcolor As Button
    Friend WithEvents Pbx_sc_backcolor As PictureBox
    Friend WithEvents Lbl_sc_backcolor As Label
    Friend WithEvents Lbl_sc_font_size As Label
    Friend WithEvents Pnl_Plotagem As Panel
    Friend WithEvents Tsp_Barra_Opcoes_Tss_Separator4 As ToolStripSeparator
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Padrao As ToolStripButton
    Friend WithEvents Lbl__na_style As Label
    Friend WithEvents Txt_vd_font_name As TextBox
End Class
