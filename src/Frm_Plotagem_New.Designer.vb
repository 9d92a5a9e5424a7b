<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Plotagem_New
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
        Me.components = New System.ComponentModel.Container()
        Dim TgiS_ControlLegendDialogOptions1 As TatukGIS.NDK.WinForms.TGIS_ControlLegendDialogOptions = New TatukGIS.NDK.WinForms.TGIS_ControlLegendDialogOptions()
        Dim TgiS_CSUnits1 As TatukGIS.NDK.TGIS_CSUnits = New TatukGIS.NDK.TGIS_CSUnits()
        Me.Ttp_Info = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgSaveImage = New System.Windows.Forms.SaveFileDialog()
        Me.Tsp_Ferramentas = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Ferramentas_Tsdb_Navegar = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Selecionar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Afinete = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Localizar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tss_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tst_Rotation_Angle = New System.Windows.Forms.ToolStripTextBox()
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tss_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Zoom = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Zoom_In = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tss_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Medir = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia = New System.Windows.Forms.ToolStripLabel()
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia = New System.Windows.Forms.ToolStripTextBox()
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Area = New System.Windows.Forms.ToolStripLabel()
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area = New System.Windows.Forms.ToolStripTextBox()
        Me.Tsp_Ferramentas_Tss_Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Ferramentas_Tsdb_Visao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsb_Config = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tsdb_Imprimir = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Ferramentas_Tss_Separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ss_Barra = New System.Windows.Forms.StatusStrip()
        Me.ss_Barra_tssl_Dados = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tgvw_Plotagem = New TatukGIS.NDK.WinForms.TGIS_ViewerWnd()
        Me.TgiS_ControlLegend1 = New TatukGIS.NDK.WinForms.TGIS_ControlLegend()
        Me.Tgna_Rose = New TatukGIS.NDK.WinForms.TGIS_ControlNorthArrow()
        Me.Tgsc_Escala = New TatukGIS.NDK.WinForms.TGIS_ControlScale()
        Me.TgiS_DS_Un_Seccionador = New TatukGIS.NDK.TGIS_DataSet()
        Me.TgiS_ControlPrintPreviewSimple1 = New TatukGIS.NDK.WinForms.TGIS_ControlPrintPreviewSimple()
        Me.Tsp_Ferramentas.SuspendLayout()
        Me.ss_Barra.SuspendLayout()
        Me.Tgvw_Plotagem.SuspendLayout()
        CType(Me.TgiS_DS_Un_Seccionador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ttp_Info
        '
        Me.Ttp_Info.Active = False
        Me.Ttp_Info.ShowAlways = True
        Me.Ttp_Info.UseAnimation = False
        Me.Ttp_Info.UseFading = False
        '
        'dlgSaveImage
        '
        Me.dlgSaveImage.CreatePrompt = True
        Me.dlgSaveImage.Filter = "BMP|*.BMP|JPG|*.JPG|PNG|*.PNG|TIF|*.TIF"
        Me.dlgSaveImage.Title = "Save to Image"
        '
        'Tsp_Ferramentas
        '
        Me.Tsp_Ferramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Ferramentas_Tsdb_Navegar, Me.Tsp_Ferramentas_Tsdb_Selecionar, Me.Tsp_Ferramentas_Tsdb_Afinete, Me.Tsp_Ferramentas_Tsdb_Localizar, Me.Tsp_Ferramentas_Tss_Separator1, Me.Tsp_Ferramentas_Tsdb_Rotation_Norte, Me.Tsp_Ferramentas_Tsdb_Rotation_Left, Me.Tsp_Ferramentas_Tst_Rotation_Angle, Me.Tsp_Ferramentas_Tsdb_Rotation_Right, Me.Tsp_Ferramentas_Tss_Separator2, Me.Tsp_Ferramentas_Tsdb_Zoom_Extent, Me.Tsp_Ferramentas_Tsdb_Zoom, Me.Tsp_Ferramentas_Tsdb_Zoom_In, Me.Tsp_Ferramentas_Tsdb_Zoom_Out, Me.Tsp_Ferramentas_Tss_Separator3, Me.Tsp_Ferramentas_Tsdb_Medir, Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia, Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia, Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Area, Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area, Me.Tsp_Ferramentas_Tss_Separator4, Me.Tsp_Ferramentas_Tsdb_Visao, Me.ToolStripLabel1, Me.ToolStripButton2, Me.Tsp_Ferramentas_Tsb_Config, Me.Tsp_Ferramentas_Tsdb_Imprimir, Me.Tsp_Ferramentas_Tss_Separator5})
        Me.Tsp_Ferramentas.Location = New System.Drawing.Point(0, 0)
        Me.Tsp_Ferramentas.Name = "Tsp_Ferramentas"
        Me.Tsp_Ferramentas.Size = New System.Drawing.Size(1142, 25)
        Me.Tsp_Ferramentas.TabIndex = 1
        Me.Tsp_Ferramentas.Text = "ToolStrip1"
        '
        'Tsp_Ferramentas_Tsdb_Navegar
        '
        Me.Tsp_Ferramentas_Tsdb_Navegar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Navegar.Image = My.Resources.Resources.Pan16x16
        Me.Tsp_Ferramentas_Tsdb_Navegar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Navegar.Name = "Tsp_Ferramentas_Tsdb_Navegar"
        Me.Tsp_Ferramentas_Tsdb_Navegar.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Navegar.Text = "Navegar (H)"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Selecionar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador, Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador})
        Me.Tsp_Ferramentas_Tsdb_Selecionar.Image = My.Resources.Resources.Selecionar16x16
        Me.Tsp_Ferramentas_Tsdb_Selecionar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Selecionar.Name = "Tsp_Ferramentas_Tsdb_Selecionar"
        Me.Tsp_Ferramentas_Tsdb_Selecionar.Size = New System.Drawing.Size(29, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar.Text = "Selecionar (S)"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor.Image = My.Resources.Resources.consumidor32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor.Text = "Unidade Consumidora"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.Image = My.Resources.Resources.poste32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.Text = "Ponto Notável"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap.Image = My.Resources.Resources.poste32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap.Text = "Fly-Tap"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao.Image = My.Resources.Resources.iluminacao32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao.Text = "Ponto Iluminação"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1.Size = New System.Drawing.Size(210, 6)
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.Image = My.Resources.Resources.seg_mt32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.Text = "Segmento Média Tensão"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao.Image = My.Resources.Resources.seg_bt32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao.Text = "Segmento Baixa Tensão"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2.Size = New System.Drawing.Size(210, 6)
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador.Image = My.Resources.Resources.Un_Seccionador32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador.Text = "Instalação Seccionadora"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador.Image = My.Resources.Resources.Capacitor32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador.Text = "Instalação Compensadora"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador.Image = My.Resources.Resources.Regulador32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador.Text = "Instalação Reguladora"
        '
        'Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador
        '
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador.Image = My.Resources.Resources.Un_Transformador32x32
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador.Name = "Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador"
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador.Text = "Instalação Transformadora"
        '
        'Tsp_Ferramentas_Tsdb_Afinete
        '
        Me.Tsp_Ferramentas_Tsdb_Afinete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Afinete.Image = My.Resources.Resources.Alfinete32x32
        Me.Tsp_Ferramentas_Tsdb_Afinete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Afinete.Name = "Tsp_Ferramentas_Tsdb_Afinete"
        Me.Tsp_Ferramentas_Tsdb_Afinete.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Afinete.Text = "Selecionar"
        '
        'Tsp_Ferramentas_Tsdb_Localizar
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Localizar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano, Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao, Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao, Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador, Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador})
        Me.Tsp_Ferramentas_Tsdb_Localizar.Image = My.Resources.Resources.find16x16
        Me.Tsp_Ferramentas_Tsdb_Localizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Localizar.Name = "Tsp_Ferramentas_Tsdb_Localizar"
        Me.Tsp_Ferramentas_Tsdb_Localizar.Size = New System.Drawing.Size(29, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar.Text = "Localizar"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.Image = My.Resources.Resources.xy16x16
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.Text = "Ponto Cartesiano"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1.Size = New System.Drawing.Size(210, 6)
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor.Image = My.Resources.Resources.consumidor32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor.Text = "Unidade Consumidora"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel.Image = My.Resources.Resources.poste32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel.Text = "Ponto Notável"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap.Image = My.Resources.Resources.poste32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap.Text = "Fly-Tap"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao.Image = My.Resources.Resources.iluminacao32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao.Text = "Ponto Iluminação"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2.Size = New System.Drawing.Size(210, 6)
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao.Image = My.Resources.Resources.seg_mt32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao.Text = "Segmento Média Tensão"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao.Image = My.Resources.Resources.seg_bt32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao.Text = "Segmento Baixa Tensão"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3.Size = New System.Drawing.Size(210, 6)
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador.Image = My.Resources.Resources.Un_Seccionador32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador.Text = "Instalação Seccionadora"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo.Image = My.Resources.Resources.Capacitor32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo.Text = "Instalação Compensadora"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador.Image = My.Resources.Resources.Regulador32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador.Text = "Instalação Reguladora"
        '
        'Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador
        '
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador.Image = My.Resources.Resources.Un_Transformador32x32
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador.Name = "Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador"
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador.Size = New System.Drawing.Size(213, 22)
        Me.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador.Text = "Instalação Transformadora"
        '
        'Tsp_Ferramentas_Tss_Separator1
        '
        Me.Tsp_Ferramentas_Tss_Separator1.Name = "Tsp_Ferramentas_Tss_Separator1"
        Me.Tsp_Ferramentas_Tss_Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Ferramentas_Tsdb_Rotation_Norte
        '
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte.Image = My.Resources.Resources.Sentido_Norte_32x32
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte.Name = "Tsp_Ferramentas_Tsdb_Rotation_Norte"
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Rotation_Norte.Text = "Rotação Centralizar"
        '
        'Tsp_Ferramentas_Tsdb_Rotation_Left
        '
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left.Image = My.Resources.Resources.rotacao_menos2_32x32
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left.Name = "Tsp_Ferramentas_Tsdb_Rotation_Left"
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Rotation_Left.Text = "Rotação Esquerda"
        '
        'Tsp_Ferramentas_Tst_Rotation_Angle
        '
        Me.Tsp_Ferramentas_Tst_Rotation_Angle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tsp_Ferramentas_Tst_Rotation_Angle.Name = "Tsp_Ferramentas_Tst_Rotation_Angle"
        Me.Tsp_Ferramentas_Tst_Rotation_Angle.Size = New System.Drawing.Size(35, 25)
        Me.Tsp_Ferramentas_Tst_Rotation_Angle.Text = "0"
        Me.Tsp_Ferramentas_Tst_Rotation_Angle.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tsp_Ferramentas_Tst_Rotation_Angle.ToolTipText = "Rotação Ângulo"
        '
        'Tsp_Ferramentas_Tsdb_Rotation_Right
        '
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right.Image = My.Resources.Resources.rotacao_mais2_32x32
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right.Name = "Tsp_Ferramentas_Tsdb_Rotation_Right"
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Rotation_Right.Text = "Rotação Direita"
        '
        'Tsp_Ferramentas_Tss_Separator2
        '
        Me.Tsp_Ferramentas_Tss_Separator2.Name = "Tsp_Ferramentas_Tss_Separator2"
        Me.Tsp_Ferramentas_Tss_Separator2.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Ferramentas_Tsdb_Zoom_Extent
        '
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent.Image = My.Resources.Resources.full_extent16x16
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent.Name = "Tsp_Ferramentas_Tsdb_Zoom_Extent"
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Zoom_Extent.Text = "Zoom Expande"
        '
        'Tsp_Ferramentas_Tsdb_Zoom
        '
        Me.Tsp_Ferramentas_Tsdb_Zoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Zoom.Image = My.Resources.Resources.zoom16x16
        Me.Tsp_Ferramentas_Tsdb_Zoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Zoom.Name = "Tsp_Ferramentas_Tsdb_Zoom"
        Me.Tsp_Ferramentas_Tsdb_Zoom.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Zoom.Text = "Zoom Área (Z)"
        '
        'Tsp_Ferramentas_Tsdb_Zoom_In
        '
        Me.Tsp_Ferramentas_Tsdb_Zoom_In.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Zoom_In.Image = My.Resources.Resources.zoom_in16x16
        Me.Tsp_Ferramentas_Tsdb_Zoom_In.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Zoom_In.Name = "Tsp_Ferramentas_Tsdb_Zoom_In"
        Me.Tsp_Ferramentas_Tsdb_Zoom_In.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Zoom_In.Text = "Zoom (+)"
        '
        'Tsp_Ferramentas_Tsdb_Zoom_Out
        '
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.Image = My.Resources.Resources.zoom_out16x16
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.Name = "Tsp_Ferramentas_Tsdb_Zoom_Out"
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Zoom_Out.Text = "Zoom (-)"
        '
        'Tsp_Ferramentas_Tss_Separator3
        '
        Me.Tsp_Ferramentas_Tss_Separator3.Name = "Tsp_Ferramentas_Tss_Separator3"
        Me.Tsp_Ferramentas_Tss_Separator3.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Ferramentas_Tsdb_Medir
        '
        Me.Tsp_Ferramentas_Tsdb_Medir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Medir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia, Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area})
        Me.Tsp_Ferramentas_Tsdb_Medir.Image = My.Resources.Resources.meassure24x24
        Me.Tsp_Ferramentas_Tsdb_Medir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Medir.Name = "Tsp_Ferramentas_Tsdb_Medir"
        Me.Tsp_Ferramentas_Tsdb_Medir.Size = New System.Drawing.Size(29, 22)
        Me.Tsp_Ferramentas_Tsdb_Medir.Text = "Medir"
        '
        'Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia
        '
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.Image = My.Resources.Resources.meassure_line24x24
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.Name = "Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia"
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.Size = New System.Drawing.Size(122, 22)
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.Text = "Distância"
        '
        'Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area
        '
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.CheckOnClick = True
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.Image = My.Resources.Resources.meassure_polygon24x24
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.Name = "Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area"
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.Size = New System.Drawing.Size(122, 22)
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.Text = "Área"
        '
        'Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia
        '
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia.Name = "Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia"
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia.Size = New System.Drawing.Size(21, 22)
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia.Text = "D.:"
        '
        'Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia
        '
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Name = "Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia"
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.ReadOnly = True
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.ShortcutsEnabled = False
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Size = New System.Drawing.Size(80, 25)
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tsp_Ferramentas_Tsdb_Medir_Tsl_Area
        '
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Area.Name = "Tsp_Ferramentas_Tsdb_Medir_Tsl_Area"
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Area.Size = New System.Drawing.Size(21, 22)
        Me.Tsp_Ferramentas_Tsdb_Medir_Tsl_Area.Text = "A.:"
        '
        'Tsp_Ferramentas_Tsdb_Medir_Tst_Area
        '
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.Name = "Tsp_Ferramentas_Tsdb_Medir_Tst_Area"
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.ReadOnly = True
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.ShortcutsEnabled = False
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.Size = New System.Drawing.Size(80, 25)
        Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tsp_Ferramentas_Tss_Separator4
        '
        Me.Tsp_Ferramentas_Tss_Separator4.Name = "Tsp_Ferramentas_Tss_Separator4"
        Me.Tsp_Ferramentas_Tss_Separator4.Size = New System.Drawing.Size(6, 25)
        '
        'Tsp_Ferramentas_Tsdb_Visao
        '
        Me.Tsp_Ferramentas_Tsdb_Visao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Visao.Image = My.Resources.Resources.view_32x32
        Me.Tsp_Ferramentas_Tsdb_Visao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Visao.Name = "Tsp_Ferramentas_Tsdb_Visao"
        Me.Tsp_Ferramentas_Tsdb_Visao.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Visao.Text = "Visão(V)"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        Me.ToolStripLabel1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.layer_config_b16x16
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Zoom Expande"
        '
        'Tsp_Ferramentas_Tsb_Config
        '
        Me.Tsp_Ferramentas_Tsb_Config.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Ferramentas_Tsb_Config.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsb_Config.Image = My.Resources.Resources.setup_b16x16
        Me.Tsp_Ferramentas_Tsb_Config.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsb_Config.Name = "Tsp_Ferramentas_Tsb_Config"
        Me.Tsp_Ferramentas_Tsb_Config.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsb_Config.Text = "Configurações"
        '
        'Tsp_Ferramentas_Tsdb_Imprimir
        '
        Me.Tsp_Ferramentas_Tsdb_Imprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsp_Ferramentas_Tsdb_Imprimir.Image = My.Resources.Resources.Impressora16x16
        Me.Tsp_Ferramentas_Tsdb_Imprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Ferramentas_Tsdb_Imprimir.Name = "Tsp_Ferramentas_Tsdb_Imprimir"
        Me.Tsp_Ferramentas_Tsdb_Imprimir.Size = New System.Drawing.Size(23, 22)
        Me.Tsp_Ferramentas_Tsdb_Imprimir.Text = "ToolStripButton1"
        '
        'Tsp_Ferramentas_Tss_Separator5
        '
        Me.Tsp_Ferramentas_Tss_Separator5.Name = "Tsp_Ferramentas_Tss_Separator5"
        Me.Tsp_Ferramentas_Tss_Separator5.Size = New System.Drawing.Size(6, 25)
        '
        'ss_Barra
        '
        Me.ss_Barra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ss_Barra_tssl_Dados})
        Me.ss_Barra.Location = New System.Drawing.Point(0, 653)
        Me.ss_Barra.Name = "ss_Barra"
        Me.ss_Barra.Size = New System.Drawing.Size(1142, 22)
        Me.ss_Barra.TabIndex = 3
        Me.ss_Barra.Text = "StatusStrip1"
        '
        'ss_Barra_tssl_Dados
        '
        Me.ss_Barra_tssl_Dados.Name = "ss_Barra_tssl_Dados"
        Me.ss_Barra_tssl_Dados.Size = New System.Drawing.Size(43, 17)
        Me.ss_Barra_tssl_Dados.Text = "Dados:"
        '
        'Tgvw_Plotagem
        '
        Me.Tgvw_Plotagem.BackColor = System.Drawing.Color.Black
        Me.Tgvw_Plotagem.Controls.Add(Me.TgiS_ControlLegend1)
        Me.Tgvw_Plotagem.Controls.Add(Me.Tgna_Rose)
        Me.Tgvw_Plotagem.Controls.Add(Me.Tgsc_Escala)
        Me.Tgvw_Plotagem.CursorForUserDefined = System.Windows.Forms.Cursors.Hand
        Me.Tgvw_Plotagem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tgvw_Plotagem.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgvw_Plotagem.KeepScale = True
        Me.Tgvw_Plotagem.Location = New System.Drawing.Point(0, 25)
        Me.Tgvw_Plotagem.MinZoomSize = -5
        Me.Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.Zoom
        Me.Tgvw_Plotagem.Name = "Tgvw_Plotagem"
        Me.Tgvw_Plotagem.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tgvw_Plotagem.SelectionTransparency = 30
        Me.Tgvw_Plotagem.SelectionWidth = 110
        Me.Tgvw_Plotagem.Size = New System.Drawing.Size(1142, 628)
        Me.Tgvw_Plotagem.TabIndex = 4
        Me.Tgvw_Plotagem.UseRTree = False
        '
        'TgiS_ControlLegend1
        '
        Me.TgiS_ControlLegend1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TgiS_ControlLegend1.CheckBoxes = True
        Me.TgiS_ControlLegend1.CompactView = False
        TgiS_ControlLegendDialogOptions1.VectorWizardUniqueLimit = 256
        TgiS_ControlLegendDialogOptions1.VectorWizardUniqueSearchLimit = 16384
        Me.TgiS_ControlLegend1.DialogOptions = TgiS_ControlLegendDialogOptions1
        Me.TgiS_ControlLegend1.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TgiS_ControlLegend1.FullRowSelect = True
        Me.TgiS_ControlLegend1.GIS_Viewer = Me.Tgvw_Plotagem
        Me.TgiS_ControlLegend1.Location = New System.Drawing.Point(3, 345)
        Me.TgiS_ControlLegend1.Mode = TatukGIS.NDK.WinForms.TGIS_ControlLegendMode.Layers
        Me.TgiS_ControlLegend1.Name = "TgiS_ControlLegend1"
        Me.TgiS_ControlLegend1.Options = CType(415, TatukGIS.NDK.WinForms.TGIS_ControlLegendOption)
        Me.TgiS_ControlLegend1.ReverseOrder = False
        Me.TgiS_ControlLegend1.ShowLines = False
        Me.TgiS_ControlLegend1.ShowNodeToolTips = True
        Me.TgiS_ControlLegend1.ShowPlusMinus = False
        Me.TgiS_ControlLegend1.Size = New System.Drawing.Size(173, 280)
        Me.TgiS_ControlLegend1.TabIndex = 2
        Me.TgiS_ControlLegend1.Visible = False
        '
        'Tgna_Rose
        '
        Me.Tgna_Rose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tgna_Rose.BackColor = System.Drawing.Color.Black
        Me.Tgna_Rose.Color1 = System.Drawing.Color.Gainsboro
        Me.Tgna_Rose.Color2 = System.Drawing.Color.White
        Me.Tgna_Rose.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Tgna_Rose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Tgna_Rose.GIS_Viewer = Me.Tgvw_Plotagem
        Me.Tgna_Rose.Location = New System.Drawing.Point(1025, 523)
        Me.Tgna_Rose.Name = "Tgna_Rose"
        Me.Tgna_Rose.Path = Nothing
        Me.Tgna_Rose.Size = New System.Drawing.Size(117, 79)
        Me.Tgna_Rose.Style = TatukGIS.NDK.TGIS_ControlNorthArrowStyle.Rose2
        Me.Tgna_Rose.TabIndex = 1
        '
        'Tgsc_Escala
        '
        Me.Tgsc_Escala.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tgsc_Escala.BackColor = System.Drawing.Color.Black
        Me.Tgsc_Escala.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Tgsc_Escala.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tgsc_Escala.DividerColor1 = System.Drawing.Color.White
        Me.Tgsc_Escala.DividerColor2 = System.Drawing.Color.Black
        Me.Tgsc_Escala.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgsc_Escala.ForeColor = System.Drawing.SystemColors.Window
        Me.Tgsc_Escala.GIS_Viewer = Me.Tgvw_Plotagem
        Me.Tgsc_Escala.Location = New System.Drawing.Point(1025, 605)
        Me.Tgsc_Escala.Name = "Tgsc_Escala"
        Me.Tgsc_Escala.PrepareEvent = Nothing
        Me.Tgsc_Escala.Size = New System.Drawing.Size(117, 23)
        Me.Tgsc_Escala.TabIndex = 0
        TgiS_CSUnits1.DescriptionEx = Nothing
        Me.Tgsc_Escala.Units = TgiS_CSUnits1
        Me.Tgsc_Escala.UnitsEPSG = 0
        '
        'TgiS_DS_Un_Seccionador
        '
        Me.TgiS_DS_Un_Seccionador.DataSetName = "NewDataSet"
        Me.TgiS_DS_Un_Seccionador.ReadOnly = False
        Me.TgiS_DS_Un_Seccionador.ShowInternalFields = True
        '
        'TgiS_ControlPrintPreviewSimple1
        '
        Me.TgiS_ControlPrintPreviewSimple1.GIS_Viewer = Me.Tgvw_Plotagem
        Me.TgiS_ControlPrintPreviewSimple1.WindowPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        '
        'Frm_Plotagem_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1142, 675)
        Me.Controls.Add(Me.Tgvw_Plotagem)
        Me.Controls.Add(Me.ss_Barra)
        Me.Controls.Add(Me.Tsp_Ferramentas)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "Frm_Plotagem_New"
        Me.ShowInTaskbar = False
        Me.Text = "Mapa de Visualização"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Tsp_Ferramentas.ResumeLayout(False)
        Me.Tsp_Ferramentas.PerformLayout()
        Me.ss_Barra.ResumeLayout(False)
        Me.ss_Barra.PerformLayout()
        Me.Tgvw_Plotagem.ResumeLayout(False)
        CType(Me.TgiS_DS_Un_Seccionador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Ttp_Info As System.Windows.Forms.ToolTip
    Private WithEvents dlgSaveImage As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Tsp_Ferramentas As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsp_Ferramentas_Tsdb_Navegar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Afinete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Rotation_Norte As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Rotation_Left As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tst_Rotation_Angle As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Tsp_Ferramentas_Tsdb_Rotation_Right As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom_Extent As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom_In As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom_Out As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tss_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsl_Area As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tst_Area As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Tsp_Ferramentas_Tss_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Visao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsb_Config As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Imprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tss_Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ss_Barra As System.Windows.Forms.StatusStrip
    Friend WithEvents ss_Barra_tssl_Dados As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents Tgvw_Plotagem As TatukGIS.NDK.WinForms.TGIS_ViewerWnd
    Friend WithEvents TgiS_ControlLegend1 As TatukGIS.NDK.WinForms.TGIS_ControlLegend
    Friend WithEvents Tgna_Rose As TatukGIS.NDK.WinForms.TGIS_ControlNorthArrow
    Friend WithEvents Tgsc_Escala As TatukGIS.NDK.WinForms.TGIS_ControlScale
    Friend WithEvents TgiS_DS_Un_Seccionador As TatukGIS.NDK.TGIS_DataSet
    Friend WithEvents TgiS_ControlPrintPreviewSimple1 As TatukGIS.NDK.WinForms.TGIS_ControlPrintPreviewSimple
End Class
