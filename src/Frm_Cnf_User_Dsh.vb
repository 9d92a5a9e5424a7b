Imports _
    TatukGIS.NDK,
    TatukGIS.NDK.WinForms

Imports _
  Falcon_Sup,
  Falcon_Sup.Mod_Hand,
  Falcon_Dic.Clas_Objetos,
  Falcon_Dic.Mod_Query,
  Falcon_Sup.Mod_Head,
  Falcon_Sup.Clas_Main

''' <summary>
''' Settings dialog with a live preview. Each control change is pushed into the preview map, rose or
''' scale and copied into User_Table at once.
''' </summary>
Public Class Frm_Cnf_User_Dsh

#Region "Atributos de Classe"

    Private istr_Criterion_Owner As String = String.Empty
    Private istr_Method_Exclude_Form_List As String = String.Empty

    ''' <summary>
    ''' Stays True until Load has filled every control. The change handlers raised by that filling
    ''' then neither rewrite the preview nor copy half-set values into User_Table.
    ''' </summary>
    Private ibln_Preenchendo_Controles As Boolean = True

    Private itglv_Meassure As TGIS_LayerVector

#End Region

#Region "Construtores da Class"

    '''<sumary>
    ''' Construtor da Classe
    ''' <para name="Method_Exclude_Form_List"> Nome da Method Para Excluír o Formulário</param>
    ''' <para name="Id"> Código Identificador do Registro [Inativo]</param>
    ''' <para name="Criterion_Owner"> Cláusula Referência</param>
    '''</sumary>
    Public Sub New(Optional ByVal Method_Exclude_Form_List As String = "",
                   Optional ByVal Id As Double = 0,
                   Optional ByVal Criterion_Owner As String = "")
        InitializeComponent()

        istr_Method_Exclude_Form_List = Method_Exclude_Form_List
        istr_Criterion_Owner = Criterion_Owner

    End Sub

#End Region

