Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Escolha de uma cor: uma paleta de cores conhecidas e "Outra..." (diálogo de cores do sistema).
    ''' Color traz a cor inicial e, com OK, a escolhida.
    ''' </summary>
    Public Class Frm_Dialog_Color
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The palette fills the form, and the colour buttons added in the constructor flow and
        ''' wrap inside it.
        ''' </summary>
        Private ReadOnly Pnl_Paleta As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Padding = New Padding(6)}
        ''' <summary>
        ''' The sample's BackColor is the only storage behind the Color property, so whatever it
        ''' shows is the chosen colour.
        ''' </summary>
        Private ReadOnly Pnl_Amostra As New Panel With {.Size = New Size(60, 24), .BorderStyle = BorderStyle.FixedSingle}
        Friend WithEvents Btn_Outra As New Button With {.Text = "Outra...", .AutoSize = True}
        Friend WithEvents Btn_Ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        Friend WithEvents Btn_Cancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}

        ''' <summary>
        ''' Thirty known colours, with one palette button created for each in the constructor.
        ''' </summary>
        Private Shared ReadOnly Cores() As KnownColor = {
            KnownColor.Black, KnownColor.DimGray, KnownColor.Gray, KnownColor.Silver, KnownColor.Gainsboro, KnownColor.White,
            KnownColor.Maroon, KnownColor.Red, KnownColor.OrangeRed, KnownColor.Orange, KnownColor.Gold, KnownColor.Yellow,
            KnownColor.Olive, KnownColor.Green, KnownColor.Lime, KnownColor.Teal, KnownColor.Aqua, KnownColor.SkyBlue,
            KnownColor.Navy, KnownColor.Blue, KnownColor.RoyalBlue, KnownColor.Purple, KnownColor.Fuchsia, KnownColor.Pink,
            KnownColor.Brown, KnownColor.Chocolate, KnownColor.Tan, KnownColor.Beige, KnownColor.Khaki, KnownColor.LightYellow}

        Public Sub New()
            Me.Text = "Cor"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False : Me.MinimizeBox = False : Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(300, 190)
            Me.AcceptButton = Btn_Ok : Me.CancelButton = Btn_Cancelar

            For Each lknc_Cor As KnownColor In Cores
                Dim lbtn_Cor As New Button With {.Size = New Size(30, 22), .BackColor = System.Drawing.Color.FromKnownColor(lknc_Cor), .FlatStyle = FlatStyle.Flat, .Tag = lknc_Cor}
                ' A palette click only sets Color and leaves the dialog open, so the choice is
                ' still confirmed with OK (AcceptButton) or dropped with Cancel.
                AddHandler lbtn_Cor.Click, Sub(s, e) Me.Color = CType(s, Button).BackColor
                Pnl_Paleta.Controls.Add(lbtn_Cor)
            Next
            ' The right-to-left flow follows the AddRange order, so Cancel sits at the far right,
            ' then OK, "Outra..." and the sample.
            Dim lpnl_Botoes As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft, .WrapContents = False}
            lpnl_Botoes.Controls.AddRange(New Control() {Btn_Cancelar, Btn_Ok, Btn_Outra, Pnl_Amostra})
            ' The bottom bar is added after the Fill panel, so it takes its docked strip first and
            ' the palette gets only the space left above it.
            Me.Controls.Add(Pnl_Paleta)
            Me.Controls.Add(lpnl_Botoes)
        End Sub

        ''' <summary>Cor escolhida (mostrada na amostra).</summary>
        Public Property Color As System.Drawing.Color
            Get
                ' A colour the caller sets before showing the dialog is what OK returns when
                ' nothing else is picked.
                Return Pnl_Amostra.BackColor
            End Get
            Set(value As System.Drawing.Color)
                Pnl_Amostra.BackColor = value
            End Set
        End Property

        Private Sub Btn_Outra_Click(sender As Object, e As EventArgs) Handles Btn_Outra.Click
            Using ldlg_Cor As New ColorDialog With {.Color = Me.Color, .FullOpen = True}
                ' Cancel in the system dialog keeps the current colour.
                If ldlg_Cor.ShowDialog(Me) = DialogResult.OK Then Me.Color = ldlg_Cor.Color
            End Using
        End Sub

    End Class

End Namespace
