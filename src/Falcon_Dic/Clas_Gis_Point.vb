Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Um objeto da rede lido do banco para o mapa: um ponto (point, símbolo, ângulos e texto) ou uma
    ''' linha (point_1 a point_2, estilo), com a cor, o id, a tabela de origem e as chaves elétricas
    ''' (subestação, alimentador, chave e transformador) que vão para os campos da camada.
    ''' </summary>
    Public Class Clas_Gis_Point

        Public index As Integer

        Public id_cnf_layer As Integer

        Public id_cnf_layer_rules As Object

        Public point_color As TatukGIS.NDK.TGIS_Color

        Public point_1 As TatukGIS.NDK.TGIS_Point

        Public point_2 As TatukGIS.NDK.TGIS_Point

        Public id As Double

        Public id_substation As Double

        Public id_feeder As Double

        Public id_unity_disconnector As Double

        Public table As String

        Public style As TatukGIS.NDK.TGIS_PenStyle

        Public outlinepattern As TatukGIS.NDK.TGIS_BrushStyle

        Public outlinestyle As TatukGIS.NDK.TGIS_PenStyle

        Public pattern As TatukGIS.NDK.TGIS_BrushStyle

        Public texto As String

        Public arq_simbologia As String

        Public angle As Double

        Public texto_angle As Double

        Public point As TatukGIS.NDK.TGIS_Point

        Public in_unity_disconnector As String

        Public id_unity_transformer As Double

        Public in_unity_transformer As String
    End Class

End Namespace
