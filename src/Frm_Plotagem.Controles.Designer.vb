Partial Class Frm_Plotagem
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"

    Friend WithEvents Tsp_Ferramentas As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ss_Barra As System.Windows.Forms.StatusStrip
    Friend WithEvents Tsp_Ferramentas_Tsdb_Navegar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ss_Barra_tssl_Dados As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents Tgvw_Plotagem As TatukGIS.NDK.WinForms.TGIS_ViewerWnd
    Friend WithEvents Tsp_Ferramentas_Tsdb_Afinete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tgsc_Escala As TatukGIS.NDK.WinForms.TGIS_ControlScale
    Friend WithEvents Tgna_Rose As TatukGIS.NDK.WinForms.TGIS_ControlNorthArrow
    Friend WithEvents TgiS_ControlLegend1 As TatukGIS.NDK.WinForms.TGIS_ControlLegend
    Friend WithEvents TgiS_DS_Un_Seccionador As TatukGIS.NDK.TGIS_DataSet
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Rotation_Norte As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Rotation_Left As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tst_Rotation_Angle As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Tsp_Ferramentas_Tsdb_Rotation_Right As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom_In As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom_Out As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tss_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tss_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
