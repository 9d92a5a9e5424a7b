Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrincipal))
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.Image = My.Resources.Resources.Sub32x32
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.Name = "Tsp_BarraPrincipal_Tsb_Subestacao"
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.Text = "Subestação"
        Me.Tsp_BarraPrincipal_Tsb_Subestacao.ToolTipText = "Subestação"
        '
        'Tsp_BarraPrincipal_Tsb_Barramento
        '
        Me.Tsp_BarraPrincipal_Tsb_Barramento.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Barramento.Image = My.Resources.Resources.Barramento32x32
        Me.Tsp_BarraPrincipal_Tsb_Barramento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Barramento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Barramento.Name = "Tsp_BarraPrincipal_Tsb_Barramento"
        Me.Tsp_BarraPrincipal_Tsb_Barramento.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Barramento.Text = "Barramento"
        Me.Tsp_BarraPrincipal_Tsb_Barramento.ToolTipText = "Barramento"
        '
        'Tsp_BarraPrincipal_Tsb_Alimentador
        '
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.Image = My.Resources.Resources.Alimentador32x32
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.Name = "Tsp_BarraPrincipal_Tsb_Alimentador"
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.Text = "Alimentador"
        Me.Tsp_BarraPrincipal_Tsb_Alimentador.ToolTipText = "Alimentador"
        '
        'Tsp_BarraPrincipal_Tss_Separator2
        '
        Me.Tsp_BarraPrincipal_Tss_Separator2.Name = "Tsp_BarraPrincipal_Tss_Separator2"
        Me.Tsp_BarraPrincipal_Tss_Separator2.Size = New System.Drawing.Size(6, 39)
        '
        'Tsp_BarraPrincipal_Tsb_Ponto_Notavel
        '
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.Image = My.Resources.Resources.poste32x32
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.Name = "Tsp_BarraPrincipal_Tsb_Ponto_Notavel"
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.Text = "Ponto Notável"
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Notavel.ToolTipText = "Ponto Notável"
        '
        'Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao
        '
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.Image = My.Resources.Resources.iluminacao32x32
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.Name = "Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao"
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.Text = "Ponto de Iluminação"
        Me.Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.ToolTipText = "Ponto de Iluminação"
        '
        'Tsp_BarraPrincipal_Tss_Separator3
        '
        Me.Tsp_BarraPrincipal_Tss_Separator3.Name = "Tsp_BarraPrincipal_Tss_Separator3"
        Me.Tsp_BarraPrincipal_Tss_Separator3.Size = New System.Drawing.Size(6, 39)
        '
        'Tsp_BarraPrincipal_Tsddb_Un_Transformador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador, Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador})
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.Image = My.Resources.Resources.Un_Transformador32x32
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.Name = "Tsp_BarraPrincipal_Tsddb_Un_Transformador"
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.ShowDropDownArrow = False
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsddb_Un_Transformador.Text = "Unidade Transformador"
        '
        'Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador.Image = My.Resources.Resources.Un_Transformador32x32
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador.Name = "Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador"
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador.Text = "Instalação"
        '
        'Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador.Image = My.Resources.Resources.TransfTri32x32
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador.Name = "Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador"
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador.Text = "Equipamento"
        '
        'Tsp_BarraPrincipal_Tsddb_Un_Seccionador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador, Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador})
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.Image = My.Resources.Resources.Un_Seccionador32x32
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.Name = "Tsp_BarraPrincipal_Tsddb_Un_Seccionador"
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.ShowDropDownArrow = False
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsddb_Un_Seccionador.Text = "Unidade Seccionador"
        '
        'Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador.Image = My.Resources.Resources.Un_Seccionador32x32
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador.Name = "Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador"
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador.Text = "Instalação"
        '
        'Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador.Name = "Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador"
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador.Text = "Equipamento"
        '
        'Tsp_BarraPrincipal_Tsddb_Un_Regulador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador, Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador})
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.Image = My.Resources.Resources.Regulador32x32
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.Name = "Tsp_BarraPrincipal_Tsddb_Un_Regulador"
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.ShowDropDownArrow = False
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsddb_Un_Regulador.Text = "Unidade Regulador"
        '
        'Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador.Image = My.Resources.Resources.Regulador32x32
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador.Name = "Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador"
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador.Text = "Instalação"
        '
        'Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador.Name = "Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador"
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador.Text = "Equipamento"
        '
        'Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo
        '
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo, Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo})
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.Image = My.Resources.Resources.Capacitor32x32
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.Name = "Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo"
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.ShowDropDownArrow = False
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsddb_Un_Compensador_Reativo.Text = "Unidade Compensador de Reativo"
        '
        'Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo
        '
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo.Image = My.Resources.Resources.Capacitor32x32
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo.Name = "Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo"
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo.Text = "Instalação"
        '
        'Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo
        '
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo.Name = "Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo"
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo.Size = New System.Drawing.Size(145, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo.Text = "Equipamento"
        '
        'Tsp_BarraPrincipal_Tss_Separator4
        '
        Me.Tsp_BarraPrincipal_Tss_Separator4.Name = "Tsp_BarraPrincipal_Tss_Separator4"
        Me.Tsp_BarraPrincipal_Tss_Separator4.Size = New System.Drawing.Size(6, 39)
        '
        'Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao
        '
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.Image = My.Resources.Resources.seg_mt32x32
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.Name = "Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao"
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.Text = "Segmento Média Tensão"
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.ToolTipText = "Segmento Média Tensão"
        '
        'Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao
        '
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.Image = My.Resources.Resources.seg_bt32x32
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.Name = "Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao"
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.Text = "Segmento Baixa Tensão"
        Me.Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.ToolTipText = "Segmento Baixa Tensão"
        '
        'Tsp_BarraPrincipal_Tss_Separator5
        '
        Me.Tsp_BarraPrincipal_Tss_Separator5.Name = "Tsp_BarraPrincipal_Tss_Separator5"
        Me.Tsp_BarraPrincipal_Tss_Separator5.Size = New System.Drawing.Size(6, 39)
        '
        'Tsp_BarraPrincipal_Tsddb_Un_Consumidor
        '
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor, Me.Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator1, Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor, Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao, Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao, Me.Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator2, Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes})
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.Image = My.Resources.Resources.consumidor32x32
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.Name = "Tsp_BarraPrincipal_Tsddb_Un_Consumidor"
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.ShowDropDownArrow = False
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsddb_Un_Consumidor.Text = "Unidade Consumidora"
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor.Image = My.Resources.Resources.consumidor32x32
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor.Size = New System.Drawing.Size(173, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor.Text = "Consumidor"
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator1
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator1.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator1"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator1.Size = New System.Drawing.Size(170, 6)
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor.Image = My.Resources.Resources.Eq_Medidor32x32
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor.Size = New System.Drawing.Size(173, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor.Text = "Medidor"
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao.Image = My.Resources.Resources.Ramal_32x32
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao.Size = New System.Drawing.Size(173, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao.Text = "Ramal de Ligação"
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao.Size = New System.Drawing.Size(173, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao.Text = "Conjunto Medição"
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator2
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator2.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator2"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tss_Separator2.Size = New System.Drawing.Size(170, 6)
        '
        'Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes
        '
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes.Name = "Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes"
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes.Size = New System.Drawing.Size(173, 22)
        Me.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes.Text = "Pendentes"
        '
        'Tsp_BarraPrincipal_Tsb_Mapa
        '
        Me.Tsp_BarraPrincipal_Tsb_Mapa.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_BarraPrincipal_Tsb_Mapa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_BarraPrincipal_Tsb_Mapa.Image = My.Resources.Resources.Area32x32
        Me.Tsp_BarraPrincipal_Tsb_Mapa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_BarraPrincipal_Tsb_Mapa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_BarraPrincipal_Tsb_Mapa.Name = "Tsp_BarraPrincipal_Tsb_Mapa"
        Me.Tsp_BarraPrincipal_Tsb_Mapa.Size = New System.Drawing.Size(36, 36)
        Me.Tsp_BarraPrincipal_Tsb_Mapa.Text = "Mapa"
        '
        'MenuMapa_Cnf_Layer_Criterions
        '
        Me.MenuMapa_Cnf_Layer_Criterions.Name = "MenuMapa_Cnf_Layer_Criterions"
        Me.MenuMapa_Cnf_Layer_Criterions.Size = New System.Drawing.Size(180, 22)
        Me.MenuMapa_Cnf_Layer_Criterions.Text = "Critérios"
        '
        'FrmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 615)
        Me.Controls.Add(Me.tlp_principal)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Tsp_BarraPrincipal)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FrmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WELDAVIK Falcon"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tlp_principal.ResumeLayout(False)
        CType(Me.Dwg_Formularios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_secundario.ResumeLayout(False)
        CType(Me.pbx_Superior, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_terciario.ResumeLayout(False)
        Me.tlp_terciario.PerformLayout()
        CType(Me.pbx_Esquerda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx_Direita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tsp_BarraPrincipal.ResumeLayout(False)
        Me.Tsp_BarraPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