#Region "Eventos de Classe"

    '''<sumary>
    ''' Evento executado durante o carregamento do formulário [LOAD]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Frm_Cnf_User_Dsh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Me.Owner IsNot Nothing Then

            ' Only with an owner. A form shown without one keeps its own icon and the designer's
            ' centred position.
            Me.Icon = Me.Owner.Icon

            ' Forms opened from a list window are centred on it and moved 30 pixels down.
            If Me.Owner.Name.Contains(CO_Form_List_Prefix) Then
                Center_Form_By_Owner(Me, Me.Owner)
                Me.Top += 30
            End If

        End If

        ' Order matters. The combos must be filled before Initialize_Values_Controls looks up
        ' indexes in them, and that method reads the preview controls, so it runs after they are
        ' set up.
        Call Initialize_Ambient()

        Call Initialize_Fonts()

        Call Initialize_Rose_Style()

        Call Initialize_TatukGis_ViewerWnd(Tgvw_Plotagem, Tgna_Rose, Tgsc_Escala)

        Call Initialize_Values_Controls()

        ' From here on every control change is applied to the preview and copied into User_Table.
        ibln_Preenchendo_Controles = False

    End Sub

    '''<sumary>
    ''' Evento executado após o fechamento do formulário [FORMCLOSED]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [FORMCLOSEDEVENTARGS]</param>
    '''</sumary>
    Private Sub Frm_Cnf_User_Dsh_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If

        ' Disposes the form once it is closed, so this instance cannot be shown again.
        Call Me.Dispose()

    End Sub

    '''<sumary>
    ''' Evento executado antes do fechamento do formulário [FORMCLOSING]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [FORMCLOSINGEVENTARGS]</param>
    '''</sumary>
    Private Sub Frm_Cnf_User_Dsh_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me.Owner IsNot Nothing AndAlso
           istr_Method_Exclude_Form_List.Trim.Length > 0 Then

            ' CallByName resolves the method by name at run time, passing this form. If the owner
            ' has no such method, a MissingMemberException is raised while the form closes.
            Call _
                CallByName _
                   (
                      Me.Owner,
                      istr_Method_Exclude_Form_List,
                      CallType.Method,
                      Me
                   )
        End If

    End Sub

    '''<sumary>
    ''' Evento Executado dentro do Formulário [KEYDOWN]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [FORMKEYEVENTARGS]</param>
    '''</sumary>
    Private Sub Frm_Cnf_User_Dsh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview is set on the form, so these keys arrive here before the focused control
        ' handles them.
        If e.Control Then

            Select Case e.KeyCode

                Case Keys.S
                    ' Suppressing the key keeps it from also reaching the focused control after
                    ' the shortcut runs.
                    e.SuppressKeyPress = True
                    Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()

                Case Keys.F
                    e.SuppressKeyPress = True
                    Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()

            End Select

        Else

            Select Case e.KeyCode

                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()

                Case Keys.Enter
                    e.SuppressKeyPress = True

                    ' Enter moves to the next tab stop, descending into containers, and does not
                    ' wrap after the last one.
                    Call Me.SelectNextControl(Me.ActiveControl, True, True, True, False)

            End Select

        End If

    End Sub

    '''<sumary>
    ''' Evento executado durante o clique no botão salvar [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Tsp_Barra_Opcoes_Tsb_Salvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Salvar.Click

        Call Save_Cnf_User_Dsh()

    End Sub

    '''<sumary>
    ''' Evento executado durante o clique no botão Fechar [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Tsp_Barra_Opcoes_Tsb_Fechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Fechar.Click

        Call Me.Close()

    End Sub

    '''<sumary>
    ''' Evento executado ao clicar duas vezes na barra status [STRIP]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Sts_Barra_Situacao_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sts_Barra_Situacao.DoubleClick

        Call Visualize_Audit(Me, "cnf_user_dsh", User_Table.Id, "")

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração de indice em comboBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Cbx_vd_font_name_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_vd_font_name.SelectedIndexChanged

        If Not ibln_Preenchendo_Controles Then

            ' The map font is always size 9 and regular, and only its family is chosen. The sample
            ' text below mirrors it.
            Tgvw_Plotagem.Font = Get_Font(sender.SelectedItem, 9, 0, 0, 0, 0)

            Txt_vd_font_name.Font = Tgvw_Plotagem.Font

            Call Atualiza_Plotagem()

        End If

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração de indice em comboBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Cbx_na_font_name_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_na_font_name.SelectedIndexChanged

        Call Atualiza_Font_Rose()

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração de indice em comboBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Cbx_sc_font_name_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_sc_font_name.SelectedIndexChanged

        Call Atualiza_Font_Escala()

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração de indice em comboBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Cbx_na_style_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_na_style.SelectedIndexChanged

        ' The list index is cast straight to the enum value. This holds only while the enum values
        ' run 0, 1, 2… with no gaps, because GetNames lists the names ordered by value. This
        ' handler has no ibln_Preenchendo_Controles check, so it also runs while Load fills the combo.
        Tgna_Rose.Style = CType(CInt(sender.SelectedIndex), TGIS_ControlNorthArrowStyle)

        Call Atualiza_Plotagem()

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração do valor do numérico [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Nud_na_font_size_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_na_font_size.ValueChanged

        Call Atualiza_Font_Rose()

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração do valor do numérico [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Nud_sc_font_size_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_sc_font_size.ValueChanged

        Call Atualiza_Font_Escala()

    End Sub

    '''<sumary>
    ''' Evento executado durante a alteração do valor do numérico [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Nud_vd_Percente_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_vd_seleciontransparency.ValueChanged, Nud_vd_selectionwidth.ValueChanged

        Call Atualiza_Diversos_Plotagem()

    End Sub

    '''<sumary>
    ''' Evento executado durante a transição da checagem de uma checkBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Chk_na_font_Style_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_na_font_bold.CheckedChanged, Chk_na_font_strikeout.CheckedChanged, Chk_na_font_underline.CheckedChanged, Chk_na_font_italic.CheckedChanged

        Call Atualiza_Font_Rose()

    End Sub

    '''<sumary>
    ''' Evento executado durante a transição da checagem de uma checkBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Chk_sc_font_Style_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_sc_font_bold.CheckedChanged, Chk_sc_font_strikeout.CheckedChanged, Chk_sc_font_underline.CheckedChanged, Chk_sc_font_italic.CheckedChanged

        Call Atualiza_Font_Escala()

    End Sub

    '''<sumary>
    ''' Evento executado durante a transição da checagem de uma checkBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Chk_vd_selectionoutlineonly_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_vd_selectionoutlineonly.CheckedChanged

        Call Atualiza_Diversos_Plotagem()

    End Sub

    '''<sumary>
    ''' Evento executado durante a transição da checagem de uma checkBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Chk_na_transparent_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_na_transparent.CheckedChanged

        Call Atualiza_Diversos_Rose()

    End Sub

    '''<sumary>
    ''' Evento executado durante a transição da checagem de uma checkBox [DATA]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Chk_sc_transparent_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_sc_transparent.CheckedChanged

        Call Atualiza_Diversos_Escala()

    End Sub

    '''<sumary>
    ''' Evento executado após o clique no botão que exibe as cores [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Btn_vd_color_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_vd_backcolor.Click, Btn_vd_selectioncolor.Click

        ' sender is late bound, so the panel is picked by button name. Only Btn_vd_backcolor
        ' contains "backcolor", and renaming a button changes which swatch it edits.
        Dim Pbx_Painel As PictureBox = IIf(sender.Name.Contains("backcolor"), Pbx_vd_backcolor, Pbx_vd_selectioncolor)

        Dim Frm_Dialog As New Frm_Dialog_Color With {.Color = Pbx_Painel.BackColor}

        If Frm_Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            If sender.Name.Contains("backcolor") Then

                Pbx_vd_backcolor.BackColor = Frm_Dialog.Color

                ' The sample text takes the map background, so it reads as it would on the map.
                Txt_vd_font_name.BackColor = Pbx_vd_backcolor.BackColor

            Else

                Pbx_vd_selectioncolor.BackColor = Frm_Dialog.Color

            End If

        End If

        Call Frm_Dialog.Dispose()

        ' Also runs after Cancel, which simply reapplies the unchanged swatches. The swatch
        ' BackColor is the only place the chosen colour is kept, and both the preview and
        ' User_Table read it from there.
        Call Atualiza_Diversos_Plotagem()

    End Sub

    '''<sumary>
    ''' Evento executado após o clique no botão que exibe as cores [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Btn_na_color_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_na_rose_backcolor.Click, Btn_na_rose_bordercolor.Click, Btn_na_backcolor.Click

        ' "Btn_na_rose_backcolor" does not contain "na_backcolor", because "rose_" sits in
        ' between, so the outer test singles out Btn_na_backcolor.
        Dim Pbx_Painel As PictureBox =
          IIf(sender.Name.Contains("na_backcolor"),
              Pbx_na_backcolor,
              IIf(sender.Name.Contains("na_rose_backcolor"),
                  Pbx_na_rose_backcolor,
                  Pbx_na_rose_bordercolor
                  )
              )

        Dim Frm_Dialog As New Frm_Dialog_Color With {.Color = Pbx_Painel.BackColor}

        If Frm_Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            If sender.Name.Contains("na_backcolor") Then

                Pbx_na_backcolor.BackColor = Frm_Dialog.Color

            Else

                If sender.Name.Contains("na_rose_backcolor") Then

                    Pbx_na_rose_backcolor.BackColor = Frm_Dialog.Color

                Else

                    Pbx_na_rose_bordercolor.BackColor = Frm_Dialog.Color

                End If

            End If

        End If

        Call Frm_Dialog.Dispose()

        Call Atualiza_Diversos_Rose()

    End Sub

    '''<sumary>
    ''' Evento executado após o clique no botão que exibe as cores [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Btn_sc_color_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_sc_backcolor.Click, Btn_sc_dividercolor1.Click, Btn_sc_dividercolor2.Click

        Dim Pbx_Painel As PictureBox =
              IIf(sender.Name.Contains("sc_backcolor"),
                  Pbx_sc_backcolor,
                  IIf(sender.Name.Contains("sc_dividercolor1"),
                      Pbx_sc_dividercolor1,
                      Pbx_sc_dividercolor2
                      )
                  )

        Dim Frm_Dialog As New Frm_Dialog_Color With {.Color = Pbx_Painel.BackColor}

        If Frm_Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            If sender.Name.Contains("sc_backcolor") Then

                Pbx_sc_backcolor.BackColor = Frm_Dialog.Color

            Else

                If sender.Name.Contains("sc_dividercolor1") Then

                    Pbx_sc_dividercolor1.BackColor = Frm_Dialog.Color

                Else

                    Pbx_sc_dividercolor2.BackColor = Frm_Dialog.Color

                End If
            End If

        End If

        Call Frm_Dialog.Dispose()

        Call Atualiza_Diversos_Escala()

    End Sub

    '''<sumary>
    ''' Evento executado após o clique no botão que exibe as cores [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Btn_na_sc_forecolor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_na_forecolor.Click, Btn_sc_forecolor.Click

        ' Picked by name as above. Any button whose name lacks "na_forecolor" edits the scale
        ' swatch.
        Dim Pbx_Painel As PictureBox = IIf(sender.Name.Contains("na_forecolor"), Pbx_na_forecolor, Pbx_sc_forecolor)

        Dim Frm_Dialog As New Frm_Dialog_Color With {.Color = Pbx_Painel.BackColor}

        If Frm_Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            If sender.Name.Contains("na_forecolor") Then

                Pbx_na_forecolor.BackColor = Frm_Dialog.Color

            Else

                Pbx_sc_forecolor.BackColor = Frm_Dialog.Color

            End If

        End If

        Call Frm_Dialog.Dispose()

        ' One handler serves both fore colour buttons, so both previews are refreshed whichever
        ' was used.
        Call Atualiza_Diversos_Rose()

        Call Atualiza_Diversos_Escala()

    End Sub


    '''<sumary>
    ''' Evento executado durante o clique no botão Padrao [BUTTON]
    ''' <para name="sender"> Identificação do Controle que Executou o Evento [OBJECT], NULL ou EMPTY</param>
    ''' <para name="e"> Identificação do Argumento que Originou o Evento [EVENTARGS]</param>
    '''</sumary>
    Private Sub Tsp_Barra_Opcoes_Tsb_Padrao_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Padrao.Click

        Call Default_Cnf_User_Dsh()

        ' After the defaults are restored, the preview is set up again, and the controls are then
        ' read back from it.
        Call Initialize_TatukGis_ViewerWnd(Tgvw_Plotagem, Tgna_Rose, Tgsc_Escala)

        ' ibln_Preenchendo_Controles is raised while the controls are read back, so their change
        ' handlers do not push half-set values into the preview. The preview and User_Table are
        ' then refreshed once from the complete set of controls.
        ibln_Preenchendo_Controles = True

        Call Initialize_Values_Controls()

        ibln_Preenchendo_Controles = False

        Call Atualiza_Plotagem()

    End Sub

