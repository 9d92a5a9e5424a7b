Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Base das ferramentas que agem sobre as tabelas marcadas do schema da regional: a lista das
    ''' tabelas, "Marcar todas" e o botão da ação (Btn_Criar), tratado por quem herda.
    ''' </summary>
    Public Class Frm_Base_Lista_Tabelas
        Inherits Falcon_Sys.Frm_Base_Ferramenta

        Friend Clb_Tabelas As New CheckedListBox With {.CheckOnClick = True}
        Friend WithEvents Btn_Marcar As New Button With {.Text = "Marcar todas"}
        Friend WithEvents Btn_Criar As New Button

        Protected Sub New(ByVal Titulo As String, ByVal Texto_Botao As String)
            MyBase.New(Titulo, 420, 460)
            Btn_Criar.Text = Texto_Botao
            Add_Controle(Btn_Marcar, 8, 8, 110)
            Add_Controle(Btn_Criar, 124, 8, 110)
            Add_Controle(Clb_Tabelas, 8, 40, 404)
            Clb_Tabelas.Height = Me.ClientSize.Height - 40 - Lbl_Status.Height - 4
            Clb_Tabelas.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            Try
                For Each lstr_Tabela As String In Falcon_Sys.Bd_Get_Tables_Schema()
                    Clb_Tabelas.Items.Add(lstr_Tabela)
                Next
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Marcar_Click(sender As Object, e As EventArgs) Handles Btn_Marcar.Click
            For i As Integer = 0 To Clb_Tabelas.Items.Count - 1
                Clb_Tabelas.SetItemChecked(i, True)
            Next
        End Sub

    End Class

End Namespace
