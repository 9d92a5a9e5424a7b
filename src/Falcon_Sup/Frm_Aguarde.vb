Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Janela de espera mostrada durante operações demoradas.
    ''' </summary>
    Public Class Frm_Aguarde
        Inherits System.Windows.Forms.Form

        Private ReadOnly Lbl_Mensagem As New Label

        ''' <summary>
        ''' Fixed-size window centred on screen, with no control box and no taskbar entry, so the
        ''' user cannot close it; the docked label fills the window and keeps the message centred.
        ''' </summary>
        Public Sub New(ByVal Message As String)
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.ControlBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(360, 70)
            Me.Text = "Aguarde"
            Lbl_Mensagem.Dock = DockStyle.Fill
            Lbl_Mensagem.TextAlign = ContentAlignment.MiddleCenter
            Lbl_Mensagem.Text = Message
            Me.Controls.Add(Lbl_Mensagem)
        End Sub

        ''' <summary>
        ''' Atualiza a mensagem; Append acrescenta o texto à mensagem atual.
        ''' </summary>
        Public Sub Upd_Message(ByVal Message As String, Optional ByVal Append As Boolean = False)
            ' With Append, a space joins the old and new text: "Lendo" followed by "tabelas" shows
            ' "Lendo tabelas".
            Lbl_Mensagem.Text = IIf(Append, Lbl_Mensagem.Text & " " & Message, Message)
            ' Repaints at once, so the text shows even while the caller keeps the UI thread busy.
            Lbl_Mensagem.Refresh()
        End Sub

    End Class

End Namespace
