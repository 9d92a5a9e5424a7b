' Holds the designer-declared half of a Windows Forms form built around the TatukGIS map toolkit.
' It declares toolbar controls for measuring, zooming, locating items from a drop-down, printing
' and restoring the window, plus a TatukGIS print-preview control. It also keeps private state
' that the form's other code shares: a unit of measure, a saved viewer mode, three vector layers,
' a list of field names, a reference to another form and a geocoding object. Dispose releases the
' designer's component container before the base form is torn down.
Imports TatukGIS.NDK
Imports Falcon_Sup
Imports Falcon_Plg
Imports Falcon_Cad
Imports Falcon_Dic
Imports Falcon_Bdgd
Imports Falcon_Pat
Imports AutoUpdateBatch
Imports ADODB
Imports Falcon_Sys

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the component
        ' container throws, so the form's own resources are released either way.
        Try
            ' Components are only disposed when disposing is True, which is the call from
            ' Dispose() rather than from finalization. The container is also skipped when it was
            ' never created, so a form with no designer components disposes without error.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on every path through the method and passes the same disposing flag, so
            ' the base form makes the same choice between releasing managed and unmanaged
            ' resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any Handles clauses on them stay attached when
    ''' a new control is assigned to the field, and they detach from the old one.
    ''' </summary>
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tst_Area As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Tsp_Ferramentas_Tsdb_Zoom_Extent As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsl_Distancia As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tsp_Ferramentas_Tsdb_Medir_Tsl_Area As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsb_Config As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_FlyTap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Localizar_Tss_Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Selecionar_Tss_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Imprimir As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This is a TatukGIS WinForms print-preview control, held as a field like the toolbar items so
    ''' that the form's code can reach it.
    ''' </summary>
    Friend WithEvents TgiS_ControlPrintPreviewSimple1 As TatukGIS.NDK.WinForms.TGIS_ControlPrintPreviewSimple
    Friend WithEvents Tsp_Ferramentas_Tsdb_Visao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Ferramentas_Tss_Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tss_Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Ferramentas_Tsdb_Restaura_Janela As System.Windows.Forms.ToolStripButton

#Region "Variáveis do bancoS"

    '---------------------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------

    '---------------------------------------------------------------------------

    'CURSORES-----------------------------------------------------------------

    '-------------------------------------------------------------------------------
    'unidade de medida

    Private Unidade_Medida As TGIS_CSUnits

    '---------------------------------BK UTILIZADAS NA ROTINAS RELACIONADAS AS CAMADAS


    '-------------------------------------Variáveis utilizadas no Rotation

    '------------------------------------------------------------

    Private Bkp_ViewrMode As TGIS_ViewerMode

    ''' <summary>
    ''' These three layer fields are reference types and start as Nothing, so code that reads them
    ''' must run after they have been assigned.
    ''' </summary>
    Private ltglv_Meassure As TGIS_LayerVector
    Private ltglv_Search As TGIS_LayerVector
    Private ltglv_result As TGIS_LayerVector

    ''' <summary>
    ''' An ArrayList stores its items as Object, so each value read back needs a cast to its real
    ''' type.
    ''' </summary>
    Private FieldNames As ArrayList

    '---------------------------------------------------------------------------------

    '-----------------------------------------------------------------
    ''' <summary>
    ''' Typed as Form, so any form can be stored here, but members specific to one form class need a
    ''' cast first.
    ''' </summary>
    Private ifrm_cnf_user_layer As Form

    ''' <summary>
    ''' Like the layer fields, the geocoding object is Nothing until it is assigned.
    ''' </summary>
    Private ltggc_GeoCoding As TGIS_Geocoding
#End Region
End Class
