' Holds the caller's list of selected Clas_Gis_Point items and a screen position, and offers tool
' buttons for that selection. On load it takes the owner's icon and opens at the given position;
' the join button hands the same list to Frm_Join_Segment_Notable_Point as a modal dialog. The
' title label's mouse down, move and up handlers share the drag flag and press offset fields so
' the window can be dragged by its title.
Imports Falcon_Dic
Imports Falcon_Sys
Imports Falcon_Sup
Public Class Frm_Tools_Conductor

    Private ibln_form_being_dragged As Boolean = False
    Private iint_mouse_down_x As Integer = 0
    Private iint_mouse_down_y As Integer = 0
    Private icls_id_table As New List(Of Clas_Gis_Point)
    Private ipnt_owner_mousePosition As Point

    Public Sub New(Cls_Id_Table As List(Of Clas_Gis_Point), Owner_MousePosition As Point)
        ' This call is required by the designer.
        Me.InitializeComponent()
        ' Keeps a reference to the caller's list and drops the empty list from the field
        ' initializer; passing Nothing makes the Count check in the join handler throw.
        Me.icls_id_table = Cls_Id_Table
        Me.ipnt_owner_mousePosition = Owner_MousePosition
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub Frm_Tools_Conductor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Icon and position are applied only when the form was shown with an owner.
        If Me.Owner IsNot Nothing Then
            Me.Icon = Me.Owner.Icon
            Me.Location = New Point(Me.ipnt_owner_mousePosition)
        End If
    End Sub
    Private Sub Btn_Closed_Click(sender As Object, e As EventArgs) Handles Btn_Closed.Click
        Me.Close()
    End Sub
    Private Sub Tsp_Options_Tsb_Divide_Click(sender As Object, e As EventArgs) Handles Tsp_Options_Tsb_Divide.Click
        MessageBox.Show("Em implementação", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Private Sub Tsp_Options_Tsb_Join_Click(sender As Object, e As EventArgs) Handles Tsp_Options_Tsb_Join.Click

        ' Joining needs at least two items; with zero or one, a warning appears and no dialog
        ' opens.
        If Me.icls_id_table.Count > 1 Then
            Dim Frm_Juntar As New Frm_Join_Segment_Notable_Point(Me.icls_id_table)
            Frm_Juntar.ShowDialog(Me)
        Else
            MessageBox.Show("Você precisa selecionar mais de um condutor!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
    Private Sub Lbl_Title_MouseDown(sender As Object, e As MouseEventArgs) Handles Lbl_Title.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.ibln_form_being_dragged = True
            Me.iint_mouse_down_x = e.X
            Me.iint_mouse_down_y = e.Y
        End If
    End Sub
    Private Sub Lbl_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Lbl_Title.MouseMove
        Dim ipnt_drag_point As New Point

        If Me.ibln_form_being_dragged = True Then
            ' e.X is relative to the label, which moves with the form, so the form shifts by the
            ' mouse delta: pressed at (10,5) and moved to (14,7), it moves 4 right and 2 down.
            ipnt_drag_point.X = (Me.Location.X + (e.X - Me.iint_mouse_down_x))
            ipnt_drag_point.Y = (Me.Location.Y + (e.Y - Me.iint_mouse_down_y))
            Me.Location = ipnt_drag_point
            ipnt_drag_point = New Point
        End If

    End Sub
    Private Sub Lbl_Title_MouseUp(sender As Object, e As MouseEventArgs) Handles Lbl_Title.MouseUp
        If e.Button = MouseButtons.Left Then
            Me.ibln_form_being_dragged = False
        End If
    End Sub

End Class
