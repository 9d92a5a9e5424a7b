Imports System.Reflection
Imports Falcon.My
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms

''' <summary>
''' Ferramentas do mapa (Frm_Plotagem): selecionar e abrir o cadastro, devolver um ponto notável,
''' juntar segmentos, alfinete, medir, localizar por filtro salvo e por ponto cartesiano, sobre a
''' rede semeada (db/falcon/40_rede.sql).
''' </summary>
Public Class FerramentasMapaTests
    Implements IDisposable

    ''' <summary>
    ''' Exercises the map form's tools against the seeded network by driving real WinForms events:
    ''' Abrir_Mapa opens the map and fixes its visible extent, Clicar turns map coordinates into
    ''' pixel positions on that extent, and the test helpers Evento and Dialogos raise protected
    ''' events and script modal dialogs. Each test then checks the result in the open forms, in the
    ''' viewer or in the database. Shared capture state in Clas_Objetos is cleared on construction
    ''' and disposal so that one test's capture mode does not redirect another's clicks. Database
    ''' rows the tests add are removed in Dispose or restored in Finally blocks.
    ''' </summary>
    Public Sub New()
        Conectar()
        ' Test 2 sets Call_Method to the notable-point search mode. If it were left set, a plain
        ' selection click in a later test would go to a caller instead of opening the record form.
        Clas_Objetos.Captura_Form_Owner = Nothing
        Clas_Objetos.Call_Method = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        Clas_Objetos.Captura_Form_Owner = Nothing
        Clas_Objetos.Call_Method = Nothing
        ' Removes the filters saved under user id 0 by the saved-filter tests.
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_user_filter` WHERE `id_usuario` = 0")
        ' Removes the transformer that the saved-filter test inserts with id 90.
        Clas_MySQL.Execute_Param("DELETE FROM `un_transformador` WHERE `id` = 90")
    End Sub

    ''' <summary>Abre o mapa (Suporte.Abrir_Mapa) na área da rede semeada (outros dados do banco podem alargar a extensão total).</summary>
    Private Shared Function Abrir_Mapa(ByRef V As TGIS_ViewerWnd) As Frm_Plotagem
        Dim M As Frm_Plotagem = Suporte.Abrir_Mapa(V)
        ' The extent is fixed so that Clicar's pixel conversion always works on the same small
        ' window over the seeded network. Extra data in the database could otherwise widen the
        ' initial view and push the target points into too few pixels.
        V.VisibleExtent = TGIS_Utils.GisExtent(595985, 8272985, 596215, 8273115)
        Return M
    End Function

    ''' <summary>Clique do mouse (down, up, click) no ponto (X, Y) do mapa.</summary>
    Private Shared Sub Clicar(ByVal V As TGIS_ViewerWnd, ByVal Botao As MouseButtons, ByVal X As Double, ByVal Y As Double)
        ' Two known screen points give the map position and the scale. O is the map coordinate at
        ' pixel (0,0), and U - O is the map span covered by 100 pixels on each axis.
        Dim O = V.ScreenToMap(New Drawing.Point(0, 0)), U = V.ScreenToMap(New Drawing.Point(100, 100))
        ' Linear interpolation back to pixels. For example, with O.X = 595985 and 25 m per 100 px,
        ' X = 596100 gives CInt(100*115/25) = 460. Y works the same way: U.Y is below O.Y, so both
        ' sides of the ratio are negative. CInt rounding means a click lands up to half a pixel
        ' off the exact point.
        Dim Args As New MouseEventArgs(Botao, 1, CInt(100 * (X - O.X) / (U.X - O.X)), CInt(100 * (Y - O.Y) / (U.Y - O.Y)), 0)
        ' All three events are raised in a real click's order, so a tool gets the click whether it
        ' listens to down, up or click.
        For Each Nome In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            Evento(V, Nome, Args)
        Next
    End Sub

    Private Shared Function Centro(ByVal V As TGIS_ViewerWnd) As TGIS_Point
        Dim E = V.VisibleExtent
        ' Midpoint of the visible extent, used to check where the map centred.
        Return New TGIS_Point((E.XMin + E.XMax) / 2, (E.YMin + E.YMax) / 2)
    End Function

    ''' <summary>Formulário que pede um ponto notável ao mapa e recebe o id de volta.</summary>
    Private Class Frm_Chamador
        Inherits Form
        ''' <summary>
        ''' -1 marks that no id has been received yet. The test expects 5 after the click.
        ''' </summary>
        Public Id As Long = -1
        Public Sub Capture_NoX_NoY()
            Id = Clas_Objetos.Captura_Id_Notable_Point
        End Sub
    End Class

    <Fact>
    Public Sub Clique_No_Poste_Abre_O_Seu_Cadastro_No_Registro()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)

        ' Checking the menu item activates the notable-point selection tool. The click then lands
        ' on pole P-003.
        M.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.Checked = True
        Clicar(V, MouseButtons.Left, 596100, 8273000)

        ' Single also asserts that exactly one record form was opened by the click.
        Dim Cadastro = M.OwnedForms.OfType(Of Falcon_Cad.Frm_Cadastro_Ponto_Notavel).Single
        Assert.Equal("P-003", Cadastro.Registro_Atual("sigla"))
    End Sub

    <Fact>
    Public Sub Formulario_Que_Pede_Um_Ponto_Notavel_Recebe_O_Id_Do_Poste_Clicado()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        Dim Chamador As Form = New Frm_Chamador

        Chamador.Show()
        Clas_Objetos.Call_Method = Clas_Objetos.CO_Method_Call_Search_Notable_Point
        ' The capture coordinates are zeroed so that values from an earlier capture cannot satisfy
        ' the test.
        Clas_Objetos.Captura_NoX = 0 : Clas_Objetos.Captura_NoY = 0
        ' Registers the caller with the map. The next click on a pole should return its id to that
        ' caller instead of opening a record form.
        MyProject.Forms.FrmPrincipal.Valida_Form_Plotagem(Chamador)
        Clicar(V, MouseButtons.Left, 596150, 8273050)

        Assert.Equal(5L, CType(Chamador, Frm_Chamador).Id)
        ' An empty list proves the click was routed to the caller and did not also open the record
        ' form.
        Assert.Empty(M.OwnedForms.OfType(Of Falcon_Cad.Frm_Cadastro_Ponto_Notavel))
    End Sub

    <Fact>
    Public Sub Dois_Segmentos_Juntados_No_Poste_Sao_Um_Segmento_No_Banco()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        ' Rows 2 and 3 are copied to a temporary table before the join changes them, so that
        ' Finally can put them back.
        Clas_MySQL.Execute_Param("CREATE TEMPORARY TABLE `copia_segmento` AS SELECT * FROM `segmento_media_tensao` WHERE `id` IN (2, 3)")
        Try
            ' Ctrl+clique em MT-002 e MT-003, Ctrl+botão direito: ferramentas do condutor › Junta Rede › Juntar
            M.Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.Checked = True
            ' Holding Control makes the next two clicks add to the selection instead of replacing
            ' it.
            Evento(M, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
            Clicar(V, MouseButtons.Left, 596075, 8273000)
            Clicar(V, MouseButtons.Left, 596100, 8273025)
            ' Handlers are registered before the right click that opens the conductor tools.
            ' BeginInvoke defers each scripted step until the dialog's own message loop is
            ' running. The join dialog's handler is set before Join is pressed, because pressing
            ' Join opens that dialog.
            Dialogos("Frm_Tools_Conductor") = Sub(f) f.BeginInvoke(Sub()
                                                                     Dialogos("Frm_Join_Segment_Notable_Point") = Sub(j) j.BeginInvoke(Sub()
                                                                                                                                          CType(j, Frm_Join_Segment_Notable_Point).Btn_Juntar.PerformClick()
                                                                                                                                          j.Close()
                                                                                                                                      End Sub)
                                                                     CType(f, Frm_Tools_Conductor).Tsp_Options_Tsb_Join.PerformClick()
                                                                     f.Close()
                                                                 End Sub)
            ' With Control still held, the right click on the shared pole opens the conductor
            ' tools dialog, which the handlers above then drive.
            Clicar(V, MouseButtons.Right, 596100, 8273025)

            Assert.Contains("O segmento 3 foi unido ao segmento 2 no ponto notável 3.", Mensagens)
            Assert.Equal(1L, Valor("SELECT COUNT(*) FROM `segmento_media_tensao` WHERE `id` IN (2, 3)"))
            ' After the join, segment 2 runs from notable point 2 to point 4 with the stored
            ' coordinates and a length of 200. Segment 3 no longer exists, as the count of 1 above
            ' shows.
            Assert.Equal("2;4;596050;8273000;596100;8273050;200", Valor("SELECT CONCAT_WS(';', `id_ponto_notavel_1`, `id_ponto_notavel_2`, `s_nox`, `s_noy`, `f_nox`, `f_noy`, `vl_comprimento`) FROM `segmento_media_tensao` WHERE `id` = 2"))
        Finally
            ' Restoration runs even when an assertion fails: delete whatever is left of 2 and 3,
            ' reinsert the copies, then drop the copy.
            Clas_MySQL.Execute_Param("DELETE FROM `segmento_media_tensao` WHERE `id` IN (2, 3)")
            Clas_MySQL.Execute_Param("INSERT INTO `segmento_media_tensao` SELECT * FROM `copia_segmento`")
            Clas_MySQL.Execute_Param("DROP TEMPORARY TABLE `copia_segmento`")
        End Try
    End Sub

    <Fact>
    Public Sub Alfinete_Leva_A_Coordenada_Ao_Formulario_Chamador()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)

        ' The cartesian point form is opened first so that the pin tool has a form to write the
        ' clicked coordinate into.
        M.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.PerformClick()
        Dim Ponto = M.OwnedForms.OfType(Of Frm_Ponto_Cartesiano).Single
        M.Tsp_Ferramentas_Tsdb_Afinete.PerformClick()
        Clicar(V, MouseButtons.Left, 596150, 8273050)

        ' The ±0.5 m window absorbs the pixel rounding in Clicar.
        Assert.InRange(CDbl(Ponto.Txt_NoX.Text), 596149.5, 596150.5)
        Assert.InRange(CDbl(Ponto.Txt_NoY.Text), 8273049.5, 8273050.5)
    End Sub

    <Fact>
    Public Sub Linha_Medida_Entre_Dois_Postes_Da_A_Distancia_E_O_Triangulo_A_Area()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        ' Takes the first run of digits, dots and commas from the status text, such as "100,00"
        ' from "100,00 m". CDbl parses it under the current culture.
        Dim Numero = Function(Texto As String) CDbl(Text.RegularExpressions.Regex.Match(Texto, "[\d.,]+").Value)

        ' P-001 a P-003: 100 m
        M.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.Checked = True
        Clicar(V, MouseButtons.Left, 596000, 8273000)
        Clicar(V, MouseButtons.Left, 596100, 8273000)
        Assert.InRange(Numero(M.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Text), 99.5, 100.5)

        ' P-001, P-003 e P-004: 100 x 50 / 2 = 2500 m²
        M.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.Checked = True
        ' Triangle with legs of 100 m and 50 m, so 100*50/2 = 2500 m². The 2480–2520 range allows
        ' for pixel rounding of the three clicks.
        For Each P In {(596000, 8273000), (596100, 8273000), (596100, 8273050)}
            Clicar(V, MouseButtons.Left, P.Item1, P.Item2)
        Next
        Assert.InRange(Numero(M.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.Text), 2480, 2520)
    End Sub

    <Fact>
    Public Sub Filtro_Salvo_Acha_O_Transformador_E_O_Duplo_Clique_Centraliza_O_Mapa()
        ' An extra transformer, TR-090, on point 6 gives the filter something it must exclude.
        Clas_MySQL.Execute_Param("INSERT INTO `un_transformador` (`id`, `instalacao`, `texto`, `id_ponto_notavel`, `d_nox`, `d_noy`) VALUES (90, 'TR-090', 'TR-090', 6, 596150, 8273100)")
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        M.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador.PerformClick()
        Dim D = M.OwnedForms.OfType(Of Frm_Filtro_Dinamico).Single

        ' Novo filtro: instalacao = TR-001, salvo com um nome; limpo e escolhido de novo, só E/OU seguem a fórmula
        Dim Campos_E_Ou As (Boolean, Boolean) = Nothing
        Dialogos("Frm_Filtro") = Sub(f)
                                     Dim F1 = CType(f, Frm_Filtro)
                                     ' Picks the field by the name in the second column of the
                                     ' field list. The double click then adds it to the formula.
                                     F1.Lvw_Table.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "instalacao").Selected = True
                                     Evento(F1.Lvw_Table, "OnDoubleClick", EventArgs.Empty)
                                     F1.Btn_Operator_Equal.PerformClick()
                                     F1.Txt_Value_Text.Text = "TR-001"
                                     F1.Btn_Add_Filter.PerformClick()
                                     F1.Cbx_Filter.Text = "Transformador TR-001"
                                     F1.Tsp_Tool_Bars_Tsb_Save.PerformClick()
                                     F1.Btn_Clear_Filter.PerformClick()
                                     ' The formula was cleared, so choosing the saved filter again
                                     ' has to reload it from the database.
                                     F1.Cbx_Filter.SelectedIndex = F1.Cbx_Filter.FindStringExact("Transformador TR-001")
                                     ' Records which controls are enabled after reloading. The
                                     ' test expects the field list off and AND on, so only a
                                     ' connector can follow the loaded formula.
                                     Campos_E_Ou = (F1.Lvw_Table.Enabled, F1.Btn_Operator_And.Enabled)
                                     F1.Tsp_Tool_Bars_Tsb_Close.PerformClick()
                                 End Sub
        ' Clicking New opens Frm_Filtro, and the handler registered above runs the whole scripted
        ' session before this returns.
        D.Tsp_Barra_Filtro_Tsb_Filtro_Novo.PerformClick()
        Assert.Equal((False, True), Campos_E_Ou)
        ' The filter is stored for user 0 against the view vw_un_transformador, with the value
        ' quoted.
        Assert.Equal("instalacao = 'TR-001'", Valor("SELECT `filtro_sistema` FROM `cnf_user_filter` WHERE `id_usuario` = 0 AND `tabela` = 'vw_un_transformador' AND `nome` = 'Transformador TR-001'"))

        ' O filtro salvo, escolhido e executado, acha só o transformador semeado
        D.Cbx_Filter.SelectedIndex = D.Cbx_Filter.FindStringExact("Transformador TR-001")
        D.Tsp_Barra_Filtro_Tsb_Filtro_Executar.PerformClick()
        Assert.Equal({"TR-001"}, D.Dwg_Resultado.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("instalacao").Value.ToString))

        ' Duplo clique: o mapa aproxima (zoom 3) no objeto do ponto do transformador (poste P-004) e o seleciona
        D.Dwg_Resultado.Rows(0).Selected = True
        ' Column 1 of row 0 is double clicked. The row is selected first because the handler acts
        ' on the selected result.
        Evento(D.Dwg_Resultado, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0))
        Assert.Equal(3.0, V.Zoom)
        ' Manhattan distance from pole P-004 (596100, 8273050). A tolerance of 30 m allows for the
        ' zoom step.
        Assert.InRange(Math.Abs(Centro(V).X - 596100) + Math.Abs(Centro(V).Y - 8273050), 0, 30)
        Dim L As TGIS_LayerVector = V.Get("Instalação Transformadora")
        ' Only the layer item with id 1 is selected, and no other.
        Assert.Equal({1.0}, Enumerable.Range(0, L.Items.Count).Where(Function(i) L.Items(i).IsSelected).Select(Function(i) CDbl(L.Items(i).GetField("id"))))
    End Sub

    <Fact>
    Public Sub Coluna_De_Texto_Longo_Entra_Na_Formula_Do_Filtro()
        ' A LONGTEXT column tests that large text types are accepted as filter fields. IF NOT
        ' EXISTS tolerates a table left behind by an earlier failed run.
        Clas_MySQL.Execute_Param("CREATE TABLE IF NOT EXISTS `nota_longa` (`id` INT PRIMARY KEY, `nota` LONGTEXT)")
        Dim Passo As String = Nothing
        Dialogos("Frm_Filtro") = Sub(f)
                                     Dim F1 = CType(f, Frm_Filtro)
                                     F1.Lvw_Table.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "nota").Selected = True
                                     ' An exception thrown inside the dialog handler is caught and
                                     ' its message kept in Passo, so the assertion reports it
                                     ' instead of the dialog failing silently.
                                     Try
                                         Evento(F1.Lvw_Table, "OnDoubleClick", EventArgs.Empty)
                                         Passo = F1.Text
                                     Catch ex As Exception
                                         Passo = ex.GetBaseException.Message
                                     End Try
                                     F1.Close()
                                 End Sub
        ' The dynamic filter is opened directly on the test table, owned by a fresh main window
        ' from Entrar.
        Dim Filtro As New Frm_Filtro_Dinamico("nota_longa")
        Filtro.Show(Entrar())
        Filtro.Tsp_Barra_Filtro_Tsb_Filtro_Novo.PerformClick()
        ' The table is dropped before the assertion, so a failed check does not leave it behind.
        Clas_MySQL.Execute_Param("DROP TABLE `nota_longa`")
        Assert.Equal(" Passo: 2", Passo)
    End Sub

    <Fact>
    Public Sub Ponto_Cartesiano_Digitado_Centraliza_O_Mapa_E_Sem_Y_Avisa()
        Dim V As TGIS_ViewerWnd = Nothing
        Dim M = Abrir_Mapa(V)
        M.Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.PerformClick()
        Dim P = M.OwnedForms.OfType(Of Frm_Ponto_Cartesiano).Single

        ' Um ponto dentro do conjunto, sem objeto: o mapa marca o ponto e centraliza nele
        P.Txt_NoX.Text = "596000" : P.Txt_NoY.Text = "8273080"
        P.Tsp_Barra_Opcoes_Tsb_Localizar.PerformClick()
        ' Precision 3 means the centre must match the typed point to the third decimal.
        Assert.Equal(596000, Centro(V).X, 3)
        Assert.Equal(8273080, Centro(V).Y, 3)

        ' An empty Y must stop the search and show only the warning message.
        P.Txt_NoY.Text = ""
        P.Tsp_Barra_Opcoes_Tsb_Localizar.PerformClick()
        Assert.Equal({"Não foi informado o ponto cartesiado (X,Y)"}, Mensagens)
    End Sub

    <Fact>
    Public Sub Busca_Por_Texto_Em_Qualquer_Coluna_Ou_Exata_E_Filtro_Salvo_Excluido()
        ' User id 0 makes the saved filter one that Dispose deletes.
        Clas_Main.Usuario.Id = 0
        Dim Grade As New DataGridView, Status As New StatusStrip
        ' Three status items are created because the search writes its record count to the third
        ' item.
        Status.Items.AddRange({New ToolStripProgressBar, New ToolStripStatusLabel, New ToolStripStatusLabel})
        Dim Buscar = Function(Criterio As String, Exato As Boolean)
                         Mod_DataGrid.Load_Sub_Tables_DataGridView("ponto_notavel", {Grade}, Criterio, Nothing, False, Status, "", Exato, -1, False)
                         Return CType(Grade.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("sigla").ToString).ToArray
                     End Function

        ' A non-exact search matches a substring in any column and ignores case, so "ft-0" finds
        ' FT-001.
        Assert.Equal({"FT-001"}, Buscar("ft-0", False))
        Assert.Equal({"P-003"}, Buscar("P-003", True))
        Assert.Equal("1 registro(s) encontrado(s)", Status.Items(2).Text)
        ' An exact search compares whole values, so the partial "P-00" matches nothing.
        Assert.Empty(Buscar("P-00", True))
        ' Criterion text in SQL form is applied as a condition, returning ids 2 and 3.
        Assert.Equal({"P-002", "P-003"}, Buscar("`id` BETWEEN 2 AND 3", False))

        Assert.True(Mod_Query.Save_Cnf_User_Filter(0, "Dois", "`ponto_notavel`", "id = 2", "`id` = 2"))
        Dim Lista As New ComboBox
        Mod_Query.Load_Cnf_User_Filter("ponto_notavel", Lista)
        ' Deletes the filter by the id carried by the first combo item. The reload below must
        ' leave the list empty.
        Assert.True(Mod_Query.Delete_Cnf_User_Filter(CLng(CType(Lista.Items(0), Clas_ComboBox_DDS).Id)))
        Mod_Query.Load_Cnf_User_Filter("ponto_notavel", Lista)
        Assert.Equal(0, Lista.Items.Count)
    End Sub

End Class
