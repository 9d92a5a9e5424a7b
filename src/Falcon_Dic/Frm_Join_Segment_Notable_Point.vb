Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Junta no banco de dados dois dos segmentos (condutores) selecionados no mapa que se
    ''' encontram num ponto notável: o primeiro passa a ir até a outra ponta do segundo, que é
    ''' excluído. A lista recebida (a seleção do mapa) perde o segmento incorporado.
    ''' </summary>
    Public Class Frm_Join_Segment_Notable_Point
        Inherits System.Windows.Forms.Form

#Region "Variáveis"
        ''' <summary>
        ''' This is the caller's list itself, not a copy. A successful join removes the absorbed
        ''' segment from it, so the caller's selection changes too.
        ''' </summary>
        Private icls_id_table As List(Of Clas_Gis_Point)
        ''' <summary>
        ''' Holds the bare table name, without backticks or the vw_ prefix; while it is empty,
        ''' Load_Segmentos shows nothing.
        ''' </summary>
        Private istr_table_name As String = String.Empty
        ' Segmentos lidos do banco: id -> {id_ponto_notavel_1, id_ponto_notavel_2, s_nox, s_noy, f_nox, f_noy}
        Private idic_segmentos As New Dictionary(Of Double, Object())
        ' A tabela tem o comprimento do segmento (vl_comprimento): o segmento que fica soma o do excluído
        Private ibln_comprimento As Boolean = False

        ''' <summary>
        ''' These controls are created here and laid out in the constructor.
        ''' </summary>
        Friend WithEvents Lvw_Segmentos As New ListView
        Friend WithEvents Cbx_Ponto_Notavel As New ComboBox
        Friend WithEvents Btn_Juntar As New Button
        Friend WithEvents Btn_Fechar As New Button
#End Region

#Region "Construtor"
        Public Sub New(ByVal Cls_Id_Table As List(Of Clas_Gis_Point))
            Me.icls_id_table = Cls_Id_Table
            ' A tabela vem do campo "table" da camada (a visão `vw_segmento_...`): o segmento é
            ' gravado na tabela da visão.
            If Cls_Id_Table IsNot Nothing AndAlso Cls_Id_Table.Count > 0 AndAlso Cls_Id_Table(0).table IsNot Nothing Then
                ' Only the first item's table is read, so every item is looked up in that one
                ' table.
                Me.istr_table_name = Cls_Id_Table(0).table.Replace("`", "").Trim
                ' Example: "`vw_segmento_media_tensao`" becomes "segmento_media_tensao".
                If Me.istr_table_name.StartsWith("vw_") Then Me.istr_table_name = Me.istr_table_name.Substring(3)
            End If

            Me.Text = "Junta Segmentos no Ponto Notável"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False : Me.MinimizeBox = False : Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(400, 270)

            With Lvw_Segmentos
                .View = View.Details : .FullRowSelect = True : .GridLines = True
                .SetBounds(10, 10, 380, 160)
                .Columns.Add("Segmento", 110) : .Columns.Add("Ponto Notável 1", 125) : .Columns.Add("Ponto Notável 2", 125)
            End With
            Dim Lbl_Ponto As New Label With {.Text = "Ponto notável de junção:", .AutoSize = True, .Location = New Point(10, 184)}
            Cbx_Ponto_Notavel.DropDownStyle = ComboBoxStyle.DropDownList
            Cbx_Ponto_Notavel.SetBounds(160, 180, 230, 23)
            Btn_Juntar.Text = "Juntar" : Btn_Juntar.SetBounds(210, 230, 85, 28)
            Btn_Fechar.Text = "Fechar" : Btn_Fechar.SetBounds(305, 230, 85, 28)
            ' Enter runs the join and Esc closes the form.
            Me.AcceptButton = Btn_Juntar : Me.CancelButton = Btn_Fechar
            Me.Controls.AddRange({Lvw_Segmentos, Lbl_Ponto, Cbx_Ponto_Notavel, Btn_Juntar, Btn_Fechar})
        End Sub
#End Region

