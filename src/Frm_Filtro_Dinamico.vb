' A search form for one database table. The constructor checks whether a companion view named vw_
' plus the table name exists and, if so, uses it for saved filters and loading. The user either
' types a criterion (Enter or Ctrl+L runs a partial match, Ctrl+E an exact one) or picks a saved
' filter, whose Filter_System text then replaces the typed criterion; both paths end in
' Carrega_DataGridView_Dinamico, which refills the result grid. Double-clicking a result passes
' its coordinates to Clas_Objetos and calls a method on the owner form by name. The form needs an
' owner, since without one it closes during Load.
Imports Falcon_Dic
Imports Falcon_Sup

Public Class Frm_Filtro_Dinamico
    Private istr_table_name As String = String.Empty
    Private istr_view_name As String = String.Empty
    Private istr_table_comment As String = String.Empty
    Private istr_filter_user As String = String.Empty

    Sub New(ByVal Table_Name As String)

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        istr_table_name = Table_Name
        ' Backticks are stripped before the name is rebuilt and quoted, so "`abc`" and "abc" both
        ' give "`vw_abc`".
        istr_view_name = "`vw_" & istr_table_name.Replace("`", "") & "`"

        ' An empty view name means "no view" to every later check, which then falls back to the
        ' table name or passes False to the grid loader.
        If Not Mod_Structure_Table.Valid_Table_Exists(istr_view_name, "") Then
            istr_view_name = String.Empty
        End If
        Clas_Objetos.Set_Layer_Index_Table_Name(istr_table_name)
    End Sub


    Private Sub Frm_Filtro_Dinamico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table comment, title and saved filter list are loaded only when there is an owner,
        ' so the comment stays empty for an ownerless form.
        If Me.Owner IsNot Nothing Then
            Me.Icon = Me.Owner.Icon
            Call Clas_Main.Center_Form_By_Owner(Me, Me.Owner)
            ' The form is moved 100 pixels below the owner's centre.
            Me.Top = Me.Top + 100
            istr_table_comment = Mod_Structure_Table.Get_Table_Comment(istr_table_name, "")
            Me.Text = Mod_Head.Get_First_ToUpper(istr_table_comment, False)
            Mod_Query.Load_Cnf_User_Filter(IIf(String.IsNullOrEmpty(istr_view_name), istr_table_name, istr_view_name), Me.Cbx_Filter)
        Else
            Me.Close()
        End If
        Me.Tsp_Barra_Opcoes_Tst_Criterio.SelectAll()
    End Sub

    Private Sub Frm_Filtro_Dinamico_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
        MyBase.Dispose()
    End Sub

    Private Sub Frm_Cadastro_Tipo_Barramento_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+L runs a partial search, Ctrl+E an exact search, and Ctrl+F or Escape closes the
        ' form. SuppressKeyPress keeps the key from also reaching the focused control.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.L
                    e.SuppressKeyPress = True
                    Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.PerformClick()
                Case Keys.E
                    e.SuppressKeyPress = True
                    Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.PerformClick()
                Case Keys.F
                    e.SuppressKeyPress = True
                    Me.Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub Tsp_Barra_Opcoes_Tst_Criterio_KeyDown(sender As Object, e As KeyEventArgs) Handles Tsp_Barra_Opcoes_Tst_Criterio.KeyDown
        If Not e.Control Then
            ' Pressing Enter in the criterion box always runs the partial-match search.
            If e.KeyValue = Keys.Enter Then
                e.SuppressKeyPress = True
                Me.Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.PerformClick()
            End If
        End If
    End Sub

    Private Sub Tsp_Barra_Opcoes_Tsb_Localizar_Exato_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Localizar_Exato.Click
        Call Carrega_DataGridView_Dinamico(True)
    End Sub

    Private Sub Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Localizar_Qualquer.Click
        Call Carrega_DataGridView_Dinamico(False)
    End Sub

    Private Sub Tsp_Barra_Opcoes_Tsb_Fechar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Fechar.Click
        Me.Close()
    End Sub

    Private Sub Tsp_Barra_Filtro_Tsb_Filtro_Novo_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Filtro_Tsb_Filtro_Novo.Click
        With New Frm_Filtro("Execute_Filter")
            ' The same source, the view when it exists or else the table, is used here and by
            ' Load_Cnf_User_Filter, so new filters are saved where the combo box reads them from.
            .Table_Name = IIf(istr_view_name.Trim.Length = 0, istr_table_name, istr_view_name)
            .Table_Comment = istr_table_comment
            ' Frm_Filtro closes without setting DialogResult, so the saved filters are reloaded on any close.
            If .ShowDialog(Me) <> Windows.Forms.DialogResult.None Then
                Mod_Query.Load_Cnf_User_Filter(IIf(String.IsNullOrEmpty(istr_view_name), istr_table_name, istr_view_name), Me.Cbx_Filter)
            End If
        End With
    End Sub

    Private Sub Tsp_Barra_Filtro_Tsb_Filtro_Limpar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Filtro_Tsb_Filtro_Limpar.Click
        ' Setting the index to -1 raises SelectedIndexChanged, which clears istr_filter_user so
        ' that later searches use the typed criterion again.
        Me.Cbx_Filter.SelectedIndex = -1
    End Sub

    Private Sub Cbx_Filter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Filter.SelectedIndexChanged
        If Me.Cbx_Filter.SelectedIndex >= 0 And Me.Cbx_Filter.SelectedItem IsNot Nothing Then
            ' The chosen filter text is kept until the selection changes, and it overrides the
            ' typed text in every search, including partial ones.
            istr_filter_user = CType(Me.Cbx_Filter.SelectedItem, Clas_ComboBox_DDS).Filter_System
        Else
            istr_filter_user = String.Empty
        End If
    End Sub

    Private Sub Tsp_Barra_Filtro_Tsb_Filtro_Executar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Filtro_Tsb_Filtro_Executar.Click
        ' Running a saved filter always performs an exact search.
        Me.Tsp_Barra_Opcoes_Tsb_Localizar_Exato.PerformClick()
    End Sub

    Private Sub Dwg_Resultado_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dwg_Resultado.CellDoubleClick
        Dim X_Y_Name As String = String.Empty
        Dim ArCoordinate_System() As String = Nothing
        ' Three tables read their coordinate columns with the "D" key and every other table with
        ' "R". A Nothing result means the table has no coordinate columns, and the double-click
        ' does nothing.
        Select Case istr_table_name
            Case Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", ""), Clas_Objetos.CO_Table_Un_Consumidor.Replace("`", ""), Clas_Objetos.CO_Table_Ponto_Iluminacao.Replace("`", "")
                X_Y_Name = "D"
            Case Else
                X_Y_Name = "R"
        End Select
        ArCoordinate_System = Clas_Objetos.Get_NoX_NoY_Table_Name(istr_table_name, X_Y_Name)

        If ArCoordinate_System IsNot Nothing Then
            If e.RowIndex >= 0 Then
                With sender
                    If .Rows.Count > 0 Then
                        If .SelectedRows.Count > 0 Then
                            ' A cell value that is not numeric gives 0 for that coordinate.
                            Clas_Objetos.Captura_NoX = IIf(IsNumeric(.SelectedRows(0).Cells(ArCoordinate_System(0)).Value.ToString), .SelectedRows(0).Cells(ArCoordinate_System(0)).Value.ToString, 0)
                            Clas_Objetos.Captura_NoY = IIf(IsNumeric(.SelectedRows(0).Cells(ArCoordinate_System(1)).Value.ToString), .SelectedRows(0).Cells(ArCoordinate_System(1)).Value.ToString, 0)
                        End If
                    End If
                End With
                If Owner IsNot Nothing Then
                    ' The owner's method is resolved at run time from the name held in the
                    ' constant, so the owner must expose a public method with that name and no
                    ' parameters.
                    CallByName(Owner, Clas_Objetos.CO_Method_Call_Search_Ponto_Cartesiano, CallType.Method)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' This method is public and its name is also passed as a string to Frm_Filtro, so keep the
    ''' two matching when renaming.
    ''' </summary>
    Public Sub Execute_Filter(ByVal Value As String)
        ' A filter arriving from Frm_Filtro replaces any combo box selection and runs at once as
        ' an exact search.
        istr_filter_user = Value
        Call Carrega_DataGridView_Dinamico(True)
    End Sub

    Private Sub Carrega_DataGridView_Dinamico(Optional Exato As Boolean = False)
        ' The wait form is shown without blocking, owned by this form, and it is closed again once
        ' the grid has loaded.
        Dim Frm_Espera As New Frm_Aguarde("Aguarde carregando, " & Me.istr_table_comment.ToLower & ",...")
        If Frm_Espera IsNot Nothing Then
            Call Frm_Espera.Show(Me)
        End If
        ' Columns are cleared so that the grid is rebuilt from scratch for each query.
        Me.Dwg_Resultado.Columns.Clear()


        ' The criterion is the saved filter when one is set, otherwise the typed text. The Boolean
        ' argument tells the loader whether the vw_ view exists.
        Call Mod_DataGrid.Load_Sub_Tables_DataGridView(istr_table_name, {Me.Dwg_Resultado},
                                                            IIf(String.IsNullOrEmpty(istr_filter_user), Me.Tsp_Barra_Opcoes_Tst_Criterio.Text, istr_filter_user),
                                                            Nothing,
                                                            istr_view_name.Trim.Length > 0,
                                                           Me.Sts_Barra_Progresso, "", Exato, -1, False)


        If Frm_Espera IsNot Nothing Then
            Call Frm_Espera.Close()
        End If
        Frm_Espera = Nothing
    End Sub
End Class
