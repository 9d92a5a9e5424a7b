Option Explicit On
Imports Falcon_Sup

''' <summary>
''' Login form. On load it checks for .NET 4, sets up and tests the MySQL connection, checks the
''' version file and may log in from command-line arguments. The Entrar button validates the typed
''' credentials. Every successful login fills Clas_Main.Usuario and shows FrmPrincipal.
''' </summary>
Public Class FrmLogin
    ''' <summary>
    ''' End stops the whole process at once, before any connection work, when Is_DotNet4_Installed
    ''' returns False.
    ''' </summary>
    Private Sub Frm_Login_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Testa a Instalação do dotNET 4.0
        If Not Clas_Main.Is_DotNet4_Installed(True) Then
            End
        End If
        ' Inicializa verificações relativas a conexão com o banco de dados 
        Initialize_Connection()
    End Sub

    ''' <summary>
    ''' Disposes the form when it closes, so a later Show must create it again.
    ''' </summary>
    Private Sub Frm_Login_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Limpa o formulário
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Disconnects, then ends the whole process rather than only closing this form.
    ''' </summary>
    Private Sub Btn_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cancelar.Click
        Clas_MySQL.Disconnect()
        End
    End Sub

    ''' <summary>
    ''' Checks in a fixed order: empty fields first, then the built-in admin credentials, then the
    ''' usuarios table. Codes from IsValid_User_System are 1 for success, -1 for wrong password and
    ''' 0 for not found or any error.
    ''' </summary>
    Private Sub Btn_Entrar_Click(sender As Object, e As EventArgs) Handles Btn_Entrar.Click
        Dim User_System As Integer

        If Not IsValid_User() Then
            Exit Sub
        End If

        ' An admin match fills Clas_Main.Usuario itself and goes straight to FrmPrincipal,
        ' skipping Record_User. So admin logins neither update ultimo_acesso nor change the
        ' remembered login.
        If Not IsValid_User_Admin(Txt_Usuario.Text, Txt_Senha.Text) Then
            User_System = IsValid_User_System(Txt_Usuario.Text, Txt_Senha.Text)

            Select Case User_System
                Case -1
                    MessageBox.Show("A senha digitada está incorreta.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Txt_Senha.Select()
                    Me.Txt_Senha.SelectAll()
                    Exit Sub
                Case 0
                    MessageBox.Show("Usuário não encontrado!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Txt_Usuario.Select()
                    Me.Txt_Usuario.SelectAll()
                    Exit Sub
                Case 1
                    ' Record_User relies on Clas_Main.Usuario, which IsValid_User_System has just
                    ' filled.
                    Record_User()
                    FrmPrincipal.Show()
                    Exit Sub
            End Select
        Else
            FrmPrincipal.Show()
        End If
    End Sub

    ''' <summary>
    ''' Hides this form instead of closing it and passes itself as Ifrm_Owner to the configuration
    ''' form.
    ''' </summary>
    Private Sub Btn_MySqlConfig_Click(sender As System.Object, e As System.EventArgs) Handles Btn_MySqlConfig.Click
        Me.Visible = False
        With Frm_I_BD_Config
            .Ifrm_Owner = Me
            .Icon = Me.Icon
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' Saves the typed name, even an empty one, under the same registry value that Record_User
    ''' writes and that Initialize_Connection reads to prefill the login when no debugger is
    ''' attached.
    ''' </summary>
    Private Sub Pbx_Salvar_Click(sender As Object, e As EventArgs) Handles Pbx_Salvar.Click

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\Falcon.NET", "UltimoLoginUtilizado", Txt_Usuario.Text)

        MessageBox.Show("O usuário padrão foi alterado para `" & Txt_Usuario.Text & "`.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a prefilled name be overwritten by typing.
    ''' </summary>
    Private Sub Txt_Usuario_GotFocus(sender As Object, e As EventArgs) Handles Txt_Usuario.GotFocus
        Txt_Usuario.SelectAll()
    End Sub

    Private Sub Txt_Senha_GotFocus(sender As Object, e As EventArgs) Handles Txt_Senha.GotFocus
        Txt_Senha.SelectAll()
    End Sub

    ''' <summary>
    ''' Start-up sequence, run from Load. Missing connection data and a failed connection each end
    ''' the same way: the configuration form opens and this form closes. Only a successful
    ''' connection goes on to prefill the login, check the version, delete update leftovers and try
    ''' a command-line login.
    ''' </summary>
    Sub Initialize_Connection()
        Dim Wait As Frm_Aguarde

        Wait = New Frm_Aguarde("Requisitando conexão com o servidor, aguarde...")

        ' Em anexo a variável de Produto deve incluir o ".net"
        Clas_Main.System_Name = IIf(Application.ProductName.ToLower.Contains(".net"), Application.ProductName, Application.ProductName & ".NET")
        ' The product name is turned into a system name that always ends in ".NET" and a
        ' lower-case prefix without it. For example, ProductName "Stock" gives "Stock.NET" and
        ' "stock", and "Stock.NET" gives "Stock.NET" and "stock".
        Clas_Main.Tables_Prefix = IIf(Application.ProductName.ToLower.Contains(".net"), Application.ProductName.ToLower.Replace(".net", ""), Application.ProductName.ToLower)
        ' This schema name qualifies the usuarios table in every query in this form.
        Clas_Main.Integracao.BD_Dominio = "nss"

        ' Fecha as telas caso estejam abertas.
        If Frm_I_BD_Config.Visible Then
            Frm_I_BD_Config.Close()
        End If

        ' Configura os parâmetros de conexão do mysql
        Clas_Main.Set_Mysql_Parameters()

        ' Connect receives an empty schema, which is why the queries name the schema explicitly
        ' through BD_Dominio.
        Clas_MySQL.MySql_Schema_Name = String.Empty

        ' Wait was constructed just above, so this test always passes here. The later Visible
        ' tests are what keep Close from running twice.
        If Wait IsNot Nothing Then
            Wait.Show(Me)
        End If

        ' Any error from Disconnect is ignored, for example when no connection is open yet.
        Try
            Clas_MySQL.Disconnect()
        Catch ex As Exception
        End Try

        ' Checks for missing connection data before trying to connect, so an incomplete
        ' configuration shows the information message rather than a failed connection.
        If IsMissing_Info_DataBase() Then
            If Wait.Visible Then
                Wait.Close()
            End If
            MessageBox.Show("Uma ou mais informações referentes a conexão com o banco de dados estão ausentes." & vbCrLf & vbCrLf & "Por favor, preencha corretamente as informações a seguir.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            With Frm_I_BD_Config
                .Ifrm_Owner = Me
                .Icon = Me.Icon

                .Show()
                .BringToFront()
            End With
            ' Closing this form also disposes it through the FormClosed handler.
            Close()
        ElseIf Not IsValid_Conection_DataBase() Then
            If Wait IsNot Nothing AndAlso Wait.Visible Then
                Wait.Close()
            End If

            MessageBox.Show("Não foi possível conectar ao banco de dados." & vbCrLf & vbCrLf & "Por favor, verifique se as informações estão corretas.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            With Frm_I_BD_Config
                .Ifrm_Owner = Me
                .Icon = Me.Icon

                .Show()
                .BringToFront()
            End With
            Close()
        Else
            ' The server name is shown only while a debugger is attached.
            Lbl_Servidor.Text = Clas_MySQL.MySql_Host_Name
            Lbl_Servidor.Visible = Debugger.IsAttached
            If Debugger.IsAttached Then
                Txt_Usuario.Text = "admin"
                Txt_Senha.Text = Clas_Main.Password_Admin
            Else
                ' GetValue falls back to "admin" when the value is absent.
                Txt_Usuario.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\Falcon.NET", "UltimoLoginUtilizado", "admin")
            End If

            ' Verifica se a versão já foi atualizada
            If Not IsValid_Version() Then
                ' A False result from IsValid_Version ends the process, so the login form never
                ' becomes usable.
                If Wait IsNot Nothing AndAlso Wait.Visible Then
                    Wait.Close()
                End If
                End
            End If

            ' Each cleanup step has its own Try, so one missing item does not skip the others.
            Try
                IO.Directory.Delete(My.Application.Info.DirectoryPath & "\UPDATE", True)
            Catch ex As Exception ' Se já foi deletado
            End Try

            Try
                IO.File.Delete(My.Application.Info.DirectoryPath & "\update.bat")
            Catch ex As Exception ' Se já foi deletado
            End Try

            Try
                IO.File.Delete(My.Application.Info.DirectoryPath & "\update.dat")
            Catch ex As Exception ' Se já foi deletado
            End Try

            ' Login_Command returns -2 when the command line holds no credentials. That falls to
            ' Case Else, which only moves focus to the password when a user name was prefilled.
            Select Case Login_Command()
                Case -1
                    If Wait IsNot Nothing AndAlso Wait.Visible Then
                        Wait.Close()
                    End If
                    MessageBox.Show("A senha digitada está incorreta", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Txt_Senha.Select()
                    Me.Txt_Senha.SelectAll()
                Case 0
                    If Wait IsNot Nothing AndAlso Wait.Visible Then
                        Wait.Close()
                    End If
                    MessageBox.Show("Usuário não encontrado!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Txt_Usuario.Select()
                    Me.Txt_Usuario.SelectAll()
                Case 1
                    ' On success FrmPrincipal is shown while Wait is still open; the block below
                    ' closes Wait for every case.
                    Record_User()
                    FrmPrincipal.Show()
                Case Else
                    If Txt_Usuario.Text.Trim.Length > 0 Then
                        Txt_Senha.Select()
                    End If
            End Select

            If Wait IsNot Nothing AndAlso Wait.Visible Then
                Wait.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The user name is checked before the password, and text made only of spaces counts as empty.
    ''' The password warning does not move focus.
    ''' </summary>
    Private Function IsValid_User() As Boolean
        Dim Out As Boolean = True

        If Txt_Usuario.Text.Trim.Length = 0 Then
            MessageBox.Show("Por favor, digite o nome do usuário.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Txt_Usuario.Select()
            Out = False
        ElseIf Txt_Senha.Text.Trim.Length = 0 Then
            MessageBox.Show("Por favor, digite a senha.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Out = False
        End If

        Return Out
    End Function

    ''' <summary>
    ''' The login is compared without regard to case, the password exactly. On a match
    ''' Clas_Main.Usuario gets Id 0 and Menu_Profile 0; otherwise Usuario is left untouched.
    ''' </summary>
    Private Function IsValid_User_Admin(ByVal User_Name As String, ByVal PassWord As String) As Boolean
        Dim Out As Boolean = False

        If User_Name.ToLower = "admin" And PassWord = Clas_Main.Password_Admin Then
            With Clas_Main.Usuario
                .Id = 0
                .Login = "admin"
                .Password = Clas_Main.Password_Admin
                .Name = "Administrador"
                .Acess_Type = "Administrador"
                .Menu_Profile = 0
                .Identify = Clas_Main.Get_User_Identify()
                .Rule = 19
            End With
            Out = True
        End If

        Return Out
    End Function

    ''' <summary>
    ''' Looks up the login in the usuarios table and compares the senha column with Clas_Main.Crypt
    ''' of the typed password. The stored value is never decrypted. Clas_Main.Usuario changes only
    ''' on a match.
    ''' </summary>
    Private Function IsValid_User_System(ByVal User_Name As String, ByVal PassWord As String) As Integer
        Dim Out As Integer
        Dim User_Db_Id As Double = 0
        Dim User_Db_LogId As String = String.Empty
        Dim User_Db_Name As String = String.Empty
        Dim User_Db_Adm As Integer = 0
        Dim User_Db_Menu_Profile As Integer = 0
        Dim User_Db_PassWord As String = String.Empty
        Dim Get_User As Integer
        Dim Sql As String = String.Empty
        Dim Rst As New ADODB.Recordset

        Try
            ' Backticks are stripped from the schema name so it cannot end the quoted identifier
            ' early. The login goes through Set_String_MySql before being placed inside the
            ' quotes.
            Sql = "SELECT `id`, `login`, `nome`, `administrador`, `perfil_menu`, `senha` FROM `" & Clas_Main.Integracao.BD_Dominio.Replace("`", "") & "`.`usuarios` WHERE `login` = '" & Clas_Main.Set_String_MySql(User_Name, True) & "' "
            If Clas_MySQL.Query_Consult(Sql, Rst, True, True) Then
                With Rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' When several rows match, only the current row, the first, is read.
                        If .RecordCount > 0 Then
                            User_Db_Id = CDbl(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))
                            User_Db_LogId = CStr(IIf(IsDBNull(.Fields("login").Value), "", .Fields("login").Value))
                            User_Db_Name = CStr(IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value))
                            User_Db_Adm = CInt(IIf(IsDBNull(.Fields("administrador").Value), 0, .Fields("administrador").Value))
                            ' A NULL menu profile becomes -1, while a NULL id or administrador
                            ' becomes 0.
                            User_Db_Menu_Profile = CInt(IIf(IsDBNull(.Fields("perfil_menu").Value), -1, .Fields("perfil_menu").Value))
                            User_Db_PassWord = CStr(IIf(IsDBNull(.Fields("senha").Value), "", .Fields("senha").Value))
                            If User_Db_PassWord = Clas_Main.Crypt(PassWord) Then
                                With Clas_Main.Usuario
                                    .Id = User_Db_Id
                                    .Login = User_Db_LogId
                                    .Password = Clas_Main.Crypt(User_Db_PassWord)
                                    .Name = User_Db_Name
                                    ' Only administrador = 1 grants "Administrador". Any other
                                    ' value, including NULL (read as 0), gives "Limitado".
                                    .Acess_Type = IIf(User_Db_Adm = 1, "Administrador", "Limitado")
                                    .Identify = Clas_Main.Get_User_Identify()
                                    .Menu_Profile = User_Db_Menu_Profile
                                    .Rule = 19
                                End With
                                Get_User = 1
                            Else
                                Get_User = -1 'Senha incorreta
                            End If
                        Else
                            Get_User = 0 'Usuário não encontrado
                        End If
                    Else
                        Get_User = 0 'Usuário não encontrado
                    End If
                End With
            Else
                ' A failed query is reported to the caller the same way as an unknown user.
                Get_User = 0 'Usuário não encontrado
            End If

            Out = Get_User
        Catch Erro As Exception
            ' Prefers the newest ADODB connection error, the last in its Errors collection, over
            ' the .NET exception text. Either way the result is 0.
            If Clas_MySQL.Adodb_Connection.Errors.Count > 0 Then
                MessageBox.Show("Erro: " & Clas_MySQL.Adodb_Connection.Errors.Item(Clas_MySQL.Adodb_Connection.Errors.Count - 1).Description.ToString(), Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Erro: " & Erro.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Out = 0 ' Erro
        Finally
            ' Drops the recordset reference on every path, including errors.
            Rst = Nothing
        End Try

        Return Out

    End Function

    ''' <summary>
    ''' Writes the current local time in "yyyy-MM-dd HH:mm:ss" form to ultimo_acesso for
    ''' Clas_Main.Usuario.Id. It then remembers that login in the registry so the next start
    ''' prefills it.
    ''' </summary>
    Private Sub Record_User()
        Dim Sql As String = String.Empty

        Sql = "UPDATE `" & Clas_Main.Integracao.BD_Dominio.Replace("`", "") & "`.`usuarios` " & _
              "SET `ultimo_acesso` = '" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "' " & _
              "WHERE `id` = " & Clas_Main.Usuario.Id

        Clas_MySQL.Adodb_Connection.Execute(Sql)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\Falcon.NET", "UltimoLoginUtilizado", Clas_Main.Usuario.Login)
    End Sub

    ''' <summary>
    ''' Reads credentials from the command line in the form "/u:login /s:password". The text must
    ''' start with "/u:" and contain "/s:", or the result stays -2. Otherwise it returns 1, 0 or -1
    ''' like the Entrar button.
    ''' </summary>
    Private Function Login_Command() As Integer
        Dim Out As Integer = -2
        Dim Str_Login As String = String.Empty
        Dim Str_Password As String = String.Empty

        'Verifica se existe algum comando inicial
        Dim Str_Command As String = Command() '"/u:admin /s:senha"

        Dim Pos_Login As Integer = 0
        Dim Pos_Password As Integer = 0

        Dim Ok_Login As Boolean = False

        ' Because "/u:" must open the string, Pos_Login is always 0 inside this block.
        If Microsoft.VisualBasic.Left(Str_Command, 3) = "/u:" AndAlso Str_Command.IndexOf("/s:") > 0 Then
            Pos_Login = Str_Command.IndexOf("/u:")
            Pos_Password = Str_Command.IndexOf("/s:")

            ' Mid is 1-based. For "/u:abc /s:xyz", Pos_Password is 7, so Mid(…, 4, 3) gives "abc"
            ' without the space, and Mid(…, 11) gives "xyz". Everything after "/s:" to the end
            ' becomes the password.
            Str_Login = Mid(Str_Command, Pos_Login + 4, Pos_Password - (Pos_Login + 4))
            Str_Password = Mid(Str_Command, Pos_Password + 4)

            If Not IsValid_User_Admin(Str_Login, Str_Password) Then
                Out = IsValid_User_System(Str_Login, Str_Password)
            Else
                Out = 1
            End If
        End If

        Return Out
    End Function

    ''' <summary>
    ''' Uses Or, so all four properties are read. For String values, VB's = Nothing is also True for
    ''' an empty string, so blank fields count as missing.
    ''' </summary>
    Private Function IsMissing_Info_DataBase() As Boolean
        Return Clas_MySQL.MySql_Host_Name = Nothing Or Clas_MySQL.MySql_User_Name = Nothing Or Clas_MySQL.MySql_PassWord = Nothing Or Clas_MySQL.MySql_Port_Number = Nothing
    End Function

    Private Function IsValid_Conection_DataBase() As Boolean
        ' The stored port is converted with CInt before connecting, and the schema is the empty
        ' one set in Initialize_Connection.
        Return Clas_MySQL.Connect(Clas_MySQL.MySql_Host_Name, CInt(Clas_MySQL.MySql_Port_Number), Clas_MySQL.MySql_Schema_Name, Clas_MySQL.MySql_User_Name, Clas_MySQL.MySql_PassWord)
    End Function

    ''' <summary>
    ''' version.dat holds the last version announced. A missing file is created with the current
    ''' version, so a first run shows no message. Reading, writing and both CDbl conversions sit
    ''' inside the outer Try, so any failure shows an error and returns False.
    ''' </summary>
    Private Function IsValid_Version() As Boolean
        Dim Out As Boolean

        Dim Txt_Version As Double = 0.0
        Dim App_Version As Double = 0.0
        Dim Historico() As String = Nothing
        Dim Mensagem As String = "O sistema foi atualizado para a versão " & Application.ProductVersion & "."

        Try
            If Not IO.File.Exists(My.Application.Info.DirectoryPath & "\version.dat") Then
                IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\version.dat", Application.ProductVersion)
            End If

            Txt_Version = CDbl(IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\version.dat"))
            App_Version = CDbl(Application.ProductVersion)

            ' Only a newer application version rewrites the file and shows the update message. An
            ' equal or older version passes silently.
            If App_Version > Txt_Version Then
                IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\version.dat", Application.ProductVersion)

                Try
                    Historico = IO.File.ReadAllLines(My.Application.Info.DirectoryPath & "\historico.txt", System.Text.Encoding.UTF8)
                    ' The first history line, cut to seven characters with dots removed and
                    ' trimmed, must equal App_Version. Otherwise no history is added. A line
                    ' shorter than seven characters or a non-numeric prefix throws into the inner
                    ' Catch, and the message is shown without history.
                    If CDbl(Historico(0).Substring(0, 7).Replace(".", "").Trim) = App_Version Then
                        Mensagem += vbCrLf & vbCrLf & "____________________________________________________________" & vbCrLf & "Histórico de Alterações" & vbCrLf
                        ' Copies lines up to the first blank one. Lines starting with " - " begin
                        ' a new line in the message, and any other line is appended to the text
                        ' before it. A non-blank line shorter than three characters throws and
                        ' leaves the history cut there.
                        For Each Item As String In Historico
                            If Item.Trim.Length > 0 Then
                                If Item.Substring(0, 3) = " - " Then
                                    Mensagem += vbCrLf & Item
                                Else
                                    Mensagem += Item
                                End If
                            Else
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception ' Histórico ausente ou inválido
                End Try
                ' The update message is shown whether or not the history was added.
                MessageBox.Show(Mensagem, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Out = True
        Catch Err As Exception
            MessageBox.Show("Erro no arquivo de configuração da versão do sistema!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Out = False
        End Try

        Return Out
    End Function

End Class
