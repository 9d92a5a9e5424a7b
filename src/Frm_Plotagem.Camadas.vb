' Rebuilds the vector layers drawn by the plotting form's map viewer, Tgvw_Plotagem, with one
' layer for each kind of network element, all held in the shared array ltglv_Camadas.
' Create_Layers first removes from the viewer any layers the array still holds and puts a new
' empty TGIS_LayerVector in every slot. It then calls Define_Layers_Names so that istr_Name_Layer
' holds the names read next. Each of the fifteen layers is styled, opened, given attribute fields,
' put on the viewer's coordinate system and added to the viewer, in that order. The array slots,
' indexed by Dic_Objetos.Layer_Index, keep the layers once the method returns, because the local
' alias is cleared after each block.
Imports System.Windows.Forms
Imports TatukGIS.NDK
Imports GemBox.Spreadsheet
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports Dic_Objetos = Falcon_Dic.Clas_Objetos

Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

#Region "ROTINAS PRIVADAS"

#Region "Create_Layers"

    ''' <summary>
    ''' The method can run more than once. Each run removes, by name, whatever layers the slots
    ''' still hold and then builds new ones, so a repeat call replaces the production layers rather
    ''' than adding a second set, provided the viewer still knows the old layers by those names.
    ''' Features held in the old layers are not carried over, since every slot receives a new, empty
    ''' layer. The Update call before the rebuild repaints the form first.
    ''' </summary>
    Private Sub Create_Layers()

        ' *********************************************************************
        ' DESCRIÇÃO: Esta rotina cria e configura todas as camadas de produção
        ' *********************************************************************

        Dim ltglv_Layer As TGIS_LayerVector

        ' Atualiza o form
        Update()

        ' Apaga somente as camadas de produção

        ' Verifica se existe alguma layer na posição do array
        For Ind As Integer = 0 To 14
            ' Only slots that already hold a layer are deleted from the viewer, using that layer's
            ' own Name. On the first run every slot is Nothing, so nothing is deleted. Every slot,
            ' empty or not, then gets a fresh layer, so after the loop slots 0 to 14 all hold new,
            ' unnamed, unopened layers. The blocks below read fifteen different slots, the same
            ' count the loop refreshes. A new layer kind whose index lies past 14 would need this
            ' bound raised, or its slot would not be refreshed here.
            If ltglv_Camadas(Ind) Is Nothing = False Then

                ' Remove layer do TatukGIS
                Tgvw_Plotagem.Delete(ltglv_Camadas(Ind).Name)

                ' Desaloca o objeto layer da memória
                ltglv_Camadas(Ind) = Nothing


            End If

            ' Realoca memória para o objeto layer
            ltglv_Camadas(Ind) = New TatukGIS.NDK.TGIS_LayerVector

        Next

        ' Recria todos os nomes das layers
        Define_Layers_Names()

        ' Cria as layers do TatukGIS

        ' *****************************************
        ' CONJUNTO
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Conjunto)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' The name comes from istr_Name_Layer, which Define_Layers_Names has just refilled, so
        ' that call must stay ahead of these assignments. The name must be set before the layer
        ' enters the viewer, because the loop at the top of the next run finds and deletes the
        ' layer by this name. Two slots given the same name would make those deletions ambiguous.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Conjunto)
        ' Conjunto is white throughout: line, outline, label box and label font. Its labels sit to
        ' the right of the feature and are centred. Unlike most blocks below, this one sets no
        ' MinScale, MaxScale, MinZoom or MaxZoom, so it keeps whatever visibility range a new
        ' layer starts with.
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.White
        ' Width -2 appears only on the line-style layers: Conjunto, Segmento Media Tensao,
        ' Segmento Baixa Tensao and Ramal Ligacao. The other layers use 10. SmartSize is -1 on
        ' every layer. TatukGIS interprets the sign of these sizes, so keep the sign and the
        ' relative magnitudes when adjusting one layer to match another.
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = -2
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.White
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.MiddleRight
        ltglv_Layer.Params.Labels.Font.Size = 12
        ' The label typeface follows the viewer control's current font name, so it is fixed at the
        ' moment this method runs. Segmento Baixa Tensao and Ramal Ligacao skip this line and keep
        ' the new layer's default label font.
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Center
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.White
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.White
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ' The label allocator is switched off on all fifteen layers built here.
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ' Fields are added only after Open, and every block keeps that order. The inline pair is a
        ' numeric id of width 11 with no decimals and a string table of up to 255 characters. Ten
        ' blocks define these two fields inline. The other five call Add_Fields_Layer instead.
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ' The layer takes the viewer's coordinate system before it is added, so it shares one CS
        ' with the viewer. Every block sets CS after the fields and before Add.
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ' Clearing the local alias does not release the layer, because the array slot still
        ' references it. That is why the Add call below passes the slot rather than ltglv_Layer.
        ' Reordering so that Add uses the alias after this line would pass Nothing.
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Conjunto))


        ' *****************************************
        ' SUBESTAÇÃO
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Subestacao)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Subestacao is one of only two layers that set Params.Legend, and it uses the same string
        ' as the layer name. Ponto Notavel is the other. The rest leave the legend at its starting
        ' value.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Subestacao)
        ltglv_Layer.Params.Legend = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Subestacao)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ' Marker sizes differ by layer: -50 here and on FlyTap, -45 on Ponto Notavel, -30 on
        ' Consumidor, -80 on Estais, and -100 on Ponto Iluminacao, the four unit layers and
        ' Conjunto Medicao. The line-style layers set no marker size. Keep the sign when changing
        ' a value, so the relative sizes between layers stay readable.
        ltglv_Layer.Params.Marker.Size = -50
        ' These four values bound the scale and zoom range in which TatukGIS draws the layer. This
        ' layer and the Seccionador, Regulador, Compensador and Transformador layers use a lower
        ' scale of 0.0002. Most others use 0.001. Worked example: at a viewer scale of 0.0005,
        ' this layer is inside its 0.0002 to 5000 range, but Ponto Notavel, with a 0.001 floor, is
        ' below its range.
        ltglv_Layer.Params.MinScale = 0.0002
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ' Labels take their text from the attribute field named texto. Only Subestacao and Ponto
        ' Notavel set Labels.Field. The other layers leave it at the new layer's starting value.
        ltglv_Layer.Params.Labels.Field = "texto"
        ltglv_Layer.Params.Labels.ShowLegend = False
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Subestacao))

        ' *****************************************
        ' Ponto Notável
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Ponto Notavel copies the green styling of Subestacao, including the legend and the texto
        ' label field. It differs in a smaller marker (-45) and a narrower scale window of 0.001
        ' to 4500 instead of 0.0002 to 5000.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel)
        ltglv_Layer.Params.Legend = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -45
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 4500
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Green
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Field = "texto"
        ltglv_Layer.Params.Labels.ShowLegend = False
        ltglv_Layer.Params.Labels.Allocator = False
        ' After Open this block calls Add_Fields_Layer, passing the array slot, which is the same
        ' object as ltglv_Layer at this point. That call takes the place of the two inline
        ' AddField calls used elsewhere. Ponto Notavel, FlyTap, Ponto Iluminacao and both segment
        ' layers follow this path.
        ltglv_Layer.Open()

        ' Adiciona campos
        Add_Fields_Layer(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel))

        ' Configura projeção
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ' CS is set through the alias after Add_Fields_Layer returns. The alias is then cleared,
        ' and Add uses the slot.
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel))

        ' *****************************************
        ' Flytap
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_FlyTap)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' FlyTap is drawn in yellow, with marker -50 and a scale range of 0.001 to 4500, the same
        ' range as Ponto Notavel and Estais. It sets no legend and no label field, and it takes
        ' its attribute fields from Add_Fields_Layer.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_FlyTap)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -50
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 4500
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()

        ' Adiciona campos
        Add_Fields_Layer(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_FlyTap))

        ' Configura projeção
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_FlyTap))

        ' *****************************************
        ' Ponto Iluminação
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Iluminacao)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Ponto Iluminacao is drawn in olive with the largest marker value (-100) and a scale
        ' range of 0.001 to 5000. Its fields also come from Add_Fields_Layer. Olive is shared with
        ' Un_Regulador and with the line and labels of Conjunto Medicao.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Ponto_Iluminacao)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -100
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()

        ' Adiciona campos
        Add_Fields_Layer(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Iluminacao))

        ' Configura projeção
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Iluminacao))

        ' *****************************************
        ' Segmento Média Tensão
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Segmento_Media_Tensao)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Segmento Media Tensao is an aqua line layer with the same width pair as Conjunto. It
        ' sets no marker size and no scale or zoom bounds, so it keeps the new layer's starting
        ' range. Its fields come from Add_Fields_Layer.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Segmento_Media_Tensao)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Aqua
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = -2
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Aqua
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Aqua
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Aqua
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()

        ' Adiciona campos
        Add_Fields_Layer(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Segmento_Media_Tensao))

        ' Configura projeção
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Segmento_Media_Tensao))

        ' *****************************************
        ' Unidade Seccionador
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Seccionador)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Un_Seccionador is fuchsia with a -100 marker and a 0.0002 to 5000 range. It sets no
        ' label position, alignment or colours, so those stay at the new layer's starting values.
        ' It takes the inline id and table fields.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Un_Seccionador)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Fuchsia
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Fuchsia
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -100
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.0002
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Seccionador))

        ' *****************************************
        ' Unidade Regulador
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Regulador)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Un_Regulador uses the olive styling, -100 marker, 0.0002 to 5000 range and inline
        ' fields. Apart from colour, this block matches the Un_Compensador block that follows.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Un_Regulador)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -100
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.0002
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Regulador))

        ' *****************************************
        ' Unidade Compensador
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Compensador)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Un_Compensador is purple. Every other setting, including the label placement, the 0.0002
        ' to 5000 range and the inline fields, is the same as in Un_Regulador.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Un_Compensador)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Purple
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Purple
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -100
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.0002
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Purple
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Purple
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Compensador))

        ' *****************************************
        ' Unidade transformador
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Transformador)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Un_Transformador is red with a -100 marker and a 0.0002 to 5000 range. It sets only the
        ' font name, outline style and allocator for labels. Size, position, alignment and colours
        ' stay at the new layer's starting values.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Un_Transformador)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Red
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Red
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -100
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.0002
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Transformador))


        ' *****************************************
        ' Segmento Baixa Tensão
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Segmento_Baixa_Tensao)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Segmento Baixa Tensao is a blue line layer with width -2. Here Name is assigned after
        ' the line settings rather than first. That still places it before Open and Add, which is
        ' all the deletion loop and the viewer rely on. No label font name and no scale bounds are
        ' set here.
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Blue
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = -2
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Blue
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Segmento_Baixa_Tensao)
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Blue
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Blue
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()

        ' Adiciona campos
        Add_Fields_Layer(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Segmento_Baixa_Tensao))

        ' Configura projeção
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Segmento_Baixa_Tensao))


        ' *****************************************
        ' Unidade Consumidor
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Consumidor)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Un_Consumidor is teal. Its marker, -30, has the smallest magnitude set in this method,
        ' and its scale range is 0.001 to 5000. It takes the inline id and table fields.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Un_Consumidor)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Teal
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Teal
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -30
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Teal
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Teal
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Un_Consumidor))

        ' *****************************************
        ' Ramal Ligação
        ' *****************************************

        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ramal_Ligacao)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Ramal Ligacao is a yellow line layer, sharing its colour with FlyTap and its -2 width
        ' with the segment layers. Unlike Segmento Media Tensao and Segmento Baixa Tensao, it does
        ' set a scale range, 0.001 to 5000. It sets no label font name.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Ramal_Ligacao)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = -2
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Yellow
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing


        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ramal_Ligacao))

        ' *****************************************
        ' Conjunto Medição
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Conjunto_Medicao)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Conjunto Medicao is the only block whose outline colour (fuchsia) differs from its line
        ' colour (olive). Its labels follow the olive line colour.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Conjunto_Medicao)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Fuchsia
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -100
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 5000
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Olive
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False

        ' The usual sequence still applies after the blank line: Open, the inline fields, CS, then
        ' clearing the alias before Add.
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Conjunto_Medicao))

        ' *****************************************
        ' Ponto Notável Estais
        ' *****************************************
        ltglv_Layer = ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel_Estais)

        ' Configura layer
        ltglv_Layer.UseConfig = False
        ' Ponto Notavel Estais is lime, with a -80 marker and the 0.001 to 4500 range it shares
        ' with Ponto Notavel and FlyTap. It is the last layer this method hands to the viewer, so
        ' the Add calls run in the order of the blocks above.
        ltglv_Layer.Name = istr_Name_Layer(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel_Estais)
        ltglv_Layer.Params.Line.Color = TatukGIS.NDK.TGIS_Color.Lime
        ltglv_Layer.Params.Line.SmartSize = -1
        ltglv_Layer.Params.Line.Width = 10
        ltglv_Layer.Params.Line.Style = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Line.Pattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineColor = TatukGIS.NDK.TGIS_Color.Lime
        ltglv_Layer.Params.Line.OutlinePattern = TatukGIS.NDK.TGIS_BrushStyle.Solid
        ltglv_Layer.Params.Line.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Solid
        ltglv_Layer.Params.Marker.OutlineWidth = 1
        ltglv_Layer.Params.Marker.Size = -80
        ltglv_Layer.Params.MinZoom = 0
        ltglv_Layer.Params.MaxScale = 4500
        ltglv_Layer.Params.MaxZoom = 100
        ltglv_Layer.Params.MinScale = 0.001
        ltglv_Layer.Params.Labels.Position = TatukGIS.NDK.TGIS_LabelPosition.UpCenter
        ltglv_Layer.Params.Labels.Font.Size = 12
        ltglv_Layer.Params.Labels.Font.Name = Tgvw_Plotagem.Font.Name
        ltglv_Layer.Params.Labels.Alignment = TatukGIS.NDK.TGIS_LabelAlignment.Follow
        ltglv_Layer.Params.Labels.Color = TatukGIS.NDK.TGIS_Color.Lime
        ltglv_Layer.Params.Labels.FontColor = TatukGIS.NDK.TGIS_Color.Lime
        ltglv_Layer.Params.Labels.OutlineStyle = TatukGIS.NDK.TGIS_PenStyle.Clear
        ltglv_Layer.Params.Labels.Allocator = False
        ltglv_Layer.Open()
        ltglv_Layer.AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
        ltglv_Layer.AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
        ltglv_Layer.CS = Tgvw_Plotagem.CS
        ' After this final alias clear, every slot that the loop refreshed has been named, opened,
        ' given fields and a CS, and added to the viewer.
        ltglv_Layer = Nothing

        ' Adiciona layer no TatukGIS
        Tgvw_Plotagem.Add(ltglv_Camadas(Dic_Objetos.Layer_Index.Layer_Ponto_Notavel_Estais))

    End Sub

#End Region

#End Region

End Class
