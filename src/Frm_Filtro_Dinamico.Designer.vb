<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Filtro_Dinamico
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Pnl_Criterio = New System.Windows.Forms.Panel()
        Me.Tsp_Barra_Opcoes = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Barra_Opcoes_Tsb_Fechar = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Barra_Opcoes_Tsl_Criterio = New System.Windows.Forms.ToolStripLabel()
        Me.Tsp_Barra_Opcoes_Tst_Criterio = New System.Windows.Forms.ToolStripTextBox()
        Me.Tsp_Barra_Opcoes_Tss_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Barra_Opcoes_Tss_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato = New System.Windows.Forms.ToolStripButton()
        Me.Pnl_Inferior = New System.Windows.Forms.Panel()
        Me.Cbx_Filter = New System.Windows.Forms.ComboBox()
        Me.Tsp_Barra_Filtro = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar = New System.Windows.Forms.ToolStripButton()
        Me.Sts_Barra_Progresso = New System.Windows.Forms.StatusStrip()
        Me.Sts_Barra_Progresso_Tssp_Barra = New System.Windows.Forms.ToolStripProgressBar()
        Me.Sts_Barra_Progresso_Tssl_Percentual = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Sts_Barra_Progresso_Tssl_Informacao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Pnl_Resultado = New System.Windows.Forms.Panel()
        Me.Dwg_Resultado = New System.Windows.Forms.DataGridView()
        Me.Pnl_Criterio.SuspendLayout()
        Me.Tsp_Barra_Opcoes.SuspendLayout()
        Me.Pnl_Inferior.SuspendLayout()
        Me.Tsp_Barra_Filtro.SuspendLayout()
        Me.Sts_Barra_Progresso.SuspendLayout()
        Me.Pnl_Resultado.SuspendLayout()
        CType(Me.Dwg_Resultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pnl_Criterio
        '
        Me.Pnl_Criterio.Controls.Add(Me.Tsp_Barra_Opcoes)
        Me.Pnl_Criterio.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Criterio.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Criterio.Name = "Pnl_Criterio"
        Me.Pnl_Criterio.Padding = New System.Windows.Forms.Padding(1, 4, 1, 0)
        Me.Pnl_Criterio.Size = New System.Drawing.Size(944, 33)
        Me.Pnl_Criterio.TabIndex = 0
        '
        'Tsp_Barra_Opcoes
        '
        Me.Tsp_Barra_Opcoes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tsp_Barra_Opcoes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Barra_Opcoes_Tsb_Fechar, Me.Tsp_Barra_Opcoes_Tsl_Criterio, Me.Tsp_Barra_Opcoes_Tst_Criterio, Me.Tsp_Barra_Opcoes_Tss_Separator1, Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer, Me.Tsp_Barra_Opcoes_Tss_Separator2, Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato})
        Me.Tsp_Barra_Opcoes.Location = New System.Drawing.Point(1, 4)
        Me.Tsp_Barra_Opcoes.Name = "Tsp_Barra_Opcoes"
        Me.Tsp_Barra_Opcoes.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Tsp_Barra_Opcoes.Size = New System.Drawing.Size(942, 25)
        Me.Tsp_Barra_Opcoes.TabIndex = 0
        Me.Tsp_Barra_Opcoes.Text = "Opções"
        '
        'Tsp_Barra_Opcoes_Tsb_Fechar
        '
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Image = My.Resources.Resources.home
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Name = "Tsp_Barra_Opcoes_Tsb_Fechar"
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Size = New System.Drawing.Size(62, 22)
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Text = "&Fechar"
        '
        'Tsp_Barra_Opcoes_Tsl_Criterio
        '
        Me.Tsp_Barra_Opcoes_Tsl_Criterio.Name = "Tsp_Barra_Opcoes_Tsl_Criterio"
        Me.Tsp_Barra_Opcoes_Tsl_Criterio.Size = New System.Drawing.Size(49, 22)
        Me.Tsp_Barra_Opcoes_Tsl_Criterio.Text = "Critério:"
        '
        'Tsp_Barra_Opcoes_Tst_Criterio
        '
        Me.Tsp_Barra_Opcoes_Tst_Criterio.AutoSize = False
        Me.Tsp_Barra_Opcoes_Tst_Criterio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tsp_Barra_Opcoes_Tst_Criterio.Name = "Tsp_Barra_Opcoes_Tst_Criterio"
        Me.Tsp_Barra_Opcoes_Tst_Criterio.Size = New System.Drawing.Size(600, 23)
        '
        'Tsp_Barra_Opcoes_Tss_Separator1
        '
        Me.Tsp_Barra_Opcoes_Tss_Separator1.Name = "Tsp_Barra_Opcoes_Tss_Separator1"
        Me.Tsp_Barra_Opcoes_Tss_Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer
        '
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.Image = My.Resources.Resources.search32x32
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.Name = "Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer"
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.Size = New System.Drawing.Size(73, 22)
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.Text = "&Localizar"
        '
        'Tsp_Barra_Opcoes_Tss_Separator2
        '
        Me.Tsp_Barra_Opcoes_Tss_Separator2.Name = "Tsp_Barra_Opcoes_Tss_Separator2"
        Me.Tsp_Barra_Opcoes_Tss_Separator2.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Barra_Opcoes_Tsb_Localizar_Exato
        '
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.Image = My.Resources.Resources.search32x32
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.Name = "Tsp_Barra_Opcoes_Tsb_Localizar_Exato"
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.Size = New System.Drawing.Size(89, 22)
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.Text = "&Exatamente"
        '
        'Pnl_Inferior
        '
        Me.Pnl_Inferior.Controls.Add(Me.Cbx_Filter)
        Me.Pnl_Inferior.Controls.Add(Me.Tsp_Barra_Filtro)
        Me.Pnl_Inferior.Controls.Add(Me.Sts_Barra_Progresso)
        Me.Pnl_Inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_Inferior.Location = New System.Drawing.Point(0, 173)
        Me.Pnl_Inferior.Name = "Pnl_Inferior"
        Me.Pnl_Inferior.Padding = New System.Windows.Forms.Padding(1, 4, 1, 0)
        Me.Pnl_Inferior.Size = New System.Drawing.Size(944, 58)
        Me.Pnl_Inferior.TabIndex = 2
        '
        'Cbx_Filter
        '
        Me.Cbx_Filter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cbx_Filter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Filter.FormattingEnabled = True
        Me.Cbx_Filter.Location = New System.Drawing.Point(4, 6)
        Me.Cbx_Filter.Name = "Cbx_Filter"
        Me.Cbx_Filter.Size = New System.Drawing.Size(854, 23)
        Me.Cbx_Filter.TabIndex = 2
        Me.Cbx_Filter.TabStop = False
        '
        'Tsp_Barra_Filtro
        '
        Me.Tsp_Barra_Filtro.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tsp_Barra_Filtro.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo, Me.ToolStripSeparator2, Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar, Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar})
        Me.Tsp_Barra_Filtro.Location = New System.Drawing.Point(1, 4)
        Me.Tsp_Barra_Filtro.Name = "Tsp_Barra_Filtro"
        Me.Tsp_Barra_Filtro.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Tsp_Barra_Filtro.Size = New System.Drawing.Size(942, 25)
        Me.Tsp_Barra_Filtro.TabIndex = 1
        Me.Tsp_Barra_Filtro.Text = "Filtros"
        '
        'Tsp_Barra_Filtro_Tsb_Filtro_Novo
        '
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.Image = My.Resources.Resources.filtro2add16x16
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.Name = "Tsp_Barra_Filtro_Tsb_Filtro_Novo"
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Novo.Text = "Novo Filtro"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Barra_Filtro_Tsb_Filtro_Limpar
        '
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.Image = My.Resources.Resources.restore16x16
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.Name = "Tsp_Barra_Filtro_Tsb_Filtro_Limpar"
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Limpar.Text = "Limpa Filtro"
        '
        'Tsp_Barra_Filtro_Tsb_Filtro_Executar
        '
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.Image = My.Resources.Resources.raio216x16
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.Name = "Tsp_Barra_Filtro_Tsb_Filtro_Executar"
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Barra_Filtro_Tsb_Filtro_Executar.Text = "Executa Filtro"
        '
        'Sts_Barra_Progresso
        '
        Me.Sts_Barra_Progresso.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Barra_Progresso_Tssp_Barra, Me.Sts_Barra_Progresso_Tssl_Percentual, Me.Sts_Barra_Progresso_Tssl_Informacao})
        Me.Sts_Barra_Progresso.Location = New System.Drawing.Point(1, 33)
        Me.Sts_Barra_Progresso.Name = "Sts_Barra_Progresso"
        Me.Sts_Barra_Progresso.Size = New System.Drawing.Size(942, 25)
        Me.Sts_Barra_Progresso.TabIndex = 0
        Me.Sts_Barra_Progresso.Text = "Informativo"
        '
        'Sts_Barra_Progresso_Tssp_Barra
        '
        Me.Sts_Barra_Progresso_Tssp_Barra.Name = "Sts_Barra_Progresso_Tssp_Barra"
        Me.Sts_Barra_Progresso_Tssp_Barra.Size = New System.Drawing.Size(450, 19)
        '
        'Sts_Barra_Progresso_Tssl_Percentual
        '
        Me.Sts_Barra_Progresso_Tssl_Percentual.AutoSize = False
        Me.Sts_Barra_Progresso_Tssl_Percentual.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Sts_Barra_Progresso_Tssl_Percentual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Sts_Barra_Progresso_Tssl_Percentual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sts_Barra_Progresso_Tssl_Percentual.Margin = New System.Windows.Forms.Padding(2, 3, 0, 2)
        Me.Sts_Barra_Progresso_Tssl_Percentual.Name = "Sts_Barra_Progresso_Tssl_Percentual"
        Me.Sts_Barra_Progresso_Tssl_Percentual.Size = New System.Drawing.Size(50, 20)
        Me.Sts_Barra_Progresso_Tssl_Percentual.Text = "100%"
        '
        'Sts_Barra_Progresso_Tssl_Informacao
        '
        Me.Sts_Barra_Progresso_Tssl_Informacao.AutoSize = False
        Me.Sts_Barra_Progresso_Tssl_Informacao.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Sts_Barra_Progresso_Tssl_Informacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Sts_Barra_Progresso_Tssl_Informacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Sts_Barra_Progresso_Tssl_Informacao.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.Sts_Barra_Progresso_Tssl_Informacao.Name = "Sts_Barra_Progresso_Tssl_Informacao"
        Me.Sts_Barra_Progresso_Tssl_Informacao.Size = New System.Drawing.Size(400, 20)
        Me.Sts_Barra_Progresso_Tssl_Informacao.Text = "Processando"
        Me.Sts_Barra_Progresso_Tssl_Informacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Resultado
        '
        Me.Pnl_Resultado.Controls.Add(Me.Dwg_Resultado)
        Me.Pnl_Resultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Resultado.Location = New System.Drawing.Point(0, 33)
        Me.Pnl_Resultado.Name = "Pnl_Resultado"
        Me.Pnl_Resultado.Padding = New System.Windows.Forms.Padding(4)
        Me.Pnl_Resultado.Size = New System.Drawing.Size(944, 140)
        Me.Pnl_Resultado.TabIndex = 1
        '
        'Dwg_Resultado
        '
        Me.Dwg_Resultado.AllowUserToAddRows = False
        Me.Dwg_Resultado.AllowUserToDeleteRows = False
        Me.Dwg_Resultado.AllowUserToOrderColumns = True
        Me.Dwg_Resultado.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Dwg_Resultado.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dwg_Resultado.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Dwg_Resultado.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Dwg_Resultado.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.Dwg_Resultado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dwg_Resultado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dwg_Resultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dwg_Resultado.EnableHeadersVisualStyles = False
        Me.Dwg_Resultado.GridColor = System.Drawing.SystemColors.Window
        Me.Dwg_Resultado.Location = New System.Drawing.Point(4, 4)
        Me.Dwg_Resultado.MultiSelect = False
        Me.Dwg_Resultado.Name = "Dwg_Resultado"
        Me.Dwg_Resultado.ReadOnly = True
        Me.Dwg_Resultado.RowHeadersVisible = False
        Me.Dwg_Resultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dwg_Resultado.ShowCellErrors = False
        Me.Dwg_Resultado.ShowCellToolTips = False
        Me.Dwg_Resultado.ShowEditingIcon = False
        Me.Dwg_Resultado.ShowRowErrors = False
        Me.Dwg_Resultado.Size = New System.Drawing.Size(936, 132)
        Me.Dwg_Resultado.TabIndex = 0
        '
        'Frm_Filtro_Dinamico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 231)
        Me.Controls.Add(Me.Pnl_Resultado)
        Me.Controls.Add(Me.Pnl_Inferior)
        Me.Controls.Add(Me.Pnl_Criterio)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(960, 270)
        Me.Name = "Frm_Filtro_Dinamico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filtro Dinâmico"
        Me.Pnl_Criterio.ResumeLayout(False)
        Me.Pnl_Criterio.PerformLayout()
        Me.Tsp_Barra_Opcoes.ResumeLayout(False)
        Me.Tsp_Barra_Opcoes.PerformLayout()
        Me.Pnl_Inferior.ResumeLayout(False)
        Me.Pnl_Inferior.PerformLayout()
        Me.Tsp_Barra_Filtro.ResumeLayout(False)
        Me.Tsp_Barra_Filtro.PerformLayout()
        Me.Sts_Barra_Progresso.ResumeLayout(False)
        Me.Sts_Barra_Progresso.PerformLayout()
        Me.Pnl_Resultado.ResumeLayout(False)
        CType(Me.Dwg_Resultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pnl_Criterio As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Inferior As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Resultado As System.Windows.Forms.Panel
    Friend WithEvents Dwg_Resultado As System.Windows.Forms.DataGridView
    Friend WithEvents Sts_Barra_Progresso As StatusStrip
    Friend WithEvents Sts_Barra_Progresso_Tssp_Barra As ToolStripProgressBar
    Friend WithEvents Sts_Barra_Progresso_Tssl_Percentual As ToolStripStatusLabel
    Friend WithEvents Sts_Barra_Progresso_Tssl_Informacao As ToolStripStatusLabel
    Friend WithEvents Tsp_Barra_Opcoes As ToolStrip
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Fechar As ToolStripButton
    Friend WithEvents Tsp_Barra_Opcoes_Tsl_Criterio As ToolStripLabel
    Friend WithEvents Tsp_Barra_Opcoes_Tst_Criterio As ToolStripTextBox
    Friend WithEvents Tsp_Barra_Opcoes_Tss_Separator1 As ToolStripSeparator
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Localizar_Exato As ToolStripButton
    Friend WithEvents Tsp_Barra_Opcoes_Tss_Separator2 As ToolStripSeparator
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer As ToolStripButton
    Friend WithEvents Tsp_Barra_Filtro As ToolStrip
    Friend WithEvents Tsp_Barra_Filtro_Tsb_Filtro_Novo As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Tsp_Barra_Filtro_Tsb_Filtro_Limpar As ToolStripButton
    Friend WithEvents Tsp_Barra_Filtro_Tsb_Filtro_Executar As ToolStripButton
    Friend WithEvents Cbx_Filter As ComboBox
End Class