#Region "Eventos"
        Private Sub Frm_Join_Segment_Notable_Point_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' The icon is copied from the owner only when the form is shown with one.
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon
            ' Segments are read when the form loads rather than in the constructor, so the queries
            ' run only when the form is shown.
            Me.Load_Segmentos()
        End Sub

        Private Sub Btn_Fechar_Click(sender As Object, e As EventArgs) Handles Btn_Fechar.Click
            Me.Close()
        End Sub

        Private Sub Btn_Juntar_Click(sender As Object, e As EventArgs) Handles Btn_Juntar.Click
            ' The list is empty when no point is shared by exactly two segments, so this check
            ' also covers that case.
            If Me.Cbx_Ponto_Notavel.SelectedItem Is Nothing Then
                MessageBox.Show("Selecione o ponto notável onde os segmentos se encontram!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim ldbl_ponto As Double = CType(Me.Cbx_Ponto_Notavel.SelectedItem, Clas_ComboBox_DDS).Id
            ' Load_Segmentos offers only points where two segment ends meet, so two ids are
            ' expected here. The first one found is kept and the second is deleted.
            Dim ldbl_ids() As Double = Me.idic_segmentos.Where(Function(s) CDbl(s.Value(0)) = ldbl_ponto OrElse CDbl(s.Value(1)) = ldbl_ponto).Select(Function(s) s.Key).ToArray

            If Me.Join_Segments(ldbl_ids(0), ldbl_ids(1), ldbl_ponto) Then
                ' Runs only after a commit: the list loses the deleted segment, so the caller no
                ' longer holds its id.
                Me.icls_id_table.RemoveAll(Function(s) s.id = ldbl_ids(1))
                MessageBox.Show("O segmento " & ldbl_ids(1) & " foi unido ao segmento " & ldbl_ids(0) & " no ponto notável " & ldbl_ponto & ".", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloading rereads the kept segment's new ends. It may now meet another selected
                ' segment and so offer a new point.
                Me.Load_Segmentos()
            End If
        End Sub
#End Region

#Region "Métodos"
        ''' <summary>
        ''' Lê os segmentos selecionados e oferece os pontos notáveis onde exatamente dois deles se
        ''' encontram.
        ''' </summary>
        Private Sub Load_Segmentos()
            Dim lrst_Segmento As New ADODB.Recordset

            ' Everything is cleared first because the form reloads after each join.
            Me.idic_segmentos.Clear()
            Me.Lvw_Segmentos.Items.Clear()
            Me.Cbx_Ponto_Notavel.Items.Clear()
            If Me.istr_table_name.Length = 0 Then Exit Sub

            For Each lcls_segmento As Clas_Gis_Point In Me.icls_id_table
                ' One query runs per selected item, and an id with no row is skipped. The
                ' recordset is closed on each pass so it can be reused.
                If Clas_MySQL.Query_Consult_Param("SELECT * FROM `" & Me.istr_table_name & "` WHERE `id` = ?", lrst_Segmento, True, lcls_segmento.id) AndAlso lrst_Segmento.RecordCount > 0 Then
                    ' NULL becomes 0, so an end without a notable point is dropped when the points
                    ' are grouped below.
                    Me.idic_segmentos(lcls_segmento.id) = {"id_ponto_notavel_1", "id_ponto_notavel_2", "s_nox", "s_noy", "f_nox", "f_noy"}.Select(Function(c) IIf(IsDBNull(lrst_Segmento.Fields(c).Value), 0, lrst_Segmento.Fields(c).Value)).ToArray
                    ' Recomputed for each row read; all rows come from the same table, so the last
                    ' read decides.
                    Me.ibln_comprimento = Enumerable.Range(0, lrst_Segmento.Fields.Count).Any(Function(i) lrst_Segmento.Fields(i).Name.ToLower = "vl_comprimento")
                    Me.Lvw_Segmentos.Items.Add(New ListViewItem({lcls_segmento.id.ToString, Me.idic_segmentos(lcls_segmento.id)(0).ToString, Me.idic_segmentos(lcls_segmento.id)(1).ToString}))
                End If
                lrst_Segmento.Close()
            Next

            ' Both ends of every segment are pooled and zeros dropped; a point is offered only if
            ' it occurs exactly twice. Example: segments 10:{5,7}, 11:{7,9} and 12:{9,4} offer 7
            ' and 9, while 5 and 4 occur once.
            For Each lobj_ponto In Me.idic_segmentos.Values.SelectMany(Function(s) {CDbl(s(0)), CDbl(s(1))}).Where(Function(p) p > 0).GroupBy(Function(p) p).Where(Function(g) g.Count = 2)
                Me.Cbx_Ponto_Notavel.Items.Add(New Clas_ComboBox_DDS(lobj_ponto.Key, "Ponto notável " & lobj_ponto.Key))
            Next
            If Me.Cbx_Ponto_Notavel.Items.Count > 0 Then Me.Cbx_Ponto_Notavel.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' O segmento Id_Keep troca a ponta que está no ponto notável pela outra ponta do segmento
        ''' Id_Remove (ponto e coordenadas) e soma o comprimento dele; Id_Remove é excluído.
        ''' </summary>
        Private Function Join_Segments(ByVal Id_Keep As Double, ByVal Id_Remove As Double, ByVal Id_Ponto As Double) As Boolean
            Dim lobj_keep() As Object = Me.idic_segmentos(Id_Keep)
            Dim lobj_remove() As Object = Me.idic_segmentos(Id_Remove)
            ' Outra ponta do segmento excluído: {ponto, x, y}
            Dim lobj_ponta() As Object = IIf(CDbl(lobj_remove(0)) = Id_Ponto, {lobj_remove(1), lobj_remove(4), lobj_remove(5)}, {lobj_remove(0), lobj_remove(2), lobj_remove(3)})
            ' The kept segment changes the end that touches the junction. Example: kept {5,7} at
            ' point 7 updates id_ponto_notavel_2, f_nox and f_noy.
            Dim lstr_set As String = IIf(CDbl(lobj_keep(0)) = Id_Ponto, "`id_ponto_notavel_1` = ?, `s_nox` = ?, `s_noy` = ?", "`id_ponto_notavel_2` = ?, `f_nox` = ?, `f_noy` = ?")

            Try
                ' The statements run in one transaction, so an error rolls back the update
                ' together with the delete.
                Clas_MySQL.Execute_Param("START TRANSACTION")
                ' Parameter order follows lstr_set: the point, x and y, then the id.
                Clas_MySQL.Execute_Param("UPDATE `" & Me.istr_table_name & "` SET " & lstr_set & " WHERE `id` = ?", lobj_ponta(0), lobj_ponta(1), lobj_ponta(2), Id_Keep)
                If Me.ibln_comprimento Then
                    ' This must run before the DELETE, because the self-join reads the removed
                    ' row's length; once that row is deleted, the join matches nothing. IFNULL
                    ' counts a NULL length as 0.
                    Clas_MySQL.Execute_Param("UPDATE `" & Me.istr_table_name & "` `k` JOIN `" & Me.istr_table_name & "` `r` ON `r`.`id` = ? " &
                                             "SET `k`.`vl_comprimento` = IFNULL(`k`.`vl_comprimento`, 0) + IFNULL(`r`.`vl_comprimento`, 0) WHERE `k`.`id` = ?", Id_Remove, Id_Keep)
                End If
                Clas_MySQL.Execute_Param("DELETE FROM `" & Me.istr_table_name & "` WHERE `id` = ?", Id_Remove)
                Clas_MySQL.Execute_Param("COMMIT")
                Return True
            Catch ex As Exception
                ' On any error the work is rolled back, logged and shown. Returning False keeps
                ' the caller from changing the list.
                Clas_MySQL.Execute_Param("ROLLBACK")
                Clas_MySQL.Log_Error("Join_Segments", ex)
                MessageBox.Show("Não foi possível juntar os segmentos: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
#End Region

    End Class

End Namespace
