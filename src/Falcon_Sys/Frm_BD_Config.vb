Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Parâmetros de conexão com o banco de dados (servidor, porta, usuário e senha), gravados
    ''' no registro junto com o último login.
    ''' </summary>
    Public Class Frm_BD_Config
        Inherits System.Windows.Forms.Form

        ' Formulário que abriu a configuração
        Public Ifrm_Owner As Form
        ' Indica que a configuração foi cancelada
        Public Ibln_Cancel As Boolean = True

        Friend WithEvents Txt_Servidor As New TextBox
        Friend WithEvents Txt_Porta As New TextBox
        Friend WithEvents Txt_Usuario As New TextBox
        ''' <summary>
        ''' The password characters are masked on screen.
        ''' </summary>
        Friend WithEvents Txt_Senha As New TextBox With {.UseSystemPasswordChar = True}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend WithEvents Btn_Cancelar As New Button With {.Text = "Cancelar"}

        Public Sub New()
            Me.Text = "Configuração do Banco de Dados"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(432, 236)
            ' Rows start at y = 20 and step 36 pixels. The four fields land at y = 20, 56, 92 and
            ' 128, and the buttons sit below them at 190.
            Dim Linha As Integer = 20
            ' Each pair links a label text to its box, in display order.
            For Each Campo As KeyValuePair(Of String, TextBox) In {New KeyValuePair(Of String, TextBox)("Servidor:", Txt_Servidor),
                                                                  New KeyValuePair(Of String, TextBox)("Porta:", Txt_Porta),
                                                                  New KeyValuePair(Of String, TextBox)("Usuário:", Txt_Usuario),
                                                                  New KeyValuePair(Of String, TextBox)("Senha:", Txt_Senha)}
                ' The label is 3 pixels lower than its box so the texts line up. Labels sit at x =
                ' 20 and boxes at x = 120.
                Me.Controls.Add(New Label With {.Text = Campo.Key, .Location = New Point(20, Linha + 3), .AutoSize = True})
                Campo.Value.Location = New Point(120, Linha)
                Campo.Value.Width = 290
                Me.Controls.Add(Campo.Value)
                Linha += 36
            Next
            Btn_Salvar.Location = New Point(224, 190)
            Btn_Cancelar.Location = New Point(320, 190)
            Me.Controls.AddRange({Btn_Salvar, Btn_Cancelar})
            ' Enter triggers Salvar and Esc triggers Cancelar.
            Me.AcceptButton = Btn_Salvar
            Me.CancelButton = Btn_Cancelar

            ' This runs before the Clas_MySQL values are copied into the boxes below, so the boxes
            ' show whatever it leaves there.
            Clas_Main.Set_Mysql_Parameters()
            Txt_Servidor.Text = Clas_MySQL.MySql_Host_Name
            ' A port of 0 is shown as 3306, MySQL's usual port. Any other value is shown as
            ' stored.
            Txt_Porta.Text = IIf(Clas_MySQL.MySql_Port_Number = 0, "3306", CStr(Clas_MySQL.MySql_Port_Number))
            Txt_Usuario.Text = CStr(Clas_MySQL.MySql_User_Name)
            Txt_Senha.Text = CStr(Clas_MySQL.MySql_PassWord)
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            ' Server and user must be non-blank, and the port must pass IsNumeric so that CInt
            ' below can convert it. The password may be empty.
            If Txt_Servidor.Text.Trim.Length = 0 Or Not IsNumeric(Txt_Porta.Text) Or Txt_Usuario.Text.Trim.Length = 0 Then
                MessageBox.Show("Por favor, preencha o servidor, a porta e o usuário.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Server and user are saved trimmed. The password is saved exactly as typed.
            Clas_Main.Save_Mysql_Parameters(Txt_Servidor.Text.Trim, CInt(Txt_Porta.Text), Txt_Usuario.Text.Trim, Txt_Senha.Text)
            ' Ibln_Cancel starts as True, so closing the window any other way counts as a cancel.
            ' Only a successful save clears it before Close, and the caller reads it afterwards.
            Ibln_Cancel = False
            Me.Close()
        End Sub

        Private Sub Btn_Cancelar_Click(sender As Object, e As EventArgs) Handles Btn_Cancelar.Click
            Ibln_Cancel = True
            Me.Close()
        End Sub

    End Class

End Namespace
