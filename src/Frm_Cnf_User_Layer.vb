''' <summary>
''' Lists layer names in a checked list and reports each visibility change to the owner form. It
''' does this by calling, through late binding, the owner method whose name the caller passed in,
''' with the layer name and the new checked state. The constructor receives parallel arrays of names
''' and visibility flags, and loading places the dialog near the owner's top right and fills the
''' list. Dragging the title label moves the window.
''' </summary>
Public Class Frm_Cnf_User_Layer
    Public Sub New(Name_Layer As String(), Visible_Layer As Boolean(), Method_Owner As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        istr_name_layer = Name_Layer
        ibln_visible_layer = Visible_Layer
        istr_method_owner = Method_Owner
    End Sub

    ''' <summary>
    ''' These are the caller's arrays, not copies, and the visibility flag at an index belongs to
    ''' the name at the same index.
    ''' </summary>
    Private istr_name_layer() As String
    Private ibln_visible_layer() As Boolean

#Region "Move Form"
    ''' <summary>
    ''' Set by a left press on the title and cleared by a left release; the coordinates are the
    ''' press point inside the label.
    ''' </summary>
    Private ibln_form_being_dragged As Boolean = False
    Private iint_mouse_down_x As Integer = 0
    Private iint_mouse_down_y As Integer = 0
#End Region
    Private istr_method_owner As String = String.Empty

#Region "Form"
    Private Sub Frm_Cnf_User_Layer_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.Owner IsNot Nothing Then
            ' Places the dialog 100 pixels below the owner's top, with its right edge flush with
            ' the owner's right edge.
            Me.Top = Me.Owner.Top + 100
            Me.Left = Me.Owner.Right - Me.Width
        End If

        Layers_Names()
    End Sub
    Private Sub Frm_Cnf_User_Layer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        ' Disposing on close frees the dialog, so this instance cannot be shown again.
        Me.Dispose()
    End Sub
#End Region
#Region "Closed"
    Private Sub Btn_Closed_Click(sender As Object, e As EventArgs) Handles Btn_Closed.Click
        Me.Close()
    End Sub
#End Region
    ''' <summary>
    ''' Usado para preencher o checkList de camadas vísiveis.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Layers_Names()
        Dim iint_cont As Integer

        iint_cont = 0
        Clb_Layers.Items.Clear()
        Clb_Layers.SuspendLayout()
        For Each str As String In istr_name_layer
            ' IndexOf returns the first match, so a duplicated name takes the visibility flag of
            ' its first occurrence, and the flag array must be at least as long as the name array.
            iint_cont = Array.IndexOf(istr_name_layer, str)
            Clb_Layers.Items.Add(str)
            ' SetItemChecked raises ItemCheck, but the owner is not called then because Clear left
            ' no selected index to match.
            Clb_Layers.SetItemChecked(Clb_Layers.Items.Count - 1, ibln_visible_layer(iint_cont))
        Next
        Clb_Layers.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Visibilidade da camada no mapa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Clb_Layers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Clb_Layers.SelectedIndexChanged
        With Me.Clb_Layers
            If Not .SelectedIndex < 0 Then
                If Me.Owner IsNot Nothing AndAlso istr_method_owner.Trim.Length > 0 Then
                    ' Calls the owner method named at construction with the selected layer name
                    ' and its current checked flag, and that method must accept a string and a
                    ' Boolean or CallByName fails at run time.
                    CallByName(Me.Owner,
                               istr_method_owner,
                               CallType.Method,
                               .SelectedItem.ToString,
                               .GetItemChecked(.SelectedIndex))
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Marcar ou desmarcar a camada selecionada não muda a seleção: o estado novo vai ao dono aqui.
    ''' </summary>
    Private Sub Clb_Layers_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles Clb_Layers.ItemCheck
        If Me.Owner IsNot Nothing AndAlso istr_method_owner.Trim.Length > 0 AndAlso Clb_Layers.SelectedIndex = e.Index Then
            ' ItemCheck fires before the state changes, so the new state comes from e.NewValue
            ' instead of GetItemChecked.
            CallByName(Me.Owner, istr_method_owner, CallType.Method, Clb_Layers.Items(e.Index).ToString, e.NewValue = CheckState.Checked)
        End If
    End Sub
#Region "MovForm"
    Private Sub Lbl_Title_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Lbl_Title.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ibln_form_being_dragged = True
            iint_mouse_down_x = e.X
            iint_mouse_down_y = e.Y
        End If
    End Sub
    Private Sub Lbl_Title_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Lbl_Title.MouseMove
        Dim Pnt_Position As System.Drawing.Point

        Pnt_Position = Nothing

        ' The label moves with the form, so the offset from the press point is the mouse's travel:
        ' pressing at X=10 and moving to X=15 shifts the form 5 pixels right.
        If ibln_form_being_dragged Then
            'collect the latest coordinates from MouseMove() (relative to the Form) and
            'add the relative coordinates of the MouseDown() event
            Pnt_Position.X = Me.Location.X + (e.X - iint_mouse_down_x)
            Pnt_Position.Y = Me.Location.Y + (e.Y - iint_mouse_down_y)
            Me.Location = Pnt_Position

            Pnt_Position = Nothing
        End If
    End Sub
    Private Sub Lbl_Title_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Lbl_Title.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ibln_form_being_dragged = False
        End If
    End Sub
#End Region
End Class
