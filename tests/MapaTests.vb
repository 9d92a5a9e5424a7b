Imports System.Reflection
Imports Falcon.My
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms

''' <summary>
''' O mapa (Mapa › Mapa, Frm_Plotagem): a rede semeada (db/falcon/40_rede.sql) desenhada, a
''' navegação, a barra de status, a impressão, a aparência, a visão de camadas e Mapa › Configurações.
''' </summary>
Public Class MapaTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts connected.
    ''' </summary>
    Public Sub New()
        Conectar()
    End Sub

    ''' <summary>
    ''' Puts back the seeded values that the tests change and deletes the appearance row of user 0.
    ''' It then rebuilds User_Table and reloads the criteria, so the in-memory state matches the
    ''' database again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_user_dsh` WHERE `id_user` = 0")
        Clas_MySQL.Execute_Param("UPDATE `cnf_layer` SET `nome` = 'Segmento Média Tensão' WHERE `id` = 6")
        Clas_MySQL.Execute_Param("UPDATE `cnf_layer_rules` SET `descricao` = 'Segmentos ativos' WHERE `id` = 1")
        Clas_MySQL.Execute_Param("UPDATE `cnf_layer_dsh` SET `cor` = 'Red' WHERE `id_cnf_layer_rules` = 1")
        Clas_MySQL.Execute_Param("UPDATE `configuracoes` SET `valor` = '`id_situacao_ponto_notavel` IN (1, 2)' WHERE `chave` = 'criterio.ponto_notavel'")
        Mod_Query.User_Table = New Clas_Cnf_User_Dsh
        Clas_Config.Initialize_Criterions_Group_Unity("configuracoes")
    End Sub


    ''' <summary>Evento de mouse no visualizador (OnMouseDown, OnMouseUp, OnMouseMove, OnMouseWheel), sem esperar outros eventos.</summary>
    Private Shared Sub Mouse(ByVal V As TGIS_ViewerWnd, ByVal Evento As String, ByVal Botao As MouseButtons, ByVal X As Integer, ByVal Y As Integer, Optional ByVal Delta As Integer = 0)
        ' The click count is 1. Delta only matters for OnMouseWheel.
        Suporte.Evento(V, Evento, New MouseEventArgs(Botao, 1, X, Y, Delta))
    End Sub

    ''' <summary>
    ''' Reads the id field of every shape in the layer and sorts the ids ascending, so the result
    ''' does not depend on load order.
    ''' </summary>
    Private Shared Function Ids(ByVal V As TGIS_ViewerWnd, ByVal Camada As String) As Double()
        Dim L As TGIS_LayerVector = V.Get(Camada)
        Return Enumerable.Range(0, L.Items.Count).Select(Function(i) CDbl(L.Items(i).GetField("id"))).OrderBy(Function(x) x).ToArray
    End Function

    ''' <summary>
    ''' Visible width in map units. The zoom and rotation asserts compare this value.
    ''' </summary>
    Private Shared Function Largura(ByVal V As TGIS_ViewerWnd) As Double
        Return V.VisibleExtent.XMax - V.VisibleExtent.XMin
    End Function

    <Fact>
    Public Sub Mapa_Novo_Abre_Com_Uma_Camada_Por_Cnf_Layer_No_Sistema_Do_Mapa()
        Dim Frm As New Frm_Plotagem_New
        Frm.Show(Entrar())
        Dim V = Frm.Tgna_Rose.GIS_Viewer
        ' Layers appear in the same order as Clas_Objetos.Layer, and every layer uses the same
        ' EPSG code.
        Assert.Equal(Clas_Objetos.Layer.Select(Function(l) l.Name), Enumerable.Range(0, V.Items.Count).Select(Function(i) V.Items(i).Name))
        Assert.All(Enumerable.Range(0, V.Items.Count), Sub(i) Assert.Equal(6618, CType(V.Items(i), TGIS_LayerVector).CS.EPSG))
    End Sub

    <Fact>
    Public Sub Mapa_Abre_Com_A_Rede_Semeada_Nas_Suas_Coordenadas()
        Dim V As TGIS_ViewerWnd = Nothing
        Abrir_Mapa(V)

        ' Camada, id, x e y (mínimos da extensão) de cada objeto
        Dim Casos = {("Subestação", 1, 596000.0, 8273000.0), ("Ponto Notável", 5, 596150.0, 8273050.0), ("Fly-Tap", 8, 596050.0, 8273040.0),
                     ("Ponto Iluminação", 1, 596145.0, 8273045.0), ("Segmento Média Tensão", 1, 596000.0, 8273000.0),
                     ("Instalação Seccionadora", 1, 596050.0, 8273006.0), ("Instalação Transformadora", 1, 596100.0, 8273050.0),
                     ("Segmento Baixa Tensão", 2, 596150.0, 8273050.0), ("Unidade Consumidora", 1, 596165.0, 8273065.0),
                     ("Ramal Ligação", 1, 596150.0, 8273050.0), ("Conjunto Medição", 1, 596150.0, 8273050.0), ("Estais", 1, 596107.5, 8272992.5)}
        ' Each case must match exactly one shape by id, and its extent minimums must equal the
        ' seeded coordinates.
        For Each Caso In Casos
            Dim L As TGIS_LayerVector = V.Get(Caso.Item1)
            Dim S = Enumerable.Range(0, L.Items.Count).Select(Function(i) L.Items(i)).Single(Function(x) CDbl(x.GetField("id")) = Caso.Item2)
            Assert.Equal((Caso.Item3, Caso.Item4), (S.Extent.XMin, S.Extent.YMin))
        Next
        ' Os critérios deixam fora o poste retirado, a UC desligada e o estai inativo
        Assert.Equal({1.0, 2, 3, 4, 5, 6}, Ids(V, "Ponto Notável"))
        Assert.Equal({1.0}, Ids(V, "Unidade Consumidora"))
        Assert.Equal({1.0}, Ids(V, "Estais"))
        Assert.Equal(4, V.Get("Conjunto Elétrico").Items.Count)
        Assert.Equal("Segmento Média Tensão", V.Items(5).Name)
    End Sub

    <Fact>
    Public Sub Zoom_Extensao_Pan_Roda_E_Rotacao_Mudam_A_Area_Visivel()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        Dim Inicial = Largura(V)

        ' Zoom in halves the width. One in and two outs give Inicial * 2, and Extent returns to
        ' Inicial.
        M.Tsp_Ferramentas_Tsdb_Zoom_In.PerformClick()
        Assert.Equal(Inicial / 2, Largura(V), 3)
        M.Tsp_Ferramentas_Tsdb_Zoom_Out.PerformClick()
        M.Tsp_Ferramentas_Tsdb_Zoom_Out.PerformClick()
        Assert.Equal(Inicial * 2, Largura(V), 3)
        M.Tsp_Ferramentas_Tsdb_Zoom_Extent.PerformClick()
        Assert.Equal(Inicial, Largura(V), 3)

        ' A wheel delta of -120 divides the width by 1.25.
        Mouse(V, "OnMouseWheel", MouseButtons.None, 200, 200, -120)
        Assert.Equal(Inicial / 1.25, Largura(V), 3)

        M.Tsp_Ferramentas_Tsdb_Navegar.PerformClick()
        Dim XMin = V.VisibleExtent.XMin
        ' Dragging 40 pixels to the right moves XMin by -40 / Zoom map units.
        Mouse(V, "OnMouseDown", MouseButtons.Left, 300, 200)
        Mouse(V, "OnMouseUp", MouseButtons.Left, 340, 200)
        Assert.Equal(XMin - 40 / V.Zoom, V.VisibleExtent.XMin, 3)

        ' One step right turns the map by π/100 rad, and the rotated view shows a wider extent.
        M.Tsp_Ferramentas_Tsdb_Rotation_Right.PerformClick()
        Assert.Equal(Math.PI / 100, V.RotationAngle, 6)
        Assert.True(Largura(V) > Inicial / 1.25)
        M.Tsp_Ferramentas_Tsdb_Rotation_Norte.PerformClick()
        Assert.Equal(0.0, V.RotationAngle)
    End Sub

    <Fact>
    Public Sub Barra_De_Status_Mostra_As_Coordenadas_Sob_O_Mouse()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)

        Mouse(V, "OnMouseMove", MouseButtons.None, 150, 120)
        Dim P As TGIS_Point = V.ScreenToMap(New Drawing.Point(150, 120))
        ' The status text is "X: x Y: y Zoom: z" for the point under the mouse. The range checks
        ' that the point lies around the seeded network.
        Assert.Equal("X: " & P.X & " Y: " & P.Y & " Zoom: " & V.Zoom, M.ss_Barra_tssl_Dados.Text)
        Assert.InRange(P.X, 595980.0, 596220.0)
    End Sub

    <Fact>
    Public Sub Imprimir_Abre_A_Visualizacao_Da_Impressao()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        Dim Titulo As String = ""
        ' The print preview opens as a plain Form. Its title is captured and the form is closed.
        Dialogos("Form") = Sub(f)
                               Titulo = f.Text
                               f.Close()
                           End Sub

        M.Tsp_Ferramentas_Tsdb_Imprimir.PerformClick()
        Assert.Equal("Visualizar impressão", Titulo)
    End Sub

    <Fact>
    Public Sub Aparencia_Alterada_E_Aplicada_E_Mantida_Na_Proxima_Abertura()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        Assert.Equal(Drawing.Color.Black.ToArgb, V.BackColor.ToArgb)

        ' BeginInvoke defers the clicks until the dialog's own message loop runs. The inner
        ' handler answers the color dialog with Navy and OK.
        Dialogos("Frm_Cnf_User_Dsh") = Sub(f)
                                           Dim D = CType(f, Frm_Cnf_User_Dsh)
                                           D.BeginInvoke(Sub()
                                                             Dialogos("Frm_Dialog_Color") = Sub(c)
                                                                                                CType(c, Falcon_Sup.Frm_Dialog_Color).Color = Drawing.Color.Navy
                                                                                                c.DialogResult = DialogResult.OK
                                                                                            End Sub
                                                             D.Btn_vd_backcolor.PerformClick()
                                                             D.Chk_vd_selectionoutlineonly.Checked = True
                                                             D.Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()
                                                             D.Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()
                                                         End Sub)
                                       End Sub
        M.Tsp_Ferramentas_Tsb_Config.PerformClick()

        Assert.Equal(Drawing.Color.Navy.ToArgb, V.BackColor.ToArgb)
        Assert.True(V.SelectionOutlineOnly)
        ' The color is saved by name.
        Assert.Equal("Navy", Valor("SELECT `vd_backcolor` FROM `cnf_user_dsh` WHERE `id_user` = 0"))

        ' Próxima abertura: o carregador do início e o mapa aberto de novo
        M.Close()
        ' Simulates the next start: a new User_Table, the loader run again, and the map reopened
        ' from the menu.
        Mod_Query.User_Table = New Clas_Cnf_User_Dsh
        Mod_Query.Load_Cnf_User_Dsh()
        MyProject.Forms.FrmPrincipal.MenuMapa_Mapa.PerformClick()
        Assert.Equal(Drawing.Color.Navy.ToArgb, MyProject.Forms.Frm_Plotagem.Tgna_Rose.GIS_Viewer.BackColor.ToArgb)
    End Sub

    <Fact>
    Public Sub Camada_Desligada_Na_Visao_Fica_Oculta()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)

        M.Tsp_Ferramentas_Tsdb_Visao.PerformClick()
        ' The layers view is owned by the map form.
        Dim Visao = M.OwnedForms.OfType(Of Frm_Cnf_User_Layer).Single
        Dim Indice = Visao.Clb_Layers.Items.IndexOf("Segmento Média Tensão")
        Visao.Clb_Layers.SelectedIndex = Indice
        Visao.Clb_Layers.SetItemChecked(Indice, False)

        Assert.False(V.Get("Segmento Média Tensão").Params.Visible)
        ' A point on MT segment 1. Locate with tolerance 1 finds nothing while the layer is
        ' hidden, and finds id 1 once it is checked again.
        Dim Meio As New TGIS_Point(596025, 8273000)
        Assert.Null(V.Locate(Meio, 1, True))
        Visao.Clb_Layers.SetItemChecked(Indice, True)
        Assert.Equal(1.0, CDbl(V.Locate(Meio, 1, True).GetField("id")))
    End Sub

    <Fact>
    Public Sub Configuracoes_Do_Mapa_Gravadas_Sao_Carregadas_No_Proximo_Inicio()
        Dim P = Entrar()
        ' Finds the form that the click opened by comparing OwnedForms before and after. It edits
        ' the first row matching the filter, and Salvar must return True.
        Dim Editar = Sub(Item As ToolStripItem, Tabela As String, Filtro As String, Coluna As String, Novo As Object)
                         Dim Antes = P.OwnedForms
                         Item.PerformClick()
                         Dim F = P.OwnedForms.Except(Antes).OfType(Of Falcon_Cad.Frm_Cadastro).Single
                         Assert.Equal(Tabela, F.Tabela)
                         F.Dados.Select(Filtro)(0)(Coluna) = Novo
                         Assert.True(F.Salvar())
                     End Sub
        Editar(P.MenuMapa_Cnf_Layer, "cnf_layer", "id = 6", "nome", "Segmento MT (teste)")
        Editar(P.MenuMapa_Cnf_Layer_Rules, "cnf_layer_rules", "id = 1", "descricao", "Regra (teste)")
        Editar(P.MenuMapa_Cnf_Layer_Dsh, "cnf_layer_dsh", "id_cnf_layer_rules = 1", "cor", "Blue")
        Editar(P.MenuMapa_Cnf_Layer_Criterions, "configuracoes", "chave = 'criterio.ponto_notavel'", "valor", "`id_situacao_ponto_notavel` IN (1, 2, 3)")
        ' The criteria form lists only keys that start with "criterio.".
        Assert.True(P.OwnedForms.OfType(Of Falcon_Cad.Frm_Cadastro).Last.Dados.Rows.Cast(Of DataRow).All(Function(r) CStr(r("chave")).StartsWith("criterio.")))

        ' Próximo início: os carregadores de Load_Info_Company leem o que foi gravado
        Fechar_Formularios()
        Dim V As TGIS_ViewerWnd = Nothing
        Abrir_Mapa(V)
        Assert.Equal("Segmento MT (teste)", Clas_Objetos.Layer.Single(Function(l) CInt(l.Id) = 6).Name)
        Dim Regra = Clas_Layer_Dsh.Layer_Dsh.Single(Function(r) r.Id_Cnf_Layer_Rules = 1)
        Assert.Equal(("Regra (teste)", "Blue"), (Regra.Descricao, Regra.Cor))
        Assert.Contains(7.0, Ids(V, "Ponto Notável"))
    End Sub

End Class