#End Region

#Region "Métodos de Classe"

    Private Sub Initialize_Ambient()

        With Tgvw_Plotagem

            .RotationAngle = 0
            .SetCSByEPSG(6618)
            ' Lock holds back redrawing until Unlock below, so the layer and editor settings are
            ' applied in one pass.
            .Lock()

        End With

        itglv_Meassure = New TGIS_LayerVector

        With itglv_Meassure

            .Name = "Camada de Pesquisa"
            .Params.Line.Color = TGIS_Color.Red
            .Params.Line.Width = 20
            .Params.Marker.ShowLegend = False
            ' Same EPSG code as the viewer, so the layer and the map share one coordinate system.
            .SetCSByEPSG(6618)

        End With

        Call Tgvw_Plotagem.Add(itglv_Meassure)

        With Tgvw_Plotagem

            .Editor.EditingLinesStyle.PenWidth = 5
            .Editor.EditingLinesStyle.BrushColor = TGIS_Color.Red
            .Editor.EditingLinesStyle.BrushStyle = TGIS_BrushStyle.Cross
            .Editor.EditingLinesStyle.PenStyle = TGIS_PenStyle.Dot
            .Editor.EditingLinesStyle.PenColor = TGIS_Color.Yellow
            .Editor.Mode = CType(3, TGIS_EditorMode)

            ' Rotation is taken around the centre of the current extent. With an angle of 0 the
            ' map is not turned.
            .RotationPoint = TGIS_Utils.GisCenterPoint(.Extent)
            .RotationAngle = 0
            .InvalidateWholeMap()
            .Unlock()

        End With

    End Sub

    '''<sumary>
    ''' Calculando os valores iniciais dos Controles Baseando-se no Texto Gravado na "Cnf_User_Dsh"
    '''</sumary>
    Private Sub Initialize_Values_Controls()

        ' Copies the current state of the viewer, rose and scale into the editing controls.
        With Tgvw_Plotagem

            Me.Pbx_vd_backcolor.BackColor = .BackColor
            ' As for the scale below, the index is looked up in Cbx_na_font_name and is valid here
            ' only while all three font combos hold identical lists.
            Me.Cbx_vd_font_name.SelectedIndex = Me.Cbx_na_font_name.FindString(.Font.Name)
            Me.Pbx_vd_selectioncolor.BackColor = .SelectionColor
            Me.Chk_vd_selectionoutlineonly.Checked = .SelectionOutlineOnly
            ' Assigning a Value outside the NumericUpDown's Minimum..Maximum throws. The viewer's
            ' transparency must lie within 0..100 and its selection width, on the next line,
            ' within 0..200.
            Me.Nud_vd_seleciontransparency.Value = .SelectionTransparency
            Me.Nud_vd_selectionwidth.Value = .SelectionWidth

            Me.Txt_vd_font_name.BackColor = .BackColor

        End With


        With Tgna_Rose

            Me.Pbx_na_backcolor.BackColor = .BackColor

            Me.Pbx_na_rose_backcolor.BackColor = .Color1
            Me.Pbx_na_rose_bordercolor.BackColor = .Color2

            Me.Cbx_na_font_name.SelectedIndex = Me.Cbx_na_font_name.FindString(.Font.Name)
            ' The font size must lie within 6..20, the range set on the NumericUpDown, or this
            ' assignment throws. The same applies to the scale below.
            Me.Nud_na_font_size.Value = .Font.Size
            Me.Chk_na_font_bold.Checked = .Font.Bold
            Me.Chk_na_font_italic.Checked = .Font.Italic
            Me.Chk_na_font_strikeout.Checked = .Font.Strikeout
            Me.Chk_na_font_underline.Checked = .Font.Underline
            Me.Pbx_na_forecolor.BackColor = .ForeColor

            ' FindString matches by prefix, ignoring case, so the first name that starts with the
            ' style text wins. No match gives -1 and clears the selection.
            Me.Cbx_na_style.SelectedIndex = Me.Cbx_na_style.FindString(.Style.ToString)

            Me.Chk_na_transparent.Checked = .Transparent

        End With


        With Tgsc_Escala

            Me.Pbx_sc_backcolor.BackColor = .BackColor
            Me.Pbx_sc_dividercolor1.BackColor = .DividerColor1
            Me.Pbx_sc_dividercolor2.BackColor = .DividerColor2

            ' The index comes from Cbx_na_font_name. It is valid for this combo only because
            ' Initialize_Fonts fills all three font combos with the same list in the same order,
            ' so keep them filled identically.
            Me.Cbx_sc_font_name.SelectedIndex = Me.Cbx_na_font_name.FindString(.Font.Name.ToString)
            Me.Nud_sc_font_size.Value = .Font.Size
            Me.Chk_sc_font_bold.Checked = .Font.Bold
            Me.Chk_sc_font_italic.Checked = .Font.Italic
            Me.Chk_sc_font_strikeout.Checked = .Font.Strikeout
            Me.Chk_sc_font_underline.Checked = .Font.Underline
            Me.Pbx_sc_forecolor.BackColor = .ForeColor

            Me.Chk_sc_transparent.Checked = .Transparent

        End With

    End Sub

    '''<sumary>
    ''' Carrega todas as Fontes existentes nos Combos de Fonte
    '''</sumary>
    Private Sub Initialize_Fonts()

        Dim colecao_cor As New List(Of String)

        Cbx_vd_font_name.Items.Clear()
        Cbx_na_font_name.Items.Clear()
        Cbx_sc_font_name.Items.Clear()

        ' Every installed family goes to all three combos in the same order, which the index
        ' lookups in Initialize_Values_Controls depend on.
        For Each Fonte As System.Drawing.FontFamily In System.Drawing.FontFamily.Families

            Cbx_vd_font_name.Items.Add(Fonte.Name)
            Cbx_na_font_name.Items.Add(Fonte.Name)
            Cbx_sc_font_name.Items.Add(Fonte.Name)

        Next

    End Sub

    '''<sumary>
    ''' Carrega todos os Estilos do NorthArrow
    '''</sumary>
    Private Sub Initialize_Rose_Style()

        Cbx_na_style.Items.Clear()

        ' Names come in order of their underlying value, which is what lets SelectedIndex be cast
        ' back to a style.
        Cbx_na_style.Items.AddRange([Enum].GetNames(GetType(TGIS_ControlNorthArrowStyle)))

    End Sub

    '''<sumary>
    ''' Método Específico da Plotagem
    '''</sumary>
    Private Sub Atualiza_Plotagem()

        If Not ibln_Preenchendo_Controles Then

            ' Update repaints pending invalid areas at once. InvalidateWholeMap then has the
            ' viewer redraw all of its content.
            Tgna_Rose.Update()

            Tgsc_Escala.Update()

            Tgvw_Plotagem.Update()

            Tgvw_Plotagem.InvalidateWholeMap()

            ' User_Table follows every change made on screen, not only on save.
            Call Atualiza_User_Table()

        End If

    End Sub

    '''<sumary>
    ''' Atualiza Fontes da Rosa
    '''</sumary>
    Private Sub Atualiza_Font_Rose()

        ' The size box and all four style buttons end here. The whole font is rebuilt from every
        ' control, not just the one that changed.
        If Not ibln_Preenchendo_Controles Then

            Tgna_Rose.Font = _
              Get_Font(Cbx_na_font_name.SelectedItem,
                       Nud_na_font_size.Value,
                       IIf(Chk_na_font_bold.Checked, 1, 0),
                       IIf(Chk_na_font_italic.Checked, 1, 0),
                       IIf(Chk_na_font_underline.Checked, 1, 0),
                       IIf(Chk_na_font_strikeout.Checked, 1, 0))

            Call Atualiza_Plotagem()

        End If

    End Sub

    '''<sumary>
    ''' Atualiza Fontes da Escala
    '''</sumary>
    Private Sub Atualiza_Font_Escala()

        If Not ibln_Preenchendo_Controles Then

            Tgsc_Escala.Font = _
              Get_Font(Cbx_sc_font_name.SelectedItem,
                       Nud_sc_font_size.Value,
                       IIf(Chk_sc_font_bold.Checked, 1, 0),
                       IIf(Chk_sc_font_italic.Checked, 1, 0),
                       IIf(Chk_sc_font_underline.Checked, 1, 0),
                       IIf(Chk_sc_font_strikeout.Checked, 1, 0))

            Call Atualiza_Plotagem()

        End If

    End Sub

    '''<sumary>
    ''' Atualiza Diversos da Plotagem
    '''</sumary>
    Private Sub Atualiza_Diversos_Plotagem()

        If Not ibln_Preenchendo_Controles Then

            With Tgvw_Plotagem

                .BackColor = Pbx_vd_backcolor.BackColor

                .SelectionColor = Pbx_vd_selectioncolor.BackColor

                .SelectionOutlineOnly = Chk_vd_selectionoutlineonly.Checked

                .SelectionTransparency = Nud_vd_seleciontransparency.Value

                .SelectionWidth = Nud_vd_selectionwidth.Value

            End With

            Call Atualiza_Plotagem()

        End If

    End Sub

    '''<sumary>
    ''' Atualiza Diversos da Rose
    '''</sumary>
    Private Sub Atualiza_Diversos_Rose()

        If Not ibln_Preenchendo_Controles Then
            With Tgna_Rose

                .BackColor = Pbx_na_backcolor.BackColor

                .Color1 = Pbx_na_rose_backcolor.BackColor
                .Color2 = Pbx_na_rose_bordercolor.BackColor

                .ForeColor = Pbx_na_forecolor.BackColor

                .Transparent = Chk_na_transparent.Checked

            End With
            Call Atualiza_Plotagem()
        End If

    End Sub

    '''<sumary>
    ''' Atualiza Diversos da Escala
    '''</sumary>
    Private Sub Atualiza_Diversos_Escala()

        If Not ibln_Preenchendo_Controles Then

            With Tgsc_Escala

                .BackColor = Pbx_sc_backcolor.BackColor

                .DividerColor1 = Pbx_sc_dividercolor1.BackColor
                .DividerColor2 = Pbx_sc_dividercolor2.BackColor

                .ForeColor = Pbx_sc_forecolor.BackColor

                .Transparent = Chk_sc_transparent.Checked

            End With

            Call Atualiza_Plotagem()

        End If

    End Sub

    '''<sumary>
    ''' Atualiza os valores de acordo com os dados alterados na "Cnf_User_Dsh"
    '''</sumary>
    Private Sub Atualiza_User_Table()

        If Not ibln_Preenchendo_Controles Then

            ' Check boxes are stored as 1 or 0, and the rose style as its combo index.
            With User_Table

                ' Color.Name gives a known colour's name, such as "White", or otherwise the ARGB
                ' value in hex. The designer's selection colour, FromArgb(0, 0, 255), comes out as
                ' "ff0000ff".
                .Vd_backcolor = Me.Pbx_vd_backcolor.BackColor.Name
                .Vd_font_name = Me.Cbx_vd_font_name.SelectedItem
                .Vd_selectioncolor = Me.Pbx_vd_selectioncolor.BackColor.Name
                .Vd_selectionoutlineonly = IIf(Me.Chk_vd_selectionoutlineonly.Checked, 1, 0)
                .Vd_seleciontransparency = Nud_vd_seleciontransparency.Value
                .Vd_selectionwidth = Nud_vd_selectionwidth.Value

                .Na_backcolor = Me.Pbx_na_backcolor.BackColor.Name
                .Na_rose_backcolor = Me.Pbx_na_rose_backcolor.BackColor.Name
                .Na_rose_bordercolor = Me.Pbx_na_rose_bordercolor.BackColor.Name
                .Na_font_name = Me.Cbx_na_font_name.SelectedItem
                .Na_font_size = Me.Nud_na_font_size.Value
                .Na_font_bold = IIf(Me.Chk_na_font_bold.Checked, 1, 0)
                .Na_font_italic = IIf(Me.Chk_na_font_italic.Checked, 1, 0)
                .Na_font_underline = IIf(Me.Chk_na_font_underline.Checked, 1, 0)
                .Na_font_strikeout = IIf(Me.Chk_na_font_strikeout.Checked, 1, 0)
                .Na_forecolor = Me.Pbx_na_forecolor.BackColor.Name
                .Na_style = Me.Cbx_na_style.SelectedIndex
                .Na_transparent = IIf(Me.Chk_na_transparent.Checked, 1, 0)

                .Sc_backcolor = Me.Pbx_sc_backcolor.BackColor.Name
                .Sc_dividercolor1 = Me.Pbx_sc_dividercolor1.BackColor.Name
                .Sc_dividercolor2 = Me.Pbx_sc_dividercolor2.BackColor.Name
                .Sc_font_name = Me.Cbx_sc_font_name.SelectedItem
                .Sc_font_size = Me.Nud_sc_font_size.Value
                .Sc_font_bold = IIf(Me.Chk_sc_font_bold.Checked, 1, 0)
                .Sc_font_italic = IIf(Me.Chk_sc_font_italic.Checked, 1, 0)
                .Sc_font_underline = IIf(Me.Chk_sc_font_underline.Checked, 1, 0)
                .Sc_font_strikeout = IIf(Me.Chk_sc_font_strikeout.Checked, 1, 0)
                .Sc_forecolor = Me.Pbx_sc_forecolor.BackColor.Name
                .Sc_transparent = IIf(Me.Chk_sc_transparent.Checked, 1, 0)

            End With

        End If

    End Sub

#End Region

End Class
